Imports System.Data.SQLite
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Reflection

''' <summary>
''' Each test gets a fresh database made from the shipped schema in a temporary folder, AppPath and
''' DBPath pointed at it and a registry key of its own, and a program with no form open.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Public Const CompanyNpwp As String = "012345678901000"
    ''' <summary>The build folder: SEFA.exe, its data files and the server stand-in.</summary>
    Private Shared ReadOnly Bin As String = Path.GetDirectoryName(GetType(ProgramTest).Assembly.Location)
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "sefa-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly RegistryKey As String = "SEFATests" & Guid.NewGuid().ToString("N")

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        ' Nothing leaves this machine: other hosts go to a proxy that is not there.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9", True)
        Dim app As String = Bin & "/"
        RegistrationModule.AppPath = app
        RegistrationModule.DBPath = Folder & "/"
        RegistrationModule.HKEY_APP = "HKEY_CURRENT_USER\Software\" & RegistryKey
        Using conn As New SQLiteConnection("Data Source=" & Folder & "/" & File.ReadAllText(app & "Data/Data.config"))
            conn.Open()
            Using cmd As New SQLiteCommand(File.ReadAllText(app & "Data/schema.sql"), conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Ui.Run(Sub()
                   USER_NAME = "" : COMPANY_NAME = "" : DATE_PERIOD = ""
                   For Each list In {FILE_PASS, FILE_FAIL, MSG_PASS, MSG_FAIL}
                       list.Clear()
                   Next
               End Sub)
        Ui.Answers.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                       If f.GetType().Assembly Is GetType(MDIParent).Assembly Then f.Dispose()
                   Next
                   ' The test's forms go, and the dialogs it answered; Forms makes new ones when asked.
                   ' A closed dialog keeps its owner under Mono, and one left to the finalizers at
                   ' the end of the run lays that owner out with its fonts already freed.
                   For Each p In Forms.GetType().GetProperties()
                       If p.CanWrite Then p.SetValue(Forms, Nothing)
                   Next
                   For Each f In Ui.Answered
                       f.Dispose()
                   Next
                   Ui.Answered.Clear()
               End Sub)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\" & RegistryKey, False)
        Directory.Delete(Folder, True)
    End Sub

#Region "Program steps"
    ''' <summary>Opens the main window as the program's start does.</summary>
    Protected Sub StartProgram()
        Ui.Run(Sub() Forms.MDIParent.Show())
    End Sub

    Protected Sub Login(user As String, password As String)
        Ui.Run(Sub()
                   Forms.LoginForm.TextBoxUsername.Text = user
                   Forms.LoginForm.TextBoxPassword.Text = password
                   Forms.LoginForm.OK.PerformClick()
               End Sub)
    End Sub

    ''' <summary>The company exists and the admin is logged in.</summary>
    Protected Sub StartLoggedIn()
        Execute("INSERT INTO tbl_company (name, npwp, address) VALUES (@p0, @p1, @p2)", "PT CONTOH MAKMUR", CompanyNpwp, "JAKARTA")
        StartProgram()
        Login("admin", "admin")
    End Sub

    ''' <summary>Puts test data straight into the database, values as @p0, @p1, ...</summary>
    Protected Sub Execute(sql As String, ParamArray values As Object())
        Using conn As New SQLiteConnection("Data Source=" & Folder & "/sefa.db"), cmd = Command(conn, sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Reads the database straight, values as @p0, @p1, ...</summary>
    Protected Function Query(sql As String, ParamArray values As Object()) As DataTable
        Dim table As New DataTable()
        Using conn As New SQLiteConnection("Data Source=" & Folder & "/sefa.db"), cmd = Command(conn, sql, values)
            table.Load(cmd.ExecuteReader())
        End Using
        Return table
    End Function

    Private Shared Function Command(conn As SQLiteConnection, sql As String, values As Object()) As SQLiteCommand
        conn.Open()
        Dim cmd As New SQLiteCommand(sql, conn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function

    ''' <summary>Opens the list, then the input form on the tab its menu item chooses.</summary>
    Protected Sub OpenInput(item As Func(Of ToolStripMenuItem))
        StartLoggedIn()
        Ui.Run(Sub()
                   Forms.MDIParent.RibbonButtonTaxIncome.PerformClick()
                   item().PerformClick()
                   Assert.True(Forms.IncomeTaxInputForm.Visible)
               End Sub)
    End Sub

    Protected Sub PressEnterWith(text As String)
        Ui.Run(Sub()
                   Forms.IncomeTaxInputForm.TextBoxContentBarcode.Text = text
                   Ui.Raise(Forms.IncomeTaxInputForm.TextBoxContentBarcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
               End Sub)
    End Sub

    Protected Function Count(table As String) As Integer
        Return Ui.Run(Function() DbCount(table))
    End Function

    ''' <summary>Calls a form's private handler, as its control does when clicked.</summary>
    Protected Shared Sub Handler(form As Form, name As String, Optional args As EventArgs = Nothing)
        form.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {form, If(args, EventArgs.Empty)})
    End Sub

    Protected Shared Function ErrorOf(form As Form, control As Control) As String
        Dim provider = CType(form.GetType().GetProperty("ErrorProvider1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), ErrorProvider)
        Return provider.GetError(control)
    End Function
#End Region

#Region "Invoices on the e-Faktur server stand-in"
    Private Shared ReadOnly ServerFolder As String = Path.Combine(Path.GetTempPath(), "sefa-efaktur-" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly ServerPort As Integer = StartServer()

    Private Shared Function StartServer() As Integer
        Directory.CreateDirectory(ServerFolder)
        ' A fixed port, so that a URL, and the QR code drawn of it, is the same in every run: ZXing
        ' can't read back a few of the QR codes that it draws, and no run may meet a new one by chance.
        Dim port As Integer = 18088
        Dim server = Process.Start(New ProcessStartInfo("mono", "EFakturServer.exe " & port & " " & ServerFolder) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Bin})
        If server.StandardOutput.ReadLine() Is Nothing Then Throw New InvalidOperationException("The e-Faktur stand-in can't listen on port " & port & ".")
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                           server.Kill()
                                                           Directory.Delete(ServerFolder, True)
                                                       End Sub
        Return port
    End Function

    ''' <summary>
    ''' Puts an invoice on the server and gives the URL its QR code holds. The invoice is dated in
    ''' the given month, buys for the given NPWP and has two items. Its number is its id on the
    ''' server, so that its URL is the same in every run.
    ''' </summary>
    Protected Shared Function Invoice(number As String, Optional buyer As String = CompanyNpwp, Optional tanggal As Date = Nothing) As String
        If tanggal = Nothing Then tanggal = Date.Today
        Dim id As String = "inv" & number
        Dim xml = <resValidateFakturPm>
                      <kdJenisTransaksi>01</kdJenisTransaksi>
                      <fgPengganti>0</fgPengganti>
                      <nomorFaktur><%= number %></nomorFaktur>
                      <tanggalFaktur><%= tanggal.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) %></tanggalFaktur>
                      <npwpPenjual>023456789012000</npwpPenjual>
                      <namaPenjual>PT SUMBER JAYA</namaPenjual>
                      <alamatPenjual>JL. MERDEKA 1 BANDUNG</alamatPenjual>
                      <npwpLawanTransaksi><%= buyer %></npwpLawanTransaksi>
                      <namaLawanTransaksi>PT CONTOH MAKMUR</namaLawanTransaksi>
                      <alamatLawanTransaksi>JAKARTA</alamatLawanTransaksi>
                      <jumlahDpp>1500000</jumlahDpp>
                      <jumlahPpn>150000</jumlahPpn>
                      <jumlahPpnBm>0</jumlahPpnBm>
                      <statusApproval>Faktur Valid, Sudah Diotorisasi</statusApproval>
                      <statusFaktur>Faktur Pajak Normal</statusFaktur>
                      <detailTransaksi><nama> KERTAS A4 </nama><hargaSatuan>50000</hargaSatuan><jumlahBarang>20</jumlahBarang><hargaTotal>1000000</hargaTotal><diskon>0</diskon><dpp>1000000</dpp><ppn>100000</ppn><tarifPpnbm>0</tarifPpnbm><ppnbm>0</ppnbm></detailTransaksi>
                      <detailTransaksi><nama>TINTA</nama><hargaSatuan>250000</hargaSatuan><jumlahBarang>2</jumlahBarang><hargaTotal>500000</hargaTotal><diskon>0</diskon><dpp>500000</dpp><ppn>50000</ppn><tarifPpnbm>0</tarifPpnbm><ppnbm>0</ppnbm></detailTransaksi>
                  </resValidateFakturPm>
        File.WriteAllText(Path.Combine(ServerFolder, id & ".xml"), "<?xml version=""1.0"" encoding=""UTF-8""?>" & xml.ToString())
        Return UrlOf(id)
    End Function

    Protected Shared Function UrlOf(id As String) As String
        Return "http://127.0.0.1:" & ServerPort & "/validasi/faktur/023456789012000/x/" & id
    End Function

    ''' <summary>A PNG file of the QR code that holds the text.</summary>
    Protected Function QrPng(text As String, name As String) As String
        Dim file As String = Path.Combine(Folder, name)
        Dim writer As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.QR_CODE, .Options = New ZXing.Common.EncodingOptions With {.Width = 300, .Height = 300}}
        writer.Write(text).Save(file, Imaging.ImageFormat.Png)
        Return file
    End Function

    ''' <summary>A one-page PDF of the QR code, as a scanned invoice is.</summary>
    Protected Function QrPdf(text As String, name As String) As String
        Dim file As String = Path.Combine(Folder, name)
        Process.Start(New ProcessStartInfo("img2pdf", """" & QrPng(text, name & ".png") & """ -o """ & file & """") With {.UseShellExecute = False}).WaitForExit()
        Return file
    End Function
#End Region

End Class
