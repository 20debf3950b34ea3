''' <summary>
''' Manages user accounts in the tbl_user table through two tabs: a checkable list of users and an
''' entry form for adding or editing one. Toolbar clicks drive the flow. Add and Update switch to
''' the form tab and unlock its fields. Save validates the input, checks the username with FindItem
''' and writes through SaveData. Cancel runs on load and after every successful save or delete; it
''' clears the form, reloads the list and returns to the first tab. The fields blnEdit, Hold_ID and
''' Find_ID carry state between these handlers, deciding whether SaveData inserts or updates and
''' which record ID is affected.
''' </summary>
Public Class UserForm

    '==========================================================================================
    ' Variables
    '==========================================================================================

    Dim Hold_ID As String = ""
    ''' <summary>
    ''' Set by FindItem to the ID of the first row whose username matched, or to empty when none
    ''' did; Save compares it with Hold_ID.
    ''' </summary>
    Dim Find_ID As String = ""
    Dim lsQuery As String = ""
    ''' <summary>
    ''' False means Save inserts a new row, True means it updates the row whose ID is in Hold_ID;
    ''' Add and Cancel reset it, Update sets it.
    ''' </summary>
    Dim blnEdit As Boolean = False

    ''' <summary>
    ''' Table name passed to every DbSqliteModule call on this form.
    ''' </summary>
    Dim tblName As String = "tbl_user"

    '==========================================================================================
    ' Sub program load
    '==========================================================================================

    Private Sub UserForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reusing the Cancel handler puts the form in its resting state: list loaded, first tab
        ' shown, Update and Delete disabled.
        ToolStripButtonCancel_Click(sender, e)
    End Sub


    '==========================================================================================
    ' Sub program clear textbox
    '==========================================================================================

    Private Sub ClearText()
        ' Clearing the held ID here means that after any reset a later save has no record ID left
        ' over from an earlier edit.
        Hold_ID = ""
        txtUsername.Clear()
        txtFullname.Clear()
        txtPassword.Clear()
        ' Unchecking fires CheckBoxShowPassword_CheckedChanged, which masks the password box
        ' again.
        CheckBoxShowPassword.CheckState = CheckState.Unchecked

    End Sub

    '==========================================================================================
    ' Sub program set button form
    '==========================================================================================

    Private Sub setButtonForm(ByVal val As Boolean)
        ' True means form-editing mode: Add, Update and Delete are hidden and Save and Cancel are
        ' shown; False is the reverse, list-browsing mode.
        ToolStripButtonAdd.Visible = Not (val)
        ToolStripSeparator1.Visible = Not (val)

        ToolStripButtonUpdate.Visible = Not (val)
        ToolStripSeparator2.Visible = Not (val)

        ToolStripButtonDelete.Visible = Not (val)
        ' This separator stays hidden in both modes, whatever val is.
        ToolStripSeparator3.Visible = False

        ToolStripButtonSave.Visible = (val)
        ToolStripSeparator4.Visible = (val)
        ToolStripButtonCancel.Visible = (val)

    End Sub

    '==========================================================================================
    ' Sub program set field form
    '==========================================================================================

    Private Sub setFieldForm(ByVal val As Boolean)
        txtUsername.Enabled = val
        txtFullname.Enabled = val
        txtPassword.Enabled = val
        CheckBoxShowPassword.Enabled = val

        ' Save is locked together with the inputs, so it cannot be clicked while the fields are
        ' read-only.
        ToolStripButtonSave.Enabled = val

    End Sub

    '==========================================================================================
    ' Sub program load list
    '==========================================================================================

    Private Sub LoadList()
        With ListView1
            ' Clear also removes the columns, which is why all three are added again on every
            ' reload.
            .Clear()
            .View = View.Details
            .GridLines = True
            .CheckBoxes = True

            ' Membuat small image
            Dim smallImg As New ImageList
            With smallImg
                .ImageSize = New Size(13, 13)
                .ColorDepth = ColorDepth.Depth8Bit
                ' Image order matters: 0 is the all-checked header, 1 is unchecked and 2 is
                ' partial; setCheckedHeader and ColumnClick use these indexes.
                .Images.Add(My.Resources.checkbox_checked)
                .Images.Add(My.Resources.checkbox_unchecked)
                .Images.Add(My.Resources.checkbox_partial)
            End With
            ' The previous list's image list is disposed before the new one replaces it, so each
            ' reload does not leave one behind.
            If .SmallImageList IsNot Nothing Then .SmallImageList.Dispose()
            .SmallImageList = smallImg

            .Columns.Add("", 25)
            ' The header starts unchecked, since a freshly loaded list has no checked items.
            .Columns(0).ImageIndex = 1
            .Columns.Add("Username", 200, HorizontalAlignment.Left)
            .Columns.Add("Full Name", 300, HorizontalAlignment.Left)

            ' The row with ID 1 is excluded, so it never appears in the list and so can never be
            ' checked for update or delete.
            Dim whereQuery(,) As String = {{"ID", "1", "<>"}}

            ' Load data from database
            Dim dt As DataTable = DbSqliteModule.DbLoadData(tblName, whereQuery)
            For Each row As DataRow In dt.Rows
                ' The item text holds row(0), which Update and Delete read back as the record ID;
                ' the third column shows row(3), not row(2).
                Dim ItemListView As New ListViewItem(row(0).ToString)
                ItemListView.SubItems.Add(row(1).ToString)
                ItemListView.SubItems.Add(row(3).ToString)
                .Items.Add(ItemListView)
            Next
        End With
    End Sub

    '==========================================================================================
    ' Sub program save data
    '==========================================================================================

    Private Sub SaveData()
        ' The insert and update branches write the same three columns, username, full name and the
        ' password passed through EncodeBase64; only the update adds an ID filter taken from
        ' Hold_ID.
        If Not (blnEdit) Then
            ' insert query
            Dim dataQuery(,) As String = {{"username", txtUsername.Text}, _
                                            {"fullname", txtFullname.Text}, _
                                            {"password", EncodeBase64(txtPassword.Text)}}
            DbInsert(tblName, dataQuery)

        Else
            ' update query
            Dim dataQuery(,) As String = {{"username", txtUsername.Text}, _
                                            {"fullname", txtFullname.Text}, _
                                            {"password", EncodeBase64(txtPassword.Text)}}
            Dim whereQuery(,) As String = {{"ID", Hold_ID}}
            DbUpdate(tblName, dataQuery, whereQuery)

        End If

        MessageBox.Show("Data berhasil disimpan", "Simpan Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '==========================================================================================
    ' Fungsi mencari data
    '==========================================================================================

    Private Function FindItem(ByVal strText As String)
        ' Matches the exact username given, so the caller decides what trimming is applied first.
        Dim whereQuery(,) As String = {{"username", strText}}
        Dim dt As DataTable = DbLoadData(tblName, whereQuery)
        FindItem = (dt.Rows.Count > 0)
        ' Only the first matching row's ID is kept; for example, if "admin" exists with ID 4, this
        ' returns True and Find_ID becomes "4".
        Find_ID = If(FindItem, dt.Rows(0).Item("ID").ToString, "")
    End Function

    '==========================================================================================
    ' Fungsi validasi data
    '==========================================================================================

    Private Function ValidData()
        ' Returns True when the input is invalid, so the caller exits on True. Every blank field
        ' is flagged at once, not just the first one found.
        Dim msg As String = "Silahkan isi"
        ErrorProvider1.Clear()
        ValidData = False
        ' Trim means a field holding only spaces counts as blank.
        If (txtUsername.Text.Trim = String.Empty) Then
            ErrorProvider1.SetError(txtUsername, msg & " username")
            ValidData = True
        End If

        If (txtFullname.Text.Trim = String.Empty) Then
            ErrorProvider1.SetError(txtFullname, msg & " nama lengkap")
            ValidData = True
        End If

        If (txtPassword.Text.Trim = String.Empty) Then
            ErrorProvider1.SetError(txtPassword, msg & " password")
            ValidData = True
        End If
    End Function

    '==========================================================================================
    ' Fungsi sub program kotak centang header
    '==========================================================================================

    Private Sub setCheckedHeader()
        With ListView1
            If (.CheckedItems.Count > 0) Then
                ' Example with 3 items: 3 checked gives image 0 (all), 1 or 2 checked gives image
                ' 2 (partial). Update is enabled only at exactly one checked item, so the edit
                ' form is filled from a single row.
                .Columns(0).ImageIndex = If(.CheckedItems.Count = .Items.Count, 0, 2)
                ToolStripButtonUpdate.Enabled = If(.CheckedItems.Count = 1, True, False)
                ToolStripButtonDelete.Enabled = True
            Else
                .Columns(0).ImageIndex = 1
                ToolStripButtonUpdate.Enabled = False
                ToolStripButtonDelete.Enabled = False
            End If
        End With
    End Sub

    '==========================================================================================
    ' Sub program klik tombol tambah
    '==========================================================================================

    Private Sub ToolStripButtonAdd_Click( _
                       ByVal sender As System.Object, _
                       ByVal e As System.EventArgs) Handles ToolStripButtonAdd.Click

        ' Compares the license status label in the MDI parent. When the label is not "Berlisensi",
        ' adding is blocked once DbCount with no filter returns more than 1.
        If CType(MdiParent, MDIParent).ToolStripStatusLabelLicense.ToString() <> "Berlisensi" Then
            If DbCount(tblName, Nothing) > 1 Then
                MessageBox.Show("Masukkan lisensi untuk dapat menambah data.", "Tambah Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        ElseIf CType(MdiParent, MDIParent).ToolStripStatusLabelLicense.ToString() = "Lisensi tidak diketahui, tidak ada internet" Then
            MessageBox.Show("Komputer Anda tidak terhubung ke internet, periksa kembali internat Anda.", "Tidak Ada Internet", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Changing the tab fires TabControl1_SelectedIndexChanged, which clears the form and
        ' disables its fields. That is why setFieldForm(True) must come after this line.
        TabControl1.SelectedIndex = 1

        setFieldForm(True)
        setButtonForm(True)

        ClearText()
        txtUsername.Focus()
        blnEdit = False
    End Sub

    '==========================================================================================
    ' Sub program klik tombol ubah
    '==========================================================================================

    Private Sub ToolStripButtonUpdate_Click( _
                   ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles ToolStripButtonUpdate.Click

        ' The tab switches before the fields are filled, so the ClearText in the tab handler
        ' cannot wipe the loaded values.
        TabControl1.SelectedIndex = 1

        setFieldForm(True)
        setButtonForm(True)

        ' Update is only enabled with one checked item, so this loop normally runs once. The
        ' password is not loaded, so the user must retype it before ValidData will pass.
        For Each Item As ListViewItem In ListView1.CheckedItems
            blnEdit = True
            Hold_ID = Item.SubItems(0).Text
            txtUsername.Text = Item.SubItems(1).Text
            txtFullname.Text = Item.SubItems(2).Text
        Next
    End Sub

    '==========================================================================================
    ' Sub program klik tombol hapus
    '==========================================================================================

    Private Sub ToolStripButtonDelete_Click( _
                   ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click

        If (MessageBox.Show("Anda ingin menghapus data ini?", "Hapus Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            ' Each checked row is deleted separately by the ID held in its item text; the list is
            ' only reloaded after the loop ends.
            For Each Item As ListViewItem In ListView1.CheckedItems()
                DbDelete(tblName, Item.SubItems(0).Text)
            Next

            ToolStripButtonCancel_Click(sender, e)
            ' Cancel has already called this on the reloaded list. Calling it again recomputes the
            ' header and buttons from the same unchecked state.
            setCheckedHeader()

            MessageBox.Show("Data telah dihapus!", "Hapus Data", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    '==========================================================================================
    ' Sub program klik tombol simpan
    '==========================================================================================

    Private Sub ToolStripButtonSave_Click( _
                   ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click

        If ValidData() Then Exit Sub

        If Not (blnEdit) Then
            ' Only leading spaces are stripped for the duplicate check; a new user may not reuse
            ' any existing username.
            If FindItem(LTrim(txtUsername.Text)) Then
                MessageBox.Show("Maaf, Username '" & txtUsername.Text & "' sudah ada", "Tambah Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ErrorProvider1.SetError(txtUsername, "Silahkan isi username")
                Exit Sub
            End If

            SaveData()
        Else
            If FindItem(LTrim(txtUsername.Text)) Then
                ' An edit may keep its own username: a match is accepted only when the found ID
                ' equals the ID being edited. For example, editing ID 4 and saving "admin",
                ' already owned by ID 4, goes through; the same name owned by ID 7 is rejected.
                If (Hold_ID = Find_ID) Then
                    SaveData()
                Else
                    MessageBox.Show("Maaf, Username '" & txtUsername.Text & "' sudah ada", "Ubah Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ErrorProvider1.SetError(txtUsername, "Silahkan isi username")
                    Exit Sub
                End If
            Else
                SaveData()
            End If
        End If

        ' Reached only after a successful save; the early exits above leave the form open with the
        ' typed values for correction.
        ToolStripButtonCancel_Click(sender, e)
    End Sub

    '==========================================================================================
    ' Sub klik tombol cancel
    '==========================================================================================

    Private Sub ToolStripButtonCancel_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCancel.Click
        ClearText()
        LoadList()
        blnEdit = False
        TabControl1.SelectedIndex = 0
        setCheckedHeader()
        setButtonForm(False)

    End Sub

    '==========================================================================================
    ' Sub program saat perubahan tabcontrol
    '==========================================================================================

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Returning to the list tab by hand restores browsing buttons but does not reload
                ' the list.
                setButtonForm(False)
            Case 1
                ClearText()
                setButtonForm(True)
                ' Selecting the form tab directly gives an empty, locked form. Add and Update
                ' unlock it afterwards.
                setFieldForm(False)
                ErrorProvider1.Clear()
                txtUsername.Focus()
        End Select
    End Sub

    '==========================================================================================
    ' Sub program saat kotak item dicentang pada list
    '==========================================================================================

    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        setCheckedHeader()
    End Sub

    '==========================================================================================
    ' Sub program saat judul baris diklik pada list
    '==========================================================================================

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Only the first column's header acts as a check-all toggle; other column clicks do
        ' nothing.
        If e.Column = 0 Then
            With ListView1
                If (.Items.Count > 0) Then
                    ' When the header shows image 0 (all checked), every item is unchecked; from
                    ' the partial or unchecked image, every item is checked. Each change fires
                    ' ItemChecked, so setCheckedHeader resets the header image and buttons per
                    ' item.
                    If (.Columns(0).ImageIndex = 0) Then
                        .Columns(0).ImageIndex = 1
                        For Each Item As ListViewItem In .Items
                            If (Item.Checked) Then Item.Checked = False
                        Next
                    Else
                        .Columns(0).ImageIndex = 0
                        For Each Item As ListViewItem In .Items
                            If Not (Item.Checked) Then Item.Checked = True
                        Next
                    End If
                End If
            End With
        End If
    End Sub

    '==========================================================================================
    ' Sub program untuk menampilkan password dengan perubahan checkbox
    '==========================================================================================

    Private Sub CheckBoxShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxShowPassword.CheckedChanged
        ' Any state other than Unchecked, including Indeterminate, removes the mask; Unchecked
        ' masks with '*'.
        txtPassword.PasswordChar = If(CheckBoxShowPassword.CheckState <> Windows.Forms.CheckState.Unchecked, "", "*")
    End Sub
End Class
