<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IncomeTaxInputForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IncomeTaxInputForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpFiles = New System.Windows.Forms.TabPage()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCloseFiles = New System.Windows.Forms.ToolStripButton()
        Me.tpScanner = New System.Windows.Forms.TabPage()
        Me.CheckBoxMessageBarcode = New System.Windows.Forms.CheckBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonCloseBarcode = New System.Windows.Forms.ToolStripButton()
        Me.CheckBoxPreviewBarcode = New System.Windows.Forms.CheckBox()
        Me.TextBoxContentBarcode = New System.Windows.Forms.TextBox()
        Me.LabelContentBarcode = New System.Windows.Forms.Label()
        Me.tpWebcam = New System.Windows.Forms.TabPage()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonCapture = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCloseWebcam = New System.Windows.Forms.ToolStripButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBoxPreviewWebcam = New System.Windows.Forms.CheckBox()
        Me.LabelContentWebcam = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tpFiles.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tpScanner.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.tpWebcam.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpFiles)
        Me.TabControl1.Controls.Add(Me.tpScanner)
        Me.TabControl1.Controls.Add(Me.tpWebcam)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(529, 261)
        Me.TabControl1.TabIndex = 0
        '
        'tpFiles
        '
        Me.tpFiles.Controls.Add(Me.ListView1)
        Me.tpFiles.Controls.Add(Me.ToolStrip1)
        Me.tpFiles.ImageIndex = 0
        Me.tpFiles.Location = New System.Drawing.Point(4, 23)
        Me.tpFiles.Name = "tpFiles"
        Me.tpFiles.Size = New System.Drawing.Size(521, 234)
        Me.tpFiles.TabIndex = 0
        Me.tpFiles.Text = "Open File"
        Me.tpFiles.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 25)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(521, 209)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonAdd, Me.ToolStripButtonSave, Me.ToolStripButtonRemove, Me.ToolStripButtonCloseFiles})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(521, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonAdd
        '
        Me.ToolStripButtonAdd.Image = My.Resources.Resources.toolstrip_menu_add
        Me.ToolStripButtonAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAdd.Name = "ToolStripButtonAdd"
        Me.ToolStripButtonAdd.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripButtonAdd.Text = "&Tambah"
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.Enabled = False
        Me.ToolStripButtonSave.Image = My.Resources.Resources.toolstrip_menu_save
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripButtonSave.Text = "&Simpan"
        '
        'ToolStripButtonRemove
        '
        Me.ToolStripButtonRemove.Enabled = False
        Me.ToolStripButtonRemove.Image = My.Resources.Resources.toolstrip_menu_recycle
        Me.ToolStripButtonRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemove.Name = "ToolStripButtonRemove"
        Me.ToolStripButtonRemove.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripButtonRemove.Text = "&Hapus"
        '
        'ToolStripButtonCloseFiles
        '
        Me.ToolStripButtonCloseFiles.Image = My.Resources.Resources.toolstrip_menu_close
        Me.ToolStripButtonCloseFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCloseFiles.Name = "ToolStripButtonCloseFiles"
        Me.ToolStripButtonCloseFiles.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripButtonCloseFiles.Text = "&Close"
        '
        'tpScanner
        '
        Me.tpScanner.Controls.Add(Me.CheckBoxMessageBarcode)
        Me.tpScanner.Controls.Add(Me.ToolStrip2)
        Me.tpScanner.Controls.Add(Me.CheckBoxPreviewBarcode)
        Me.tpScanner.Controls.Add(Me.TextBoxContentBarcode)
        Me.tpScanner.Controls.Add(Me.LabelContentBarcode)
        Me.tpScanner.ImageIndex = 1
        Me.tpScanner.Location = New System.Drawing.Point(4, 23)
        Me.tpScanner.Name = "tpScanner"
        Me.tpScanner.Size = New System.Drawing.Size(521, 234)
        Me.tpScanner.TabIndex = 1
        Me.tpScanner.Text = "Barcode Scanner"
        Me.tpScanner.UseVisualStyleBackColor = True
        '
        'CheckBoxMessageBarcode
        '
        Me.CheckBoxMessageBarcode.AutoSize = True
        Me.CheckBoxMessageBarcode.Checked = True
        Me.CheckBoxMessageBarcode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxMessageBarcode.Location = New System.Drawing.Point(353, 32)
        Me.CheckBoxMessageBarcode.Name = "CheckBoxMessageBarcode"
        Me.CheckBoxMessageBarcode.Size = New System.Drawing.Size(90, 17)
        Me.CheckBoxMessageBarcode.TabIndex = 5
        Me.CheckBoxMessageBarcode.Text = "Message Box"
        Me.CheckBoxMessageBarcode.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonCloseBarcode})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(521, 25)
        Me.ToolStrip2.TabIndex = 4
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButtonCloseBarcode
        '
        Me.ToolStripButtonCloseBarcode.Image = My.Resources.Resources.toolstrip_menu_close
        Me.ToolStripButtonCloseBarcode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCloseBarcode.Name = "ToolStripButtonCloseBarcode"
        Me.ToolStripButtonCloseBarcode.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripButtonCloseBarcode.Text = "&Close"
        '
        'CheckBoxPreviewBarcode
        '
        Me.CheckBoxPreviewBarcode.AutoSize = True
        Me.CheckBoxPreviewBarcode.Checked = True
        Me.CheckBoxPreviewBarcode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPreviewBarcode.Location = New System.Drawing.Point(449, 32)
        Me.CheckBoxPreviewBarcode.Name = "CheckBoxPreviewBarcode"
        Me.CheckBoxPreviewBarcode.Size = New System.Drawing.Size(64, 17)
        Me.CheckBoxPreviewBarcode.TabIndex = 3
        Me.CheckBoxPreviewBarcode.Text = "Preview"
        Me.CheckBoxPreviewBarcode.UseVisualStyleBackColor = True
        '
        'TextBoxContentBarcode
        '
        Me.TextBoxContentBarcode.Location = New System.Drawing.Point(0, 53)
        Me.TextBoxContentBarcode.Multiline = True
        Me.TextBoxContentBarcode.Name = "TextBoxContentBarcode"
        Me.TextBoxContentBarcode.Size = New System.Drawing.Size(521, 72)
        Me.TextBoxContentBarcode.TabIndex = 2
        '
        'LabelContentBarcode
        '
        Me.LabelContentBarcode.AutoSize = True
        Me.LabelContentBarcode.Location = New System.Drawing.Point(8, 32)
        Me.LabelContentBarcode.Name = "LabelContentBarcode"
        Me.LabelContentBarcode.Size = New System.Drawing.Size(97, 13)
        Me.LabelContentBarcode.TabIndex = 1
        Me.LabelContentBarcode.Text = "Content QR-Ccode"
        '
        'tpWebcam
        '
        Me.tpWebcam.Controls.Add(Me.ToolStrip3)
        Me.tpWebcam.Controls.Add(Me.ComboBox1)
        Me.tpWebcam.Controls.Add(Me.Label1)
        Me.tpWebcam.Controls.Add(Me.CheckBoxPreviewWebcam)
        Me.tpWebcam.Controls.Add(Me.LabelContentWebcam)
        Me.tpWebcam.Controls.Add(Me.PictureBox1)
        Me.tpWebcam.ImageIndex = 2
        Me.tpWebcam.Location = New System.Drawing.Point(4, 23)
        Me.tpWebcam.Name = "tpWebcam"
        Me.tpWebcam.Size = New System.Drawing.Size(521, 234)
        Me.tpWebcam.TabIndex = 2
        Me.tpWebcam.Text = "Webcam"
        Me.tpWebcam.UseVisualStyleBackColor = True
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonCapture, Me.ToolStripButtonCloseWebcam})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(521, 25)
        Me.ToolStrip3.TabIndex = 17
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButtonCapture
        '
        Me.ToolStripButtonCapture.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCapture.Enabled = False
        Me.ToolStripButtonCapture.Image = CType(resources.GetObject("ToolStripButtonCapture.Image"), System.Drawing.Image)
        Me.ToolStripButtonCapture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCapture.Name = "ToolStripButtonCapture"
        Me.ToolStripButtonCapture.Size = New System.Drawing.Size(119, 22)
        Me.ToolStripButtonCapture.Text = "Capture dan &Simpan"
        '
        'ToolStripButtonCloseWebcam
        '
        Me.ToolStripButtonCloseWebcam.Image = My.Resources.Resources.toolstrip_menu_close
        Me.ToolStripButtonCloseWebcam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCloseWebcam.Name = "ToolStripButtonCloseWebcam"
        Me.ToolStripButtonCloseWebcam.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripButtonCloseWebcam.Text = "&Close"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(54, 28)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(383, 21)
        Me.ComboBox1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(138, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 40)
        Me.Label1.TabIndex = 11
        Me.Label1.Visible = False
        '
        'CheckBoxPreviewWebcam
        '
        Me.CheckBoxPreviewWebcam.AutoSize = True
        Me.CheckBoxPreviewWebcam.Checked = True
        Me.CheckBoxPreviewWebcam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPreviewWebcam.Location = New System.Drawing.Point(449, 32)
        Me.CheckBoxPreviewWebcam.Name = "CheckBoxPreviewWebcam"
        Me.CheckBoxPreviewWebcam.Size = New System.Drawing.Size(64, 17)
        Me.CheckBoxPreviewWebcam.TabIndex = 6
        Me.CheckBoxPreviewWebcam.Text = "Preview"
        Me.CheckBoxPreviewWebcam.UseVisualStyleBackColor = True
        '
        'LabelContentWebcam
        '
        Me.LabelContentWebcam.AutoSize = True
        Me.LabelContentWebcam.Location = New System.Drawing.Point(8, 32)
        Me.LabelContentWebcam.Name = "LabelContentWebcam"
        Me.LabelContentWebcam.Size = New System.Drawing.Size(41, 13)
        Me.LabelContentWebcam.TabIndex = 4
        Me.LabelContentWebcam.Text = "Device"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(0, 53)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(521, 480)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "scan_files.png")
        Me.ImageList1.Images.SetKeyName(1, "scan_barcode_scanner.png")
        Me.ImageList1.Images.SetKeyName(2, "scan_webcam.png")
        Me.ImageList1.Images.SetKeyName(3, "checkbox_unchecked.png")
        Me.ImageList1.Images.SetKeyName(4, "checkbox_checked.png")
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'IncomeTaxInputForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 261)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IncomeTaxInputForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Input Pajak Masukan (Scan Faktur)"
        Me.TabControl1.ResumeLayout(False)
        Me.tpFiles.ResumeLayout(False)
        Me.tpFiles.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tpScanner.ResumeLayout(False)
        Me.tpScanner.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.tpWebcam.ResumeLayout(False)
        Me.tpWebcam.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpFiles As System.Windows.Forms.TabPage
    Friend WithEvents tpScanner As System.Windows.Forms.TabPage
    Friend WithEvents tpWebcam As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LabelContentBarcode As System.Windows.Forms.Label
    Friend WithEvents TextBoxContentBarcode As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxPreviewBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxPreviewWebcam As System.Windows.Forms.CheckBox
    Friend WithEvents LabelContentWebcam As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonCloseBarcode As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCloseFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonCapture As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCloseWebcam As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxMessageBarcode As System.Windows.Forms.CheckBox

End Class
