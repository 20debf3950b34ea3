Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports MDIWindowManager

Module RegistrationModule

    ''' <summary>
    ''' Registry path under the current user, built from the product name; every registry read and
    ''' write in this module goes through it.
    ''' </summary>
    Public HKEY_APP As String = "HKEY_CURRENT_USER" & "\Software\" & Application.ProductName

    ''' <summary>
    ''' Both values are read once, when the module is first used; GetValue yields Nothing when the
    ''' key or value is absent, so either may be Nothing.
    ''' </summary>
    Public AppPath As String = My.Computer.Registry.GetValue(HKEY_APP, "AppPath", Nothing)
    Public DBPath As String = My.Computer.Registry.GetValue(HKEY_APP, "DBPath", Nothing)

    ''' <summary>
    ''' Scratch title and body for message boxes, shared by Licensing and LicenseRegistrationStatus
    ''' and overwritten by each branch before it shows a dialog.
    ''' </summary>
    Private strBar As String
    Private strMsg As String

    ''' <summary>
    ''' Turns the string from LicenseStatus into user feedback: only the no-connection and expired
    ''' results raise a dialog, while Trial, an applied license and any other string (such as the
    ''' empty result) show nothing.
    ''' </summary>
    Public Sub Licensing()
        Dim LicStatus = LicenseStatus()
        If LicStatus = "Internet Connection Error" Then
            strBar = "Tidak Ada Internet"
            strMsg = "Komputer Anda tidak terhubung ke internet, periksa kembali internat Anda."
            MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf LicStatus = "Expired" Then
            strBar = "Aplikasi Berakhir"
            strMsg = "Percobaan Anda telah berakhir." & vbCrLf & "Masukkan lisensi untuk terus menggunakan produk ini"
            MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf LicStatus = "Trial" Then
        ElseIf LicStatus = "License has been applied" Then
        End If

    End Sub

    Function LicenseStatus() As String
        Dim CurrentStatus As String = Nothing

        ' Missing values come back as Nothing, which VB string comparison treats as equal to "".
        Dim AppName As String = My.Computer.Registry.GetValue(HKEY_APP, "AppName", Nothing)
        Dim AppDate As String = My.Computer.Registry.GetValue(HKEY_APP, "AppDate", Nothing)
        Dim AppLicense As String = My.Computer.Registry.GetValue(HKEY_APP, "AppLicense", Nothing)
        ' Formatting today as a short date and parsing it back drops the time of day, so later
        ' subtraction from the stored date yields whole days.
        Dim AppToday As DateTime = DateTime.Parse(DateTime.Now.ToString("d"))

        ' update AppDate di HKEY_CURRENT_USER jika AppDate empty
        AppDate = UpdateHkeyAppDate(AppDate, AppToday)

        Dim RegKey As String = AppLicense
        Dim RegMAC As String = GetMacAddress()


        ' A missing or empty license is decided locally from the trial date; a stored key makes
        ' the server decide.
        If AppLicense = "" Then
            ' cek trial status
            CurrentStatus = LicenseLifetimeStatus(AppLicense, AppDate, AppToday)
        Else
            CurrentStatus = LicenseRegistrationStatus("checking", AppName, RegKey, RegMAC, Nothing, AppDate, AppToday)
        End If

        Return CurrentStatus
    End Function

    ''' <summary>
    ''' Returns "Trial" or "Expired" only for an empty license; a non-empty key passed in from the
    ''' "Registration yet" path matches neither branch and yields "".
    ''' </summary>
    Private Function LicenseLifetimeStatus(AppLicense As String, AppDate As String, AppToday As DateTime) As String
        Dim LifeStatus As String = ""
        ' Called before the branch test because it also rewrites the status-bar trial label.
        Dim HasExpired As Boolean = LicenseExpired(AppDate, AppToday)

        If AppLicense = "" And HasExpired = False Then
            LifeStatus = "Trial"
        ElseIf AppLicense = "" And HasExpired = True Then
            LifeStatus = "Expired"
        End If

        Return LifeStatus
    End Function

    ''' <summary>
    ''' Builds a query, base64-encodes it into a single reg parameter, fetches the reply with
    ''' GetContent and interprets it by UrlOpt; only "register" and "checking" are handled, so any
    ''' other option or unmatched reply returns "".
    ''' </summary>
    Function LicenseRegistrationStatus(UrlOpt As String, AppName As String, RegKey As String, RegMAC As String, Optional RegEmail As String = Nothing, Optional AppDate As String = Nothing, Optional AppToday As DateTime = Nothing) As String
        Dim LicenseStatus As String = ""
        'UrlOpt = register/upgrade/trial/checking
        ' AppName = nama Aplikasi ini <!-- taruh di Registry -->
        ' RegKey = AppLicense <!-- taruh di Registry -->
        ' RegMAC = get MAC address ini <!-- ambil dari subrutin GetDeviceInfo -->
        ' RegEmail = email yang dimasukkan saat registrasi <!-- taruh di Registry -->
        ' AppDate = ambil tanggal dari Registry
        ' AppToday = tanggal sekarang <!-- DateTime.Now()

        Dim respons As String
        ' The email is appended only for "register", e.g. opt=checking&app=A&key=K&mac=M for a
        ' check.
        Dim param As String = ("opt=" & UrlOpt & "&app=" & AppName & "&key=" & RegKey & "&mac=" & RegMAC & If(UrlOpt = "register", "&eml=" & RegEmail, ""))
        Dim paramEnc As String = EncodeBase64(param)
        param = ("http://licensing.example/signup/?reg=" & paramEnc)
        respons = GetContent(param)

        ' if register, applied respons to message box
        ' if upgrade, applied respons to message box
        ' if checking or trial
        ' using LicenseLifetimeStatus
        If UrlOpt = "register" Then
            If respons = "Update OK" Or respons = "License has been applied" Then
                ' Storing the key makes later LicenseStatus calls take the server-check path.
                My.Computer.Registry.SetValue(HKEY_APP, "AppLicense", RegKey)
                RegistrationForm.UpdateFormRegister()
                LicenseStatus = "Lisensi Berhasil"
            ElseIf respons = "Update FAIL" Then
                strBar = "Lisensi Gagal"
                strMsg = "Kirim "
                ' Displays "Kirim lisensi gagal, ..." by joining strMsg with the lower-cased
                ' title.
                MessageBox.Show(strMsg & strBar.ToLower() & ", silahkan coba lagi atau hubungi marketing kami.", strBar, MessageBoxButtons.OK, MessageBoxIcon.Error)
                LicenseStatus = strBar
            ElseIf respons = "License has been applied for other computer" Then
                strBar = "Lisensi Gagal"
                strMsg = "Lisensi ini telah digunakan"
                MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Error)
                LicenseStatus = strBar
            ElseIf respons = "Wrong registration key" Or respons = "Internet Connection Error" Or respons = Nothing Then
                strBar = "Lisensi Gagal"
                strMsg = "Kombinasi token atau lisensi yang telah Anda masukkan tidak valid. Silahkan periksa ejaan atau koneksi internet dan coba lagi atau hubungi marketing kami"
                MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Error)
                LicenseStatus = strBar
            End If
        ElseIf UrlOpt = "checking" Then
            If respons = "Internet Connection Error" Then
                UpdateMdiParent("ToolStripStatusLabelLicense", "Tidak terhubung internet")
                LicenseStatus = respons
            ElseIf respons = "Registration yet" Then
                ' The server reports the key as not yet registered, so the local trial rules apply
                ' instead.
                LicenseStatus = LicenseLifetimeStatus(RegKey, AppDate, AppToday)
            ElseIf respons = "License has been applied" Then
                UpdateMdiParent("ToolStripStatusLabelLicense", "Berlisensi")
                LicenseStatus = respons
            End If
        End If

        Return LicenseStatus
    End Function

    Private Function UpdateHkeyAppDate(AppDate As String, AppToday As DateTime) As String
        ' Nothing also satisfies this test; the value is written in the current culture's short
        ' date format and read back so the returned value matches what the registry holds.
        If AppDate = String.Empty Then
            My.Computer.Registry.SetValue(HKEY_APP, "AppDate", AppToday.ToString("d"))
            AppDate = My.Computer.Registry.GetValue(HKEY_APP, "AppDate", Nothing)
        End If

        Return AppDate
    End Function

    Private Function LicenseExpired(AppDate As String, AppToday As DateTime) As Boolean
        Dim nTrialDays As Double = 30
        ' The stored date must parse under the same culture it was written in.
        Dim AppStarted As DateTime = DateTime.Parse(AppDate)
        Dim AppExpires As DateTime = AppStarted.AddDays(nTrialDays)
        ' Started 10 days ago: expiry is 20 days ahead, so 20 is shown; on the expiry day 0 still
        ' counts as trial, and the day after gives -1 and expires.
        Dim nDaysLeft As Integer = (AppExpires - AppToday).TotalDays
        Dim bExpired As Boolean = False

        If nDaysLeft >= 0 Then
            UpdateMdiParent("ToolStripStatusLabelLicense", "Percobaan sisa " & nDaysLeft & " hari ( " & AppExpires.ToString("dd MMMM yyyy") & " )")
        Else
            UpdateMdiParent("ToolStripStatusLabelLicense", "Percobaan berakhir")
            bExpired = True
        End If

        Return bExpired
    End Function

    Function GetMacAddress() As String
        Dim nics() As System.Net.NetworkInformation.NetworkInterface
        nics = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces

        ' Uses whichever interface is listed first and returns its address as hex digits without
        ' separators; an empty interface list makes the index throw.
        Return nics(0).GetPhysicalAddress().ToString
    End Function

End Module
