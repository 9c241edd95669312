Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ConsignCbx As System.Windows.Forms.CheckBox
    Friend WithEvents StatusLbl As System.Windows.Forms.Label
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCUST_CODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMAT_SPEC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMAT_THICK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPACK_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIZE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMAT_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCONTRACT_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHEAT_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLC_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIN_DATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOUT_DATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWH_CODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colREMARK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBF_QTY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBF_WT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIN_QTY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIN_WT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOUT_QTY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOUT_WT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBAL_QTY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBAL_WT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents EDateTbx As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BDateTbx As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ReportBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToExcelBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents colCONSIGN_FLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colST_AREA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Sqlconn As System.Data.SqlClient.SqlConnection
    Friend WithEvents CustCodeTbx As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ConsignCbx = New System.Windows.Forms.CheckBox
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCUST_CODE = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMAT_SPEC = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMAT_THICK = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPACK_NO = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSIZE = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMAT_NO = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCONTRACT_NO = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHEAT_NO = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLC_NO = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIN_DATE = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOUT_DATE = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colWH_CODE = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colREMARK = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBF_QTY = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBF_WT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIN_QTY = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIN_WT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOUT_QTY = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOUT_WT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBAL_QTY = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBAL_WT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCONSIGN_FLAG = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colST_AREA = New DevExpress.XtraGrid.Columns.GridColumn
        Me.StatusLbl = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.EDateTbx = New DevExpress.XtraEditors.TextEdit
        Me.BDateTbx = New DevExpress.XtraEditors.TextEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ReportBtn = New DevExpress.XtraEditors.SimpleButton
        Me.ToExcelBtn = New DevExpress.XtraEditors.SimpleButton
        Me.Sqlconn = New System.Data.SqlClient.SqlConnection
        Me.CustCodeTbx = New DevExpress.XtraEditors.TextEdit
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.EDateTbx.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BDateTbx.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CustCodeTbx.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(200, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Cust-Code"
        '
        'ConsignCbx
        '
        Me.ConsignCbx.Location = New System.Drawing.Point(264, 40)
        Me.ConsignCbx.Name = "ConsignCbx"
        Me.ConsignCbx.TabIndex = 3
        Me.ConsignCbx.Text = "Consignment"
        '
        'GridControl1
        '
        Me.GridControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.GridControl1.EmbeddedNavigator.Name = ""
        Me.GridControl1.Location = New System.Drawing.Point(8, 72)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(896, 281)
        Me.GridControl1.TabIndex = 7
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCUST_CODE, Me.colMAT_SPEC, Me.colMAT_THICK, Me.colPACK_NO, Me.colSIZE, Me.colMAT_NO, Me.colCONTRACT_NO, Me.colHEAT_NO, Me.colLC_NO, Me.colIN_DATE, Me.colOUT_DATE, Me.colWH_CODE, Me.colREMARK, Me.colBF_QTY, Me.colBF_WT, Me.colIN_QTY, Me.colIN_WT, Me.colOUT_QTY, Me.colOUT_WT, Me.colBAL_QTY, Me.colBAL_WT, Me.colCONSIGN_FLAG, Me.colST_AREA})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colCUST_CODE
        '
        Me.colCUST_CODE.Caption = "CUST_CODE"
        Me.colCUST_CODE.FieldName = "CUST_CODE"
        Me.colCUST_CODE.Name = "colCUST_CODE"
        Me.colCUST_CODE.Visible = True
        Me.colCUST_CODE.VisibleIndex = 0
        Me.colCUST_CODE.Width = 83
        '
        'colMAT_SPEC
        '
        Me.colMAT_SPEC.Caption = "MAT_SPEC"
        Me.colMAT_SPEC.FieldName = "MAT_SPEC"
        Me.colMAT_SPEC.Name = "colMAT_SPEC"
        Me.colMAT_SPEC.Visible = True
        Me.colMAT_SPEC.VisibleIndex = 1
        Me.colMAT_SPEC.Width = 111
        '
        'colMAT_THICK
        '
        Me.colMAT_THICK.Caption = "MAT_THICK"
        Me.colMAT_THICK.FieldName = "MAT_THICK"
        Me.colMAT_THICK.Name = "colMAT_THICK"
        Me.colMAT_THICK.Visible = True
        Me.colMAT_THICK.VisibleIndex = 2
        Me.colMAT_THICK.Width = 90
        '
        'colPACK_NO
        '
        Me.colPACK_NO.Caption = "PACK_NO"
        Me.colPACK_NO.FieldName = "PACK_NO"
        Me.colPACK_NO.Name = "colPACK_NO"
        Me.colPACK_NO.Visible = True
        Me.colPACK_NO.VisibleIndex = 3
        Me.colPACK_NO.Width = 86
        '
        'colSIZE
        '
        Me.colSIZE.Caption = "SIZE"
        Me.colSIZE.FieldName = "SIZE"
        Me.colSIZE.Name = "colSIZE"
        Me.colSIZE.Visible = True
        Me.colSIZE.VisibleIndex = 4
        Me.colSIZE.Width = 119
        '
        'colMAT_NO
        '
        Me.colMAT_NO.Caption = "MAT_NO"
        Me.colMAT_NO.FieldName = "MAT_NO"
        Me.colMAT_NO.Name = "colMAT_NO"
        Me.colMAT_NO.Visible = True
        Me.colMAT_NO.VisibleIndex = 5
        Me.colMAT_NO.Width = 96
        '
        'colCONTRACT_NO
        '
        Me.colCONTRACT_NO.Caption = "CONTRACT_NO"
        Me.colCONTRACT_NO.FieldName = "CONTRACT_NO"
        Me.colCONTRACT_NO.Name = "colCONTRACT_NO"
        Me.colCONTRACT_NO.Visible = True
        Me.colCONTRACT_NO.VisibleIndex = 6
        Me.colCONTRACT_NO.Width = 124
        '
        'colHEAT_NO
        '
        Me.colHEAT_NO.Caption = "HEAT_NO"
        Me.colHEAT_NO.FieldName = "HEAT_NO"
        Me.colHEAT_NO.Name = "colHEAT_NO"
        Me.colHEAT_NO.Visible = True
        Me.colHEAT_NO.VisibleIndex = 7
        '
        'colLC_NO
        '
        Me.colLC_NO.Caption = "LC_NO"
        Me.colLC_NO.FieldName = "LC_NO"
        Me.colLC_NO.Name = "colLC_NO"
        Me.colLC_NO.Visible = True
        Me.colLC_NO.VisibleIndex = 8
        Me.colLC_NO.Width = 81
        '
        'colIN_DATE
        '
        Me.colIN_DATE.Caption = "IN_DATE"
        Me.colIN_DATE.FieldName = "IN_DATE"
        Me.colIN_DATE.Name = "colIN_DATE"
        Me.colIN_DATE.OptionsColumn.ReadOnly = True
        Me.colIN_DATE.Visible = True
        Me.colIN_DATE.VisibleIndex = 9
        Me.colIN_DATE.Width = 69
        '
        'colOUT_DATE
        '
        Me.colOUT_DATE.Caption = "OUT_DATE"
        Me.colOUT_DATE.FieldName = "OUT_DATE"
        Me.colOUT_DATE.Name = "colOUT_DATE"
        Me.colOUT_DATE.OptionsColumn.ReadOnly = True
        Me.colOUT_DATE.Visible = True
        Me.colOUT_DATE.VisibleIndex = 10
        Me.colOUT_DATE.Width = 69
        '
        'colWH_CODE
        '
        Me.colWH_CODE.Caption = "WH_CODE"
        Me.colWH_CODE.FieldName = "WH_CODE"
        Me.colWH_CODE.Name = "colWH_CODE"
        Me.colWH_CODE.Visible = True
        Me.colWH_CODE.VisibleIndex = 11
        Me.colWH_CODE.Width = 68
        '
        'colREMARK
        '
        Me.colREMARK.Caption = "REMARK"
        Me.colREMARK.FieldName = "REMARK"
        Me.colREMARK.Name = "colREMARK"
        Me.colREMARK.OptionsColumn.ReadOnly = True
        Me.colREMARK.Visible = True
        Me.colREMARK.VisibleIndex = 12
        Me.colREMARK.Width = 144
        '
        'colBF_QTY
        '
        Me.colBF_QTY.Caption = "BF_QTY"
        Me.colBF_QTY.FieldName = "BF_QTY"
        Me.colBF_QTY.Name = "colBF_QTY"
        Me.colBF_QTY.OptionsColumn.ReadOnly = True
        Me.colBF_QTY.Visible = True
        Me.colBF_QTY.VisibleIndex = 13
        Me.colBF_QTY.Width = 59
        '
        'colBF_WT
        '
        Me.colBF_WT.Caption = "BF_WT"
        Me.colBF_WT.FieldName = "BF_WT"
        Me.colBF_WT.Name = "colBF_WT"
        Me.colBF_WT.OptionsColumn.ReadOnly = True
        Me.colBF_WT.Visible = True
        Me.colBF_WT.VisibleIndex = 14
        Me.colBF_WT.Width = 53
        '
        'colIN_QTY
        '
        Me.colIN_QTY.Caption = "IN_QTY"
        Me.colIN_QTY.FieldName = "IN_QTY"
        Me.colIN_QTY.Name = "colIN_QTY"
        Me.colIN_QTY.OptionsColumn.ReadOnly = True
        Me.colIN_QTY.Visible = True
        Me.colIN_QTY.VisibleIndex = 15
        Me.colIN_QTY.Width = 56
        '
        'colIN_WT
        '
        Me.colIN_WT.Caption = "IN_WT"
        Me.colIN_WT.FieldName = "IN_WT"
        Me.colIN_WT.Name = "colIN_WT"
        Me.colIN_WT.OptionsColumn.ReadOnly = True
        Me.colIN_WT.Visible = True
        Me.colIN_WT.VisibleIndex = 16
        Me.colIN_WT.Width = 56
        '
        'colOUT_QTY
        '
        Me.colOUT_QTY.Caption = "OUT_QTY"
        Me.colOUT_QTY.FieldName = "OUT_QTY"
        Me.colOUT_QTY.Name = "colOUT_QTY"
        Me.colOUT_QTY.OptionsColumn.ReadOnly = True
        Me.colOUT_QTY.Visible = True
        Me.colOUT_QTY.VisibleIndex = 17
        Me.colOUT_QTY.Width = 60
        '
        'colOUT_WT
        '
        Me.colOUT_WT.Caption = "OUT_WT"
        Me.colOUT_WT.FieldName = "OUT_WT"
        Me.colOUT_WT.Name = "colOUT_WT"
        Me.colOUT_WT.OptionsColumn.ReadOnly = True
        Me.colOUT_WT.Visible = True
        Me.colOUT_WT.VisibleIndex = 18
        Me.colOUT_WT.Width = 55
        '
        'colBAL_QTY
        '
        Me.colBAL_QTY.Caption = "BAL_QTY"
        Me.colBAL_QTY.FieldName = "BAL_QTY"
        Me.colBAL_QTY.Name = "colBAL_QTY"
        Me.colBAL_QTY.OptionsColumn.ReadOnly = True
        Me.colBAL_QTY.Visible = True
        Me.colBAL_QTY.VisibleIndex = 19
        Me.colBAL_QTY.Width = 54
        '
        'colBAL_WT
        '
        Me.colBAL_WT.Caption = "BAL_WT"
        Me.colBAL_WT.FieldName = "BAL_WT"
        Me.colBAL_WT.Name = "colBAL_WT"
        Me.colBAL_WT.OptionsColumn.ReadOnly = True
        Me.colBAL_WT.Visible = True
        Me.colBAL_WT.VisibleIndex = 20
        Me.colBAL_WT.Width = 208
        '
        'colCONSIGN_FLAG
        '
        Me.colCONSIGN_FLAG.Caption = "CONSIGNMENT"
        Me.colCONSIGN_FLAG.FieldName = "CONSIGN_FLAG"
        Me.colCONSIGN_FLAG.Name = "colCONSIGN_FLAG"
        Me.colCONSIGN_FLAG.Visible = True
        Me.colCONSIGN_FLAG.VisibleIndex = 21
        '
        'colST_AREA
        '
        Me.colST_AREA.Caption = "ST_AREA"
        Me.colST_AREA.FieldName = "ST_AREA"
        Me.colST_AREA.Name = "colST_AREA"
        Me.colST_AREA.Visible = True
        Me.colST_AREA.VisibleIndex = 22
        '
        'StatusLbl
        '
        Me.StatusLbl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.StatusLbl.Location = New System.Drawing.Point(0, 358)
        Me.StatusLbl.Name = "StatusLbl"
        Me.StatusLbl.Size = New System.Drawing.Size(912, 23)
        Me.StatusLbl.TabIndex = 1
        Me.StatusLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton8)
        Me.GroupBox1.Controls.Add(Me.RadioButton7)
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(568, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 64)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Option"
        '
        'RadioButton7
        '
        Me.RadioButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton7.Location = New System.Drawing.Point(136, 40)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(40, 16)
        Me.RadioButton7.TabIndex = 6
        Me.RadioButton7.Text = "AME"
        '
        'RadioButton6
        '
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(64, 16)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "MAT BOI"
        '
        'RadioButton5
        '
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(136, 16)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(40, 24)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "BOI"
        '
        'RadioButton4
        '
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(192, 16)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(48, 24)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "NAVA"
        '
        'RadioButton3
        '
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(8, 16)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(64, 24)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.Text = "SAMRONG"
        '
        'RadioButton2
        '
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(72, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(64, 16)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "BLANK"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(72, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(72, 24)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "BRANCH"
        '
        'EDateTbx
        '
        Me.EDateTbx.EditValue = ""
        Me.EDateTbx.EnterMoveNextControl = True
        Me.EDateTbx.Location = New System.Drawing.Point(80, 40)
        Me.EDateTbx.Name = "EDateTbx"
        Me.EDateTbx.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.EDateTbx.Properties.Mask.EditMask = "[0-3][0-9]/(01|02|03|04|05|06|07|08|09|10|11|12)/\d{4}"
        Me.EDateTbx.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.EDateTbx.Properties.Mask.ShowPlaceHolders = False
        Me.EDateTbx.Size = New System.Drawing.Size(104, 22)
        Me.EDateTbx.TabIndex = 1
        '
        'BDateTbx
        '
        Me.BDateTbx.EditValue = ""
        Me.BDateTbx.EnterMoveNextControl = True
        Me.BDateTbx.Location = New System.Drawing.Point(80, 16)
        Me.BDateTbx.Name = "BDateTbx"
        Me.BDateTbx.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BDateTbx.Properties.Mask.EditMask = "[0-3][0-9]/(01|02|03|04|05|06|07|08|09|10|11|12)/\d{4}"
        Me.BDateTbx.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.BDateTbx.Properties.Mask.ShowPlaceHolders = False
        Me.BDateTbx.Size = New System.Drawing.Size(104, 22)
        Me.BDateTbx.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 23)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "To Date"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "From Date"
        '
        'ReportBtn
        '
        Me.ReportBtn.Location = New System.Drawing.Point(376, 16)
        Me.ReportBtn.Name = "ReportBtn"
        Me.ReportBtn.Size = New System.Drawing.Size(88, 48)
        Me.ReportBtn.TabIndex = 4
        Me.ReportBtn.Text = "Preview"
        '
        'ToExcelBtn
        '
        Me.ToExcelBtn.Location = New System.Drawing.Point(472, 16)
        Me.ToExcelBtn.Name = "ToExcelBtn"
        Me.ToExcelBtn.Size = New System.Drawing.Size(88, 48)
        Me.ToExcelBtn.TabIndex = 5
        Me.ToExcelBtn.Text = "To Excel"
        '
        'Sqlconn
        '
        Me.Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;user id=sa;data source=db0.example;persist se" & _
        "curity info=False;initial catalog=AlviRex_EVDANO"
        '
        'CustCodeTbx
        '
        Me.CustCodeTbx.EditValue = ""
        Me.CustCodeTbx.EnterMoveNextControl = True
        Me.CustCodeTbx.Location = New System.Drawing.Point(264, 16)
        Me.CustCodeTbx.Name = "CustCodeTbx"
        Me.CustCodeTbx.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.CustCodeTbx.Properties.Mask.ShowPlaceHolders = False
        Me.CustCodeTbx.Size = New System.Drawing.Size(80, 22)
        Me.CustCodeTbx.TabIndex = 2
        '
        'RadioButton8
        '
        Me.RadioButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.RadioButton8.Location = New System.Drawing.Point(192, 40)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(104, 16)
        Me.RadioButton8.TabIndex = 7
        Me.RadioButton8.Text = "NAVA@EVDANO"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(912, 381)
        Me.Controls.Add(Me.ReportBtn)
        Me.Controls.Add(Me.EDateTbx)
        Me.Controls.Add(Me.BDateTbx)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ConsignCbx)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusLbl)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.ToExcelBtn)
        Me.Controls.Add(Me.CustCodeTbx)
        Me.MinimumSize = New System.Drawing.Size(880, 408)
        Me.Name = "Form1"
        Me.Text = "FINISH GOODS STOCK REPORT"
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.EDateTbx.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BDateTbx.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CustCodeTbx.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
