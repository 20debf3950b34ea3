' Shows a tax invoice preview: a header with date, invoice code, seller and buyer, then an item
' table with totals. On load, a non-empty strReport selects PreviewDB, which reads one invoice by
' ID through the database helpers; otherwise PreviewXML reads the Object-typed arrFakturPm and
' arrFakturTr by late binding. Both paths fill the labels, wrap the addresses with AutoSizeAddress
' and pass a detail array and a 2-by-6 totals array to GenerateTLP. GenerateTLP swaps row 3 of
' TableLayoutPanelMain for the table built by TLP_Trans. Shown then fits the panels to the scroll
' state, and Save writes header, items and barcode URL before refreshing the list form.
Option Explicit Off

Public Class PreviewForm

#Region " Variables "
    ''' <summary>
    ''' Caption and text of the message boxes shown by the save handler.
    ''' </summary>
    Private strBar, strMsg As String
    ''' <summary>
    ''' Pipe-separated record whose second field holds the invoice ID read by PreviewDB; it needs at
    ''' least one "|", or arrStr(1) throws.
    ''' </summary>
    Public Property strReport As String
    ''' <summary>
    ''' Stored with the new record ID by DbInsertFakturDt after a successful save.
    ''' </summary>
    Public Property urlBarcode As String
    ''' <summary>
    ''' Enumerable of header objects whose members are read by late binding in PreviewXML and passed
    ''' whole to DBInsertFakturPm.
    ''' </summary>
    Public Property arrFakturPm As Object
    ''' <summary>
    ''' Enumerable of item objects, one per table row, read by late binding in PreviewXML and passed
    ''' to DbInsertFakturTr.
    ''' </summary>
    Public Property arrFakturTr As Object
#End Region

#Region " Functions and Subs "
    Private Sub PreviewForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Seller and buyer sections take the date/code section's width first, because
        ' AutoSizeAddress reads the SellerData and BuyerData widths to wrap the addresses.
        InitializeSize(TableLayoutPanelDateCode.Width)

        ' In VB a String compared with Nothing equals the empty string, so both Nothing and ""
        ' take the PreviewXML branch.
        If strReport <> Nothing Then
            PreviewDB()
        Else
            PreviewXML()
        End If

    End Sub

    Private Sub PreviewForm_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

        ' Example: PanelBG 800 px wide, a left offset of 10 and a 17 px scroll bar give Panel1 783
        ' px and sections and main table 736 px; without the bar Panel1 is 800 px, the main table
        ' 770 px, and the sections keep their Load width.
        Dim intPadding As Integer = TableLayoutPanelMain.Location.X * 3
        ' Height is taken before the width branch, from the main table as Load filled it plus
        ' title and toolbar.
        Panel1.Height = TableLayoutPanelMain.Height + LabelTitle.Height + ToolStrip1.Height

        If PanelBG.VerticalScroll.Visible Then
            Panel1.Width = PanelBG.Width - SystemInformation.VerticalScrollBarWidth
            InitializeSize(Panel1.Width - intPadding - SystemInformation.VerticalScrollBarWidth)
            TableLayoutPanelMain.Width = Panel1.Width - intPadding - SystemInformation.VerticalScrollBarWidth
        Else
            Panel1.Width = PanelBG.Width
            TableLayoutPanelMain.Width = Panel1.Width - intPadding
        End If

    End Sub

    ''' <summary>
    ''' Gives the two seller and two buyer tables one common width; the date/code and main tables
    ''' are not touched.
    ''' </summary>
    Private Sub InitializeSize(ByVal w As Integer)

        TableLayoutPanelSellerTitle.Width = w
        TableLayoutPanelSellerData.Width = w

        TableLayoutPanelBuyerTitle.Width = w
        TableLayoutPanelBuyerData.Width = w

    End Sub

    ''' <summary>
    ''' Returns the single-line width of the label's text in pixels in its own font; Using disposes
    ''' the Graphics object when Return leaves the block.
    ''' </summary>
    Private Function GetMeasureWidth(lbl As Label) As Single

        Using g As Graphics = lbl.CreateGraphics
            Dim _size As SizeF = g.MeasureString(lbl.Text, lbl.Font)

            Return _size.Width
        End Using

    End Function

    ''' <summary>
    ''' Wraps an address label by hand: usable width is the table width less Label8, Label11 and 24
    ''' px, and the line count is the measured text width over it, at 14 px per line.
    ''' </summary>
    Private Sub AutoSizeAddress(lbl As Label, tlp As TableLayoutPanel)

        ' A zero iWidth makes the ratio infinite or NaN and its conversion to Integer throws; a
        ' negative one gives a count of zero or less and falls back to one line.
        Dim iWidth As Integer = tlp.Width - (Label8.Width + Label11.Width) - 24
        ' The Single is narrowed to Integer implicitly; empty text measures near zero, so it also
        ' ends with the one-line height.
        Dim intString As Integer = GetMeasureWidth(lbl) - lbl.Margin.Left * 2
        ' Example: 900 px of text in 440 px gives 3 lines and a height of 42 px. A single line
        ' gets 14 px, as a 13 px label draws no text.
        Dim intRow As Integer = Math.Ceiling(intString / iWidth)

        lbl.Width = iWidth
        lbl.Height = If(intRow > 1, intRow * 14, 14)
        ' Lets the table grow to the label's new height.
        tlp.AutoSize = True

    End Sub

    ''' <summary>
    ''' Loads one invoice by the ID in strReport and builds the same arrays as PreviewXML; a
    ''' matching faktur_pm row is required, since Rows(0) throws on an empty result.
    ''' </summary>
    Private Sub PreviewDB()

        '
        ' Function   : Preview tenant terpilih di Form Preview dengan data yang
        '              telah ditambahkan manual oleh user di Form Tambah
        '

        ToolStripButtonSave.Visible = False

        ' Val keeps only the leading number of the ID field, so the WHERE clause receives a
        ' numeric value.
        Dim arrStr() As String = strReport.Split("|"), arrFaktur(,), arrTotal(,) As String
        Dim strBuyer, strAddressBuyer, strNPWPBuyer, strSeller, strAddressSeller, strNPWPSeller As String
        Dim strDatabase, strQueryFaktur As String, dsFaktur As DataTable, iRow, iCol As Integer, i, j As Integer
        Dim hargaTotal_, diskon_, dpp_, ppn_, tarifppnbm_, ppnbm_ As Double
        Dim strFLP, strDate As String

        ' The || operator joins transaction code, replacement flag and number into one Faktur
        ' column, the same string PreviewXML builds with & before FormatFaktur.
        strQueryFaktur = "SELECT [ID], " _
                        & "[kdJenisTransaksi] || [fgPengganti] || [nomorFaktur] AS [Faktur], " _
                        & "[tanggalFaktur], " _
                        & "[npwpPenjual], " _
                        & "[namaPenjual], " _
                        & "[alamatPenjual], " _
                        & "[npwpLawanTransaksi], " _
                        & "[namaLawanTransaksi], " _
                        & "[alamatLawanTransaksi] , " _
                        & "[jumlahDpp], " _
                        & "[jumlahPpn], " _
                        & "[jumlahPpnBm], " _
                        & "[statusApproval], " _
                        & "[statusFaktur] " _
                        & "FROM [faktur_pm] " _
                        & "WHERE [ID]=" & Val(arrStr(1))

        dsFaktur = DbSLoadDataQuery(strQueryFaktur)

        ' Parsed and formatted with the current culture, unlike PreviewXML, which fixes en-US
        ' input and id-ID output.
        strDate = DateTime.Parse(dsFaktur.Rows(0)("tanggalFaktur").ToString()).ToString("d MMMM yyyy")
        strFLP = FormatFaktur(dsFaktur.Rows(0)("Faktur").ToString())

        LabelDate.Text = strDate
        LabelCode.Text = strFLP

        strSeller = dsFaktur.Rows(0)("namaPenjual").ToString()
        strAddressSeller = dsFaktur.Rows(0)("alamatPenjual").ToString()
        strNPWPSeller = FormatNPWP(dsFaktur.Rows(0)("npwpPenjual").ToString())

        LabelSellerName.Text = strSeller
        LabelSellerAddress.Text = strAddressSeller
        LabelSellerNPWP.Text = strNPWPSeller
        AutoSizeAddress(LabelSellerAddress, TableLayoutPanelSellerData)

        strBuyer = dsFaktur.Rows(0)("namaLawanTransaksi").ToString()
        strAddressBuyer = dsFaktur.Rows(0)("alamatLawanTransaksi").ToString()
        strNPWPBuyer = FormatNPWP(dsFaktur.Rows(0)("npwpLawanTransaksi").ToString())

        LabelBuyerName.Text = strBuyer
        LabelBuyerAddress.Text = strAddressBuyer
        LabelBuyerNPWP.Text = strNPWPBuyer
        AutoSizeAddress(LabelBuyerAddress, TableLayoutPanelBuyerData)

        strDatabase = "faktur_trans"

        ' One filter pair: column name fakturId and the ID text taken from strReport as is, not
        ' through Val.
        Dim dvFakturTr As DataTable, arrFrom(0, 1) As String
        arrFrom(0, 0) = "fakturId"
        arrFrom(0, 1) = arrStr(1)

        dvFakturTr = DbLoadData(strDatabase, arrFrom)

        hargaTotal_ = 0 : diskon_ = 0 : dpp_ = 0 : ppn_ = 0 : tarifppnbm_ = 0 : ppnbm_ = 0
        iCol = 2
        iRow = dvFakturTr.Rows.Count
        ' First index is the table column (0 number, 1 description, 2 amount), second the table
        ' row with row 0 for headers; two items give a 3-by-3 array.
        ReDim arrFaktur(iCol, iRow)

        arrFaktur(0, 0) = "No."
        arrFaktur(1, 0) = "Nama Barang Kena Pajak /" & vbNewLine & "Jasa Kena Pajak"
        arrFaktur(2, 0) = "Harga Jual / Pengganti /" & vbNewLine & "Uang Muka / Termin"

        ' Sums grow only in the i = 2 pass, so each item counts once. Example: items with
        ' hargaTotal 1000 and 2500 give cells "1000" and "2500" and hargaTotal_ 3500.
        For i = 0 To iCol
            For j = 0 To iRow - 1
                ' The Integer j + 1 is stored in the String cell by implicit conversion.
                If (i = 0) Then arrFaktur(i, j + 1) = j + 1
                If (i = 1) Then arrFaktur(i, j + 1) = dvFakturTr.Rows(j)("nama").ToString & vbNewLine & "Rp " & FormatThousandSeparator(dvFakturTr.Rows(j)("hargaSatuan").ToString) & " x " & dvFakturTr.Rows(j)("jumlahBarang").ToString
                If (i = 2) Then arrFaktur(i, j + 1) = dvFakturTr.Rows(j)("hargaTotal").ToString : hargaTotal_ += Convert.ToDouble(dvFakturTr.Rows(j)("hargaTotal").ToString) : diskon_ += Convert.ToDouble(dvFakturTr.Rows(j)("diskon").ToString) : dpp_ += Convert.ToDouble(dvFakturTr.Rows(j)("dpp").ToString) : ppn_ += Convert.ToDouble(dvFakturTr.Rows(j)("ppn").ToString) : tarifppnbm_ += Convert.ToDouble(dvFakturTr.Rows(j)("tarifPpnbm").ToString) : ppnbm_ += Convert.ToDouble(dvFakturTr.Rows(j)("ppnbm").ToString)
            Next
        Next

        ' Row 0 holds captions and row 1 amounts; the Doubles become text implicitly (3500 becomes
        ' "3500"), the down payment is always 0, and the 10% is caption text only, as ppn_ is the
        ' summed item PPN.
        arrTotal = New String(,) {{"Harga Jual / Penggantian", _
                                   "Dikurangi Potongan Harga", _
                                   "Dikurangi Uang Muka", _
                                   "Dasar Pengenaan Pajak", _
                                   "PPN = 10% x Dasar Pengenaan Pajak", _
                                   "Total PPnBM (Pajak Penjualan Barang Mewah)"}, _
                                  {hargaTotal_, diskon_, 0, dpp_, ppn_, ppnbm_}}

        GenerateTLP(arrFaktur, arrTotal)

    End Sub

    ''' <summary>
    ''' Builds the same header labels and arrays as PreviewDB from the in-memory objects, reading
    ''' nothing from the database.
    ''' </summary>
    Private Sub PreviewXML()

        '
        ' Function   : Preview tenant terpilih di Form Preview dengan data yang
        '              ter-posting dari form tambah
        '

        Dim strBuyer, strAddressBuyer, strNPWPBuyer, strSeller, strAddressSeller, strNPWPSeller, strDate, strFLP As String
        Dim iRow, iCol As Integer, i, j As Integer
        Dim arrFaktur(,), arrTotal(,) As String

        ' These blanks remain if arrFakturPm is empty, leaving every header label empty.
        strDate = ""
        strFLP = ""
        strSeller = ""
        strAddressSeller = ""
        strNPWPSeller = ""
        strBuyer = ""
        strAddressBuyer = ""
        strNPWPBuyer = ""

        ' Each pass overwrites the header strings, so with several header objects only the last
        ' one is shown.
        For Each dr As Object In arrFakturPm

            ' The date text must be month/day/year as en-US reads it or ParseExact throws; the
            ' output uses id-ID month names.
            strDate = Date.ParseExact(dr.tanggalFaktur, "M/d/yyyy", System.Globalization.CultureInfo.CreateSpecificCulture("en-US")).ToString("d MMMM yyyy", System.Globalization.CultureInfo.CreateSpecificCulture("id-ID"))
            strFLP = FormatFaktur(dr.kdJenisTransaksi & dr.fgPengganti & dr.nomorFaktur)

            strSeller = dr.namaPenjual
            strAddressSeller = dr.alamatPenjual
            strNPWPSeller = FormatNPWP(dr.npwpPenjual)

            strBuyer = dr.namaLawanTransaksi
            strAddressBuyer = dr.alamatLawanTransaksi
            strNPWPBuyer = FormatNPWP(dr.npwpLawanTransaksi)

        Next

        LabelDate.Text = strDate
        LabelCode.Text = strFLP
        LabelSellerName.Text = strSeller
        LabelSellerAddress.Text = strAddressSeller
        LabelSellerNPWP.Text = strNPWPSeller
        AutoSizeAddress(LabelSellerAddress, TableLayoutPanelSellerData)
        LabelBuyerName.Text = strBuyer
        LabelBuyerAddress.Text = strAddressBuyer
        LabelBuyerNPWP.Text = strNPWPBuyer
        AutoSizeAddress(LabelBuyerAddress, TableLayoutPanelBuyerData)

        Dim hargaTotal_, diskon_, dpp_, ppn_, tarifppnbm_, ppnbm_ As Double
        Dim iRow_ As Integer
        Dim nama, hargasatuan, jumlahbarang, hargatotal, diskon, dpp, ppn As List(Of String)
        Dim tarifPpnbm As List(Of String), ppnbm As List(Of String)

        hargaTotal_ = 0 : diskon_ = 0 : dpp_ = 0 : ppn_ = 0 : tarifppnbm_ = 0 : ppnbm_ = 0

        iRow_ = 0

        nama = New List(Of String)
        hargasatuan = New List(Of String)
        jumlahbarang = New List(Of String)
        hargatotal = New List(Of String)
        diskon = New List(Of String)
        dpp = New List(Of String)
        ppn = New List(Of String)
        tarifPpnbm = New List(Of String)
        ppnbm = New List(Of String)

        ' Copies each item's members into parallel lists; iRow_ ends as the item count.
        For Each dr As Object In arrFakturTr

            iRow_ += 1

            nama.Add(dr.nama)
            hargasatuan.Add(dr.hargaSatuan)
            jumlahbarang.Add(dr.jumlahBarang)
            hargatotal.Add(dr.hargaTotal)
            diskon.Add(dr.diskon)
            dpp.Add(dr.dpp)
            ppn.Add(dr.ppn)
            tarifPpnbm.Add(dr.tarifPpnbm)
            ppnbm.Add(dr.ppnbm)

        Next

        ' Here iRow is the column bound and iCol the item count, the reverse of PreviewDB's
        ' naming, but the array has the same 3 by (items + 1) shape.
        iRow = 2
        iCol = iRow_

        ReDim arrFaktur(iRow, iCol)

        arrFaktur(0, 0) = "No."
        arrFaktur(1, 0) = "Nama Barang Kena Pajak /" & vbNewLine & "Jasa Kena Pajak"
        arrFaktur(2, 0) = "Harga Jual / Pengganti /" & vbNewLine & "Uang Muka / Termin"

        For i = 0 To iRow
            For j = 0 To iCol - 1
                If (i = 0) Then arrFaktur(i, j + 1) = j + 1
                If (i = 1) Then arrFaktur(i, j + 1) = nama(j) & vbNewLine & "Rp " & FormatThousandSeparator(hargasatuan(j)) & " x " & jumlahbarang(j)
                If (i = 2) Then arrFaktur(i, j + 1) = hargatotal(j) : hargaTotal_ += Convert.ToDouble(hargatotal(j)) : diskon_ += Convert.ToDouble(diskon(j)) : dpp_ += Convert.ToDouble(dpp(j)) : ppn_ += Convert.ToDouble(ppn(j)) : tarifppnbm_ += Convert.ToDouble(tarifPpnbm(j)) : ppnbm_ += Convert.ToDouble(ppnbm(j))
            Next
        Next

        arrTotal = New String(,) {{"Harga Jual / Penggantian", _
                                   "Dikurangi Potongan Harga", _
                                   "Dikurangi Uang Muka", _
                                   "Dasar Pengenaan Pajak", _
                                   "PPN = 10% x Dasar Pengenaan Pajak", _
                                   "Total PPnBM (Pajak Penjualan Barang Mewah)"}, _
                                  {hargaTotal_, diskon_, 0, dpp_, ppn_, ppnbm_}}

        GenerateTLP(arrFaktur, arrTotal)

    End Sub

    ''' <summary>
    ''' Deletes one row: drops its RowStyle and controls, moves each control below it up one row,
    ''' then lowers RowCount; rowIndex must be below RowStyles.Count or RemoveAt throws.
    ''' </summary>
    Public Sub RemoveRow(ByRef panel As TableLayoutPanel, ByRef rowIndex As Integer)

        '
        ' Function   : Remove row di TableLayoutPanel
        ' 

        panel.RowStyles.RemoveAt(rowIndex)
        For i As Integer = 0 To panel.ColumnCount - 1
            Dim control As Control = panel.GetControlFromPosition(i, rowIndex)
            panel.Controls.Remove(control)
        Next
        ' Moving top-down puts each control into the row just emptied above it.
        For i As Integer = rowIndex + 1 To panel.RowCount - 1
            For j As Integer = 0 To panel.ColumnCount - 1
                Dim control As Control = panel.GetControlFromPosition(j, i)
                panel.SetRow(control, i - 1)
            Next
        Next
        panel.RowCount -= 1

    End Sub

    ''' <summary>
    ''' Replaces row 3 of TableLayoutPanelMain with the item table; the For bound is fixed at entry,
    ''' and a panel with three rows or fewer is left unchanged.
    ''' </summary>
    Private Sub GenerateTLP(ByVal arrFT As String(,), ByVal arrFPTotal As String(,))

        '
        ' Function   : Generate TableLayoutPanel di Form Preview
        ' 

        Dim i As Integer

        For i = 0 To TableLayoutPanelMain.RowCount - 1

            If i = 3 Then

                With TableLayoutPanelMain

                    RemoveRow(TableLayoutPanelMain, i)

                    ' RemoveRow lowered the count, so it is restored with an AutoSize style
                    ' appended at the end, and the new table goes to column 0, row 3.
                    .RowCount += 1
                    .RowStyles.Add(New RowStyle(SizeType.AutoSize))
                    .Controls.Add(TLP_Trans(arrFT, arrFPTotal), 0, i)

                End With

            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds a bordered three-column table with auto, fill and auto widths: detail rows first, the
    ''' six total rows below.
    ''' </summary>
    Private Function TLP_Trans(ByVal valDetail As String(,), ByVal valTotal As String(,)) As TableLayoutPanel

        Dim tlp As New TableLayoutPanel
        Dim intRowWidth As Integer
        Dim int_col, int_row, i, j As Integer

        With tlp

            .Controls.Clear()

            .CellBorderStyle = TableLayoutPanelCellBorderStyle.Single

            .Dock = DockStyle.Fill
            .Margin = New Padding(0)

            .ColumnCount = 0
            .RowCount = 0

            .ColumnCount = 3 : .ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize)) : .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100)) : .ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))

            ' The outer index is the table column and the inner one the table row, matching
            ' Controls.Add(control, column, row); rows are added only while filling column 0, one
            ' per detail row.
            For int_row = LBound(valDetail, 1) To UBound(valDetail, 1)
                For int_col = LBound(valDetail, 2) To UBound(valDetail, 2)
                    If int_row = 0 Then
                        .RowCount += 1
                        .RowStyles.Add(New RowStyle(SizeType.AutoSize))
                    End If
                    ' Row 0 gets bold header labels, column 2 right-aligned number labels, the
                    ' rest plain labels.
                    If int_col = 0 Then
                        .Controls.Add(AddLabelHeader("lbl" & int_row & int_col, valDetail.GetValue(int_row, int_col)), int_row, int_col)
                    Else
                        If int_row = 2 Then
                            .Controls.Add(AddLabelNumber("lbl" & int_row & int_col, valDetail.GetValue(int_row, int_col), 4), int_row, int_col)
                        Else
                            .Controls.Add(AddLabel("lbl" & int_row & int_col, valDetail.GetValue(int_row, int_col)), int_row, int_col)
                        End If
                    End If
                Next
            Next

            ' Detail rows use 0 to n, so starting totals at RowCount + 1 leaves row n + 1 without
            ' controls. Example: two items fill rows 0 to 2 and the totals take rows 4 to 9.
            intRowWidth = .RowCount + 1

            ' Pass 0 adds the six rows with their captions; pass 1 then fills the amounts into
            ' those rows.
            For i = LBound(valTotal, 1) To UBound(valTotal, 1)
                For j = LBound(valTotal, 2) To UBound(valTotal, 2)
                    If i = 0 Then
                        .RowCount += 1
                        .RowStyles.Add(New RowStyle(SizeType.AutoSize))
                        .Controls.Add(AddLabelMerge("lbl" & i & j, valTotal.GetValue(i, j)), i, j + intRowWidth)
                        ' The caption spans columns 0 and 1, so the amount goes in column 2.
                        .SetColumnSpan(.GetControlFromPosition(0, j + intRowWidth), 2)
                    Else
                        .Controls.Add(AddLabelNumber("lbl" & i & j, valTotal.GetValue(i, j), 0), i + 1, j + intRowWidth)
                    End If
                Next
            Next

            .AutoSize = True

        End With

        Return tlp

    End Function

    ''' <summary>
    ''' Plain left-docked label; marginL sets the left margin and marginT the top, right and bottom.
    ''' </summary>
    Private Function AddLabel(ByVal lName As String, ByVal lText As String, _
                               Optional ByVal marginT As Integer = 4, _
                               Optional ByVal marginL As Integer = 4) As Label

        Dim lbl As New Label

        With lbl
            .Name = lName
            .Text = lText
            .TextAlign = ContentAlignment.MiddleLeft
            .Dock = DockStyle.Left
            .AutoSize = True
            .Margin = New Padding(marginL, marginT, marginT, marginT)
        End With

        Return lbl

    End Function

    ''' <summary>
    ''' Centred header label filling its cell, in a bold copy of the label's default font.
    ''' </summary>
    Private Function AddLabelHeader(ByVal lName As String, ByVal lText As String) As Label

        Dim lblHead As New Label

        With lblHead
            .Name = lName
            .Text = lText
            .TextAlign = ContentAlignment.MiddleCenter
            .Font = New Font(.Font, FontStyle.Bold)
            .Dock = DockStyle.Fill
            .AutoSize = True
            .Margin = New Padding(4)
        End With

        Return lblHead

    End Function

    ''' <summary>
    ''' Right-aligned amount label with its text passed through FormatThousandSeparator; margin sets
    ''' all four sides, 4 for item amounts and 0 for totals.
    ''' </summary>
    Private Function AddLabelNumber(ByVal lName As String, ByVal lText As String, Optional ByVal margin As Integer = 4) As Label

        Dim lblNum As New Label

        With lblNum
            .Name = lName
            .Text = FormatThousandSeparator(lText)
            .TextAlign = ContentAlignment.MiddleRight
            .Dock = DockStyle.Right
            .AutoSize = True
            .Margin = New Padding(margin)
        End With

        Return lblNum

    End Function

    ''' <summary>
    ''' Left-aligned caption label for the total rows; TLP_Trans makes it span two columns.
    ''' </summary>
    Private Function AddLabelMerge(ByVal lName As String, ByVal lText As String, _
                            Optional ByVal marginT As Integer = 4, _
                            Optional ByVal marginL As Integer = 4) As Label

        Dim lblm As New Label

        With lblm
            .Name = lName
            .Text = lText
            .TextAlign = ContentAlignment.MiddleLeft
            .Dock = DockStyle.Left
            .AutoSize = True
        End With

        Return lblm

    End Function

    ''' <summary>
    ''' The header is inserted first because its returned ID links the items and barcode URL;
    ''' PreviewDB hides this button, so only a PreviewXML preview is saved here.
    ''' </summary>
    Private Sub ToolStripButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonSave.Click

        Dim intIdRecord As Integer

        intIdRecord = DBInsertFakturPm(arrFakturPm)

        ' A zero ID is handled as a duplicate invoice number: the error shows and the form closes
        ' with no items written.
        If intIdRecord = 0 Then

            '
            ' Tampilan Pesan Gagal
            '

            strBar = "Baca XML"
            strMsg = "Nomor Faktur sudah ada di Database"

            MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ToolStripButtonCancel_Click(sender, e)

        Else

            DbInsertFakturTr(arrFakturTr, intIdRecord)
            DbInsertFakturDt(intIdRecord, urlBarcode)

            ' Refreshes the list form with its query for all records before this form closes.
            IncomeTaxListForm.CalcPage(IncomeTaxListForm.GetQueryDbAll)

            ' The success message comes after Close, so it appears once the preview is gone.
            ToolStripButtonCancel_Click(sender, e)

            '
            ' Tampilan Pesan Berhasil
            '

            strBar = "Impor Berhasil"
            strMsg = "Data Anda berhasil diimpor"

            ' CheckState converts to Boolean, so both Checked and Indeterminate show the message.
            If IncomeTaxInputForm.CheckBoxMessageBarcode.CheckState Then
                MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles the Close button and ends both save paths; when the input form is not open, the list
    ''' form's Panel2 is collapsed before closing.
    ''' </summary>
    Private Sub ToolStripButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonClose.Click

        ' Starts as an empty array; each open form's name is passed to Add with it, and
        ' ArrayExists then looks for the input form's name.
        Dim arrForm(-1) As String

        For Each frm As Form In Application.OpenForms
            Add(arrForm, frm.Name)
        Next
        If Not ArrayExists(arrForm, IncomeTaxInputForm.Name) Then
            IncomeTaxListForm.SplitContainer1.Panel2Collapsed = True
        End If

        Close()

    End Sub
#End Region

End Class
