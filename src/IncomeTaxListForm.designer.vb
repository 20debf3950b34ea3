<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IncomeTaxListForm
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
        Me.ToolStripMenu = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSplitButtonSelect = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItemSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSelectNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSelectNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSelectExported = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonReload = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButtonInput = New System.Windows.Forms.ToolStripSplitButton()
        Me.FileScanPDFImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarcodeScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebcamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButtonExport = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItemCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabelRowTotal = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabelRow = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparatorPage = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelPageTotal = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxPage = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabelPage = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButtonCancelSelected = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSearch = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabelShow = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxShow = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparatorSearch = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelSearch = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBoxSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripComboBoxSearch = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButtonSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonClear = New System.Windows.Forms.ToolStripButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ToolStripMenu.SuspendLayout()
        Me.ToolStripSearch.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripMenu
        '
        Me.ToolStripMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButtonSelect, Me.ToolStripSeparator1, Me.ToolStripButtonReload, Me.ToolStripSeparator2, Me.ToolStripSplitButtonInput, Me.ToolStripSeparator3, Me.ToolStripSplitButtonExport, Me.ToolStripLabelRowTotal, Me.ToolStripLabelRow, Me.ToolStripSeparatorPage, Me.ToolStripLabelPageTotal, Me.ToolStripComboBoxPage, Me.ToolStripLabelPage, Me.ToolStripButtonCancelSelected})
        Me.ToolStripMenu.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripMenu.Name = "ToolStripMenu"
        Me.ToolStripMenu.Size = New System.Drawing.Size(284, 27)
        Me.ToolStripMenu.TabIndex = 0
        Me.ToolStripMenu.Text = "ToolStripMenu"
        '
        'ToolStripSplitButtonSelect
        '
        Me.ToolStripSplitButtonSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButtonSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemSelectAll, Me.ToolStripMenuItemSelectNone, Me.ToolStripMenuItemSelectNew, Me.ToolStripMenuItemSelectExported})
        Me.ToolStripSplitButtonSelect.Image = My.Resources.Resources.checkbox_unchecked
        Me.ToolStripSplitButtonSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonSelect.Name = "ToolStripSplitButtonSelect"
        Me.ToolStripSplitButtonSelect.Size = New System.Drawing.Size(32, 24)
        Me.ToolStripSplitButtonSelect.Text = "Select"
        '
        'ToolStripMenuItemSelectAll
        '
        Me.ToolStripMenuItemSelectAll.Name = "ToolStripMenuItemSelectAll"
        Me.ToolStripMenuItemSelectAll.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItemSelectAll.Text = "All"
        '
        'ToolStripMenuItemSelectNone
        '
        Me.ToolStripMenuItemSelectNone.Name = "ToolStripMenuItemSelectNone"
        Me.ToolStripMenuItemSelectNone.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItemSelectNone.Text = "None"
        '
        'ToolStripMenuItemSelectNew
        '
        Me.ToolStripMenuItemSelectNew.Name = "ToolStripMenuItemSelectNew"
        Me.ToolStripMenuItemSelectNew.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItemSelectNew.Text = "New"
        '
        'ToolStripMenuItemSelectExported
        '
        Me.ToolStripMenuItemSelectExported.Name = "ToolStripMenuItemSelectExported"
        Me.ToolStripMenuItemSelectExported.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItemSelectExported.Text = "Exported"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButtonReload
        '
        Me.ToolStripButtonReload.Image = My.Resources.Resources.toolstrip_table_reload
        Me.ToolStripButtonReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonReload.Name = "ToolStripButtonReload"
        Me.ToolStripButtonReload.Size = New System.Drawing.Size(66, 24)
        Me.ToolStripButtonReload.Text = "Refresh"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripSplitButtonInput
        '
        Me.ToolStripSplitButtonInput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileScanPDFImageToolStripMenuItem, Me.BarcodeScannerToolStripMenuItem, Me.WebcamToolStripMenuItem})
        Me.ToolStripSplitButtonInput.Image = My.Resources.Resources.toolstrip_menu_add
        Me.ToolStripSplitButtonInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonInput.Name = "ToolStripSplitButtonInput"
        Me.ToolStripSplitButtonInput.Size = New System.Drawing.Size(67, 24)
        Me.ToolStripSplitButtonInput.Text = "Input"
        '
        'FileScanPDFImageToolStripMenuItem
        '
        Me.FileScanPDFImageToolStripMenuItem.Image = My.Resources.Resources.scan_files
        Me.FileScanPDFImageToolStripMenuItem.Name = "FileScanPDFImageToolStripMenuItem"
        Me.FileScanPDFImageToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.FileScanPDFImageToolStripMenuItem.Text = "File Scan (PDF, Image)"
        '
        'BarcodeScannerToolStripMenuItem
        '
        Me.BarcodeScannerToolStripMenuItem.Image = My.Resources.Resources.scan_barcode_scanner
        Me.BarcodeScannerToolStripMenuItem.Name = "BarcodeScannerToolStripMenuItem"
        Me.BarcodeScannerToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.BarcodeScannerToolStripMenuItem.Text = "Barcode Scanner"
        '
        'WebcamToolStripMenuItem
        '
        Me.WebcamToolStripMenuItem.Image = My.Resources.Resources.scan_webcam
        Me.WebcamToolStripMenuItem.Name = "WebcamToolStripMenuItem"
        Me.WebcamToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.WebcamToolStripMenuItem.Text = "Webcam"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripSplitButtonExport
        '
        Me.ToolStripSplitButtonExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCSV, Me.ToolStripMenuItemXLS})
        Me.ToolStripSplitButtonExport.Image = My.Resources.Resources.scan_export
        Me.ToolStripSplitButtonExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButtonExport.Name = "ToolStripSplitButtonExport"
        Me.ToolStripSplitButtonExport.Size = New System.Drawing.Size(72, 24)
        Me.ToolStripSplitButtonExport.Text = "Export"
        '
        'ToolStripMenuItemCSV
        '
        Me.ToolStripMenuItemCSV.Image = My.Resources.Resources.scan_export_csv
        Me.ToolStripMenuItemCSV.Name = "ToolStripMenuItemCSV"
        Me.ToolStripMenuItemCSV.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripMenuItemCSV.Text = "CSV"
        '
        'ToolStripMenuItemXLS
        '
        Me.ToolStripMenuItemXLS.Image = My.Resources.Resources.scan_export_xls
        Me.ToolStripMenuItemXLS.Name = "ToolStripMenuItemXLS"
        Me.ToolStripMenuItemXLS.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripMenuItemXLS.Text = "XLS"
        '
        'ToolStripLabelRowTotal
        '
        Me.ToolStripLabelRowTotal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabelRowTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabelRowTotal.Name = "ToolStripLabelRowTotal"
        Me.ToolStripLabelRowTotal.Size = New System.Drawing.Size(36, 15)
        Me.ToolStripLabelRowTotal.Text = "/ 100"
        '
        'ToolStripLabelRow
        '
        Me.ToolStripLabelRow.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabelRow.Name = "ToolStripLabelRow"
        Me.ToolStripLabelRow.Size = New System.Drawing.Size(65, 15)
        Me.ToolStripLabelRow.Text = "Row: 1 - 50"
        '
        'ToolStripSeparatorPage
        '
        Me.ToolStripSeparatorPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparatorPage.Name = "ToolStripSeparatorPage"
        Me.ToolStripSeparatorPage.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabelPageTotal
        '
        Me.ToolStripLabelPageTotal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabelPageTotal.Name = "ToolStripLabelPageTotal"
        Me.ToolStripLabelPageTotal.Size = New System.Drawing.Size(21, 15)
        Me.ToolStripLabelPageTotal.Text = "/ 2"
        '
        'ToolStripComboBoxPage
        '
        Me.ToolStripComboBoxPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripComboBoxPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxPage.Name = "ToolStripComboBoxPage"
        Me.ToolStripComboBoxPage.Size = New System.Drawing.Size(75, 23)
        '
        'ToolStripLabelPage
        '
        Me.ToolStripLabelPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabelPage.Name = "ToolStripLabelPage"
        Me.ToolStripLabelPage.Size = New System.Drawing.Size(28, 15)
        Me.ToolStripLabelPage.Text = "Hal."
        '
        'ToolStripButtonCancelSelected
        '
        Me.ToolStripButtonCancelSelected.Image = My.Resources.Resources.checkbox_cancel
        Me.ToolStripButtonCancelSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCancelSelected.Name = "ToolStripButtonCancelSelected"
        Me.ToolStripButtonCancelSelected.Size = New System.Drawing.Size(79, 20)
        Me.ToolStripButtonCancelSelected.Text = "1 selected"
        Me.ToolStripButtonCancelSelected.ToolTipText = "Cancel selected"
        Me.ToolStripButtonCancelSelected.Visible = False
        '
        'ToolStripSearch
        '
        Me.ToolStripSearch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelShow, Me.ToolStripComboBoxShow, Me.ToolStripSeparatorSearch, Me.ToolStripLabelSearch, Me.ToolStripTextBoxSearch, Me.ToolStripComboBoxSearch, Me.ToolStripButtonSearch, Me.ToolStripButtonClear})
        Me.ToolStripSearch.Location = New System.Drawing.Point(0, 234)
        Me.ToolStripSearch.Name = "ToolStripSearch"
        Me.ToolStripSearch.Size = New System.Drawing.Size(284, 27)
        Me.ToolStripSearch.TabIndex = 3
        Me.ToolStripSearch.Text = "ToolStripSearch"
        '
        'ToolStripLabelShow
        '
        Me.ToolStripLabelShow.Name = "ToolStripLabelShow"
        Me.ToolStripLabelShow.Size = New System.Drawing.Size(62, 24)
        Me.ToolStripLabelShow.Text = "Tampilkan"
        '
        'ToolStripComboBoxShow
        '
        Me.ToolStripComboBoxShow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxShow.Items.AddRange(New Object() {"Berdasarkan Periode", "Semua Data"})
        Me.ToolStripComboBoxShow.Name = "ToolStripComboBoxShow"
        Me.ToolStripComboBoxShow.Size = New System.Drawing.Size(130, 27)
        '
        'ToolStripSeparatorSearch
        '
        Me.ToolStripSeparatorSearch.Name = "ToolStripSeparatorSearch"
        Me.ToolStripSeparatorSearch.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabelSearch
        '
        Me.ToolStripLabelSearch.Name = "ToolStripLabelSearch"
        Me.ToolStripLabelSearch.Size = New System.Drawing.Size(62, 15)
        Me.ToolStripLabelSearch.Text = "Pencarian:"
        '
        'ToolStripTextBoxSearch
        '
        Me.ToolStripTextBoxSearch.Name = "ToolStripTextBoxSearch"
        Me.ToolStripTextBoxSearch.Size = New System.Drawing.Size(200, 23)
        '
        'ToolStripComboBoxSearch
        '
        Me.ToolStripComboBoxSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxSearch.Items.AddRange(New Object() {"All", "NPWP", "Nama", "Alamat"})
        Me.ToolStripComboBoxSearch.Name = "ToolStripComboBoxSearch"
        Me.ToolStripComboBoxSearch.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripButtonSearch
        '
        Me.ToolStripButtonSearch.Image = My.Resources.Resources.toolstrip_table_search
        Me.ToolStripButtonSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSearch.Name = "ToolStripButtonSearch"
        Me.ToolStripButtonSearch.Size = New System.Drawing.Size(48, 20)
        Me.ToolStripButtonSearch.Text = "Cari"
        '
        'ToolStripButtonClear
        '
        Me.ToolStripButtonClear.Image = My.Resources.Resources.toolstrip_table_clear
        Me.ToolStripButtonClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonClear.Name = "ToolStripButtonClear"
        Me.ToolStripButtonClear.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripButtonClear.Text = "Clear"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemPreview})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(116, 26)
        '
        'ToolStripMenuItemPreview
        '
        Me.ToolStripMenuItemPreview.Name = "ToolStripMenuItemPreview"
        Me.ToolStripMenuItemPreview.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripMenuItemPreview.Text = "Preview"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Size = New System.Drawing.Size(284, 207)
        Me.SplitContainer1.SplitterDistance = 169
        Me.SplitContainer1.TabIndex = 5
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(167, 205)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'IncomeTaxListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStripSearch)
        Me.Controls.Add(Me.ToolStripMenu)
        Me.Name = "IncomeTaxListForm"
        Me.Text = "Data Pajak Masukan"
        Me.ToolStripMenu.ResumeLayout(False)
        Me.ToolStripMenu.PerformLayout()
        Me.ToolStripSearch.ResumeLayout(False)
        Me.ToolStripSearch.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSplitButtonInput As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents FileScanPDFImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarcodeScannerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebcamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButtonSelect As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItemSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSelectNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSelectNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSelectExported As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabelRowTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparatorPage As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelPageTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabelRow As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBoxPage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabelPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSearch As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabelSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBoxSearch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripTextBoxSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButtonSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonReload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparatorSearch As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelShow As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBoxShow As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButtonCancelSelected As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ToolStripSplitButtonExport As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItemCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemXLS As System.Windows.Forms.ToolStripMenuItem
End Class
