''' <summary>
''' Takes an email and a licence key and shows whether a licence is held. UpdateFormRegister reads
''' AppLicense under HKEY_APP when the form loads and locks the inputs once a value is there.
''' ButtonRegister_Click checks both inputs and passes the action "register", AppName, the key,
''' GetMacAddress and the email to LicenseRegistrationStatus.
''' </summary>
Public Class RegistrationForm
    Private strMsg As String

    Private Sub RegistrationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateFormRegister()
    End Sub

    ''' <summary>
    ''' Shows the licence state held in the registry's AppLicense. RegistrationModule calls this
    ''' after the licence server accepts a key.
    ''' </summary>
    Public Sub UpdateFormRegister()
        Dim AppLicense As String = My.Computer.Registry.GetValue(HKEY_APP, "AppLicense", Nothing)
        ' Any non-empty value counts as licensed and the value itself is not checked here; a
        ' missing value comes back as Nothing and reads as unlicensed.
        Dim licensed As Boolean = Not String.IsNullOrEmpty(AppLicense)
        ErrorProvider1.Clear()
        txtEmail.Enabled = Not licensed
        txtLicense.Enabled = Not licensed
        ButtonRegister.Enabled = Not licensed
        txtLicense.Text = AppLicense
        PictureBoxLicense.Image = If(licensed, My.Resources.licensed, Nothing)
        LabelStatus.Text = If(licensed, "Berlisensi", "Belum berlisensi, masukkan email dan lisensi Anda")
    End Sub

    Private Sub ButtonRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRegister.Click
        Dim isError As Boolean = False : strMsg = "Silahkan isi"
        ErrorProvider1.Clear()
        ' Both checks run before the exit, so an invalid email and an empty key are marked
        ' together.
        If Not (New ValidEmailClass).IsValid(txtEmail.Text.Trim) Then ErrorProvider1.SetError(txtEmail, strMsg & " email dengan benar") : isError = True
        If txtLicense.Text.Trim = String.Empty Then ErrorProvider1.SetError(txtLicense, strMsg & " lisensi") : isError = True
        If isError Then Exit Sub
        ' The licence server answers; RegistrationModule shows the outcome.
        Dim AppName As String = My.Computer.Registry.GetValue(HKEY_APP, "AppName", Nothing)
        LicenseRegistrationStatus("register", AppName, txtLicense.Text.Trim, GetMacAddress(), txtEmail.Text.Trim)
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
