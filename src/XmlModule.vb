' Imports e-Faktur tax invoices from a QR-code URL: ParseXml fetches the URL's content, checks
' that it is XML, and projects the invoice header and its item lines with LINQ. It then checks the
' buyer tax number and the period, and saves the header, items and a tracking row to SQLite. A
' filename of "ScanQRCode" marks interactive scanning, where problems appear in message boxes. Any
' other name is a batch file, whose result is appended to the shared pass/fail lists. The header
' insert must run first, because the items and tracking row store its returned ID.
Imports SEFA.DbSqliteModule
Imports SEFA.FunctionModule

Module XmlModule

    ''' <summary>
    ''' ParseXml only appends to these four lists and nothing here clears them, so entries pile up
    ''' across calls until a caller resets them.
    ''' </summary>
    Public FILE_PASS As New ArrayList()
    Public FILE_FAIL As New ArrayList()
    Public MSG_PASS As New ArrayList()
    Public MSG_FAIL As New ArrayList()
    ''' <summary>
    ''' When True, a scanned code opens the preview form instead of being saved.
    ''' </summary>
    Public VIEW_FP As Boolean = False

    Public Sub ParseXml(ByVal qrcode As String, ByVal filename As String)
        Dim xmlData As String = GetXml(qrcode, filename)
        ' An empty response is reported as an invalid URL and nothing is parsed.
        If (xmlData = String.Empty) Then
            Dim cap As String = "Baca QRCode"
            Dim msg As String = "URL tidak valid"
            ' In batch mode the file name goes to FILE_FAIL and a "name ==> message" line to
            ' MSG_FAIL, so both lists grow together.
            If (filename = "ScanQRCode") Then
                MessageBox.Show(msg, cap, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                FILE_FAIL.Add(filename)
                MSG_FAIL.Add(filename & " ==> " & msg)
            End If
            Exit Sub
        End If
        ' The check ignores case and matches "<?xml" anywhere in the response. A reply without it
        ' is treated as a connection problem, and the raw reply is added to the message.
        If (xmlData.ToLower().IndexOf("<?xml") <= -1) Then
            Dim cap As String = "Koneksi eFaktur"
            Dim msg As String = "Masalah koneksi ke eFaktur"
            If (filename = "ScanQRCode") Then
                MessageBox.Show(msg & vbCrLf & xmlData, cap, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                FILE_FAIL.Add(filename)
                MSG_FAIL.Add(filename & " ==> " & msg & " : " & xmlData)
            End If
            Exit Sub
        End If

        ' Once the declaration is present, malformed XML makes XDocument.Parse throw, and that
        ' exception is not caught here.
        Dim doc = XDocument.Parse(xmlData)
        'tambahan
        Dim kdtransaksi As String
        Try
            ' If the root has no kdJenisTransaksi element, Element returns Nothing and .Value
            ' throws. The catch then reads the root's statusApproval to explain the rejection.
            kdtransaksi = doc.Root.Element("kdJenisTransaksi").Value
        Catch dError As Exception
            Dim cap As String = "Baca XML"
            Dim msg As String = "Data invalid"
            If (filename = "ScanQRCode") Then
                MessageBox.Show(msg & vbCrLf & doc.Root.Element("statusApproval").Value, cap, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                FILE_FAIL.Add(filename)
                MSG_FAIL.Add(filename & " ==> " & msg & " (" & doc.Root.Element("statusApproval").Value & ")")
            End If
            Exit Sub
        End Try


        ' Both results are deferred LINQ queries, so each later enumeration (validation, insert)
        ' re-reads the document.
        Dim arrFakturPm = ParseXmlFakturPm(doc)
        Dim arrFakturTr = ParseXmlFakturTr(doc)

        'validasi npwp
        If (ValidationNPWP(arrFakturPm) = False) Then
            Dim cap As String = "Simpan Data"
            Dim msg As String = "NPWP pembeli tidak sesuai dengan data perusahaan"
            If (filename = "ScanQRCode") Then
                MessageBox.Show(msg, cap, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                FILE_FAIL.Add(filename)
                MSG_FAIL.Add(filename & " ==> " & msg)
            End If
            Exit Sub
        End If

        'validasi periode
        If (ValidationPeriod(arrFakturPm) = False) Then
            Dim cap As String = "Simpan Data"
            Dim msg As String = "Tanggal faktur lebih 3 bulan dari data periode"
            If (filename = "ScanQRCode") Then
                MessageBox.Show(msg, cap, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                FILE_FAIL.Add(filename)
                MSG_FAIL.Add(filename & " ==> " & msg)
            End If
            Exit Sub
        End If

        ' Only interactive scans can be previewed; batch files always go on to the insert.
        If (filename = "ScanQRCode") Then 'cek kalau dari kamera/scan
            If (VIEW_FP = True) Then
                ' The preview receives the parsed queries and the URL and returns before any
                ' database write.
                PreviewForm.arrFakturPm = arrFakturPm
                PreviewForm.arrFakturTr = arrFakturTr
                PreviewForm.urlBarcode = qrcode
                IncomeTaxListForm.FormInsidePanel(PreviewForm)
                Exit Sub
            End If
        End If

        ' A return of 0 means the invoice key already exists or no header element was found.
        Dim idFpm As Integer = DBInsertFakturPm(arrFakturPm)


        If (idFpm = 0) Then
            Dim cap As String = "Baca XML"
            Dim msg As String = "Nomor Faktur sudah ada di Database"
            If (filename = "ScanQRCode") Then
                MessageBox.Show(msg, cap, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                FILE_FAIL.Add(filename)
                MSG_FAIL.Add(filename & " ==> " & msg)
            End If
            Exit Sub
        End If

        ' Item rows and the tracking row are linked to the new header through idFpm.
        DbInsertFakturTr(arrFakturTr, idFpm)
        DbInsertFakturDt(idFpm, qrcode)
        ' Refreshes the list form so the new invoice shows up.
        Call IncomeTaxListForm.CalcPage(IncomeTaxListForm.GetQueryDbAll())
        Dim cpf As String = "Impor Berhasil"
        Dim msg_ As String = "Data Anda berhasil diimpor"
        If (filename = "ScanQRCode") Then
            ' For scans, the success box appears only when the input form's checkbox is ticked;
            ' nothing is recorded in the pass lists.
            If (IncomeTaxInputForm.CheckBoxMessageBarcode.Checked = True) Then
                MessageBox.Show(msg_, cpf, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            FILE_PASS.Add(filename)
            MSG_PASS.Add(filename & " ==> " & msg_)
        End If
    End Sub

    ''' <summary>
    ''' Returns an untyped query of anonymous objects, so callers read fields such as nomorFaktur by
    ''' late binding. A missing child element throws only when the query is enumerated.
    ''' </summary>
    Private Function ParseXmlFakturPm(ByVal doc As XDocument)
        Dim arrFakturPm = From fpm In doc.Descendants("resValidateFakturPm") _
        Select kdJenisTransaksi = fpm.Element("kdJenisTransaksi").Value, fgPengganti = fpm.Element("fgPengganti").Value, nomorFaktur = fpm.Element("nomorFaktur").Value, _
               tanggalFaktur = ConvertDateIdToEn(fpm.Element("tanggalFaktur").Value), npwpPenjual = fpm.Element("npwpPenjual").Value, namaPenjual = fpm.Element("namaPenjual").Value, alamatPenjual = fpm.Element("alamatPenjual").Value, _
               npwpLawanTransaksi = fpm.Element("npwpLawanTransaksi").Value, namaLawanTransaksi = fpm.Element("namaLawanTransaksi").Value, alamatLawanTransaksi = fpm.Element("alamatLawanTransaksi").Value, jumlahDpp = fpm.Element("jumlahDpp").Value, _
               jumlahPpn = fpm.Element("jumlahPpn").Value, jumlahPpnBm = fpm.Element("jumlahPpnBm").Value, statusApproval = fpm.Element("statusApproval").Value, statusFaktur = fpm.Element("statusFaktur").Value
        Return arrFakturPm
    End Function

    ''' <summary>
    ''' Each detailTransaksi element becomes one item. Only the name is trimmed; amounts stay as
    ''' strings.
    ''' </summary>
    Private Function ParseXmlFakturTr(ByVal doc As XDocument)
        Dim arrFakturTr = From ftr In doc.Descendants("detailTransaksi") _
                            Select nama = ftr.Element("nama").Value.Trim(), hargaSatuan = ftr.Element("hargaSatuan").Value, jumlahBarang = ftr.Element("jumlahBarang").Value, hargaTotal = ftr.Element("hargaTotal").Value, diskon = ftr.Element("diskon").Value, _
                                   dpp = ftr.Element("dpp").Value, ppn = ftr.Element("ppn").Value, tarifPpnbm = ftr.Element("tarifPpnbm").Value, ppnbm = ftr.Element("ppnbm").Value
        Return arrFakturTr
    End Function


    Private Function GetXml(ByVal url As String, ByVal filename As String) As String
        ' The content is fetched from url alone.
        Return GetContent(url)
    End Function

    ''' <summary>
    ''' '''''''''' DATABASE SAVE '''''''''''''
    ''' </summary>
    Public Function DBInsertFakturPm(ByVal data) As Integer
        ' lastId stays 0 if the query yields no element, and ParseXml then reports that as a
        ' duplicate.
        Dim fakturPm(,) As String, lastId As Integer = 0
        Dim table As String = "faktur_pm"
        For Each fpm In data
            ' The duplicate key combines three fields, so the same nomorFaktur with a different
            ' fgPengganti counts as a new invoice.
            Dim fakturPmWhere(,) As String = {{"kdJenisTransaksi", fpm.kdJenisTransaksi},
                                              {"fgPengganti", fpm.fgPengganti},
                                              {"nomorFaktur", fpm.nomorFaktur}}
            'validasi sudah ada
            If (DbCount(table, fakturPmWhere) > 0) Then
                ' Stops at the first duplicate; rows already inserted for earlier elements in this
                ' loop remain.
                Return 0
            End If

            fakturPm = {{"kdJenisTransaksi", fpm.kdJenisTransaksi},
                        {"fgPengganti", fpm.fgPengganti},
                        {"nomorFaktur", fpm.nomorFaktur},
                        {"tanggalFaktur", ConvertStrToSqlDate(fpm.tanggalFaktur)},
                        {"npwpPenjual", fpm.npwpPenjual},
                        {"namaPenjual", fpm.namaPenjual},
                        {"alamatPenjual", fpm.alamatPenjual},
                        {"npwpLawanTransaksi", fpm.npwpLawanTransaksi},
                        {"namaLawanTransaksi", fpm.namaLawanTransaksi},
                        {"alamatLawanTransaksi", fpm.alamatLawanTransaksi},
                        {"jumlahDpp", fpm.jumlahDpp},
                        {"jumlahPpn", fpm.jumlahPpn},
                        {"jumlahPpnBm", fpm.jumlahPpnBm},
                        {"statusApproval", fpm.statusApproval},
                        {"statusFaktur", fpm.statusFaktur}}
            DbInsert(table, fakturPm)

            'memperoleh id terakhir
            lastId = DbGetData(table, {"ID"}, fakturPmWhere)(0, 0)
        Next
        ' With several header elements, only the last one's ID is returned.
        Return lastId
    End Function


    Public Sub DbInsertFakturTr(ByVal data As Object, ByVal idFpm As Integer)
        Dim fakturTr(,) As String 'arrays
        Dim table As String
        For Each ftr In data
            table = "faktur_trans"
            ' The header ID is stored as a string like every other column here.
            fakturTr = {{"fakturId", idFpm.ToString()},
                            {"nama", ftr.nama},
                            {"hargaSatuan", ftr.hargaSatuan},
                            {"jumlahBarang", ftr.jumlahBarang},
                            {"hargaTotal", ftr.hargaTotal},
                            {"diskon", ftr.diskon},
                            {"dpp", ftr.dpp},
                            {"ppn", ftr.ppn},
                            {"tarifPpnbm", ftr.tarifPpnbm},
                            {"ppnbm", ftr.ppnbm}}
            DbInsert(table, fakturTr)
        Next
    End Sub


    Public Sub DbInsertFakturDt(ByVal idFpm As Integer, ByVal url As String)
        ' DATE_PERIOD must hold a month name and a year separated by a space. For example, "X
        ' 2023" gives arrStr(0) = "X" for GetMonthNumber and arrStr(1) = "2023", which is
        ' converted implicitly to 2023.
        Dim arrStr() As String = DATE_PERIOD.Split(" ")
        Dim monthNumber As Integer = GetMonthNumber(arrStr(0), "ID")
        Dim yearNumber As Integer = arrStr(1)
        Dim table As String = "tbl_faktur"

        ' createDate is local time as "yyyy-MM-dd HH:mm:ss". userId is looked up in tbl_user by
        ' the current USER_NAME, and each imported invoice starts with status "new".
        Dim fakturDt(,) As String = {{"createDate", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")},
                                     {"userId", DbGetData("tbl_user", {"ID"}, {{"username", USER_NAME}})(0, 0)},
                                     {"fakturId", idFpm},
                                     {"period_month", monthNumber},
                                     {"period_year", yearNumber},
                                     {"status", "new"},
                                     {"url", url}}
        DbInsert(table, fakturDt)
    End Sub


End Module
