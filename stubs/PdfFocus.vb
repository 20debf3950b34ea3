' Stands in for SautinSoft PdfFocus, the PDF-to-image library. The work is handed to poppler-utils:
' pdfinfo counts the pages and pdftoppm renders a page to PNG.
Imports System.Diagnostics
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.SautinSoft

    ''' <summary>Opens a PDF file and turns its pages into images.</summary>
    Public Class PdfFocus
        Private _file As String

        Public ReadOnly Property ImageOptions As New PdfImageOptions

        ' Number of pages; 0 when no file is open or it can't be read.
        Public ReadOnly Property PageCount As Integer

        Public Sub OpenPdf(path As String)
            _file = Nothing
            _PageCount = 0
            Try
                Using work As New WorkFolder(path)
                    Dim m As Match = Regex.Match(work.Run("pdfinfo", "in.pdf"), "^Pages:\s*(\d+)", RegexOptions.Multiline)
                    If m.Success Then _PageCount = Integer.Parse(m.Groups(1).Value)
                End Using
            Catch ex As Exception
                _PageCount = 0
            End Try
            If _PageCount > 0 Then _file = System.IO.Path.GetFullPath(path)
        End Sub

        ' The 1-based page as a bitmap at ImageOptions.Dpi.
        Public Function ToDrawingImage(page As Integer) As Bitmap
            If _file Is Nothing Then Throw New InvalidOperationException("No PDF is open.")
            If page < 1 OrElse page > _PageCount Then Throw New ArgumentOutOfRangeException(NameOf(page))
            Dim dpi As Integer = ImageOptions.Dpi
            Using work As New WorkFolder(_file)
                work.Run("pdftoppm", String.Format("-f {0} -l {0} -r {1} -png -singlefile in.pdf page", page, dpi))
                ' Read through memory so no file stays locked, then copy off the stream.
                Using ms As New MemoryStream(File.ReadAllBytes(work.File("page.png"))), img As New Bitmap(ms)
                    Dim bmp As New Bitmap(img)
                    bmp.SetResolution(dpi, dpi)
                    Return bmp
                End Using
            End Using
        End Function

        ' Writes the 1-based page to a file in ImageOptions.ImageFormat.
        Public Sub ToImage(path As String, page As Integer)
            Using bmp As Bitmap = ToDrawingImage(page)
                bmp.Save(path, ImageOptions.ImageFormat)
            End Using
        End Sub

        ''' <summary>A temporary folder holding a copy of the PDF, so tools see plain names.</summary>
        Private NotInheritable Class WorkFolder
            Implements IDisposable

            Private ReadOnly _dir As String

            Public Sub New(pdf As String)
                _dir = Path.Combine(Path.GetTempPath(), "pdffocus-" & Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(_dir)
                Try
                    System.IO.File.Copy(pdf, File("in.pdf"))
                Catch
                    Dispose()
                    Throw
                End Try
            End Sub

            Public Function File(name As String) As String
                Return Path.Combine(_dir, name)
            End Function

            ' Runs a tool in the folder and returns its output; a failure raises its message.
            Public Function Run(tool As String, args As String) As String
                Dim psi As New ProcessStartInfo(tool, args) With {
                    .UseShellExecute = False, .CreateNoWindow = True, .WorkingDirectory = _dir,
                    .RedirectStandardOutput = True, .RedirectStandardError = True}
                psi.EnvironmentVariables("LC_ALL") = "C"
                Using p As Process = Process.Start(psi)
                    Dim errTask = p.StandardError.ReadToEndAsync()
                    Dim out As String = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    If p.ExitCode <> 0 Then Throw New InvalidOperationException(tool & " failed: " & errTask.Result.Trim())
                    Return out
                End Using
            End Function

            Public Sub Dispose() Implements IDisposable.Dispose
                Try
                    Directory.Delete(_dir, True)
                Catch ' left for the system's temp cleanup
                End Try
            End Sub
        End Class
    End Class

    ''' <summary>How pages are turned into images.</summary>
    Public Class PdfImageOptions
        Public Property ImageFormat As ImageFormat = ImageFormat.Png
        Public Property Dpi As Integer = 96
    End Class

End Namespace
