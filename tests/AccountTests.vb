''' <summary>Jobs 4 and 5: the logged-in user changes the username or the password.</summary>
Public Class AccountTests
    Inherits ProgramTest

    ''' <summary>Opens the dialog from the orb menu and fills old, new and retyped.</summary>
    Private Function OpenAndFill(item As Func(Of RibbonOrbMenuItem), dialog As Func(Of Form), old As String, [new] As String, retyped As String) As IAsyncResult
        ' The three fields are found by control name, with TextBox1 taking the old value, TextBox2
        ' the new one and TextBox3 the retyped one, so renaming any of them breaks every test in
        ' this class. The returned handle is what each caller later passes to Ui.Finish.
        Dim posted = Ui.Post(Sub() item().PerformClick())
        Ui.WaitUntil(Function() dialog().Visible)
        Ui.Run(Sub()
                   dialog().Controls("TextBox1").Text = old
                   dialog().Controls("TextBox2").Text = [new]
                   dialog().Controls("TextBox3").Text = retyped
               End Sub)
        Return posted
    End Function

    <Fact>
    Public Sub ChangeUsername()
        StartLoggedIn()
        ' The count is taken before the dialog opens, so ShownSince(seen) can be given that point
        ' to start from.
        Dim seen = Ui.Shown.Count
        ' The old value "admin" must be the name the logged-in user has. The new and retyped
        ' values agree, so none of the refusals in WrongEntriesAreRefused applies.
        Dim posted = OpenAndFill(Function() Forms.MDIParent.RibbonOrbMenuItemChUsername, Function() Forms.ChangeUsernameForm, "admin", "kepala", "kepala")
        Ui.Run(Sub() Forms.ChangeUsernameForm.OK.PerformClick())
        Ui.Finish(posted)
        Assert.Contains("Sukses Diperbarui|Username berhasil dirubah", Ui.ShownSince(seen))
        ' ID 1 is the logged-in user's row. The next line also requires the status bar to show the
        ' new name without a fresh login.
        Assert.Equal("kepala", Query("SELECT username FROM tbl_user WHERE ID = 1").Rows(0)(0))
        Assert.Equal("kepala", Ui.Run(Function() Forms.MDIParent.ToolStripStatusLabelUsername.Text))
    End Sub

    <Fact>
    Public Sub ChangePassword()
        StartLoggedIn()
        Dim seen = Ui.Shown.Count
        Dim posted = OpenAndFill(Function() Forms.MDIParent.RibbonOrbMenuItemChPassword, Function() Forms.ChangePasswordForm, "admin", "rahasia", "rahasia")
        ' TextBox2, the new password field, must mask what is typed with '*'.
        Assert.Equal("*"c, Ui.Run(Function() Forms.ChangePasswordForm.TextBox2.PasswordChar))
        Ui.Run(Sub() Forms.ChangePasswordForm.OK.PerformClick())
        Ui.Finish(posted)
        Assert.Contains("Sukses Diperbarui|Password berhasil dirubah", Ui.ShownSince(seen))
        ' The new password logs in after a logout.
        Ui.Run(Sub() Forms.MDIParent.RibbonOrbMenuItemLogout.PerformClick())
        ' Logging in with "rahasia" after the logout proves the stored password changed. USER_NAME
        ' stays "admin" because only the password was changed.
        Login("admin", "rahasia")
        Assert.Equal("admin", Ui.Run(Function() USER_NAME))
    End Sub

    ''' <summary>Each wrong entry is marked on its field and nothing changes.</summary>
    <Theory>
    <InlineData("ChUsername", "salah", "baru", "baru", "TextBox1", "Username lama salah")>
    <InlineData("ChUsername", "admin", "admin", "admin", "TextBox2", "Username baru dengan Username lama sama")>
    <InlineData("ChUsername", "admin", "baru", "beda", "TextBox3", "Username baru dengan Username ketik ulang tidak sama")>
    <InlineData("ChUsername", "admin", " ", " ", "TextBox2", "Username baru kosong")>
    <InlineData("ChPassword", "salah", "baru", "baru", "TextBox1", "Password lama salah")>
    <InlineData("ChPassword", "admin", "admin", "admin", "TextBox2", "Password baru dengan Password lama sama")>
    <InlineData("ChPassword", "admin", "baru", "beda", "TextBox3", "Password baru dengan Password ketik ulang tidak sama")>
    <InlineData("ChPassword", "admin", " ", " ", "TextBox2", "Password baru kosong")>
    Public Sub WrongEntriesAreRefused(which As String, old As String, [new] As String, retyped As String, field As String, message As String)
        StartLoggedIn()
        ' Casting one branch to Form gives both branches of If a common type, since the two
        ' dialogs are different form classes.
        Dim dialog As Func(Of Form) = Function() If(which = "ChUsername", CType(Forms.ChangeUsernameForm, Form), Forms.ChangePasswordForm)
        Dim item As Func(Of RibbonOrbMenuItem) = Function() If(which = "ChUsername", Forms.MDIParent.RibbonOrbMenuItemChUsername, Forms.MDIParent.RibbonOrbMenuItemChPassword)
        Dim posted = OpenAndFill(item, dialog, old, [new], retyped)
        ' The click, the error check and the Close run together, so the field's error is read
        ' while the dialog is still open. A refusal leaves the dialog open, so it is closed here
        ' before Finish(posted).
        Ui.Run(Sub()
                   CType(dialog().Controls("OK"), Button).PerformClick()
                   ' ErrorOf is given the field named in each InlineData row; for example,
                   ' retyping "beda" after "baru" must put the message on TextBox3.
                   Assert.Equal(message, ErrorOf(dialog(), dialog().Controls(field)))
                   Assert.True(dialog().Visible)
                   dialog().Close()
               End Sub)
        Ui.Finish(posted)
        ' Exactly one row must still have username "admin" and the Base64 form of "admin" as its
        ' password, so neither column changed, including in the blank " " cases.
        Assert.Equal(1, Query("SELECT COUNT(*) FROM tbl_user WHERE username = @p0 AND password = @p1", "admin", EncodeBase64("admin")).Rows(0)(0))
    End Sub

End Class
