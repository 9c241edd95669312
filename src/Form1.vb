' Shows a report from one of several SQL Server databases and can save it to Excel. The report
' button picks a connection string from the checked radio button and adds the login from the
' config file. It then checks both date boxes with Str2DBDate and runs a stored procedure, binding
' the rows it returns to the grid. The Excel button saves whatever the grid currently holds, so a
' report should be run first.
Imports System.Data.SqlClient
Imports System.IO
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Turns a date typed as dd?MM?yyyy into yyyy-MM-dd by position; for example "25/12/2023"
    ''' becomes "2023-12-25". The separator characters at positions 2 and 5 are never checked.
    ''' </summary>
    Private Function Str2DBDate(ByVal InputDate As String) As String
        ' An empty box returns "" without a message, and callers treat "" as blank.
        If InputDate = "" Then
            Return ""
        End If
        Dim result As String
        Dim aDate As String
        ' A string shorter than 10 characters makes Substring throw, and a date such as 31/02
        ' makes Date.Parse throw. Either way the message is shown and "" is returned, so the
        ' caller then also reports the field as blank.
        Try
            aDate = InputDate.Substring(6, 4) + "-" + InputDate.Substring(3, 2) + "-" + InputDate.Substring(0, 2)
            Date.Parse(aDate)
            result = aDate
        Catch ex As Exception
            MsgBox(ex.Message)
            result = ""
        End Try
        Return result
    End Function

    Private Sub ReportBtn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportBtn.Click
        ' Only the first checked button in this chain counts. If none of these buttons is checked,
        ' the same database as RadioButton1 is used.
        If RadioButton1.Checked = True Then
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                         "ce=db1.example;persist security info=False;initial catalog=AlviRex_EVDANO"
        ElseIf RadioButton2.Checked = True Then
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                        "ce=db2.example;persist security info=False;initial catalog=AlviRex_BLANKING"
        ElseIf RadioButton4.Checked = True Then
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                        "ce=db3.example;persist security info=False;initial catalog=AlviRex_NAVA"
        ElseIf RadioButton5.Checked = True Then
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                        "ce=db4.example;persist security info=False;initial catalog=AlviRex_BOI"
        ElseIf RadioButton6.Checked = True Then
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                        "ce=db5.example;persist security info=False;initial catalog=AlviRex_MAT_BOI"
        ElseIf RadioButton7.Checked = True Then
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                        "ce=db6.example;persist security info=False;initial catalog=AlviRex_AME"
        ElseIf RadioButton8.Checked = True Then
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                        "ce=db3.example;persist security info=False;initial catalog=AlviRex_NS"
        Else
            Sqlconn.ConnectionString = "workstation id=ws01.example;packet size=4096;data sour" & _
                        "ce=db1.example;persist security info=False;initial catalog=AlviRex_EVDANO"
        End If
        ' The login is read from the DbUser and DbPassword settings of the program's .config file.
        Sqlconn.ConnectionString &= ";user id=" & System.Configuration.ConfigurationManager.AppSettings("DbUser") & _
                        ";password=" & System.Configuration.ConfigurationManager.AppSettings("DbPassword")
        StatusLbl.Text = "Please Wait..."
        ' Repaints now so "Please Wait..." shows before the query blocks the form.
        Me.Refresh()
        ' Both dates are checked before any database work, and each failure puts focus back on the
        ' faulty box.
        If Str2DBDate(BDateTbx.Text) = "" Then
            MsgBox("From Date - cannot be blank")
            BDateTbx.Focus()
            StatusLbl.Text = ""
            Exit Sub
        End If
        If Str2DBDate(EDateTbx.Text) = "" Then
            MsgBox("To Date - cannot be blank")
            EDateTbx.Focus()
            StatusLbl.Text = ""
            Exit Sub
        End If
        Try
            Dim sqlDA As New System.Data.SqlClient.SqlDataAdapter
            sqlDA.SelectCommand = Sqlconn.CreateCommand()
            sqlDA.SelectCommand.CommandType = CommandType.StoredProcedure
            sqlDA.SelectCommand.CommandText = "[UP_CSA016_XLS]"
            ' Str2DBDate is called again here; the text passed validation above, so it yields the
            ' same string.
            sqlDA.SelectCommand.Parameters.Add("@p_BDate", Str2DBDate(BDateTbx.Text))
            sqlDA.SelectCommand.Parameters.Add("@p_EDate", Str2DBDate(EDateTbx.Text))
            ' A blank customer code is sent as "0".
            sqlDA.SelectCommand.Parameters.Add("@p_CustCode", IIf(CustCodeTbx.Text.Trim = "", "0", CustCodeTbx.Text.Trim))
            ' RadioButton3 only sets the branch flag: "1" when checked, otherwise "2".
            sqlDA.SelectCommand.Parameters.Add("@p_Branch", IIf(RadioButton3.Checked = True, "1", "2"))
            sqlDA.SelectCommand.Parameters.Add("@p_OPT1", IIf(ConsignCbx.Checked = True, "2", "1"))
            sqlDA.SelectCommand.Parameters.Add("@totalRow", SqlDbType.Int)
            sqlDA.SelectCommand.Parameters("@totalRow").Direction = ParameterDirection.Output
            Dim sqlDT As New DataTable
            ' Fill opens and closes the connection by itself when it is closed.
            sqlDA.Fill(sqlDT)

            GridControl1.DataSource = sqlDT
            ' Rebuilds the grid's columns from the newly bound table.
            GridView1.PopulateColumns()
            If sqlDT.Rows.Count = 0 Then
                StatusLbl.Text = "Record Not Found for " & CustCodeTbx.Text
            Else
                StatusLbl.Text = "Record found " & sqlDT.Rows.Count
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            StatusLbl.Text = ""
        End Try
    End Sub

    Private Sub ToExcelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToExcelBtn.Click
        ' Cancelling the dialog does nothing.
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                ' ".xls" is appended unless the name the dialog returns already ends in .xls.
                GridControl1.ExportToExcel(SaveFileDialog1.FileName + IIf(SaveFileDialog1.FileName.ToLower.EndsWith(".xls"), "", ".xls"))
                MessageBox.Show("Export Complete", "", MessageBoxButtons.OK)
            Catch ex As Exception
                MsgBox(ex.Message)
                StatusLbl.Text = ""
            End Try
        End If
    End Sub

End Class
