<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewForm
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonClose = New System.Windows.Forms.ToolStripButton
        Me.PanelBG = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanelBuyer = New System.Windows.Forms.FlowLayoutPanel
        Me.TableLayoutPanelBuyerTitle = New System.Windows.Forms.TableLayoutPanel
        Me.Label13 = New System.Windows.Forms.Label
        Me.TableLayoutPanelBuyerData = New System.Windows.Forms.TableLayoutPanel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.LabelBuyerName = New System.Windows.Forms.Label
        Me.LabelBuyerAddress = New System.Windows.Forms.Label
        Me.LabelBuyerNPWP = New System.Windows.Forms.Label
        Me.FlowLayoutPanelSeller = New System.Windows.Forms.FlowLayoutPanel
        Me.TableLayoutPanelSellerTitle = New System.Windows.Forms.TableLayoutPanel
        Me.Label6 = New System.Windows.Forms.Label
        Me.TableLayoutPanelSellerData = New System.Windows.Forms.TableLayoutPanel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelSellerName = New System.Windows.Forms.Label
        Me.LabelSellerAddress = New System.Windows.Forms.Label
        Me.LabelSellerNPWP = New System.Windows.Forms.Label
        Me.TableLayoutPanelDateCode = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelDate = New System.Windows.Forms.Label
        Me.LabelCode = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.PanelBG.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.FlowLayoutPanelBuyer.SuspendLayout()
        Me.TableLayoutPanelBuyerTitle.SuspendLayout()
        Me.TableLayoutPanelBuyerData.SuspendLayout()
        Me.FlowLayoutPanelSeller.SuspendLayout()
        Me.TableLayoutPanelSellerTitle.SuspendLayout()
        Me.TableLayoutPanelSellerData.SuspendLayout()
        Me.TableLayoutPanelDateCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSave, Me.ToolStripButtonClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(529, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonSave
        '
        Me.ToolStripButtonSave.Image = My.Resources.Resources.toolstrip_menu_save
        Me.ToolStripButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSave.Name = "ToolStripButtonSave"
        Me.ToolStripButtonSave.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripButtonSave.Text = "&Simpan"
        '
        'ToolStripButtonClose
        '
        Me.ToolStripButtonClose.Image = My.Resources.Resources.toolstrip_menu_close
        Me.ToolStripButtonClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonClose.Name = "ToolStripButtonClose"
        Me.ToolStripButtonClose.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripButtonClose.Text = "&Close"
        '
        'PanelBG
        '
        Me.PanelBG.AutoScroll = True
        Me.PanelBG.Controls.Add(Me.Panel1)
        Me.PanelBG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBG.Location = New System.Drawing.Point(0, 25)
        Me.PanelBG.Name = "PanelBG"
        Me.PanelBG.Size = New System.Drawing.Size(529, 236)
        Me.PanelBG.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LabelTitle)
        Me.Panel1.Controls.Add(Me.TableLayoutPanelMain)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(529, 201)
        Me.Panel1.TabIndex = 4
        '
        'LabelTitle
        '
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(527, 24)
        Me.LabelTitle.TabIndex = 6
        Me.LabelTitle.Text = "Faktur Pajak Masukan"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelMain
        '
        Me.TableLayoutPanelMain.AutoSize = True
        Me.TableLayoutPanelMain.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelMain.ColumnCount = 1
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.Controls.Add(Me.FlowLayoutPanelBuyer, 0, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.FlowLayoutPanelSeller, 0, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelDateCode, 0, 0)
        Me.TableLayoutPanelMain.Location = New System.Drawing.Point(3, 25)
        Me.TableLayoutPanelMain.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        Me.TableLayoutPanelMain.RowCount = 4
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(521, 170)
        Me.TableLayoutPanelMain.TabIndex = 0
        '
        'FlowLayoutPanelBuyer
        '
        Me.FlowLayoutPanelBuyer.AutoSize = True
        Me.FlowLayoutPanelBuyer.Controls.Add(Me.TableLayoutPanelBuyerTitle)
        Me.FlowLayoutPanelBuyer.Controls.Add(Me.TableLayoutPanelBuyerData)
        Me.FlowLayoutPanelBuyer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanelBuyer.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanelBuyer.Location = New System.Drawing.Point(1, 99)
        Me.FlowLayoutPanelBuyer.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanelBuyer.Name = "FlowLayoutPanelBuyer"
        Me.FlowLayoutPanelBuyer.Size = New System.Drawing.Size(519, 64)
        Me.FlowLayoutPanelBuyer.TabIndex = 3
        '
        'TableLayoutPanelBuyerTitle
        '
        Me.TableLayoutPanelBuyerTitle.ColumnCount = 1
        Me.TableLayoutPanelBuyerTitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBuyerTitle.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanelBuyerTitle.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelBuyerTitle.Name = "TableLayoutPanelBuyerTitle"
        Me.TableLayoutPanelBuyerTitle.RowCount = 1
        Me.TableLayoutPanelBuyerTitle.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBuyerTitle.Size = New System.Drawing.Size(145, 13)
        Me.TableLayoutPanelBuyerTitle.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(139, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Pembeli Barang Kena Pajak / Penerima Jasa Kena Pajak"
        '
        'TableLayoutPanelBuyerData
        '
        Me.TableLayoutPanelBuyerData.ColumnCount = 3
        Me.TableLayoutPanelBuyerData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelBuyerData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelBuyerData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.Label16, 0, 1)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.Label17, 1, 0)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.Label18, 1, 1)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.Label19, 1, 2)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.LabelBuyerName, 2, 0)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.LabelBuyerAddress, 2, 1)
        Me.TableLayoutPanelBuyerData.Controls.Add(Me.LabelBuyerNPWP, 2, 2)
        Me.TableLayoutPanelBuyerData.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanelBuyerData.Name = "TableLayoutPanelBuyerData"
        Me.TableLayoutPanelBuyerData.RowCount = 3
        Me.TableLayoutPanelBuyerData.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBuyerData.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBuyerData.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBuyerData.Size = New System.Drawing.Size(145, 39)
        Me.TableLayoutPanelBuyerData.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "NPWP"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Nama"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Alamat"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(49, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(10, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = ":"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(49, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(10, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = ":"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(49, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(10, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = ":"
        '
        'LabelBuyerName
        '
        Me.LabelBuyerName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBuyerName.Location = New System.Drawing.Point(65, 0)
        Me.LabelBuyerName.Name = "LabelBuyerName"
        Me.LabelBuyerName.Size = New System.Drawing.Size(97, 13)
        Me.LabelBuyerName.TabIndex = 6
        Me.LabelBuyerName.Text = "LabelBuyerName"
        '
        'LabelBuyerAddress
        '
        Me.LabelBuyerAddress.Location = New System.Drawing.Point(65, 13)
        Me.LabelBuyerAddress.Name = "LabelBuyerAddress"
        Me.LabelBuyerAddress.Size = New System.Drawing.Size(97, 13)
        Me.LabelBuyerAddress.TabIndex = 7
        Me.LabelBuyerAddress.Text = "LabelBuyerAddress"
        '
        'LabelBuyerNPWP
        '
        Me.LabelBuyerNPWP.AutoSize = True
        Me.LabelBuyerNPWP.Location = New System.Drawing.Point(65, 26)
        Me.LabelBuyerNPWP.Name = "LabelBuyerNPWP"
        Me.LabelBuyerNPWP.Size = New System.Drawing.Size(93, 13)
        Me.LabelBuyerNPWP.TabIndex = 8
        Me.LabelBuyerNPWP.Text = "LabelBuyerNPWP"
        '
        'FlowLayoutPanelSeller
        '
        Me.FlowLayoutPanelSeller.AutoSize = True
        Me.FlowLayoutPanelSeller.Controls.Add(Me.TableLayoutPanelSellerTitle)
        Me.FlowLayoutPanelSeller.Controls.Add(Me.TableLayoutPanelSellerData)
        Me.FlowLayoutPanelSeller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanelSeller.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanelSeller.Location = New System.Drawing.Point(1, 34)
        Me.FlowLayoutPanelSeller.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanelSeller.Name = "FlowLayoutPanelSeller"
        Me.FlowLayoutPanelSeller.Size = New System.Drawing.Size(519, 64)
        Me.FlowLayoutPanelSeller.TabIndex = 2
        '
        'TableLayoutPanelSellerTitle
        '
        Me.TableLayoutPanelSellerTitle.AutoSize = True
        Me.TableLayoutPanelSellerTitle.ColumnCount = 1
        Me.TableLayoutPanelSellerTitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelSellerTitle.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanelSellerTitle.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelSellerTitle.Name = "TableLayoutPanelSellerTitle"
        Me.TableLayoutPanelSellerTitle.RowCount = 1
        Me.TableLayoutPanelSellerTitle.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSellerTitle.Size = New System.Drawing.Size(145, 13)
        Me.TableLayoutPanelSellerTitle.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Pengusaha Kena Pajak"
        '
        'TableLayoutPanelSellerData
        '
        Me.TableLayoutPanelSellerData.ColumnCount = 3
        Me.TableLayoutPanelSellerData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSellerData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSellerData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.Label9, 1, 0)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.Label11, 1, 1)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.Label12, 1, 2)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.LabelSellerName, 2, 0)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.LabelSellerAddress, 2, 1)
        Me.TableLayoutPanelSellerData.Controls.Add(Me.LabelSellerNPWP, 2, 2)
        Me.TableLayoutPanelSellerData.Location = New System.Drawing.Point(3, 22)
        Me.TableLayoutPanelSellerData.Name = "TableLayoutPanelSellerData"
        Me.TableLayoutPanelSellerData.RowCount = 3
        Me.TableLayoutPanelSellerData.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSellerData.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSellerData.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSellerData.Size = New System.Drawing.Size(145, 39)
        Me.TableLayoutPanelSellerData.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "NPWP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Nama"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Alamat"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(49, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = ":"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(49, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(10, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = ":"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(49, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = ":"
        '
        'LabelSellerName
        '
        Me.LabelSellerName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelSellerName.Location = New System.Drawing.Point(65, 0)
        Me.LabelSellerName.Name = "LabelSellerName"
        Me.LabelSellerName.Size = New System.Drawing.Size(97, 13)
        Me.LabelSellerName.TabIndex = 6
        Me.LabelSellerName.Text = "LabelSellerName"
        '
        'LabelSellerAddress
        '
        Me.LabelSellerAddress.Location = New System.Drawing.Point(65, 13)
        Me.LabelSellerAddress.Name = "LabelSellerAddress"
        Me.LabelSellerAddress.Size = New System.Drawing.Size(97, 13)
        Me.LabelSellerAddress.TabIndex = 7
        Me.LabelSellerAddress.Text = "LabelSellerAddress"
        '
        'LabelSellerNPWP
        '
        Me.LabelSellerNPWP.AutoSize = True
        Me.LabelSellerNPWP.Location = New System.Drawing.Point(65, 26)
        Me.LabelSellerNPWP.Name = "LabelSellerNPWP"
        Me.LabelSellerNPWP.Size = New System.Drawing.Size(92, 13)
        Me.LabelSellerNPWP.TabIndex = 8
        Me.LabelSellerNPWP.Text = "LabelSellerNPWP"
        '
        'TableLayoutPanelDateCode
        '
        Me.TableLayoutPanelDateCode.AutoSize = True
        Me.TableLayoutPanelDateCode.ColumnCount = 3
        Me.TableLayoutPanelDateCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelDateCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelDateCode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelDateCode.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanelDateCode.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanelDateCode.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanelDateCode.Controls.Add(Me.LabelDate, 2, 0)
        Me.TableLayoutPanelDateCode.Controls.Add(Me.LabelCode, 2, 1)
        Me.TableLayoutPanelDateCode.Controls.Add(Me.Label5, 1, 1)
        Me.TableLayoutPanelDateCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDateCode.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanelDateCode.Name = "TableLayoutPanelDateCode"
        Me.TableLayoutPanelDateCode.RowCount = 2
        Me.TableLayoutPanelDateCode.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelDateCode.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelDateCode.Size = New System.Drawing.Size(513, 26)
        Me.TableLayoutPanelDateCode.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Tanggal Faktur Pajak"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Kode dan Nomor Faktur Pajak"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(159, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = ":"
        '
        'LabelDate
        '
        Me.LabelDate.AutoSize = True
        Me.LabelDate.Location = New System.Drawing.Point(175, 0)
        Me.LabelDate.Name = "LabelDate"
        Me.LabelDate.Size = New System.Drawing.Size(56, 13)
        Me.LabelDate.TabIndex = 4
        Me.LabelDate.Text = "LabelDate"
        '
        'LabelCode
        '
        Me.LabelCode.AutoSize = True
        Me.LabelCode.Location = New System.Drawing.Point(175, 13)
        Me.LabelCode.Name = "LabelCode"
        Me.LabelCode.Size = New System.Drawing.Size(58, 13)
        Me.LabelCode.TabIndex = 5
        Me.LabelCode.Text = "LabelCode"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(159, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = ":"
        '
        'PreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 261)
        Me.Controls.Add(Me.PanelBG)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "PreviewForm"
        Me.Text = "Preview"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelBG.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.TableLayoutPanelMain.PerformLayout()
        Me.FlowLayoutPanelBuyer.ResumeLayout(False)
        Me.TableLayoutPanelBuyerTitle.ResumeLayout(False)
        Me.TableLayoutPanelBuyerData.ResumeLayout(False)
        Me.TableLayoutPanelBuyerData.PerformLayout()
        Me.FlowLayoutPanelSeller.ResumeLayout(False)
        Me.FlowLayoutPanelSeller.PerformLayout()
        Me.TableLayoutPanelSellerTitle.ResumeLayout(False)
        Me.TableLayoutPanelSellerData.ResumeLayout(False)
        Me.TableLayoutPanelSellerData.PerformLayout()
        Me.TableLayoutPanelDateCode.ResumeLayout(False)
        Me.TableLayoutPanelDateCode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelBG As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanelBuyer As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanelBuyerTitle As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelBuyerData As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabelBuyerName As System.Windows.Forms.Label
    Friend WithEvents LabelBuyerAddress As System.Windows.Forms.Label
    Friend WithEvents LabelBuyerNPWP As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanelSeller As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanelSellerTitle As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelSellerData As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelSellerName As System.Windows.Forms.Label
    Friend WithEvents LabelSellerAddress As System.Windows.Forms.Label
    Friend WithEvents LabelSellerNPWP As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelDateCode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelDate As System.Windows.Forms.Label
    Friend WithEvents LabelCode As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
