''' <summary>
''' Changes the logged-in user's password in tbl_user. OK reads that user's row by USER_NAME and
''' compares the typed old password with the stored Base64 form. It then checks that the new
''' password differs from the old one, matches its retyping and is not blank, and writes its Base64
''' form by ID. Only the first failing check is marked on its box through ErrorProvider1, and after
''' a save the form closes through Cancel_Click.
''' </summary>
Public Class ChangePasswordForm
    Private strBar, strMsg As String
    Dim tblName As String = "tbl_user"

    Private Sub ChangePasswordForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim tmpData(,) As String
        Dim ID, password, errMsg As String
        ' Passwords are stored as EncodeBase64, so the old one is compared in that form.
        tmpData = DbGetData(tblName, New String() {"ID", "password"}, New String(,) {{"username", USER_NAME}})
        ' Row 0 is taken as the user's row, and its columns follow the field list, so column 0 is
        ' ID and column 1 is password.
        ID = tmpData(0, 0)
        password = tmpData(0, 1)
        errMsg = String.Empty
        ErrorProvider1.Clear()
        If EncodeBase64(TextBox1.Text) <> password Then
            errMsg = "Password lama salah"
            ErrorProvider1.SetError(TextBox1, errMsg)
        ElseIf TextBox1.Text = TextBox2.Text Then
            errMsg = "Password baru dengan Password lama sama"
            ErrorProvider1.SetError(TextBox2, errMsg)
        ElseIf TextBox2.Text <> TextBox3.Text Then
            errMsg = "Password baru dengan Password ketik ulang tidak sama"
            ErrorProvider1.SetError(TextBox3, errMsg)
        ElseIf TextBox2.Text.Trim() = String.Empty Then
            errMsg = "Password baru kosong"
            ErrorProvider1.SetError(TextBox2, errMsg)
        Else
            Dim newdata(,) As String = {{"password", EncodeBase64(TextBox2.Text)}}
            Dim where(,) As String = {{"ID", ID}}
            DbUpdate(tblName, newdata, where)
            strBar = "Sukses Diperbarui"
            strMsg = "Password berhasil dirubah"
            MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cancel_Click(sender, e)
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
