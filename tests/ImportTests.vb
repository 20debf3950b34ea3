Imports System.IO

''' <summary>Jobs 10 to 12: invoices read from files, a barcode scanner and a webcam.</summary>
Public Class ImportTests
    Inherits ProgramTest

    ''' <summary>Adds the files through the open dialog and ticks them all.</summary>
    Private Sub AddFiles(ParamArray files As String())
        ' Each path is queued before its own click of Add, so every click takes one file.
        For Each file In files
            Ui.Answers.Enqueue(file)
            Ui.Run(Sub() Forms.IncomeTaxInputForm.ToolStripButtonAdd.PerformClick())
        Next
        ' Every row is ticked afterwards, including rows from earlier calls, because Remove drops
        ' the ticked rows, as RemoveFilesFromTheList shows.
        Ui.Run(Sub()
                   For Each item As ListViewItem In Forms.IncomeTaxInputForm.ListView1.Items
                       item.Checked = True
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' The blank 200 by 200 PNG carries no QR code, which gives the "QRCode tidak terbaca" case.
    ''' </summary>
    Private Function Blank(name As String) As String
        Dim file = Path.Combine(Folder, name)
        Using image As New Bitmap(200, 200)
            image.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Each row reads as "name: status" from sub-items 1 and 2; before a save the status is empty,
    ''' as in "b.png: ".
    ''' </summary>
    Private Function FileStatus() As String()
        Return Ui.Run(Function() Forms.IncomeTaxInputForm.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & ": " & i.SubItems(2).Text).ToArray())
    End Function

    <Fact>
    Public Sub ImportFromPngAndPdfFiles()
        OpenInput(Function() Forms.IncomeTaxListForm.FileScanPDFImageToolStripMenuItem)
        Dim png = QrPng(Invoice("0012612345678"), "faktur1.png")
        ' This invoice is dated three months back and is still accepted, while the four-month-old
        ' one in EachRefusalIsReportedPerFile is refused.
        Dim pdf = QrPdf(Invoice("0012612345679", tanggal:=Date.Today.AddMonths(-3)), "faktur2.pdf")
        AddFiles(png, pdf)
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub() Forms.IncomeTaxInputForm.ToolStripButtonSave.PerformClick())
        Assert.Contains("Simpan Data|Proses simpan data telah dilakukan", Ui.ShownSince(seen))
        Assert.Equal({"faktur1.png: Data Anda berhasil diimpor", "faktur2.pdf: Data Anda berhasil diimpor"}, FileStatus())
        ' The join pairs each faktur_pm row with its tbl_faktur row. Ordering by nomorFaktur makes
        ' row 0 the PNG's invoice (…678) and row 1 the PDF's (…679).
        Dim stored = Query("SELECT nomorFaktur, tanggalFaktur, status, userId, period_month, url FROM faktur_pm, tbl_faktur WHERE faktur_pm.ID = tbl_faktur.fakturId ORDER BY nomorFaktur")
        Assert.Equal(2, stored.Rows.Count)
        Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), stored.Rows(0)("tanggalFaktur"))
        ' Status "new", userId 1 for the logged-in user, and the current month as period_month.
        Assert.Equal({"new", "1", Date.Today.Month.ToString()}, {stored.Rows(0)("status").ToString(), stored.Rows(0)("userId").ToString(), stored.Rows(0)("period_month").ToString()})
        Assert.StartsWith("http://127.0.0.1:", stored.Rows(1)("url").ToString())
        ' One invoice gives two faktur_trans rows, as ScannerWithPreviewSavesFromThePreview shows,
        ' so the two invoices give 4.
        Assert.Equal(4, Count("faktur_trans"))
        Assert.Equal("KERTAS A4", Query("SELECT nama FROM faktur_trans ORDER BY ID").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub RemoveFilesFromTheList()
        OpenInput(Function() Forms.IncomeTaxListForm.FileScanPDFImageToolStripMenuItem)
        ' The QR codes hold the plain text "a" and "b", not invoice URLs.
        AddFiles(QrPng("a", "a.png"), QrPng("b", "b.png"))
        Ui.Run(Sub()
                   Dim form = Forms.IncomeTaxInputForm
                   ' Row 1 (b.png) is unticked, so Remove drops only the ticked a.png. The row
                   ' left is then ticked again so that Save acts on it.
                   form.ListView1.Items(1).Checked = False
                   form.ToolStripButtonRemove.PerformClick()
                   form.ListView1.Items(0).Checked = True
               End Sub)
        Assert.Equal({"b.png: "}, FileStatus())
        ' The file that stays is the one saved: its QR holds no URL the server knows.
        Ui.Run(Sub() Forms.IncomeTaxInputForm.ToolStripButtonSave.PerformClick())
        Assert.Equal({"b.png: Masalah koneksi ke eFaktur : Internet Connection Error"}, FileStatus())
    End Sub

    ''' <summary>Two files of one name from two folders, and the list after another tab.</summary>
    <Fact>
    Public Sub FilesOfOneNameFromTwoFoldersStayApart()
        OpenInput(Function() Forms.IncomeTaxListForm.FileScanPDFImageToolStripMenuItem)
        Directory.CreateDirectory(Path.Combine(Folder, "a"))
        Directory.CreateDirectory(Path.Combine(Folder, "b"))
        ' Both files are named faktur.png but sit in different subfolders, so the rows must be
        ' told apart by full path.
        Dim a = QrPng(Invoice("0012612345678"), "a/faktur.png")
        Dim b = QrPng(Invoice("0012612345679"), "b/faktur.png")
        AddFiles(a, b)
        Ui.Run(Sub() Forms.IncomeTaxInputForm.ToolStripButtonSave.PerformClick())
        ' Each row reads its own file once, so none is found stored already.
        Assert.Empty(FILE_FAIL)
        Assert.Equal(2, Count("tbl_faktur"))
        ' Removing the second row drops its own path, so that file can be added again.
        Ui.Run(Sub()
                   ' After the save all rows are still ticked. Unticking row 0 leaves only row 1,
                   ' the b file, to be removed.
                   Forms.IncomeTaxInputForm.ListView1.Items(0).Checked = False
                   Forms.IncomeTaxInputForm.ToolStripButtonRemove.PerformClick()
               End Sub)
        AddFiles(b)
        ' Two rows means the re-added b file was listed again, not refused as already present.
        Assert.Equal(2, FileStatus().Length)
        ' Another tab and back empties the list, and a file can be added again.
        Ui.Run(Sub()
                   ' Selecting tab 1 and then tab 0 again is what empties the list checked below.
                   Forms.IncomeTaxInputForm.TabControl1.SelectedIndex = 1
                   Forms.IncomeTaxInputForm.TabControl1.SelectedIndex = 0
               End Sub)
        AddFiles(a)
        ' Only the re-added file is listed, and its status is still empty.
        Assert.Equal({"faktur.png: "}, FileStatus())
    End Sub

    ''' <summary>Each refusal of XmlModule, and an unreadable QR code, in one batch.</summary>
    <Fact>
    Public Sub EachRefusalIsReportedPerFile()
        ' This invoice number is stored in advance, so stored.png meets it as a duplicate.
        Execute("INSERT INTO faktur_pm (kdJenisTransaksi, fgPengganti, nomorFaktur) VALUES (@p0, @p1, @p2)", "01", "0", "0012600000001")
        OpenInput(Function() Forms.IncomeTaxListForm.FileScanPDFImageToolStripMenuItem)
        ' Each file hits one refusal: a URL the server does not know, a buyer NPWP that does not
        ' match the company's, a date four months back, an already stored number, a URL on port 9
        ' that gets no answer, and an image with no QR code.
        AddFiles(QrPng(UrlOf("tidakada"), "unknown.png"),
                 QrPng(Invoice("0012600000002", buyer:="019999999999000"), "npwp.png"),
                 QrPng(Invoice("0012600000003", tanggal:=Date.Today.AddMonths(-4)), "old.png"),
                 QrPng(Invoice("0012600000001"), "stored.png"),
                 QrPng("http://127.0.0.1:9/validasi/faktur/x", "noxml.png"),
                 Blank("blank.png"))
        Ui.Run(Sub() Forms.IncomeTaxInputForm.ToolStripButtonSave.PerformClick())
        ' The statuses come in the order the files were added, and with every file refused,
        ' nothing reaches tbl_faktur.
        Assert.Equal({"unknown.png: Data invalid (Faktur tidak ditemukan)",
                      "npwp.png: NPWP pembeli tidak sesuai dengan data perusahaan",
                      "old.png: Tanggal faktur lebih 3 bulan dari data periode",
                      "stored.png: Nomor Faktur sudah ada di Database",
                      "noxml.png: Masalah koneksi ke eFaktur : Internet Connection Error",
                      "blank.png: QRCode tidak terbaca"}, FileStatus())
        Assert.Equal(0, Count("tbl_faktur"))
    End Sub

    <Fact>
    Public Sub TrialStoresAtMostFiftyInvoices()
        ' With 49 stored rows and a limit of 50, there is room for one more invoice.
        For i = 1 To 49
            Execute("INSERT INTO tbl_faktur (status) VALUES (@p0)", "new")
        Next
        OpenInput(Function() Forms.IncomeTaxListForm.BarcodeScannerToolStripMenuItem)
        AddFiles(QrPng(Invoice("0012612345678"), "a.png"), QrPng(Invoice("0012612345679"), "b.png"))
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub() Forms.IncomeTaxInputForm.ToolStripButtonSave.PerformClick())
        Assert.Contains("Simpan Data|Batas menyimpan 1 data lagi." & vbCrLf & "Masukkan lisensi untuk dapat menyimpan data.", Ui.ShownSince(seen))
        ' The two-invoice batch exceeds the room left, so it is refused as a whole and the count
        ' stays at 49.
        Assert.Equal(49, Count("tbl_faktur"))
        ' A 50th row reaches the limit, so even a single invoice from the scanner is refused, and
        ' faktur_pm stays empty.
        Execute("INSERT INTO tbl_faktur (status) VALUES (@p0)", "new")
        seen = Ui.Shown.Count
        PressEnterWith(Invoice("0012612345680"))
        Assert.Contains("Simpan Data|Tidak dapat menyimpan lebih dari 50 data.", Ui.ShownSince(seen))
        Assert.Equal(0, Count("faktur_pm"))
    End Sub

    <Fact>
    Public Sub ImportFromBarcodeScanner()
        OpenInput(Function() Forms.IncomeTaxListForm.BarcodeScannerToolStripMenuItem)
        ' With the preview off, Enter imports at once; ScannerWithPreviewSavesFromThePreview shows
        ' that with it on, nothing is stored until the preview's Save.
        Ui.Run(Sub() Forms.IncomeTaxInputForm.CheckBoxPreviewBarcode.Checked = False)
        Dim seen = Ui.Shown.Count
        PressEnterWith(Invoice("0012612345678"))
        Assert.Contains("Impor Berhasil|Data Anda berhasil diimpor", Ui.ShownSince(seen))
        ' The barcode text box is cleared after a successful import.
        Assert.Equal("", Ui.Run(Function() Forms.IncomeTaxInputForm.TextBoxContentBarcode.Text))
        Assert.Equal(1, Count("tbl_faktur"))
        ' The list shows the new invoice.
        Assert.Equal("001-26.12345678", Ui.Run(Function() Forms.IncomeTaxListForm.ListView1.Items(0).SubItems(3).Text))
    End Sub

    <Fact>
    Public Sub ScannerWithPreviewSavesFromThePreview()
        OpenInput(Function() Forms.IncomeTaxListForm.BarcodeScannerToolStripMenuItem)
        PressEnterWith(Invoice("0012612345678"))
        Assert.Equal(0, Count("tbl_faktur"))
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Dim preview = Forms.PreviewForm
                   Assert.True(preview.Visible)
                   Assert.True(preview.ToolStripButtonSave.Visible)
                   Assert.Equal("010.001-26.12345678", preview.LabelCode.Text)
                   Assert.Equal("01.234.567.8-901.000", preview.LabelBuyerNPWP.Text)
                   preview.ToolStripButtonSave.PerformClick()
               End Sub)
        Assert.Contains("Impor Berhasil|Data Anda berhasil diimpor", Ui.ShownSince(seen))
        Assert.Equal(1, Count("tbl_faktur"))
        Assert.Equal(2, Count("faktur_trans"))
    End Sub

    <Fact>
    Public Sub ImportFromWebcam()
        ' The webcam library reads this folder, and each image file in it is one camera listed by
        ' its file name, so the list shows "kamera1.png".
        Dim camera = Path.Combine(Folder, "camera")
        Directory.CreateDirectory(camera)
        Dim url = Invoice("0012612345678")
        File.Copy(QrPng(url, "frame.png"), Path.Combine(camera, "kamera1.png"))
        Environment.SetEnvironmentVariable("SEFA_WEBCAM_DIR", camera)
        Try
            OpenInput(Function() Forms.IncomeTaxListForm.WebcamToolStripMenuItem)
            Ui.Run(Sub()
                       Dim form = Forms.IncomeTaxInputForm
                       Assert.Equal({"kamera1.png"}, form.ComboBox1.Items.Cast(Of Object).Select(Function(c) c.ToString()).ToArray())
                       ' The preview is turned off so that the frame read from the camera is saved
                       ' directly.
                       form.CheckBoxPreviewWebcam.Checked = False
                       form.ComboBox1.SelectedIndex = 0
                   End Sub)
            ' A read frame stops the camera.
            Ui.WaitUntil(Function() Forms.IncomeTaxInputForm.ComboBox1.SelectedIndex = -1)
            ' Label1 shows the URL decoded from the frame.
            Assert.Equal(url, Ui.Run(Function() Forms.IncomeTaxInputForm.Label1.Text))
            Assert.Equal(1, Count("tbl_faktur"))
        Finally
            ' The variable is cleared in Finally so that later tests find no camera even when an
            ' assertion fails.
            Environment.SetEnvironmentVariable("SEFA_WEBCAM_DIR", Nothing)
        End Try
    End Sub

End Class
