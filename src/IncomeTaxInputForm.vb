' A Windows Forms window that collects invoice QR-code content from three sources (checked image
' or PDF files, typed or scanner-wedge text, and live webcam frames) and hands each decoded string
' to ParseXml. The Files tab keeps listFiles in step with the ListView rows through each row's
' Tag, and saving walks the checked rows, decodes each file and then writes the MSG_FAIL and
' MSG_PASS entries back onto matching rows. Each path first calls LimitRecords, which can block
' the save when the license label does not read "Berlisensi". The Webcam tab subscribes to the
' chosen TouchlessLib camera and lets a timer poll frames until one decodes.
Imports System.IO
Imports System.Drawing.Imaging
Imports TouchlessLib

Public Class IncomeTaxInputForm
    ''' <summary>
    ''' Full paths of the files added to the list, in step with each row's Tag; it also rejects a
    ''' second add of the same path.
    ''' </summary>
    Dim listFiles As New ArrayList
    ''' <summary>
    ''' Supplies the camera list and holds the current camera whose frames are previewed and polled.
    ''' </summary>
    Private _touch As New TouchlessMgr
    ''' <summary>
    ''' Transparent bitmap at the camera's capture size, painted over each frame.
    ''' </summary>
    Private _overlay As Bitmap
    ''' <summary>
    ''' Latest frame delivered by the current camera, drawn by the PictureBox paint handler.
    ''' </summary>
    Private _b As Bitmap

    Private Sub IncomeTaxInputScanForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Builds the three columns and the header checkbox images before any row can be added.
        LoadListViewFiles()
        ' The list's menu items choose the tab before the form exists, so its change handler has
        ' not run for the Scanner and Webcam tabs.
        If TabControl1.SelectedIndex > 0 Then TabControl1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                LoadListViewFiles()
            Case 1
                ' Stretches the text box to the tab width minus three left offsets, e.g. a 600 px
                ' tab with X = 12 gives 564 px, then places the preview checkbox so its right edge
                ' sits at that width.
                TextBoxContentBarcode.Width = tpScanner.Width - (TextBoxContentBarcode.Location.X * 3)
                CheckBoxPreviewBarcode.Location = New Point(TextBoxContentBarcode.Width - CheckBoxPreviewBarcode.Width, CheckBoxPreviewBarcode.Location.Y)
                TextBoxContentBarcode.Focus()
            Case 2
                LoadDeviceCamera()
        End Select
    End Sub

    Private Sub ToolStripButtonClose_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCloseWebcam.Click, ToolStripButtonCloseFiles.Click, ToolStripButtonCloseBarcode.Click
        ' Collects the names of every open form so PreviewForm is closed only when ArrayExists
        ' finds its name among them.
        IncomeTaxListForm.SplitContainer1.Panel2Collapsed = True
        Dim arr As String() = {}
        For Each openForm As Form In Application.OpenForms
            FunctionModule.Add(arr, openForm.Name)
        Next
        If ArrayExists(arr, PreviewForm.Name) Then PreviewForm.Close()
        Me.Close()
    End Sub

#Region "Files"
    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Header image 0 means all rows are checked, so a click unchecks everything; any other
        ' state checks everything. Each change raises ItemChecked, so setCheckedHeader recomputes
        ' the final header image.
        If e.Column = 0 Then
            With ListView1
                If .Items.Count > 0 Then
                    If .Columns(0).ImageIndex = 0 Then
                        .Columns(0).ImageIndex = 1
                        For Each item As ListViewItem In .Items
                            If item.Checked Then
                                item.Checked = False
                            End If
                        Next
                    Else
                        .Columns(0).ImageIndex = 0
                        For Each item As ListViewItem In .Items
                            If item.Checked = False Then
                                item.Checked = True
                            End If
                        Next
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        setCheckedHeader()
    End Sub

    Private Sub ToolStripButtonAdd_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAdd.Click
        Dim file As OpenFileDialog = New OpenFileDialog()
        file.Filter = "Files (*.pdf;*.png;*.jpg)|*.pdf;*.png;*.jpg|All Files (*.*)|*.*"
        file.Multiselect = True
        file.FilterIndex = 1
        If (file.ShowDialog = Windows.Forms.DialogResult.OK) Then
            For Each files As String In file.FileNames
                If Not listFiles.Contains(files) Then
                    listFiles.Add(files)
                    ' Splitting ",name," on commas yields three cells: an empty checkbox column,
                    ' the name and an empty status.
                    Dim str = "," + Path.GetFileName(files) + ","
                    ' SubItems(1) holds the bare file name, which StatusDescription matches
                    ' against; the Tag keeps the full path that Remove and Save look for.
                    Dim it As New ListViewItem(str.Split(","))
                    it.Tag = files
                    ListView1.Items.Add(it)
                End If
            Next
        End If
    End Sub

    Private Sub ToolStripButtonRemove_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemove.Click
        If MessageBox.Show("Anda akan menghapus file ini?", _
                           "Hapus File", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            With ListView1
                For Each item As ListViewItem In .CheckedItems
                    For i As Integer = 0 To listFiles.Count - 1
                        ' The row's own full path, kept in its Tag, is removed from listFiles.
                        If listFiles(i) = item.Tag Then
                            listFiles.RemoveAt(i)
                            Exit For
                        End If
                    Next
                    ' Once the path is gone from listFiles, the row is dropped too, and
                    ' setCheckedHeader afterwards disables Save and Remove if no checked rows are
                    ' left.
                    .Items.RemoveAt(item.Index)
                Next
            End With
        End If
        setCheckedHeader()
    End Sub

    ''' <summary>
    ''' Returns True when the save must be blocked. The cap applies only while the license label's
    ''' text is not "Berlisensi". With a cap of 50, 48 stored rows and 3 new ones, 51 exceeds 50 and
    ''' the message offers 2 more. At exactly 50 stored, it says nothing more can be saved.
    ''' </summary>
    Private Function LimitRecords(inputAdd As Integer) As Boolean
        Dim countDb As Integer = DbCount("tbl_faktur", Nothing)
        Dim resultSub As Integer = 0
        Dim msgError As String = ""
        Dim result As Boolean = False
        If My.Forms.MDIParent.ToolStripStatusLabelLicense.ToString <> "Berlisensi" Then
            If countDb + inputAdd > MAX_RECORD Then
                If countDb = MAX_RECORD Then
                    msgError = "Tidak dapat menyimpan lebih dari " & MAX_RECORD.ToString & " data."
                Else
                    resultSub = MAX_RECORD - countDb
                    msgError = "Batas menyimpan " & resultSub.ToString & " data lagi."
                End If
                MessageBox.Show(msgError & vbCrLf & _
                          "Masukkan lisensi untuk dapat menyimpan data.", _
                          "Simpan Data", _
                          MessageBoxButtons.OK, _
                          MessageBoxIcon.Stop)
                result = True
            Else
                result = False
            End If
        End If
        Return result
    End Function

    Private Sub ToolStripButtonSave_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSave.Click
        Dim qrcode As String = ""
        Try
            Me.Cursor = Cursors.AppStarting
            Dim cnt As Integer = ListView1.CheckedItems.Count
            ' Exit Sub inside the Try still runs the Finally, so the cursor is restored when the
            ' limit blocks the save.
            If LimitRecords(cnt) Then Exit Sub
            If cnt > 0 Then
                For Each item As ListViewItem In ListView1.CheckedItems
                    For i As Integer = 0 To listFiles.Count - 1
                        If listFiles(i) = item.Tag Then
                            Dim origin As String = listFiles(i).ToString
                            Dim extensi As String = Path.GetExtension(origin).ToLower
                            Dim filename As String = Path.GetFileName(origin)
                            qrcode = ""
                            ' The lower-cased extension picks the decoder. Any other extension
                            ' leaves qrcode empty, and the file is recorded as a failure.
                            If extensi = ".png" Or extensi = ".jpg" Then
                                qrcode = GetBarcodePath(origin)
                            ElseIf extensi = ".pdf" Then
                                qrcode = GetBarcodePdf(origin)
                            End If
                            If qrcode = "" Then
                                MSG_FAIL.Add(origin & " ==> QRCode tidak terbaca")
                            Else
                                ParseXml(qrcode, filename)
                            End If
                        End If
                    Next
                    ' After each checked row, the accumulated messages are written back to their
                    ' rows, and DoEvents repaints the list before the next file is decoded.
                    StatusDescription(MSG_FAIL, Color.Red)
                    StatusDescription(MSG_PASS, Color.Blue)
                    Application.DoEvents()
                Next
            End If
            MessageBox.Show("Proses simpan data telah dilakukan", _
                            "Simpan Data", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub LoadListViewFiles()
        With ListView1
            ' Clear drops columns as well as rows, so they are rebuilt here, and listFiles is
            ' emptied with them to keep paths and rows paired.
            .Clear()
            listFiles.Clear()
            .View = View.Details
            .GridLines = True
            .CheckBoxes = True
            Dim imgList As New ImageList
            With imgList
                .ImageSize = New Size(13, 13)
                .ColorDepth = ColorDepth.Depth8Bit
            End With
            ' The order of these images fixes the header indexes used elsewhere: 0 checked, 1
            ' unchecked, 2 partial.
            imgList.Images.Add(My.Resources.checkbox_checked)
            imgList.Images.Add(My.Resources.checkbox_unchecked)
            imgList.Images.Add(My.Resources.checkbox_partial)
            .SmallImageList = imgList
            .Columns.Add("", 25)
            .Columns(0).ImageIndex = 1
            .Columns.Add("Nama File", 200, HorizontalAlignment.Left)
            .Columns.Add("Status Keterangan", 300, HorizontalAlignment.Left)
        End With
    End Sub

    Private Sub setCheckedHeader()
        With ListView1
            If .CheckedItems.Count > 0 Then
                ' For example, 2 of 3 rows checked shows the partial image 2, and 3 of 3 shows the
                ' checked image 0.
                .Columns(0).ImageIndex = If(.CheckedItems.Count = .Items.Count, 0, 2)
                ToolStripButtonSave.Enabled = True
                ToolStripButtonRemove.Enabled = True
            Else
                .Columns(0).ImageIndex = 1
                ToolStripButtonSave.Enabled = False
                ToolStripButtonRemove.Enabled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each entry is read as "path ==&gt; message". Removing "=" and splitting on "&gt;" turns
    ''' "C:\in\f1.pdf ==&gt; QRCode tidak terbaca" into "C:\in\f1.pdf " and " QRCode tidak terbaca".
    ''' The trimmed file name f1.pdf is then matched against column 1, and that row gets the message
    ''' in column 2 and the colour.
    ''' </summary>
    Private Sub StatusDescription(arr As ArrayList, clr As Color)
        If arr.Count > 0 Then
            For Each item As String In arr
                item = item.Replace("=", "")
                Dim arrFn As String() = item.Split(">")
                For i As Integer = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).SubItems(1).Text = Path.GetFileName(arrFn(0).Trim) Then
                        ListView1.Items(i).SubItems(2).Text = Trim(arrFn(1))
                        ListView1.Items(i).ForeColor = clr
                    End If
                Next
            Next
        End If
    End Sub
#End Region

#Region "Scanner"
    Private Sub QrcodeTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxContentBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps Enter out of the text box, so a scanner that ends with
            ' Enter submits the code.
            e.SuppressKeyPress = True
            Dim content As String = TextBoxContentBarcode.Text.Trim
            If content <> String.Empty Then
                ' When the limit blocks, Exit Sub skips the Clear below, so the scanned text stays
                ' in the box.
                If LimitRecords(1) Then Exit Sub
                ' VIEW_FP is taken from this tab's checkbox before the content is handed to
                ' ParseXml with "ScanQRCode" in place of a file name.
                VIEW_FP = CheckBoxPreviewBarcode.CheckState
                ParseXml(content, "ScanQRCode")
            End If
            TextBoxContentBarcode.Clear()
        End If
    End Sub

    Private Sub CheckBoxPreviewBarcode_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPreviewBarcode.CheckedChanged
    End Sub
#End Region

#Region "Webcam"
    Private Sub LoadDeviceCamera()
        ' The capture button is enabled only when at least one camera exists; the combo box holds
        ' the Camera objects themselves.
        If _touch.Cameras.Count > 0 Then
            ToolStripButtonCapture.Enabled = True
            ComboBox1.Items.Clear()
            For Each cam As Camera In _touch.Cameras
                ComboBox1.Items.Add(cam)
            Next
        Else
            ToolStripButtonCapture.Enabled = False
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Index -1 is also set after a successful webcam decode, which hides the preview until a
        ' camera is chosen again.
        If ComboBox1.SelectedIndex < 0 Then
            PictureBox1.Visible = False
            Return
        End If
        Try
            Dim cam As Camera = DirectCast(ComboBox1.SelectedItem, Camera)
            ' The previous camera's frame handler is detached first, so only the selected camera
            ' updates the preview.
            If _touch.CurrentCamera IsNot Nothing Then RemoveHandler _touch.CurrentCamera.OnImageCaptured, AddressOf c_OnImageCaptured
            _touch.CurrentCamera = cam
            AddHandler cam.OnImageCaptured, AddressOf c_OnImageCaptured
            _overlay = New Bitmap(cam.CaptureWidth, cam.CaptureHeight, PixelFormat.Format24bppRgb)
            _overlay.MakeTransparent()
            ' Removing before adding keeps a single Paint subscription however often a camera is
            ' reselected.
            RemoveHandler PictureBox1.Paint, AddressOf pictureBox1_Paint
            AddHandler PictureBox1.Paint, AddressOf pictureBox1_Paint
            ' The timer repeatedly invokes the capture routine until a frame yields a code.
            Timer1.Start()
            PictureBox1.Visible = True
            Label1.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pictureBox1_Paint(sender As Object, e As PaintEventArgs)
        If _b IsNot Nothing Then
            ' Both bitmaps are drawn at native size and clipped to the box, with the overlay on
            ' top of the frame.
            e.Graphics.DrawImageUnscaledAndClipped(_b, PictureBox1.DisplayRectangle)
            e.Graphics.DrawImageUnscaledAndClipped(_overlay, PictureBox1.DisplayRectangle)
        End If
    End Sub

    Private Sub c_OnImageCaptured(sender As Object, e As CameraEventArgs)
        _b = e.Image
        PictureBox1.Invalidate()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ToolStripButtonCapture_Click(sender, e)
    End Sub

    Private Sub ToolStripButtonCapture_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCapture.Click
        Dim content As String = String.Empty
        If _touch.CurrentCamera Is Nothing Then Exit Sub
        Dim img As Bitmap = _touch.CurrentCamera.GetCurrentImage
        ' The previous background frame is disposed before replacement so each poll does not keep
        ' its bitmap alive.
        If PictureBox1.BackgroundImage IsNot Nothing Then PictureBox1.BackgroundImage.Dispose()
        PictureBox1.BackgroundImage = img
        content = ReadBarcode(img)
        If content <> String.Empty Then
            ' A decoded frame stops polling, shows the text, and sets VIEW_FP from the webcam
            ' tab's checkbox before passing the content on. Resetting the combo box then hides the
            ' preview.
            Timer1.Stop()
            Label1.Text = content
            VIEW_FP = CheckBoxPreviewWebcam.CheckState
            ParseXml(content, "ScanQRCode")
            ComboBox1.SelectedIndex = -1
        End If
    End Sub
#End Region

End Class
