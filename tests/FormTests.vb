Imports System.IO
Imports FINISH_GOODS_STOCK_REPORT
Imports NPOI.HSSF.UserModel
Imports Xunit

Public Class FormTests
    <Fact>
    Public Sub Start_opens_Form1_with_its_controls()
        Dim seen As Form1 = Nothing
        Dim names As String() = Nothing
        ' Forms already open, for example from other tests, are noted first, so only the Form1
        ' that the entry point opens is picked up.
        Dim before = Application.OpenForms.OfType(Of Form1)().ToList()
        ' The checks run from an Application.Idle handler while the entry point is invoked on this
        ' thread; once the handler finds the new form, it unhooks itself, gathers its controls'
        ' texts and closes it.
        Dim look As EventHandler =
            Sub()
                seen = Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) Not before.Contains(f))
                If seen Is Nothing Then Return
                RemoveHandler Application.Idle, look
                names = seen.Controls.Cast(Of Control)().Concat(seen.GroupBox1.Controls.Cast(Of Control)()).Select(Function(c) c.Text).ToArray()
                seen.Close()
            End Sub
        AddHandler Application.Idle, look
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})

        Assert.Equal("FINISH GOODS STOCK REPORT", seen.Text)
        ' Superset, because the form also holds controls whose texts aren't listed.
        Assert.Superset(New HashSet(Of String) From {"From Date", "To Date", "Cust-Code", "Consignment", "Option", "Preview", "To Excel",
            "SAMRONG", "BRANCH", "BLANK", "NAVA", "BOI", "MAT BOI", "AME", "NAVA@EVDANO"}, New HashSet(Of String)(names))
        Assert.True(seen.RadioButton1.Checked)
        Assert.Equal("[0-3][0-9]/(01|02|03|04|05|06|07|08|09|10|11|12)/\d{4}", seen.BDateTbx.Properties.Mask.EditMask)
        ' These are the designed columns, present before any data is loaded.
        Assert.Equal(23, seen.GridView1.Columns.Count)
    End Sub

    <Fact>
    Public Sub ToExcel_writes_the_grid_rows_to_one_xls_file()
        Dim form = OpenForm()
        Dim table As New DataTable
        table.Columns.Add("CUST_CODE")
        table.Columns.Add("BAL_QTY", GetType(Integer))
        table.Rows.Add("C1", 5)
        table.Rows.Add("C2", 7)
        form.GridControl1.DataSource = table
        ' A fresh temporary folder, so the listing below holds only the files this test wrote.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' One name has no extension and one already ends in .xls; the listing expects stock.xls
        ' and stock2.xls, so .xls is added only when it is missing.
        For Each name In {"stock", "stock2.xls"}
            form.SaveFileDialog1.FileName = Path.Combine(folder, name)
            ' Each click shows the Save As dialog and then an Export Complete message, and both
            ' are accepted.
            Assert.Equal({"Save As", "Export Complete"}, Answering(AddressOf form.ToExcelBtn.PerformClick))
        Next
        Assert.Equal({"stock.xls", "stock2.xls"}, Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))

        Using file = IO.File.OpenRead(Path.Combine(folder, "stock.xls"))
            Dim sheet = New HSSFWorkbook(file).GetSheetAt(0)
            Assert.Equal("CUST_CODE", sheet.GetRow(0).GetCell(0).StringCellValue)
            ' The table has only two fields, but the sheet follows the grid's designed columns,
            ' which put BAL_QTY at index 19 and leave the cells of the other columns empty.
            Assert.Equal("BAL_QTY", sheet.GetRow(0).GetCell(19).StringCellValue)
            Assert.Equal("C2", sheet.GetRow(2).GetCell(0).StringCellValue)
            Assert.Equal(7.0, sheet.GetRow(2).GetCell(19).NumericCellValue)
            ' LastRowNum is zero-based: the header is row 0 and C1 and C2 are rows 1 and 2.
            Assert.Equal(2, sheet.LastRowNum)
        End Using
        form.Close()
    End Sub

    <Fact>
    Public Sub Preview_shows_the_packs_in_stock_with_their_figures()
        ' The databases last for the whole run, so each test uses its own dates or customer codes
        ' to keep its rows apart from the others.
        AddPack("AlviRex_EVDANO", "C1", "P1", "2026-02-10", Nothing, 5, 2.5, "2", "N")
        AddPack("AlviRex_EVDANO", "C1", "P2", "2026-03-05", Nothing, 3, 1.5, "2", "N")
        AddPack("AlviRex_EVDANO", "C2", "P3", "2026-02-01", "2026-03-20", 4, 2.0, "2", "N")
        AddPack("AlviRex_EVDANO", "C2", "P4", "2026-01-01", "2026-02-15", 6, 3.0, "2", "N")
        AddPack("AlviRex_EVDANO", "C1", "P5", "2026-04-02", Nothing, 1, 0.5, "2", "N")
        AddPack("AlviRex_EVDANO", "C1", "P6", "2026-03-01", Nothing, 2, 1.0, "1", "N")
        AddPack("AlviRex_EVDANO", "C2", "P7", "2026-03-02", Nothing, 8, 4.0, "2", "Y")
        Dim form = OpenForm()

        ' For March 2026 on BRANCH without consignment, P4 left before the range, P5 came in after
        ' it, P6 is branch 1 and P7 a consignment, which leaves P1, P2 and P3; an empty list means
        ' no dialog opened.
        Assert.Empty(Preview(form, "01/03/2026", "31/03/2026", ""))
        Assert.Equal("Record found 3", form.StatusLbl.Text)
        Assert.Equal({"P1", "P2", "P3"}, Shown(form, "PACK_NO"))
        Dim table = CType(form.GridControl1.DataSource, DataTable)
        ' The grid's fields match the returned table's columns in order, so the view was rebuilt
        ' from the result.
        Assert.Equal(table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName), form.GridView1.Columns.Select(Function(c) c.FieldName))
        Dim figures = Function(field As String) Shown(form, field)
        ' P1 was in before March, so 5 are brought forward; P2 came in during March with 3; P3
        ' brought 4 forward and sent 4 out on 20 March, which leaves balances of 5, 3 and 0.
        Assert.Equal({"5", "0", "4"}, figures("BF_QTY"))
        Assert.Equal({"0", "3", "0"}, figures("IN_QTY"))
        Assert.Equal({"0", "0", "4"}, figures("OUT_QTY"))
        Assert.Equal({"5", "3", "0"}, figures("BAL_QTY"))
        Assert.Equal({"2.5", "1.5", "0"}, figures("BAL_WT"))
        form.Close()
    End Sub

    <Fact>
    Public Sub Preview_filters_by_customer_branch_and_consignment()
        AddPack("AlviRex_EVDANO", "F1", "F1-2", "2025-05-01", "2025-05-20", 1, 1.0, "2", "N")
        AddPack("AlviRex_EVDANO", "F2", "F2-2", "2025-05-02", "2025-05-25", 1, 1.0, "2", "N")
        AddPack("AlviRex_EVDANO", "F1", "F1-1", "2025-05-03", Nothing, 1, 1.0, "1", "N")
        AddPack("AlviRex_EVDANO", "F1", "F1-C", "2025-05-04", Nothing, 1, 1.0, "2", "Y")
        Dim form = OpenForm()

        ' BRANCH with no consignment keeps branch 2 packs with flag N, so F1-2 shows and F2-2
        ' falls to the customer filter; SAMRONG picks branch 1, and the consignment box picks flag
        ' Y.
        Preview(form, "01/05/2025", "31/05/2025", "F1")
        Assert.Equal({"F1-2"}, Shown(form, "PACK_NO"))
        Assert.Equal("Record found 1", form.StatusLbl.Text)
        Preview(form, "01/05/2025", "31/05/2025", "F1", "SAMRONG")
        Assert.Equal({"F1-1"}, Shown(form, "PACK_NO"))
        Preview(form, "01/05/2025", "31/05/2025", "F1", consignment:=True)
        Assert.Equal({"F1-C"}, Shown(form, "PACK_NO"))
        ' F9 has no packs, so the grid is emptied and the status names the code.
        Preview(form, "01/05/2025", "31/05/2025", "F9")
        Assert.Empty(Shown(form, "PACK_NO"))
        Assert.Equal("Record Not Found for F9", form.StatusLbl.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub Preview_reads_the_database_of_each_option()
        ' Options and catalogs line up by index, and each pack number is its catalog's name, so
        ' the PACK_NO shown tells which database answered.
        Dim options = {"BRANCH", "BLANK", "NAVA", "BOI", "MAT BOI", "NAVA@EVDANO"}
        Dim catalogs = {"AlviRex_EVDANO", "AlviRex_BLANKING", "AlviRex_NAVA", "AlviRex_BOI", "AlviRex_MAT_BOI", "AlviRex_NS"}
        Dim form = OpenForm()
        For i = 0 To options.Length - 1
            AddPack(catalogs(i), "D1", catalogs(i), "2024-01-01", "2024-01-02", 1, 1.0, "2", "N")
            Preview(form, "01/01/2024", "31/01/2024", "D1", options(i))
            Assert.Equal({catalogs(i)}, Shown(form, "PACK_NO"))
        Next
        form.Close()
        ' The login's password is a setting, not a string inside the program (UTF-16, as .NET keeps strings).
        Dim latin1 = Text.Encoding.GetEncoding("iso-8859-1")
        Dim password = Configuration.ConfigurationManager.AppSettings("DbPassword")
        ' Latin-1 maps every byte to exactly one character, so this text search amounts to a
        ' search for the password's bytes in the assembly file.
        Assert.DoesNotContain(latin1.GetString(Text.Encoding.Unicode.GetBytes(password)), latin1.GetString(File.ReadAllBytes(GetType(Form1).Assembly.Location)))
    End Sub

    <Fact>
    Public Sub Preview_checks_both_dates_before_sending()
        Dim form = OpenForm()
        ' A blank From Date gives a single message and puts focus back on BDateTbx.
        Assert.Equal({"From Date - cannot be blank"}, Preview(form, "", "31/03/2026", ""))
        Assert.Same(form.BDateTbx, form.ActiveControl)
        ' Day 39 fits the mask's [0-3][0-9] but is no date; this gives two messages, the last
        ' naming To Date, with focus on EDateTbx.
        Dim messages = Preview(form, "01/03/2026", "39/03/2026", "")
        Assert.Equal(2, messages.Count)
        Assert.Equal("To Date - cannot be blank", messages(1))
        Assert.Same(form.EDateTbx, form.ActiveControl)
        ' The grid still has no data source, so neither attempt loaded any rows.
        Assert.Null(form.GridControl1.DataSource)
        form.Close()
    End Sub

    <Fact>
    Public Sub Preview_shows_a_server_error_and_clears_the_status()
        ' This leaves AME's FG_STOCK with only CUST_CODE, so the procedure fails on IN_DATE and
        ' the server's message is the one dialog shown.
        Execute("AlviRex_AME", "DROP TABLE FG_STOCK; CREATE TABLE FG_STOCK (CUST_CODE TEXT);")
        Dim form = OpenForm()
        Assert.Contains("no such column: IN_DATE", Preview(form, "01/03/2026", "31/03/2026", "", "AME").Single())
        ' After an error the status is emptied rather than left with a record count.
        Assert.Equal("", form.StatusLbl.Text)
        form.Close()
    End Sub
End Class
