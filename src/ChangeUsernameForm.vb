''' <summary>
''' Lets the signed-in user change their account name: TextBox1 takes the current name, TextBox2 the
''' new one and TextBox3 its repeat. OK_Click reads the row for the global USER_NAME from tbl_user,
''' checks the inputs in a fixed order, and marks only the first failure with ErrorProvider1. On
''' success it updates that row by ID, then updates USER_NAME and the parent's status label, and
''' closes.
''' </summary>
Public Class ChangeUsernameForm
    Private strBar, strMsg As String
    Dim tblName As String = "tbl_user"

    Private Sub ChangeUsernameForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim tmpData(,) As String
        Dim ID, username, errMsg As String
        ' Row 0 is read without checking, so the current USER_NAME must exist in tbl_user.
        tmpData = DbGetData(tblName, New String() {"ID", "username"}, New String(,) {{"username", USER_NAME}})
        ID = tmpData(0, 0)
        username = tmpData(0, 1)
        errMsg = String.Empty
        ' Removes marks left by an earlier attempt, so only this attempt's failure shows.
        ErrorProvider1.Clear()
        If TextBox1.Text <> username Then
            errMsg = "Username lama salah"
            ErrorProvider1.SetError(TextBox1, errMsg)
        ElseIf TextBox1.Text = TextBox2.Text Then
            errMsg = "Username baru dengan Username lama sama"
            ErrorProvider1.SetError(TextBox2, errMsg)
        ElseIf TextBox2.Text <> TextBox3.Text Then
            errMsg = "Username baru dengan Username ketik ulang tidak sama"
            ErrorProvider1.SetError(TextBox3, errMsg)
        ElseIf TextBox2.Text.Trim() = String.Empty Then
            errMsg = "Username baru kosong"
            ErrorProvider1.SetError(TextBox2, errMsg)
        Else
            Dim newdata(,) As String = {{"username", TextBox2.Text}}
            ' The row is matched on the ID read above, not on the old name.
            Dim where(,) As String = {{"ID", ID}}
            DbUpdate(tblName, newdata, where)
            ' USER_NAME must change before UpdateMdiParent so the status bar shows the new name.
            USER_NAME = TextBox2.Text
            UpdateMdiParent("ToolStripStatusLabelUsername", "Show")
            strBar = "Sukses Diperbarui"
            strMsg = "Username berhasil dirubah"
            MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Closes the dialog after success.
            Cancel_Click(sender, e)
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
