Imports System.IO
Imports System.Reflection
Imports FINISH_GOODS_STOCK_REPORT
Imports Mono.Data.Sqlite

Module Helpers
    ' The SQL Server replacement, started once for all tests on a fresh data folder.
    Private ReadOnly DataFolder As String = StartServer()

    Private Function StartServer() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        SqlServer.Start(folder)
        Return folder
    End Function

    ' Runs SQL with values as parameters on a catalog's database, which gets the stock table first.
    Sub Execute(ByVal catalog As String, ByVal sql As String, ParamArray values As Object())
        Using db As New SqliteConnection("Data Source=" & Path.Combine(DataFolder, catalog & ".db"))
            db.Open()
            Using command As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sql", "Tables.sql")) & sql, db)
                For i = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@v" & i, values(i))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Sub AddPack(ByVal catalog As String, ByVal custCode As String, ByVal packNo As String, ByVal inDate As String,
                ByVal outDate As String, ByVal qty As Integer, ByVal wt As Double, ByVal branch As String, ByVal consignFlag As String)
        Execute(catalog, "INSERT INTO FG_STOCK (CUST_CODE, PACK_NO, IN_DATE, OUT_DATE, QTY, WT, BRANCH, CONSIGN_FLAG) " &
                "VALUES (@v0, @v1, @v2, @v3, @v4, @v5, @v6, @v7);", custCode, packNo, inDate, If(outDate, CObj(DBNull.Value)), qty, wt, branch, consignFlag)
    End Sub

    Function OpenForm() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Runs action while each dialog that opens has its message kept and its accept button (OK, Save)
    ' pressed, as a user would; returns the messages.
    Function Answering(ByVal action As Action) As List(Of String)
        Dim messages As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
                        Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        messages.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
                        CType(dialog.AcceptButton, IButtonControl).PerformClick()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    ' Fills the form's boxes, picks the branch option and presses Preview; returns the messages shown.
    Function Preview(ByVal form As Form1, ByVal fromDate As String, ByVal toDate As String, ByVal custCode As String,
                     Optional ByVal branch As String = "BRANCH", Optional ByVal consignment As Boolean = False) As List(Of String)
        form.BDateTbx.Text = fromDate
        form.EDateTbx.Text = toDate
        form.CustCodeTbx.Text = custCode
        form.ConsignCbx.Checked = consignment
        form.GroupBox1.Controls.Cast(Of RadioButton)().Single(Function(b) b.Text = branch).Checked = True
        Return Answering(AddressOf form.ReportBtn.PerformClick)
    End Function

    Function Shown(ByVal form As Form1, ByVal field As String) As String()
        Return CType(form.GridControl1.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(field))).ToArray()
    End Function
End Module
