Imports System.Drawing.Imaging
Imports System.Drawing
Imports SautinSoft
Imports System.IO
Imports ZXing

Module BarcodeModule

    Public Function GetBarcodePath(file As String) As String
        ' The bitmap is disposed as soon as decoding returns, so the file is only held open for
        ' the duration of the read.
        Using bmp As New Bitmap(file)
            Return ReadBarcode(bmp)
        End Using
    End Function

    Public Function GetBarcodePdf(file As String) As String
        Dim p As New PdfFocus()
        p.OpenPdf(file)
        ' Check that the document has pages to convert.
        If p.PageCount > 0 Then
            p.ImageOptions.ImageFormat = System.Drawing.Imaging.ImageFormat.Png
            p.ImageOptions.Dpi = 200

            ' Page number 1 is rendered at 200 DPI before decoding.
            Using bmp As Bitmap = p.ToDrawingImage(1)
                Return ReadBarcode(bmp)
            End Using
        Else
            Return String.Empty
        End If
    End Function

    Private Function PdfSaveAsImage(pdf As PdfFocus) As Boolean
        pdf.ToImage("D:\BACKUP\faktur\" + "fileQRCode.png", 1)
        Return True
    End Function

    Public Function ReadBarcode(img As Bitmap) As String
        Try
            Dim reader As New BarcodeReader()
            reader.Options.TryHarder = True

            'decode the barcode inside the bitmap
            Dim result As Result = reader.Decode(img)

            ' If no barcode is found, Decode returns Nothing and reading Text throws. The Catch
            ' turns that, and any other decoding error, into an empty string.
            Return result.Text
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

End Module
