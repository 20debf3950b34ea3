Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text

''' <summary>
''' Shared state and helpers called from every form and module.
''' </summary>
Public Module FunctionModule

    Public USER_NAME As String = String.Empty
    Public COMPANY_NAME As String = String.Empty
    ''' <summary>
    ''' The period as "month name year" with the Indonesian month name, e.g. "Juni 2016".
    ''' </summary>
    Public DATE_PERIOD As String = String.Empty
    ''' <summary>
    ''' Invoices tbl_faktur may hold without a licence.
    ''' </summary>
    Public MAX_RECORD As Integer = 50

    Private ReadOnly MonthNamesID As String() = {"Januari", "Februari", "Maret", "April", "Mei", "Juni", "Juli", "Agustus", "September", "Oktober", "November", "Desember"}

#Region "Content"
    ''' <summary>
    ''' Text at an http(s) URL, or in a file. Any failure gives "Internet Connection Error", the
    ''' answer RegistrationModule tests for.
    ''' </summary>
    Public Function GetContent(url As String) As String
        Try
            If url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Or url.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                Using client As New WebClient()
                    client.Encoding = Encoding.UTF8
                    Return client.DownloadString(url)
                End Using
            End If
            Return File.ReadAllText(url)
        Catch ex As Exception
            Return "Internet Connection Error"
        End Try
    End Function

    Public Function EncodeBase64(text As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
    End Function

    Public Function FixQuote(text As String) As String
        Return Replace(text, "'", "''")
    End Function
#End Region

#Region "Dates"
    ''' <summary>
    ''' Month 1 to 12 as its name, Indonesian for "ID" and English otherwise.
    ''' </summary>
    Public Function GetMonthName(month As Integer, lang As String) As String
        If lang = "ID" Then Return MonthNamesID(month - 1)
        Return CultureInfo.InvariantCulture.DateTimeFormat.GetMonthName(month)
    End Function

    Public Function GetMonthNumber(name As String, lang As String) As Integer
        Dim names As String() = If(lang = "ID", MonthNamesID, CultureInfo.InvariantCulture.DateTimeFormat.MonthNames)
        Return Array.FindIndex(names, Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)) + 1
    End Function

    ''' <summary>
    ''' The XML's tanggalFaktur "dd/MM/yyyy" as "M/d/yyyy", e.g. "08/06/2016" gives "6/8/2016".
    ''' </summary>
    Public Function ConvertDateIdToEn(value As String) As String
        Return Date.ParseExact(value, "dd/MM/yyyy", CultureInfo.InvariantCulture).ToString("M/d/yyyy", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' "M/d/yyyy" as the stored "yyyy-MM-dd", e.g. "6/8/2016" gives "2016-06-08".
    ''' </summary>
    Public Function ConvertStrToSqlDate(value As String) As String
        Return Date.ParseExact(value, "M/d/yyyy", CultureInfo.InvariantCulture).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Validation"
    ''' <summary>
    ''' True when every header's buyer NPWP is the company's NPWP.
    ''' </summary>
    Public Function ValidationNPWP(headers As Object) As Boolean
        Dim data(,) As String = DbGetData("tbl_company", {"npwp"}, Nothing)
        If data Is Nothing Then Return False
        For Each fpm In headers
            If fpm.npwpLawanTransaksi <> data(0, 0) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' True when every invoice falls in the period's month or up to three months before it. With
    ''' the period "Juni 2016", March to June 2016 pass.
    ''' </summary>
    Public Function ValidationPeriod(headers As Object) As Boolean
        Dim arrStr() As String = DATE_PERIOD.Split(" ")
        Dim periodMonths As Integer = CInt(arrStr(1)) * 12 + GetMonthNumber(arrStr(0), "ID")
        For Each fpm In headers
            Dim fakturDate As Date = Date.ParseExact(fpm.tanggalFaktur, "M/d/yyyy", CultureInfo.InvariantCulture)
            Dim diff As Integer = periodMonths - (fakturDate.Year * 12 + fakturDate.Month)
            If diff < 0 Or diff > 3 Then Return False
        Next
        Return True
    End Function
#End Region

#Region "Formats"
    ''' <summary>
    ''' "012345678901000" gives "01.234.567.8-901.000".
    ''' </summary>
    Public Function FormatNPWP(npwp As String) As String
        If npwp.Length <> 15 Then Return npwp
        Return npwp.Substring(0, 2) & "." & npwp.Substring(2, 3) & "." & npwp.Substring(5, 3) & "." & npwp.Substring(8, 1) & "-" & npwp.Substring(9, 3) & "." & npwp.Substring(12, 3)
    End Function

    ''' <summary>
    ''' The 13-digit nomorFaktur "0011612345678" gives "001-16.12345678".
    ''' </summary>
    Public Function FormatFakturNum(num As String) As String
        If num.Length <> 13 Then Return num
        Return num.Substring(0, 3) & "-" & num.Substring(3, 2) & "." & num.Substring(5)
    End Function

    ''' <summary>
    ''' Transaction code, replacement flag and number, "0100011612345678", give
    ''' "010.001-16.12345678".
    ''' </summary>
    Public Function FormatFaktur(faktur As String) As String
        If faktur.Length <> 16 Then Return faktur
        Return faktur.Substring(0, 3) & "." & FormatFakturNum(faktur.Substring(3))
    End Function

    ''' <summary>
    ''' "1500000" gives "1.500.000". Text that is no number comes back unchanged.
    ''' </summary>
    Public Function FormatThousandSeparator(value As String) As String
        Dim number As Decimal
        If Not Decimal.TryParse(value, NumberStyles.Number, CultureInfo.InvariantCulture, number) Then Return value
        Return number.ToString("#,##0.##", CultureInfo.CreateSpecificCulture("id-ID"))
    End Function
#End Region

#Region "Forms"
    ''' <summary>
    ''' Acts on the main window's member of that name: Enable/Disable, Show/Hide, or any other
    ''' value as its text. Show on the user, company and period labels also writes their value.
    ''' </summary>
    Public Sub UpdateMdiParent(name As String, value As String)
        ' The designer's members are Friend, which late binding does not reach.
        Dim member As Object = GetType(MDIParent).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(My.Forms.MDIParent)
        Select Case value
            Case "Enable", "Disable"
                member.Enabled = (value = "Enable")
            Case "Show", "Hide"
                If value = "Show" Then
                    Select Case name
                        Case "ToolStripStatusLabelUsername" : member.Text = USER_NAME
                        Case "ToolStripStatusLabelCompany" : member.Text = COMPANY_NAME
                        Case "ToolStripStatusLabelPeriod" : member.Text = DATE_PERIOD
                    End Select
                End If
                member.Visible = (value = "Show")
            Case Else
                member.Text = value
                member.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Shows the form as an MDI child of parent, or brings it to the front when it is open.
    ''' </summary>
    Public Sub ShowFormInMdiParent(form As Form, parent As Form)
        If form.Visible Then
            form.BringToFront()
            form.Activate()
            Exit Sub
        End If
        form.MdiParent = parent
        form.Show()
    End Sub

    Public Sub CloseAllForm()
        For Each child As Form In My.Forms.MDIParent.MdiChildren
            child.Close()
        Next
    End Sub

    ''' <summary>
    ''' Path chosen in a save dialog with the filter, or "" when cancelled.
    ''' </summary>
    Public Function SaveFileDialog(filter As String) As String
        Using dialog As New System.Windows.Forms.SaveFileDialog()
            dialog.Filter = filter
            If dialog.ShowDialog() = DialogResult.OK Then Return dialog.FileName
        End Using
        Return ""
    End Function
#End Region

#Region "Arrays"
    Public Sub Add(Of T)(ByRef arr As T(), item As T)
        ReDim Preserve arr(arr.Length)
        arr(arr.Length - 1) = item
    End Sub

    Public Function ArrayExists(Of T)(arr As T(), value As T) As Boolean
        Return Array.IndexOf(arr, value) >= 0
    End Function
#End Region

End Module
