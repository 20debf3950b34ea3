''' <summary>Jobs 16 and 17: the licence registration and the About box.</summary>
Public Class ProductTests
    Inherits ProgramTest

    <Fact>
    Public Sub RegistrationIsCheckedThenRefusedByTheLicenceServer()
        StartLoggedIn()
        ' Ui.Post hands the click to the UI thread without waiting, because the form it opens
        ' stays up until ButtonClose. Ui.Finish(posted) then waits for the click to return.
        Dim posted = Ui.Post(Sub() Forms.MDIParent.RibbonButtonLicense.PerformClick())
        Ui.WaitUntil(Function() Forms.RegistrationForm.Visible)
        Ui.Run(Sub()
                   Dim form = Forms.RegistrationForm
                   Assert.True(form.txtLicense.Enabled)
                   form.txtEmail.Text = "bukan email"
                   form.ButtonRegister.PerformClick()
                   ' A malformed email and an empty licence each put an error on their own
                   ' control.
                   Assert.Equal("Silahkan isi email dengan benar", ErrorOf(form, form.txtEmail))
                   Assert.Equal("Silahkan isi lisensi", ErrorOf(form, form.txtLicense))
               End Sub)
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Dim form = Forms.RegistrationForm
                   form.txtEmail.Text = "budi@contoh.co.id"
                   form.txtLicense.Text = "ABCD-EFGH-IJKL"
                   ' Registration fails with "Lisensi Gagal", the licence box stays enabled, and
                   ' no AppLicense value appears under the test's registry key.
                   form.ButtonRegister.PerformClick()
                   Assert.True(form.txtLicense.Enabled)
                   form.ButtonClose.PerformClick()
               End Sub)
        Ui.Finish(posted)
        Assert.Contains("Lisensi Gagal|Kombinasi token atau lisensi yang telah Anda masukkan tidak valid.", Ui.ShownSince(seen))
        Assert.Null(Microsoft.Win32.Registry.GetValue(RegistrationModule.HKEY_APP, "AppLicense", Nothing))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProduct()
        StartLoggedIn()
        Dim posted = Ui.Post(Sub() Forms.MDIParent.RibbonButtonAbout.PerformClick())
        Ui.WaitUntil(Function() Forms.AboutForm.Visible)
        Ui.Run(Sub()
                   Dim form = Forms.AboutForm
                   ' My.Application.Info reads the entry assembly, here the test runner.
                   Assert.Equal("Tentang " & form.LabelProductName.Text, form.Text)
                   Assert.NotEqual("", form.LabelProductName.Text)
                   Assert.StartsWith("Versi ", form.LabelVersion.Text)
                   form.OKButton.PerformClick()
               End Sub)
        ' After OK the posted click returns and the About form is no longer visible.
        Ui.Finish(posted)
        Assert.False(Ui.Run(Function() Forms.AboutForm.Visible))
    End Sub

End Class
