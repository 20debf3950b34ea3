Imports Microsoft.VisualBasic
Imports System.Text.RegularExpressions
Imports System.Globalization

Public Class ValidEmailClass
    ''' <summary>
    ''' Set by DomainMapper when IDN conversion fails, because the regex callback cannot report
    ''' failure directly; reset on each call.
    ''' </summary>
    Private invalid As Boolean = False

    Public Function IsValid(ByVal strEmail As String) As Boolean

        invalid = False

        If String.IsNullOrEmpty(strEmail) Then
            Return False
        End If

        ' Use IdnMapping class to convert Unicode domain names.
        Try
            ' Everything after the first @ is replaced with its ASCII (punycode) form before
            ' matching.
            strEmail = Regex.Replace(strEmail, "(@)(.+)$", AddressOf Me.DomainMapper)
        Catch
            Return False
        End Try

        If invalid Then
            Return False
        End If

        ' Return true if strEmail is in valid email format.

        Try
            ' The local part is either quoted or dot-separated with no consecutive dots, starting
            ' and ending alphanumeric; the domain is a bracketed IPv4 literal or labels ending in
            ' a 2–17 character suffix.
            Return Regex.IsMatch(strEmail, "^(?("")(""[^""]+?""@)|(([0-9a-z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-z])@))(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-z][-\w]*[0-9a-z]*\.)+[a-z0-9]{2,17}))$", RegexOptions.IgnoreCase)
        Catch
            Return False
        End Try

    End Function

    Private Function DomainMapper(ByVal match As Match) As String

        Dim idn As New IdnMapping
        Dim domainName As String = match.Groups(2).Value
        Try
            domainName = idn.GetAscii(domainName)
        Catch ex As ArgumentException
            invalid = True
        End Try
        Return match.Groups(1).Value & domainName
    End Function

End Class
