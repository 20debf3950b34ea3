Imports System.IO
Imports NPOI.HSSF.UserModel

''' <summary>Jobs 9 and 13 to 15: the invoice list, the preview and both exports.</summary>
Public Class ListTests
    Inherits ProgramTest

    ''' <summary>Stored invoices of one period, numbered from first, as imports leave them.</summary>
    Private Sub Seed(first As Integer, count As Integer, period As Date, Optional seller As String = "PT SUMBER JAYA", Optional status As String = "new")
        ' Each pass inserts one faktur_pm row and then the tbl_faktur row that tracks it. The
        ' number is 12600000000 + n, padded to 13 digits, so n = 26 gives "0012600000026", which
        ' the list shows as "001-26.00000026".
        For n = first To first + count - 1
            ' The buyer NPWP is CompanyNpwp, the same one StartLoggedIn gives the company. The
            ' amounts go in as strings.
            Execute("INSERT INTO faktur_pm (kdJenisTransaksi, fgPengganti, nomorFaktur, tanggalFaktur, npwpPenjual, namaPenjual, alamatPenjual, npwpLawanTransaksi, jumlahDpp, jumlahPpn, jumlahPpnBm) " &
                    "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                    "01", "0", (12600000000L + n).ToString("0000000000000"), period.ToString("yyyy-MM-dd"), "023456789012000", seller, "BANDUNG", CompanyNpwp, "1500000", "150000", "0")
            ' MAX(ID) picks the faktur_pm row inserted just before, so this insert must directly
            ' follow that one. The period month and year come from the period date. The fixed
            ' createDate and userId 1 are what the list later shows as the creation date and the
            ' user "admin".
            Execute("INSERT INTO tbl_faktur (createDate, userId, fakturId, period_month, period_year, status, url) VALUES (@p0, @p1, (SELECT MAX(ID) FROM faktur_pm), @p2, @p3, @p4, @p5)",
                    "2026-01-02 10:20:30", 1, period.Month, period.Year, status, "http://127.0.0.1/x")
        Next
    End Sub

    ''' <summary>
    ''' Logs in, then opens the invoice list through the ribbon, so that Forms.IncomeTaxListForm is
    ''' the list the test drives.
    ''' </summary>
    Private Sub OpenList()
        StartLoggedIn()
        Ui.Run(Sub() Forms.MDIParent.RibbonButtonTaxIncome.PerformClick())
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and returns the invoice-number column (sub-item 3) of each row the
    ''' list view holds at that moment.
    ''' </summary>
    Private Function Shown() As String()
        Return Ui.Run(Function() Forms.IncomeTaxListForm.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).ToArray())
    End Function

    ''' <summary>
    ''' Counts only the checked items that ListView1 holds, that is, the rows of the page now shown.
    ''' </summary>
    Private Function Ticked() As Integer
        Return Ui.Run(Function() Forms.IncomeTaxListForm.ListView1.CheckedItems.Count)
    End Function

    ''' <summary>
    ''' Thirty invoices fall in this month and two in the month before. The first page ends at row
    ''' 25, so the current period's 30 rows make two pages. The list opens on the second page, rows
    ''' 26 to 30.
    ''' </summary>
    <Fact>
    Public Sub ListPagesTheInvoicesOfThePeriod()
        Seed(1, 30, Date.Today)
        ' These two fall outside the current period, so they only appear in the totals once the
        ' show filter is widened.
        Seed(31, 2, Date.Today.AddMonths(-1))
        OpenList()
        Ui.Run(Sub()
                   Dim list = Forms.IncomeTaxListForm
                   ' The last page shows first.
                   Assert.Equal("Row: 26 - 30", list.ToolStripLabelRow.Text)
                   ' The row total counts only the current period's 30 invoices, not all 32.
                   Assert.Equal("/ 30", list.ToolStripLabelRowTotal.Text)
                   Assert.Equal("/ 2", list.ToolStripLabelPageTotal.Text)
                   ' The last page holds 30 - 25 = 5 rows.
                   Assert.Equal(5, list.ListView1.Items.Count)
                   ' The first row on the last page is invoice 26. It shows the number with its
                   ' separators, a dotted NPWP, the DPP with dot thousands separators, and the
                   ' user and creation date from its tbl_faktur row.
                   Dim row = list.ListView1.Items(0)
                   Assert.Equal({"01", "0", "001-26.00000026", Date.Today.ToString("dd/MM/yyyy"), "02.345.678.9-012.000", "1.500.000", "admin", "02/01/2026", "new"},
                                {row.SubItems(1).Text, row.SubItems(2).Text, row.SubItems(3).Text, row.SubItems(6).Text, row.SubItems(7).Text, row.SubItems(10).Text, row.SubItems(13).Text, row.SubItems(14).Text, row.SubItems(15).Text})
                   ' Choosing page index 0 reloads the list with rows 1 to 25.
                   list.ToolStripComboBoxPage.SelectedIndex = 0
                   Assert.Equal("Row: 1 - 25", list.ToolStripLabelRow.Text)
                   Assert.Equal(25, list.ListView1.Items.Count)
                   ' Show option 1 widens the list beyond the current period, so the row total
                   ' becomes 32.
                   list.ToolStripComboBoxShow.SelectedIndex = 1
                   Assert.Equal("/ 32", list.ToolStripLabelRowTotal.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchByFieldOrAll()
        ' Three invoices, only the third with the seller "CV MAJU".
        Seed(1, 2, Date.Today)
        Seed(3, 1, Date.Today, seller:="CV MAJU")
        OpenList()
        Ui.Run(Sub()
                   Dim list = Forms.IncomeTaxListForm
                   ' The box must be wide enough to type into.
                   Assert.Equal(200, list.ToolStripTextBoxSearch.TextBox.Width)
                   list.ToolStripComboBoxSearch.SelectedIndex = 2
                   ' The lowercase "maju" still finds "CV MAJU", so this search ignores case.
                   list.ToolStripTextBoxSearch.Text = "maju"
                   list.ToolStripButtonSearch.PerformClick()
               End Sub)
        ' Only the third invoice matches.
        Assert.Equal({"001-26.00000003"}, Shown())
        Ui.Run(Sub()
                   Forms.IncomeTaxListForm.ToolStripComboBoxSearch.SelectedIndex = 0
                   ' "00000002" occurs only in invoice 2's number; invoices 1 and 3 end in 1 and
                   ' 3.
                   Forms.IncomeTaxListForm.ToolStripTextBoxSearch.Text = "00000002"
                   Forms.IncomeTaxListForm.ToolStripButtonSearch.PerformClick()
               End Sub)
        Assert.Equal({"001-26.00000002"}, Shown())
        ' Clearing the search shows all three invoices again.
        Ui.Run(Sub() Forms.IncomeTaxListForm.ToolStripButtonClear.PerformClick())
        Assert.Equal(3, Shown().Length)
    End Sub

    <Fact>
    Public Sub TicksAreKeptAcrossPagesUntilCancelled()
        ' There are 25 new and 3 exported invoices. The list opens on its last page, rows 26 to
        ' 28, which are the three exported ones.
        Seed(1, 25, Date.Today)
        Seed(26, 3, Date.Today, status:="exported")
        OpenList()
        Ui.Run(Sub()
                   Dim list = Forms.IncomeTaxListForm
                   list.ToolStripMenuItemSelectExported.PerformClick()
                   ' The cancel button's caption reports how many invoices are ticked.
                   Assert.Equal("3 selected", list.ToolStripButtonCancelSelected.Text)
                   list.ToolStripComboBoxPage.SelectedIndex = 0
                   list.ToolStripMenuItemSelectAll.PerformClick()
                   ' Select-all on the first page brings the count to 25 + 3 = 28, so the count
                   ' covers both pages and not just the shown one.
                   Assert.Equal("28 selected", list.ToolStripButtonCancelSelected.Text)
                   list.ToolStripMenuItemSelectNone.PerformClick()
                   list.ToolStripMenuItemSelectNew.PerformClick()
                   list.ToolStripComboBoxPage.SelectedIndex = 1
               End Sub)
        ' After the page switch, three rows of the shown page are still checked.
        Assert.Equal(3, Ticked())
        Ui.Run(Sub()
                   ' Export is enabled while any invoice is ticked. Cancel clears every tick,
                   ' which disables export and leaves no checked row.
                   Assert.True(Forms.IncomeTaxListForm.ToolStripSplitButtonExport.Enabled)
                   Forms.IncomeTaxListForm.ToolStripButtonCancelSelected.PerformClick()
                   Assert.False(Forms.IncomeTaxListForm.ToolStripSplitButtonExport.Enabled)
               End Sub)
        Assert.Equal(0, Ticked())
    End Sub

    ''' <summary>Two invoices imported through the scanner and ticked in the list.</summary>
    Private Sub ImportTwoAndTickThem()
        ' OpenInput already inserts the company and logs in. Calling StartLoggedIn as well would
        ' insert the company a second time.
        OpenInput(Function() Forms.IncomeTaxListForm.BarcodeScannerToolStripMenuItem)
        ' The barcode preview is turned off before the two scans.
        Ui.Run(Sub() Forms.IncomeTaxInputForm.CheckBoxPreviewBarcode.Checked = False)
        PressEnterWith(Invoice("0012612345678"))
        PressEnterWith(Invoice("0012612345679"))
        Ui.Run(Sub()
                   Forms.IncomeTaxInputForm.ToolStripButtonCloseBarcode.PerformClick()
                   ' Back in the list, select-all ticks both imported invoices.
                   Forms.IncomeTaxListForm.ToolStripMenuItemSelectAll.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub PreviewAStoredInvoice()
        ImportTwoAndTickThem()
        Ui.Run(Sub()
                   Dim list = Forms.IncomeTaxListForm
                   Dim bounds = list.ListView1.Items(1).Bounds
                   ' A right-button mouse-up inside the second row opens the context menu for that
                   ' row. The point is 40 pixels in from the left and halfway down.
                   Ui.Raise(list.ListView1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, bounds.X + 40, bounds.Y + bounds.Height \ 2, 0))
                   list.ToolStripMenuItemPreview.PerformClick()
                   list.ContextMenuStrip1.Close()
                   Dim preview = Forms.PreviewForm
                   Assert.True(preview.Visible)
                   ' The save button is hidden when previewing an invoice that is already stored.
                   Assert.False(preview.ToolStripButtonSave.Visible)
                   ' The code joins kdJenisTransaksi "01" and fgPengganti "0" into "010", then
                   ' adds the number formatted as "001-26.12345679".
                   Assert.Equal("010.001-26.12345679", preview.LabelCode.Text)
                   Assert.Equal("PT SUMBER JAYA", preview.LabelSellerName.Text)
                   Assert.Equal("02.345.678.9-012.000", preview.LabelSellerNPWP.Text)
                   Dim controls = AllControls(preview)
                   Dim texts = controls.Select(Function(c) c.Text).ToList()
                   ' The item's name " KERTAS A4 " is shown trimmed, with a second line built from
                   ' the unit price 50000 and the quantity 20.
                   Assert.Contains("KERTAS A4" & vbNewLine & "Rp 50.000 x 20", texts)
                   Assert.Contains("1.500.000", texts)
                   ' The amount stands beside its caption, and a one-line address is high enough to draw.
                   Dim caption = controls.First(Function(c) c.Text = "Harga Jual / Penggantian")
                   Dim table = CType(caption.Parent, TableLayoutPanel)
                   Assert.Equal("1.500.000", table.GetControlFromPosition(2, table.GetPositionFromControl(caption).Row)?.Text)
                   ' Each address label must be taller than one line of its font.
                   Assert.All({preview.LabelSellerAddress, preview.LabelBuyerAddress}, Sub(l) Assert.True(l.Height > l.Font.Height))
               End Sub)
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, putting each control before its children.
    ''' </summary>
    Private Shared Function AllControls(control As Control) As List(Of Control)
        Dim controls As New List(Of Control) From {control}
        For Each child As Control In control.Controls
            controls.AddRange(AllControls(child))
        Next
        Return controls
    End Function

    <Fact>
    Public Sub ExportTickedInvoicesToCsv()
        ImportTwoAndTickThem()
        Dim file = Path.Combine(Folder, "faktur.csv")
        ' The queued path is the answer the export takes for its file. seen marks how many
        ' messages were shown before, so ShownSince returns only those the export adds.
        Ui.Answers.Enqueue(file)
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub() Forms.IncomeTaxListForm.ToolStripMenuItemCSV.PerformClick())
        Assert.Contains("Export Data|Proses export CSV telah berhasil diselesaikan", Ui.ShownSince(seen))
        Dim tanggal = Date.Today.ToString("dd/MM/yyyy")
        ' The file has a header and then one semicolon-separated line per ticked invoice. Month
        ' and year are unpadded, the address is the full one from the server, and IS_CREDITABLE is
        ' 1.
        Assert.Equal({"FM;KD_JENIS_TRANSAKSI;FG_PENGGANTI;NOMOR_FAKTUR;MASA_PAJAK;TAHUN_PAJAK;TANGGAL_FAKTUR;NPWP;NAMA;ALAMAT_LENGKAP;JUMLAH_DPP;JUMLAH_PPN;JUMLAH_PPNBM;IS_CREDITABLE",
                      "FM;01;0;0012612345678;" & Date.Today.Month & ";" & Date.Today.Year & ";" & tanggal & ";023456789012000;PT SUMBER JAYA;JL. MERDEKA 1 BANDUNG;1500000;150000;0;1",
                      "FM;01;0;0012612345679;" & Date.Today.Month & ";" & Date.Today.Year & ";" & tanggal & ";023456789012000;PT SUMBER JAYA;JL. MERDEKA 1 BANDUNG;1500000;150000;0;1"},
                     IO.File.ReadAllLines(file))
        AssertExportedAndUnticked()
    End Sub

    <Fact>
    Public Sub ExportTickedInvoicesToXls()
        ImportTwoAndTickThem()
        Dim file = Path.Combine(Folder, "faktur.xls")
        Ui.Answers.Enqueue(file)
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub() Forms.IncomeTaxListForm.ToolStripMenuItemXLS.PerformClick())
        Assert.Contains("Export Data|Proses export XLS telah berhasil diselesaikan", Ui.ShownSince(seen))
        ' NPOI reads the workbook back as an HSSF (.xls) file.
        Using stream = IO.File.OpenRead(file)
            Dim sheet = New HSSFWorkbook(stream).GetSheetAt(0)
            ' The sheet holds three rows: the bold header and the two invoices.
            Assert.Equal(3, sheet.PhysicalNumberOfRows)
            Assert.Equal("IS_CREDITABLE", sheet.GetRow(0).GetCell(13).StringCellValue)
            Assert.True(sheet.GetRow(0).GetCell(0).CellStyle.GetFont(sheet.Workbook).IsBold)
            ' Row 2 is the second invoice; every checked cell holds a string.
            Dim row = sheet.GetRow(2)
            Assert.Equal({"FM", "01", "0", "0012612345679", Date.Today.ToString("dd/MM/yyyy"), "023456789012000", "1500000", "1"},
                         {0, 1, 2, 3, 6, 7, 10, 13}.Select(Function(c) row.GetCell(c).StringCellValue).ToArray())
            ' Format "@" makes the invoice-number cell text, so its leading zeros stay.
            Assert.Equal("@", row.GetCell(3).CellStyle.GetDataFormatString())
        End Using
        AssertExportedAndUnticked()
    End Sub

    ''' <summary>
    ''' After an export, both tbl_faktur rows are "exported", no tick remains and the first row's
    ''' status column (sub-item 15) shows the new status.
    ''' </summary>
    Private Sub AssertExportedAndUnticked()
        Assert.Equal(2, Query("SELECT COUNT(*) FROM tbl_faktur WHERE status = @p0", "exported").Rows(0)(0))
        Assert.Equal(0, Ticked())
        Assert.Equal("exported", Ui.Run(Function() Forms.IncomeTaxListForm.ListView1.Items(0).SubItems(15).Text))
    End Sub

End Class
