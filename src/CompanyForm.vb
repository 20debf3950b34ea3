' Edits the company record (name, tax number, address) in tbl_company through a form that switches
' between a read-only view and an edit mode. Load reads the first row into cname, cnpwp and caddr,
' copies these to the text boxes and locks editing. If no row exists, the form opens in edit mode
' instead. Save validates the input, then inserts a new row or updates the stored one matched on
' its old values, and finally reruns Load to refresh the view.
Imports System.Data.SQLite

Public Class CompanyForm
    Private strBar, strMsg As String
    Private tblName As String = "tbl_company"
    ''' <summary>
    ''' These hold the values last read from the database. Cancel restores the text boxes from them,
    ''' and Save uses them as the WHERE values for the update.
    ''' </summary>
    Private cname, cnpwp, caddr As String

    Private Sub CompanyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'a. Dapatkan data
        Dim frmData As String(,) = DbSqliteModule.DbGetData(tblName, {"name", "npwp", "address"}, Nothing)
        ' With a stored row, the form shows it read-only; with none (Nothing), editing is enabled
        ' so the first record can be entered.
        If frmData IsNot Nothing Then : getFields(frmData) : setFields() : setButtonSave(False)
        Else : setButtonSave(True) : End If
    End Sub

    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        ' validationData returns True when any field failed, so any error stops the save.
        If validationData() Then Exit Sub
        Dim frmData As String(,) = DbSqliteModule.DbGetData(tblName, {"name", "npwp", "address"}, Nothing)
        ' With this mask format, txtNPWP.Text excludes prompt and literal characters, so only the
        ' typed characters are stored.
        txtNPWP.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals

        If frmData IsNot Nothing Then
            getFields(frmData)
            'a. Periksa ada pengguna NPWP di faktur pajak masukan
            Dim where As String(,) = {{"npwpLawanTransaksi", cnpwp}}
            ' The check uses the stored tax number cnpwp, not the edited one. If that number
            ' appears as a counterparty in faktur_pm, the update is refused even when only the
            ' name or address changed.
            If DbSqliteModule.DbCount("faktur_pm", where) > 0 Then
                strBar = "Gagal Diperbarui" : strMsg = "Tidak dapat mengubah NPWP yang sudah ada di Faktur Pajak Masukan"
                ErrorProvider1.SetError(txtNPWP, strMsg) : MessageBox.Show(strMsg, strBar, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'b. Melakukan perubahan
            Dim data As String(,) = {{"name", txtName.Text}, {"npwp", txtNPWP.Text}, {"address", txtAddr.Text}}
            ' Matching on all three old values targets the row read earlier by getFields.
            Dim where2 As String(,) = {{"name", cname}, {"npwp", cnpwp}, {"address", caddr}}
            DbSqliteModule.DbUpdate(tblName, data, where2)
            UpdateMdiParent("ToolStripStatusLabelCompany", txtName.Text)
            strBar = "Sukses Diperbarui" : strMsg = "Data telah berhasil diperbarui"
            MessageBox.Show(strMsg, strBar, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim data As String(,) = {{"name", txtName.Text}, {"npwp", txtNPWP.Text}, {"address", txtAddr.Text}}
            DbSqliteModule.DbInsert(tblName, data)
            UpdateMdiParent("ToolStripStatusLabelCompany", txtName.Text)
            strBar = "Sukses Disimpan" : strMsg = "Data telah berhasil disimpan"
            MessageBox.Show(strMsg, strBar, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Rerunning Load rereads the row, refreshes the fields and returns the form to read-only
        ' mode.
        CompanyForm_Load(sender, e)
    End Sub

    Private Sub ToolStripButtonUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonUpdate.Click
        setButtonSave(True)
    End Sub

    Private Sub ToolStripButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonCancel.Click
        setButtonSave(False) : ErrorProvider1.Clear()
        ' The last stored values replace any unsaved edits.
        setFields()
    End Sub

    ''' <summary>
    ''' Takes row 0 of the result, with columns in the order requested: name, npwp, address.
    ''' </summary>
    Private Sub getFields(ByVal data As String(,))
        'c. Instalisasi module level variable untuk menampung data form saat ini
        cname = data(0, 0) : cnpwp = data(0, 1) : caddr = data(0, 2)
    End Sub

    Private Sub setFields()
        txtName.Text = cname : txtNPWP.Text = cnpwp : txtAddr.Text = caddr
    End Sub

    Private Sub setButtonSave(ByVal val As Boolean)
        txtName.Enabled = val : txtNPWP.Enabled = val : txtAddr.Enabled = val
        ' Update is enabled exactly when editing is off, so the form is always in one of two
        ' modes.
        ToolStripButtonSave.Enabled = val : ToolStripButtonUpdate.Enabled = Not (val) : ToolStripButtonCancel.Enabled = val
    End Sub
    ''' <summary>
    ''' Checks all three fields rather than stopping at the first error, so each bad field gets its
    ''' own ErrorProvider mark.
    ''' </summary>
    Private Function validationData()
        Dim isError As Boolean = False : Dim specMsg As String = "Silahkan isi"
        ErrorProvider1.Clear()
        If (txtName.Text.Trim = String.Empty) Then ErrorProvider1.SetError(txtName, specMsg & " nama perusahaan wajib pajak") : isError = True
        ' MaskCompleted stays False until every required mask position is filled, so a partly
        ' typed NPWP is rejected.
        If Not (txtNPWP.MaskCompleted()) Then ErrorProvider1.SetError(txtNPWP, specMsg & "/lengkapi NPWP perusahaan wajib pajak") : isError = True
        If (txtAddr.Text.Trim = String.Empty) Then ErrorProvider1.SetError(txtAddr, specMsg & " alamat perusahaan wajib pajak") : isError = True
        Return isError
    End Function

End Class
