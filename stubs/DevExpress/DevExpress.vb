' Stand-in for the DevExpress WinForms controls that Form1 uses (XtraEditors and XtraGrid), built on
' Windows Forms with only the members that Form1 calls. ExportToExcel hands the .xls format to NPOI's HSSF.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        UltraFlat
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        RegEx
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
        Public Property ShowPlaceHolders As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItemTextEdit
        Implements ISupportInitialize

        Public Property BorderStyle As Controls.BorderStyles
        Public ReadOnly Property Mask As New Mask.MaskProperties

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As New Repository.RepositoryItemTextEdit
        Public Property EnterMoveNextControl As Boolean

        ''' <summary>
        ''' In this stub EditValue is simply the box's text, so a number set here reads back as a
        ''' string; DevExpress keeps the object that was set as EditValue.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = Convert.ToString(value)
            End Set
        End Property

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter Then
                Parent.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        ' A RegEx mask accepts only a value that matches the whole EditMask; an empty value is let through.
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            ' Here a RegEx mask is checked only when the box is validated, and ShowPlaceHolders is
            ' never read; DevExpress also applies a RegEx mask while the user types.
            Dim mask = Properties.Mask
            If mask.MaskType = XtraEditors.Mask.MaskType.RegEx AndAlso Text <> "" AndAlso
               Not Regex.IsMatch(Text, "^(?:" & mask.EditMask & ")$") Then
                e.Cancel = True
            End If
            MyBase.OnValidating(e)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridColumn
        Public Property Caption As String
        Public Property FieldName As String
        Public Property Name As String
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public ReadOnly Property OptionsColumn As New OptionsColumn
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class BaseView
        Public Property Name As String
        Public Property GridControl As GridControl
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    ''' <summary>
    ''' In this stub nothing reads AllowFilter or ShowGroupPanel, so neither filtering nor a group
    ''' panel ever appears; DevExpress shows both by default.
    ''' </summary>
    Public Class GridOptionsCustomization
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowGroupPanel As Boolean = True
    End Class

    Public Class GridView
        Inherits Base.BaseView
        Implements ISupportInitialize

        Public ReadOnly Property Columns As New List(Of Columns.GridColumn)
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsView As New GridOptionsView

        Friend Function VisibleColumns() As List(Of Columns.GridColumn)
            Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        ' Replaces the columns with one visible column per field of the grid's data source.
        Public Sub PopulateColumns()
            Columns.Clear()
            ' Only a DataTable source works in this stub, since any other source fails the cast;
            ' DevExpress builds columns from any bindable list.
            For Each field As DataColumn In CType(GridControl.DataSource, DataTable).Columns
                Columns.Add(New Columns.GridColumn With {.Caption = field.ColumnName, .FieldName = field.ColumnName,
                    .Name = "col" & field.ColumnName, .Visible = True, .VisibleIndex = field.Ordinal})
            Next
            GridControl.RefreshColumns()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            GridControl.RefreshColumns()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    ' Shows the rows of its DataSource in its MainView's visible columns.
    Public Class GridControl
        Inherits DataGridView

        Public ReadOnly Property EmbeddedNavigator As New Control
        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)
        Public Property MainView As Views.Base.BaseView

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
        End Sub

        Friend Sub RefreshColumns()
            Dim view = CType(MainView, Views.Grid.GridView)
            Dim source = DataSource
            DataSource = Nothing
            Columns.Clear()
            AutoSizeColumnsMode = If(view.OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            For Each column In view.VisibleColumns()
                Columns.Add(New DataGridViewTextBoxColumn With {.Name = column.Name, .HeaderText = column.Caption,
                    .DataPropertyName = column.FieldName, .Width = column.Width, .ReadOnly = column.OptionsColumn.ReadOnly})
            Next
            DataSource = source
        End Sub

        ' Writes a header row of the visible columns' captions, then every row of the data source; a column
        ' whose field the data source lacks stays empty.
        Public Sub ExportToExcel(ByVal fileName As String)
            Dim columns = CType(MainView, Views.Grid.GridView).VisibleColumns()
            Dim book As New HSSFWorkbook
            Dim sheet = book.CreateSheet()
            Dim header = sheet.CreateRow(0)
            For i = 0 To columns.Count - 1
                header.CreateCell(i).SetCellValue(columns(i).Caption)
            Next
            Dim table = CType(DataSource, DataTable)
            If table IsNot Nothing Then
                For r = 0 To table.Rows.Count - 1
                    Dim row = sheet.CreateRow(r + 1)
                    For i = 0 To columns.Count - 1
                        Dim field = columns(i).FieldName
                        Dim value = If(table.Columns.Contains(field), table.Rows(r)(field), DBNull.Value)
                        Select Case Type.GetTypeCode(value.GetType())
                            Case TypeCode.DBNull
                            Case TypeCode.SByte To TypeCode.Decimal
                                row.CreateCell(i).SetCellValue(Convert.ToDouble(value))
                            Case Else
                                row.CreateCell(i).SetCellValue(value.ToString())
                        End Select
                    Next
                Next
            End If
            Using stream As New FileStream(fileName, FileMode.Create)
                book.Write(stream)
            End Using
        End Sub
    End Class
End Namespace
