Partial Class MyMSChart
    Inherits System.Windows.Forms.DataVisualization.Charting.Chart

    Friend WithEvents ChartContextMenu As System.Windows.Forms.ContextMenuStrip
    Private components As System.ComponentModel.IContainer
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCopyData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveImageHeading As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyImageHeading As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyPNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyMetafile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSavePNG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveMetafile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolTip1 As ToolTip

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ChartContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCopyData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyImageHeading = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyPNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyMetafile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveImageHeading = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSavePNG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveMetafile = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChartContextMenu.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartContextMenu
        '
        Me.ChartContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.ToolStripSeparator1, Me.mnuCopyData, Me.ToolStripSeparator2, Me.CopyImageHeading, Me.mnuSaveImageHeading})
        Me.ChartContextMenu.Name = "ChartContextMenu"
        Me.ChartContextMenu.Size = New System.Drawing.Size(317, 104)
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(316, 22)
        Me.mnuPrint.Text = "Print..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(313, 6)
        '
        'mnuCopyData
        '
        Me.mnuCopyData.Name = "mnuCopyData"
        Me.mnuCopyData.Size = New System.Drawing.Size(316, 22)
        Me.mnuCopyData.Text = "Copy graph data to clipboard"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(313, 6)
        '
        'CopyImageHeading
        '
        Me.CopyImageHeading.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyPNG, Me.mnuCopyMetafile})
        Me.CopyImageHeading.Name = "CopyImageHeading"
        Me.CopyImageHeading.Size = New System.Drawing.Size(316, 22)
        Me.CopyImageHeading.Text = "Copy graph image to Clipboard as"
        '
        'mnuCopyPNG
        '
        Me.mnuCopyPNG.Name = "mnuCopyPNG"
        Me.mnuCopyPNG.Size = New System.Drawing.Size(191, 22)
        Me.mnuCopyPNG.Text = "Bitmap (PNG)"
        '
        'mnuCopyMetafile
        '
        Me.mnuCopyMetafile.Name = "mnuCopyMetafile"
        Me.mnuCopyMetafile.Size = New System.Drawing.Size(191, 22)
        Me.mnuCopyMetafile.Text = "Scalable metafile"
        '
        'mnuSaveImageHeading
        '
        Me.mnuSaveImageHeading.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSavePNG, Me.mnuSaveMetafile})
        Me.mnuSaveImageHeading.Name = "mnuSaveImageHeading"
        Me.mnuSaveImageHeading.Size = New System.Drawing.Size(316, 22)
        Me.mnuSaveImageHeading.Text = "Save graph image to file as"
        '
        'mnuSavePNG
        '
        Me.mnuSavePNG.Name = "mnuSavePNG"
        Me.mnuSavePNG.Size = New System.Drawing.Size(191, 22)
        Me.mnuSavePNG.Text = "Bitmap (PNG)"
        '
        'mnuSaveMetafile
        '
        Me.mnuSaveMetafile.Name = "mnuSaveMetafile"
        Me.mnuSaveMetafile.Size = New System.Drawing.Size(191, 22)
        Me.mnuSaveMetafile.Text = "Scalable metafile"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "png"
        Me.SaveFileDialog1.Filter = "PNG files|*.png|all files|*.*"
        Me.SaveFileDialog1.Title = "Save graph image as file"
        Me.ChartContextMenu.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
