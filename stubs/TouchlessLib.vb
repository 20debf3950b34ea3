' Stands in for TouchlessLib, the webcam library. Each image file (.png, .jpg, .jpeg, .bmp) in the
' folder named by the SEFA_WEBCAM_DIR environment variable is one camera, and its frame is that
' file, read afresh each time so it can be replaced while the program runs.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO

Namespace Global.TouchlessLib

    ''' <summary>Finds the cameras and runs the current one.</summary>
    Public Class TouchlessMgr
        Private Shared ReadOnly Extensions As String() = {".png", ".jpg", ".jpeg", ".bmp"}
        Private ReadOnly _known As New Dictionary(Of String, Camera)(StringComparer.OrdinalIgnoreCase)
        Private _current As Camera

        ' The folder is read again on each call, so cameras can come and go; a camera keeps its
        ' object while its file stays.
        Public ReadOnly Property Cameras As List(Of Camera)
            Get
                Dim found As New List(Of Camera)
                Dim dir As String = Environment.GetEnvironmentVariable("SEFA_WEBCAM_DIR")
                If String.IsNullOrEmpty(dir) OrElse Not Directory.Exists(dir) Then Return found
                Dim files As String() = Directory.GetFiles(dir)
                Array.Sort(files, StringComparer.OrdinalIgnoreCase)
                For Each f In files
                    If Array.IndexOf(Extensions, Path.GetExtension(f).ToLowerInvariant()) < 0 Then Continue For
                    Dim cam As Camera = Nothing
                    If Not _known.TryGetValue(f, cam) Then
                        cam = New Camera(f)
                        _known(f) = cam
                    End If
                    found.Add(cam)
                Next
                Return found
            End Get
        End Property

        ' Setting a camera starts its frames and stops the previous one's.
        Public Property CurrentCamera As Camera
            Get
                Return _current
            End Get
            Set(value As Camera)
                If value Is _current Then Return
                If _current IsNot Nothing Then _current.StopCapture()
                _current = value
                If value IsNot Nothing Then value.StartCapture()
            End Set
        End Property
    End Class

    ''' <summary>One camera, backed by one image file.</summary>
    Public Class Camera
        Private Const FrameInterval As Integer = 200 ' ms between frames
        Private ReadOnly _file As String
        Private _timer As System.Windows.Forms.Timer

        Public Event OnImageCaptured(sender As Object, e As CameraEventArgs)

        Friend Sub New(file As String)
            _file = file
        End Sub

        Public ReadOnly Property CaptureWidth As Integer
            Get
                Return FrameSize().Width
            End Get
        End Property

        Public ReadOnly Property CaptureHeight As Integer
            Get
                Return FrameSize().Height
            End Get
        End Property

        ' The frame as a new bitmap, or Nothing while the file can't be read.
        Public Function GetCurrentImage() As Bitmap
            Try
                Using ms As New MemoryStream(File.ReadAllBytes(_file)), img As Image = Image.FromStream(ms)
                    Return New Bitmap(img)
                End Using
            Catch ' missing, locked, half-written or not an image
                Return Nothing
            End Try
        End Function

        Private Function FrameSize() As Size
            Dim img As Bitmap = GetCurrentImage()
            If img Is Nothing Then Return Size.Empty
            Using img
                Return img.Size
            End Using
        End Function

        Friend Sub StartCapture()
            If _timer Is Nothing Then
                _timer = New System.Windows.Forms.Timer With {.Interval = FrameInterval}
                AddHandler _timer.Tick, AddressOf Timer_Tick
            End If
            _timer.Start()
        End Sub

        Friend Sub StopCapture()
            If _timer IsNot Nothing Then _timer.Stop()
        End Sub

        Private Sub Timer_Tick(sender As Object, e As EventArgs)
            Dim img As Bitmap = GetCurrentImage()
            If img IsNot Nothing Then RaiseEvent OnImageCaptured(Me, New CameraEventArgs(img))
        End Sub

        ' The name shown in the camera list.
        Public Overrides Function ToString() As String
            Return Path.GetFileName(_file)
        End Function
    End Class

    Public Class CameraEventArgs
        Inherits EventArgs

        Public Sub New(image As Bitmap)
            Me.Image = image
        End Sub

        Public ReadOnly Property Image As Bitmap
    End Class

End Namespace
