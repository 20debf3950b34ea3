' Shows rows joined from tbl_faktur and faktur_pm in a paged ListView with checkboxes, filtered by
' the current period and a search box, and exports the checked rows to a semicolon-separated CSV
' file or an Excel workbook before marking them exported. Every reload, search, page or view
' change ends in ToolStripButtonReload_Click, which passes the base SELECT from GetQueryDbAll to
' CalcPage; CalcPage counts the rows, rebuilds the page list and row labels, and LoadDBPage adds
' LIMIT and OFFSET before LoadList fills the view. SelectedListRows holds the checked fakturId
' values across pages; the ItemChecked handler keeps it in step, while the ItemChecked flag stops
' LoadList's own ticks from changing it. The exports read that list, then clear it and reload.
' FormInsidePanel docks the input and preview forms into the right panel of SplitContainer1, and
' the right-clicked id decides whether an open preview is reused or rebuilt.
Imports SEFA.DbSqliteModule
Imports SEFA.FunctionModule
Imports System.Globalization
Imports System.IO
Imports System.Text

Public Class IncomeTaxListForm

    Private sql As String

#Region "Method: Load List"

#Region "Form Load & Events"

    ''' <summary>
    ''' Export starts disabled because nothing is checked yet, and the side panel stays collapsed
    ''' until FormInsidePanel opens a form in it.
    ''' </summary>
    Private Sub ListForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ToolStripSplitButtonExport.Enabled = False
        SplitContainer1.Panel2Collapsed = True
        ' Mono lays the search box out with no width; keep the designer's width.
        ToolStripTextBoxSearch.TextBox.MinimumSize = New Size(200, 0)

        ' default selected value for combo box in ToolStripSearch
        With ToolStripComboBoxSearch
            .Text = .Items(0)
        End With
        With ToolStripComboBoxShow
            ' Only the text "Berdasarkan Periode" turns on the period filter in GetQueryDbAll, so
            ' the first item of this combo sets the starting view.
            .Text = .Items(0)
        End With
    End Sub

#End Region

#Region "ToolStripMenu"

    ''' <summary>
    ''' Recomputes everything from the current filters while keeping the page chosen in
    ''' ToolStripComboBoxPage; the search, clear, combo and export handlers all reload through here.
    ''' </summary>
    Private Sub ToolStripButtonReload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonReload.Click
        CalcPage(GetQueryDbAll())
    End Sub

#Region "SelectedIndexChanged"

    ''' <summary>
    ''' Last seen texts of the two combo boxes, so a SelectedIndexChanged that leaves the text
    ''' unchanged does not reload. Both start as Nothing, which compares equal to an empty string.
    ''' </summary>
    Private SelectedShow As String
    Private SelectedPage As String

    Private Sub ToolStripComboBoxShow_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripComboBoxShow.SelectedIndexChanged
        If SelectedShow <> ToolStripComboBoxShow.Text Then
            SelectedShow = ToolStripComboBoxShow.Text
            Call ToolStripButtonReload_Click(sender, e)
        End If
    End Sub

    Private Sub ToolStripComboBoxPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripComboBoxPage.SelectedIndexChanged
        If SelectedPage <> ToolStripComboBoxPage.Text Then
            Dim previous As String = SelectedPage
            SelectedPage = ToolStripComboBoxPage.Text
            ' previous is Nothing on the first pick, which CDbl turns into 0, so the page set
            ' while CalcPage first fills the list does not start a second reload; later picks,
            ' such as from 1 to 3, do reload.
            If CDbl(previous) > 0 Then
                Call ToolStripButtonReload_Click(sender, e)
            End If
        End If
    End Sub

#End Region

#Region "Get & Set Page & Row"
    ''' <summary>
    ''' Rounds up to a whole page count of at least 1: Int of the negated value floors it, and
    ''' negating again gives the ceiling. For 60 rows, 60 / 25 = 2.4, Int(-2.4) = -3, result 3;
    ''' exactly 2.0 stays 2; 0 rows gives 1.
    ''' </summary>
    Private Function NaturalNumber(ByVal n As Double) As Integer
        Return If(n < 1, 1, Int(n * -1) * -1)
    End Function

    ''' <summary>
    ''' Rebuilds the page items only when their count differs from total_pages, so a reload with the
    ''' same page count keeps the current selection. An empty Text, as on the first load, selects
    ''' the last page.
    ''' </summary>
    Private Sub CreatePage(ByVal total_pages As Integer)
        With ToolStripComboBoxPage
            If Not total_pages = .Items.Count Then
                .Items.Clear()
                ' i counts as a Double from 1, so the items are numbers; FindStringExact keeps the
                ' same page from being added twice.
                For i As Double = 1 To total_pages
                    If .FindStringExact(i) <= -1 Then
                        .Items.Add(i)
                    End If
                Next
            End If
            If .Text = "" Then
                ' total_pages is at least 1 after NaturalNumber, so this index is valid.
                .Text = .Items(total_pages - 1)
            End If
        End With
    End Sub

    ''' <summary>
    ''' queryDbAll is the unpaged SELECT; its total row count sets the page count, the row labels
    ''' and whether the select button is enabled, and the same query is then paged by LoadDBPage.
    ''' Page size is fixed at 25 here and passed down to both CalcRow and LoadDBPage.
    ''' </summary>
    Public Sub CalcPage(ByVal queryDbAll As String)
        Const items_per_page As Integer = 25
        Dim total_pages As Double

        Dim total_records As Integer = DbSGetTotalQuery(queryDbAll)
        total_pages = NaturalNumber(total_records / items_per_page)
        CreatePage(total_pages)

        CalcRow(total_records, items_per_page)

        ' load data
        ToolStripLabelPageTotal.Text = String.Format("/ {0}", If(total_records > 0, total_pages, 0))
        ' With no rows there is still one page in the combo, but the page total label shows 0 and
        ' the select button is disabled.
        ToolStripSplitButtonSelect.Enabled = total_records > 0
        LoadDBPage(queryDbAll, items_per_page)
    End Sub

    ''' <summary>
    ''' Works out the 1-based row range of the current page for the label. Page 3 of 60 rows: start
    ''' (3 - 1) * 25 + 1 = 51, end 3 * 25 = 75, capped to 60, shown as "Row: 51 - 60". With 0 rows
    ''' both ends come out 0.
    ''' </summary>
    Private Sub CalcRow(ByVal total_records As Integer, ByVal items_per_page As Integer)
        ' The page text is converted to a number here, so the page combo must hold a numeric value
        ' before any reload.
        Dim current_page As Double = ToolStripComboBoxPage.Text, row_start As Double
        Dim row_end As Integer

        row_start = (If(total_records = 0, total_records, ((((current_page - 1) * items_per_page)) + 1)))

        row_end = (items_per_page * current_page)
        If row_end > total_records Then
            items_per_page = row_end - total_records
            row_end = total_records
        End If

        ToolStripLabelRow.Text = String.Format("Row: {0} - {1}", row_start, row_end)
        ToolStripLabelRowTotal.Text = String.Format("/ {0}", total_records)
    End Sub

#End Region

#Region "Load Data Master General"

#Region "Query Database: SELECT ALL table"

    ''' <summary>
    ''' Builds the unpaged SELECT shared by listing, counting and the select-by-status menus.
    ''' LoadList reads the values by position (0 is the id shown as item text, 3 invoice number, 6
    ''' invoice date, 7 NPWP, 10 to 12 amounts, 13 user id, 14 entry date, 15 status), so any change
    ''' to the column order here must match the ListView columns and those indices.
    ''' </summary>
    Public Function GetQueryDbAll() As String

        ' DATE_PERIOD is split on a space into a month name, read by GetMonthNumber with "ID", and
        ' a year; the If below evaluates only the chosen branch, so both parts are needed only in
        ' the period view.
        Dim date_period() As String = FunctionModule.DATE_PERIOD.Split(" ")

        Dim sbPeriod As String = If(ToolStripComboBoxShow.Text = "Berdasarkan Periode", _
                                    " AND [period_month]=" & GetMonthNumber(date_period(0), "ID") & _
                                    " AND [period_year]=" & date_period(1), _
                                    "")

        Dim get_where_search As String = GetWhrSearch()

        Dim sbSelect As String = String.Format("[fakturId], [kdJenisTransaksi], [fgPengganti], [nomorFaktur], [period_month], [period_year], " & _
                                               "[tanggalFaktur], [npwpPenjual], " & _
                                               "[namaPenjual], [alamatPenjual], [jumlahDpp], [jumlahPpn], [jumlahPpnBm], [userId], [createDate], [status]")
        Dim sbFrom As String = "[tbl_faktur], [faktur_pm]"
        ' The join condition comes first so that each filter appended next can begin with " AND ".
        Dim sbWhere As String = "[tbl_faktur].[fakturId]=[faktur_pm].[ID]"

        sbWhere &= sbPeriod & get_where_search

        Return String.Format("SELECT {0} FROM {1} WHERE {2}", sbSelect, sbFrom, sbWhere)
    End Function

    ''' <summary>
    ''' Returns a WHERE fragment starting with " AND ", or an empty string when the box is blank or
    ''' holds only spaces, in which case the box is also cleared. Single quotes are doubled for the
    ''' SQL literal, so ab'c becomes LIKE '%ab''c%'.
    ''' </summary>
    Private Function GetWhrSearch() As String
        If Trim(ToolStripTextBoxSearch.Text) = "" Then
            ToolStripTextBoxSearch.Clear()
            Return ""
        End If

        Dim searchText As String = Replace(ToolStripTextBoxSearch.Text, "'", "''")

        ' "All" ORs a LIKE over every listed column, wrapped in parentheses so the ORs do not mix
        ' with the join condition's AND.
        If ToolStripComboBoxSearch.Text = "All" Then
            Dim searchColumns() As String = {"kdJenisTransaksi", "fgPengganti", "nomorFaktur", "period_month", "period_year", "tanggalFaktur", _
                                        "npwpPenjual", "namaPenjual", "alamatPenjual", "jumlahDpp", "jumlahPpn", "jumlahPpnBm", "userId", "status"}

            Dim orWhere As New ArrayList

            For Each column As String In searchColumns
                orWhere.Add("[" & column & "] LIKE '%" & searchText & "%'")
            Next

            Return " AND (" & String.Join(" OR ", orWhere.ToArray) & ")"

        Else

            ' Only NPWP, Nama and Alamat map to a single column; any other choice returns " AND
            ' 1=1", which filters nothing.
            Dim searchColumn As String = ""

            With ToolStripComboBoxSearch
                If .Text = "NPWP" Then
                    searchColumn = "npwpPenjual"
                ElseIf .Text = "Nama" Then
                    searchColumn = "namaPenjual"
                ElseIf .Text = "Alamat" Then
                    searchColumn = "alamatPenjual"
                Else
                    Return " AND 1=1"
                End If
            End With

            Return " AND [" & searchColumn & "] LIKE '%" & searchText & "%'"

        End If
    End Function

#End Region

#End Region

#Region "Load DB Page"

    ''' <summary>
    ''' Adds paging to the query: page 3 with 25 rows per page gives LIMIT 25 OFFSET 50. The page
    ''' number again comes from the combo text.
    ''' </summary>
    Private Sub LoadDBPage(ByVal tblFakSrc As String, ByVal items_per_page As Integer)
        Dim current_page As Integer = ToolStripComboBoxPage.Text
        Dim total_pages As Integer = ToolStripComboBoxPage.Items.Count
        Dim offset As Integer = ((current_page - 1) * items_per_page)

        LoadList(String.Format(tblFakSrc & " LIMIT {0} OFFSET {1}", _
                                                    items_per_page.ToString, _
                                                    offset.ToString))
    End Sub

#End Region

#Region "Load List View"

    ''' <summary>
    ''' False while LoadList adds items, so ListView1_ItemChecked restores ticks from
    ''' SelectedListRows instead of editing it; True at all other times.
    ''' </summary>
    Private ItemChecked As Boolean

#Region "Set List View"

    ''' <summary>
    ''' Rebuilds the whole view on each call: Clear removes columns as well as items, so the columns
    ''' are added again in the order of GetQueryDbAll's select list, with an unnamed first column
    ''' for the id and checkbox.
    ''' </summary>
    Private Sub LoadList(ByVal lsQuery As String)
        With ListView1
            .Clear()
            .View = View.Details
            .GridLines = True
            .CheckBoxes = True
            .FullRowSelect = True

            ' The three checkbox images are added in the order checked, unchecked, partial, giving
            ' them indices 0, 1 and 2.
            Dim cbSize As Size = New Size(13, 13)  ' The desired image size
            Dim imList As New ImageList With {
                .ImageSize = cbSize,
                .ColorDepth = ColorDepth.Depth8Bit
            }
            With imList
                .Images.Add(My.Resources.checkbox_checked)
                .Images.Add(My.Resources.checkbox_unchecked)
                .Images.Add(My.Resources.checkbox_partial)
            End With
            .SmallImageList = imList

            .Columns.Add("", 25)
            .Columns.Add("Kode Jenis Transaksi", 120, HorizontalAlignment.Left)
            .Columns.Add("FG Pengganti", 80, HorizontalAlignment.Left)
            .Columns.Add("Nomor Faktur", 110, HorizontalAlignment.Left)
            .Columns.Add("Masa Pajak", 80, HorizontalAlignment.Left)
            .Columns.Add("Tahun Pajak", 80, HorizontalAlignment.Left)
            .Columns.Add("Tanggal Faktur (DMY)", 120, HorizontalAlignment.Left)
            .Columns.Add("NPWP", 130, HorizontalAlignment.Left)
            .Columns.Add("Nama", 300, HorizontalAlignment.Left)
            .Columns.Add("Alamat Lengkap", 350, HorizontalAlignment.Left)
            .Columns.Add("Jumlah DPP", 150, HorizontalAlignment.Right)
            .Columns.Add("Jumlah PPn", 150, HorizontalAlignment.Right)
            .Columns.Add("Jumlah PPn BM", 150, HorizontalAlignment.Right)
            .Columns.Add("User", 100, HorizontalAlignment.Left)
            .Columns.Add("Tanggal Input (DMY)", 120, HorizontalAlignment.Left)
            .Columns.Add("Status Faktur", 100, HorizontalAlignment.Left)
        End With

        Dim dtPages As DataTable = DbSLoadDataQuery(lsQuery)
        For Each row As DataRow In dtPages.Rows
            Dim item = New ListViewItem(row(0).ToString)

            Dim formatDate As DateTime
            ' Walks columns 1 to 15 by position, so row(i) is the value under ListView column i.
            ' Any Date-typed value is formatted first, whatever its column; the numbered branches
            ' apply only when the value is not a Date.
            For i As Integer = 1 To ListView1.Columns.Count - 1
                If row(i).GetType() Is GetType(Date) Then
                    item.SubItems.Add(Format(row(i), "dd/MM/yyyy"))
                ElseIf i = 3 Then
                    item.SubItems.Add(FormatFakturNum(row(i)))
                ElseIf i = 6 Then
                    'format i 6 tanggal faktur 2016-06-08
                    formatDate = Date.ParseExact(row(i), "yyyy-MM-dd", CultureInfo.CreateSpecificCulture("en-US"))
                    item.SubItems.Add(formatDate.ToString("dd/MM/yyyy"))
                ElseIf i = 14 Then
                    'format i 14 tanggal entry 2016-06-09 12:50:30 or 2016-06-09 12.50.30
                    Try
                        ' If the dot form also fails to parse, that exception is not caught here
                        ' and leaves LoadList.
                        formatDate = Date.ParseExact(row(i), "yyyy-MM-dd HH:mm:ss", CultureInfo.CreateSpecificCulture("en-US"))
                    Catch ex As Exception
                        formatDate = Date.ParseExact(row(i), "yyyy-MM-dd HH.mm.ss", CultureInfo.CreateSpecificCulture("en-US"))
                    End Try
                    item.SubItems.Add(formatDate.ToString("dd/MM/yyyy"))
                ElseIf i = 7 Then
                    item.SubItems.Add(FormatNPWP(row(i)))
                ElseIf i = 10 Or i = 11 Or i = 12 Then
                    item.SubItems.Add(FormatThousandSeparator(row(i)))
                ElseIf i = 13 Then
                    ' The user id is looked up in tbl_user for each row, and the first cell of the
                    ' result is shown as the username.
                    item.SubItems.Add( _
                        DbGetData("tbl_user", {"username"}, {{"ID", row(i)}})(0, 0) _
                    )
                Else
                    item.SubItems.Add(row(i).ToString)
                End If
            Next

            ' Status is column 15; exported rows show all their subitems in blue.
            ' UseItemStyleForSubItems must be False or the ListView ignores per-subitem colors.
            If row(15) = "exported" Then
                item.UseItemStyleForSubItems = False
                For i As Integer = 1 To ListView1.Columns.Count - 1
                    item.SubItems(i).ForeColor = Color.Blue
                Next
            End If

            ' Each row's tick is restored from SelectedListRows, so picks survive paging and
            ' reloads. Adding items can raise ItemChecked (not under Mono); with the flag off, the
            ' handler then does the same instead of changing the list.
            ItemChecked = False
            item.Checked = ArrayExists(SelectedListRows.ToArray(), item.Text)
            ListView1.Items.Add(item)
        Next
        ' From here on ticks change SelectedListRows again, and the header image is refreshed for
        ' the new page.
        ItemChecked = True
        setCheckedHeader()
    End Sub

#Region "Checked Item"

    ''' <summary>
    ''' fakturId texts checked on any page, kept sorted; the exports build their IN lists from it,
    ''' while the header image reflects only the current page.
    ''' </summary>
    Private SelectedListRows As New List(Of String)

    ''' <summary>
    ''' With the flag on, a tick adds the item's id and an untick removes it, then the count label
    ''' and header image update. With the flag off, during LoadList, the tick is forced back to
    ''' whether the id is in the list. Either way, export and cancel are offered only while the list
    ''' is non-empty.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If ItemChecked Then
            With SelectedListRows
                If e.Item.Checked Then
                    .Add(e.Item.Text)
                Else
                    .Remove(e.Item.Text)
                End If
                .Sort()

                ToolStripButtonCancelSelected.Text = SelectedListRows.Count & " selected"
            End With
            setCheckedHeader()
        Else
            e.Item.Checked = ArrayExists(SelectedListRows.ToArray(), e.Item.Text)
        End If
        Call ButtonSelected(SelectedListRows.Count > 0)
    End Sub

#End Region

#End Region

#End Region

#End Region

#Region "Menu Open Form"

    ''' <summary>
    ''' Embeds f in the right panel, or reuses a form with the same Name that is already open. An
    ''' open PreviewForm is only brought forward when the same id is previewed again; for another id
    ''' it is closed and disposed, and a new PreviewForm with the new report string goes through
    ''' this method again, which then embeds it.
    ''' </summary>
    Public Sub FormInsidePanel(ByVal f As Form)
        For Each frm As Form In Application.OpenForms
            If frm.Name = f.Name Then
                If f.Name = PreviewForm.Name Then
                    If isRightClickIDSame Then
                        frm.BringToFront()
                    Else
                        frm.Close()
                        frm.Dispose()
                        Dim newPreview As New PreviewForm
                        newPreview.strReport = "FakturPajak|" & RightClickID
                        FormInsidePanel(newPreview)
                    End If
                Else
                    frm.BringToFront()
                End If
                Exit Sub
            End If
        Next

        With f
            ' TopLevel must be False before a form can be added to another control's Controls
            ' collection; Dock Fill with no border makes it fill Panel2.
            .TopLevel = False
            .AutoSize = False
            .Dock = DockStyle.Fill
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            SplitContainer1.Panel2.Controls.Add(f)
            .Show()
            .BringToFront()
        End With
        ' DoEvents lets the form finish showing before the panel is expanded and the splitter
        ' moved.
        Application.DoEvents()
        SplitContainer1.Panel2Collapsed = False
        SizeSplitContainer()
    End Sub

    Private Sub SplitContainer1_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SplitContainer1.SizeChanged
        Call SizeSplitContainer()
    End Sub

    ''' <summary>
    ''' Gives the left panel the form width minus 545 pixels when that is positive, so a width of
    ''' 1200 puts the splitter at 655; a narrower form keeps the current splitter.
    ''' </summary>
    Private Sub SizeSplitContainer()
        If Not SplitContainer1.Panel2Collapsed Then
            If Me.Width - 545 > 0 Then
                SplitContainer1.SplitterDistance = Me.Width - 545
            End If
        End If
    End Sub

    Private Sub ToolStripSplitButtonInput_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSplitButtonInput.ButtonClick
        ' The input form opens only when LoginForm.MandatoryCompany() returns False.
        If Not (LoginForm.MandatoryCompany()) Then
            FormInsidePanel(IncomeTaxInputForm)
        End If
    End Sub

    Private Sub FileScanPDFImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileScanPDFImageToolStripMenuItem.Click
        ' Each scan menu picks a tab on the default IncomeTaxInputForm instance before it is
        ' embedded, so that same instance opens on the chosen tab.
        IncomeTaxInputForm.TabControl1.SelectedIndex = 0
        Call ToolStripSplitButtonInput_ButtonClick(sender, e)
    End Sub

    Private Sub BarcodeScannerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BarcodeScannerToolStripMenuItem.Click
        IncomeTaxInputForm.TabControl1.SelectedIndex = 1
        Call ToolStripSplitButtonInput_ButtonClick(sender, e)
    End Sub

    Private Sub WebcamToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WebcamToolStripMenuItem.Click
        IncomeTaxInputForm.TabControl1.SelectedIndex = 2
        Call ToolStripSplitButtonInput_ButtonClick(sender, e)
    End Sub

#End Region

#Region "ToolStrip Search"

    Private Sub ToolStripButtonSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonSearch.Click
        Call ToolStripButtonReload_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Clearing the box makes GetWhrSearch return no filter on the reload.
    ''' </summary>
    Private Sub ToolStripButtonClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonClear.Click
        ToolStripTextBoxSearch.Clear()
        Call ToolStripButtonReload_Click(sender, e)
    End Sub

#End Region

#Region "Select Checked Row Exports & Cancel"

    ''' <summary>
    ''' Reflects only the items on the current page: all checked shows the checked image, some shows
    ''' partial, none shows unchecked.
    ''' </summary>
    Private Sub setCheckedHeader()
        With ListView1
            If .CheckedItems.Count > 0 Then
                ToolStripSplitButtonSelect.Image = If(.CheckedItems.Count = .Items.Count, My.Resources.checkbox_checked, My.Resources.checkbox_partial)
            Else
                ToolStripSplitButtonSelect.Image = My.Resources.checkbox_unchecked
            End If
        End With
    End Sub

    ''' <summary>
    ''' With nothing checked on the page it checks every item; with any item checked it unchecks
    ''' every item. Each change goes through ListView1_ItemChecked, which updates SelectedListRows.
    ''' </summary>
    Private Sub ToolStripSplitButtonSelect_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSplitButtonSelect.ButtonClick
        With ListView1
            If .Items.Count > 0 Then
                If .CheckedItems.Count = 0 Then
                    ToolStripMenuItemSelectAll_Click(sender, e)
                ElseIf .CheckedItems.Count <= .Items.Count Then
                    ToolStripMenuItemSelectNone_Click(sender, e)
                End If
            End If
        End With
    End Sub

    Private Sub ToolStripMenuItemSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemSelectAll.Click
        For Each item As ListViewItem In ListView1.Items
            If Not item.Checked Then
                item.Checked = True
            End If
        Next
    End Sub

    Private Sub ToolStripMenuItemSelectNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemSelectNone.Click
        For Each item As ListViewItem In ListView1.Items
            If item.Checked Then
                item.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the current filters plus a status condition and reads every matching row, not only the
    ''' current page; CheckBoxSelected then ticks those ids among the items shown, so only rows on
    ''' this page join SelectedListRows.
    ''' </summary>
    Private Sub ToolStripMenuItemSelectNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemSelectNew.Click
        SelectList(GetQueryDbAll() & " AND [status]='new'")
    End Sub

    Private Sub ToolStripMenuItemSelectExported_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemSelectExported.Click
        SelectList(GetQueryDbAll() & " AND [status]='exported'")
    End Sub

    Private Sub SelectList(ByVal queryDbAll As String)
        ' fakturIds starts empty and is passed to Add(Of String) once per returned row.
        Dim fakturIds(-1) As String
        Dim dtPages As DataTable = DbSLoadDataQuery(queryDbAll)
        For Each row As DataRow In dtPages.Rows
            Add(Of String)(fakturIds, row(0).ToString)
        Next
        Call CheckBoxSelected(fakturIds)
    End Sub

    ''' <summary>
    ''' Unticks the shown items first, so their events remove them and refresh the header, then
    ''' clears the ids still held from other pages. ToArray gives CheckBoxSelected a copy, since the
    ''' handler removes ids from SelectedListRows while it runs.
    ''' </summary>
    Private Sub ToolStripButtonCancelSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonCancelSelected.Click
        Call CheckBoxSelected(SelectedListRows.ToArray, False)
        SelectedListRows.Clear()
        Call ButtonSelected(SelectedListRows.Count > 0)
    End Sub

    Private Sub CheckBoxSelected(ByVal arr() As String, Optional ByVal bol As Boolean = True)
        For Each item As ListViewItem In ListView1.Items
            If ArrayExists(arr, item.Text) Then
                item.Checked = bol
            End If
        Next
    End Sub

    ''' <summary>
    ''' Export and the cancel button with its count label follow whether any id is selected.
    ''' </summary>
    Private Sub ButtonSelected(ByVal bol As Boolean)
        ToolStripSplitButtonExport.Enabled = bol
        ToolStripButtonCancelSelected.Visible = bol
    End Sub

#End Region

#Region "Preview"

    ''' <summary>
    ''' RightClickIDHit is the id under the last right-click; RightClickID is the id last sent to
    ''' preview. isRightClickIDSame tells FormInsidePanel whether an open preview already shows that
    ''' id.
    ''' </summary>
    Private RightClickIDHit, RightClickID As String
    Private isRightClickIDSame As Boolean

    ''' <summary>
    ''' The context menu opens only when the right-click lands on an item.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListView1.MouseUp
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim LastHit As ListViewHitTestInfo = ListView1.HitTest(e.Location)
            If Not IsNothing(LastHit.Item) Then
                RightClickIDHit = LastHit.Item.Text
                ContextMenuStrip1.Show(ListView1, e.Location)
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItemPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemPreview.Click
        If RightClickID = RightClickIDHit Then
            isRightClickIDSame = True
        Else
            RightClickID = RightClickIDHit
            isRightClickIDSame = False
        End If
        ' Sets the report on the default PreviewForm instance; when another id is already open,
        ' FormInsidePanel replaces it with a new instance carrying the same string.
        PreviewForm.strReport = "FakturPajak|" & RightClickID
        FormInsidePanel(PreviewForm)
    End Sub

#End Region

#Region "Export CSV XLS"

    ''' <summary>
    ''' Writes a header line and one semicolon-separated line per selected id from SelectedListRows,
    ''' across all pages, then marks those rows exported, clears the selection and reloads. If the
    ''' file cannot be opened, only the error is shown and nothing is marked.
    ''' </summary>
    Private Sub ToolStripMenuItemCSV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemCSV.Click
        Dim fileName As String = FunctionModule.SaveFileDialog("Comma Separated Values (*.csv)|*.csv")

        If fileName = "" Then
            Exit Sub
        End If

        ' Set stream that specifies where the output is sent
        Dim scout As StreamWriter
        Try
            scout = New StreamWriter(fileName)
        Catch exc As Exception
            MessageBox.Show(exc.Message)
            Exit Sub
        End Try

        Me.Cursor = Cursors.AppStarting

        ' Create a StringBuilder to store and display text
        Dim sbData As StringBuilder = New StringBuilder()

        ' Create Header
        Dim initSperator As String = ""
        Dim arrayHead() As String = {"FM", "KD_JENIS_TRANSAKSI", "FG_PENGGANTI", "NOMOR_FAKTUR", "MASA_PAJAK", "TAHUN_PAJAK", _
                                    "TANGGAL_FAKTUR", "NPWP", "NAMA", "ALAMAT_LENGKAP", "JUMLAH_DPP", _
                                    "JUMLAH_PPN", "JUMLAH_PPNBM", "IS_CREDITABLE"}

        For Each valHead As String In arrayHead
            sbData.Append(initSperator).Append(valHead & ";")
        Next
        ' Drops the semicolon after the last header name.
        sbData.Replace(";", "", sbData.Length - 1, 1)
        scout.WriteLine(sbData.ToString())

        ' Create Table Data
        Dim sql As String = "SELECT * FROM [tbl_faktur], [faktur_pm]" & _
                            " WHERE [tbl_faktur].[fakturId]=[faktur_pm].[ID] AND [faktur_pm].[ID] IN (" & String.Join(",", SelectedListRows.ToArray) & ")"

        ' SELECT * is used here, so the fields below are read by column name rather than by
        ' position.
        Dim dtPages As DataTable = DbSLoadDataQuery(sql)

        Dim faktur_date As Date
        For i As Integer = 0 To dtPages.Rows.Count - 1
            Dim row As DataRow = dtPages.Rows(i)

            initSperator = String.Empty
            sbData = New StringBuilder()

            ' create line
            sbData.Append(initSperator).Append("FM;")
            sbData.Append(initSperator).Append(row("kdJenisTransaksi").ToString & ";")
            sbData.Append(initSperator).Append(row("fgPengganti").ToString & ";")
            sbData.Append(initSperator).Append(row("nomorFaktur").ToString & ";")
            sbData.Append(initSperator).Append(row("period_month").ToString & ";")
            sbData.Append(initSperator).Append(row("period_year").ToString & ";")

            ' tanggalFaktur 2016-06-08
            faktur_date = Date.ParseExact(row("tanggalFaktur"), "yyyy-MM-dd", CultureInfo.CreateSpecificCulture("en-US"))
            ' The stored yyyy-MM-dd date is rewritten in day/month/year order for the file.
            sbData.Append(initSperator).Append(faktur_date.ToString("dd/MM/yyyy") & ";")

            sbData.Append(initSperator).Append(row("npwpPenjual").ToString & ";")
            sbData.Append(initSperator).Append(row("namaPenjual").ToString & ";")
            sbData.Append(initSperator).Append(row("alamatPenjual").ToString & ";")
            sbData.Append(initSperator).Append(row("jumlahDpp").ToString & ";")
            sbData.Append(initSperator).Append(row("jumlahPpn").ToString & ";")
            sbData.Append(initSperator).Append(row("jumlahPpnBm").ToString & ";")

            ' Every exported line ends with IS_CREDITABLE fixed at 1.
            sbData.Append(initSperator).Append("1") 'IS_CREDITABLE

            sbData.Replace(";", "", sbData.Length - 1, 1)
            scout.WriteLine(sbData.ToString())
        Next

        ' Close the StreamWriter object.
        scout.Close()

        ' Update status
        Call DbUpdate("tbl_faktur", {{"status", "exported"}}, {{"fakturId", "(" & String.Join(",", SelectedListRows.ToArray) & ")", " IN "}})

        'Disable SelectedListRows
        Call ToolStripButtonCancelSelected_Click(sender, e)

        'Reload List
        Call ToolStripButtonReload_Click(sender, e)

        '----------------
        Me.Cursor = Cursors.Default
        MessageBox.Show("Proses export CSV telah berhasil diselesaikan", "Export Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Builds a workbook through Excel automation: a bold header row, then one row per selected id,
    ''' each starting with FM and ending with IS_CREDITABLE 1. On success the rows are marked
    ''' exported, the selection cleared and the list reloaded; a failure before the status update
    ''' shows a message and leaves the status unchanged.
    ''' </summary>
    Private Sub ToolStripMenuItemXLS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemXLS.Click
        Dim fileName As String = FunctionModule.SaveFileDialog("Microsoft Excel 97/2000/XP/2003 (*.xls)|*.xls")

        If fileName = "" Then
            Exit Sub
        End If

        Me.Cursor = Cursors.AppStarting
        Try
            Dim tblColX() As String = Nothing
            Dim sql As String = Nothing
            Dim dtPages As DataTable = Nothing
            Dim excelApp As Microsoft.Office.Interop.Excel.Application = Nothing
            Dim excelWb As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim excelWs As Microsoft.Office.Interop.Excel.Worksheet = Nothing
            Dim downloadRange As Microsoft.Office.Interop.Excel.Range = Nothing

            Try
                ' Instantiate Excel and start a new workbook.
                excelApp = DirectCast(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
                ' With alerts off, SaveAs overwrites an existing file without asking; the workbook
                ' is saved to fileName at once, and the later Save writes the filled sheet into
                ' that same file.
                excelApp.AlertBeforeOverwriting = False
                excelApp.DisplayAlerts = False
                excelWb = excelApp.Workbooks.Add()
                excelWb.SaveAs(fileName, 56)

                excelWs = excelApp.ActiveWorkbook.ActiveSheet

                'add col to heade 
                tblColX = {"kdJenisTransaksi", "fgPengganti", "nomorFaktur", "period_month", "period_year",
                           "tanggalFaktur", "npwpPenjual", "namaPenjual", "alamatPenjual", "jumlahDpp",
                           "jumlahPpn", "jumlahPpnBm"}

                ' create table excel
                sql = "SELECT " & String.Join(",", tblColX) & " FROM [tbl_faktur], [faktur_pm]" & _
                              " WHERE [tbl_faktur].[fakturId]=[faktur_pm].[ID] AND [faktur_pm].[ID] IN (" & String.Join(",", SelectedListRows.ToArray) & ")"
                ' These 12 columns, in this order, become sheet columns 2 to 13 under the header
                ' names below, with column 1 holding FM and column 14 IS_CREDITABLE.
                dtPages = DbSLoadDataQuery(sql)

                tblColX = {"FM", "KD_JENIS_TRANSAKSI", "FG_PENGGANTI", "NOMOR_FAKTUR", "MASA_PAJAK", "TAHUN_PAJAK",
                           "TANGGAL_FAKTUR", "NPWP", "NAMA", "ALAMAT_LENGKAP", "JUMLAH_DPP",
                           "JUMLAH_PPN", "JUMLAH_PPNBM", "IS_CREDITABLE"}
                'create header biar bold
                For headerCount As Integer = 0 To tblColX.Count - 1
                    excelWs.Cells(1, headerCount + 1) = tblColX(headerCount).ToString
                    excelWs.Cells(1, headerCount + 1).Font.Bold = True
                Next

                'create table isi excel
                Dim faktur_date As Date
                ' rowCount is 1-based: data row rowCount - 1 goes to sheet row rowCount + 1, below
                ' the header in row 1, and field colCount goes to sheet column colCount + 2.
                For rowCount As Integer = 1 To dtPages.Rows.Count
                    excelWs.Cells(rowCount + 1, 1) = "FM"

                    For colCount As Integer = 0 To dtPages.Columns.Count - 1
                        ' Sheet columns 2, 4 and 8 (transaction code, invoice number, NPWP) get
                        ' the text format "@" before the value is written, so Excel keeps them as
                        ' typed instead of converting them to numbers.
                        If colCount + 2 = 2 Or colCount + 2 = 4 Or colCount + 2 = 8 Then
                            excelWs.Cells(rowCount + 1, colCount + 2).NumberFormat = "@"
                            excelWs.Cells(rowCount + 1, colCount + 2) =
                                dtPages.Rows(rowCount - 1)(colCount).ToString
                        ElseIf colCount + 2 = 7 Then
                            ' Sheet column 7 is the invoice date, parsed from yyyy-MM-dd and
                            ' written as a dd/MM/yyyy string with a matching display format.
                            excelWs.Cells(rowCount + 1, colCount + 2).NumberFormat = "dd/mm/yyyy"
                            excelWs.Cells(rowCount + 1, colCount + 2).HorizontalAlignment = 4
                            'format tanggal faktur 2016-06-08
                            faktur_date = Date.ParseExact(dtPages.Rows(rowCount - 1)(colCount), "yyyy-MM-dd", CultureInfo.CreateSpecificCulture("en-US"))
                            excelWs.Cells(rowCount + 1, colCount + 2) = faktur_date.ToString("dd/MM/yyyy")
                        Else
                            excelWs.Cells(rowCount + 1, colCount + 2) =
                                dtPages.Rows(rowCount - 1)(colCount).ToString
                        End If
                    Next

                    excelWs.Cells(rowCount + 1, 14) = "1"
                Next
                excelWs.Columns.AutoFit()

                excelWb.Save()

                ' Update status
                Call DbUpdate("tbl_faktur", {{"status", "exported"}}, {{"fakturId", "(" & String.Join(",", SelectedListRows.ToArray) & ")", " IN "}})

                'Disable SelectedListRows
                Call ToolStripButtonCancelSelected_Click(sender, e)

                'Reload List
                Call ToolStripButtonReload_Click(sender, e)

                '----------------
                Me.Cursor = Cursors.Default
                MessageBox.Show("Proses export XLS telah berhasil diselesaikan", "Export Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch exCom As System.Runtime.InteropServices.COMException
                ' One specific COM error code gets a message asking for Excel to be installed;
                ' other COM errors show their message and code.
                If exCom.ErrorCode = -2147221164 Then
                    MessageBox.Show("Error export: Please install Microsoft Office (Excel) to use the Export to Excel feature.")
                Else
                    MessageBox.Show("Error export: " & exCom.Message & vbNewLine & "Error code: " & exCom.ErrorCode)
                End If
            Catch ex As Exception
                MessageBox.Show("Error export: " & ex.Message)
            Finally
                ' Cleanup runs whether or not the export succeeded; any error while closing or
                ' releasing is absorbed by the empty Catch.
                Try
                    If Not excelWb Is Nothing Then
                        excelWb.Close(Nothing, Nothing, Nothing)
                    End If
                    excelApp.Workbooks.Close()
                    excelApp.Quit()
                    If Not downloadRange Is Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(downloadRange)
                    End If
                    If Not excelWs Is Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(excelWs)
                    End If
                    If Not excelWb Is Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(excelWb)
                    End If
                    If Not excelApp Is Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp)
                    End If
                Catch
                End Try

                excelWs = Nothing
                excelWb = Nothing
                excelApp = Nothing

                ' Releasing the COM references and running a collection with pending finalizers
                ' lets the Excel process end once the workbook is closed.
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End Try
        Catch ex As Exception
            MessageBox.Show("Error export: " & ex.Message)
        End Try
        ' Resets the cursor on every path, including the error paths that skip the reset inside
        ' the Try.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#End Region

End Class
