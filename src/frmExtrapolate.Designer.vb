<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtrapolate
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.grdDataEntry = New System.Windows.Forms.DataGridView()
        Me.Concentration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lbl1_11 = New System.Windows.Forms.Label()
        Me.cmbDilutionSeriesName = New System.Windows.Forms.ComboBox()
        Me.cmbDilutionSort = New System.Windows.Forms.ComboBox()
        Me.cmdSaveDilutionSeries = New System.Windows.Forms.Button()
        Me.cmdFit = New System.Windows.Forms.Button()
        Me.grpResults = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRMSD = New Sednterp_3.FloatBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtS020wSigma = New Sednterp_3.FloatBox()
        Me.txtKsSigma = New Sednterp_3.FloatBox()
        Me.txtS020w = New Sednterp_3.FloatBox()
        Me.txtKs = New Sednterp_3.FloatBox()
        Me.rtbKs = New System.Windows.Forms.RichTextBox()
        Me.rtbS020w = New System.Windows.Forms.RichTextBox()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.cmdPlot = New System.Windows.Forms.Button()
        Me.grpFitOptions = New System.Windows.Forms.GroupBox()
        Me.optEnterUncertainty = New System.Windows.Forms.RadioButton()
        Me.optEqualUncertainty = New System.Windows.Forms.RadioButton()
        Me.grpReturnValues = New System.Windows.Forms.GroupBox()
        Me.chkReturnExpKs = New System.Windows.Forms.CheckBox()
        Me.chkReturnSampleKs = New System.Windows.Forms.CheckBox()
        Me.chkReturnIntercept = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.optStandard = New System.Windows.Forms.RadioButton()
        Me.optRaw = New System.Windows.Forms.RadioButton()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.grpDataType = New System.Windows.Forms.GroupBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.chrtDataFit = New Sednterp_3.MyMSChart()
        CType(Me.grdDataEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpResults.SuspendLayout()
        Me.grpFitOptions.SuspendLayout()
        Me.grpReturnValues.SuspendLayout()
        Me.grpDataType.SuspendLayout()
        CType(Me.chrtDataFit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdDataEntry
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDataEntry.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDataEntry.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDataEntry.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Concentration, Me.Data, Me.Column3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDataEntry.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdDataEntry.Location = New System.Drawing.Point(10, 142)
        Me.grdDataEntry.Name = "grdDataEntry"
        Me.grdDataEntry.ShowEditingIcon = False
        Me.grdDataEntry.Size = New System.Drawing.Size(261, 179)
        Me.grdDataEntry.TabIndex = 0
        '
        'Concentration
        '
        Me.Concentration.HeaderText = "Concentration [mg/mL]"
        Me.Concentration.Name = "Concentration"
        '
        'Data
        '
        Me.Data.HeaderText = "s(20,w) [S]"
        Me.Data.Name = "Data"
        Me.Data.Width = 65
        '
        'Column3
        '
        Me.Column3.HeaderText = "Sigma [S]"
        Me.Column3.Name = "Column3"
        Me.Column3.ToolTipText = "Standard deviation of the value to the left"
        Me.Column3.Visible = False
        Me.Column3.Width = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Enter data to be analyzed:"
        '
        '_lbl1_11
        '
        Me._lbl1_11.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_11.Location = New System.Drawing.Point(464, 12)
        Me._lbl1_11.Name = "_lbl1_11"
        Me._lbl1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_11.Size = New System.Drawing.Size(47, 15)
        Me._lbl1_11.TabIndex = 220
        Me._lbl1_11.Text = "Sort by"
        Me._lbl1_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDilutionSeriesName
        '
        Me.cmbDilutionSeriesName.BackColor = System.Drawing.Color.White
        Me.cmbDilutionSeriesName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDilutionSeriesName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDilutionSeriesName.ForeColor = System.Drawing.Color.Black
        Me.cmbDilutionSeriesName.Location = New System.Drawing.Point(10, 10)
        Me.cmbDilutionSeriesName.Name = "cmbDilutionSeriesName"
        Me.cmbDilutionSeriesName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDilutionSeriesName.Size = New System.Drawing.Size(450, 21)
        Me.cmbDilutionSeriesName.TabIndex = 0
        Me.cmbDilutionSeriesName.Text = "New sedimentation dilution series"
        '
        'cmbDilutionSort
        '
        Me.cmbDilutionSort.BackColor = System.Drawing.Color.White
        Me.cmbDilutionSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDilutionSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDilutionSort.ForeColor = System.Drawing.Color.Black
        Me.cmbDilutionSort.Items.AddRange(New Object() {"Date", "Name"})
        Me.cmbDilutionSort.Location = New System.Drawing.Point(516, 10)
        Me.cmbDilutionSort.Name = "cmbDilutionSort"
        Me.cmbDilutionSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDilutionSort.Size = New System.Drawing.Size(54, 21)
        Me.cmbDilutionSort.TabIndex = 1
        Me.cmbDilutionSort.Text = "Date"
        '
        'cmdSaveDilutionSeries
        '
        Me.cmdSaveDilutionSeries.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveDilutionSeries.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveDilutionSeries.Enabled = False
        Me.cmdSaveDilutionSeries.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveDilutionSeries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveDilutionSeries.Location = New System.Drawing.Point(586, 9)
        Me.cmdSaveDilutionSeries.Name = "cmdSaveDilutionSeries"
        Me.cmdSaveDilutionSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveDilutionSeries.Size = New System.Drawing.Size(124, 24)
        Me.cmdSaveDilutionSeries.TabIndex = 2
        Me.cmdSaveDilutionSeries.Text = "&Save Dilution Series"
        Me.ToolTip1.SetToolTip(Me.cmdSaveDilutionSeries, "Close this form and open a form to save these data and results to the database")
        Me.cmdSaveDilutionSeries.UseVisualStyleBackColor = False
        '
        'cmdFit
        '
        Me.cmdFit.Location = New System.Drawing.Point(42, 362)
        Me.cmdFit.Name = "cmdFit"
        Me.cmdFit.Size = New System.Drawing.Size(197, 24)
        Me.cmdFit.TabIndex = 221
        Me.cmdFit.Text = "&Fit these data"
        Me.ToolTip1.SetToolTip(Me.cmdFit, "Fit a line through the data and plot both the points and the fitted line")
        Me.cmdFit.UseVisualStyleBackColor = True
        '
        'grpResults
        '
        Me.grpResults.Controls.Add(Me.Label4)
        Me.grpResults.Controls.Add(Me.txtRMSD)
        Me.grpResults.Controls.Add(Me.Label3)
        Me.grpResults.Controls.Add(Me.Label2)
        Me.grpResults.Controls.Add(Me.txtS020wSigma)
        Me.grpResults.Controls.Add(Me.txtKsSigma)
        Me.grpResults.Controls.Add(Me.txtS020w)
        Me.grpResults.Controls.Add(Me.txtKs)
        Me.grpResults.Controls.Add(Me.rtbKs)
        Me.grpResults.Controls.Add(Me.rtbS020w)
        Me.grpResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpResults.Location = New System.Drawing.Point(12, 391)
        Me.grpResults.Name = "grpResults"
        Me.grpResults.Size = New System.Drawing.Size(257, 110)
        Me.grpResults.TabIndex = 223
        Me.grpResults.TabStop = False
        Me.grpResults.Text = "Results"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 15)
        Me.Label4.TabIndex = 232
        Me.Label4.Text = "r.m.s. deviation [S]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRMSD
        '
        Me.txtRMSD.AcceptsReturn = True
        Me.txtRMSD.BackColor = System.Drawing.SystemColors.Window
        Me.txtRMSD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRMSD.DoScaling = False
        Me.txtRMSD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRMSD.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtRMSD.FormatRounded = True
        Me.txtRMSD.FormatString = ""
        Me.txtRMSD.FormatWithString = False
        Me.txtRMSD.Location = New System.Drawing.Point(174, 85)
        Me.txtRMSD.LowerLimit = -1.0E+38R
        Me.txtRMSD.MaxLength = 0
        Me.txtRMSD.Name = "txtRMSD"
        Me.txtRMSD.NextControl = Nothing
        Me.txtRMSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRMSD.ScaleFactor = 1.0R
        Me.txtRMSD.SignificantFigures = 2
        Me.txtRMSD.Size = New System.Drawing.Size(65, 20)
        Me.txtRMSD.TabIndex = 231
        Me.txtRMSD.TestRange = False
        Me.txtRMSD.Text = "0"
        Me.txtRMSD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtRMSD, "True fit rms deviation corresponding to the mean concentration for these data poi" & _
                "nts")
        Me.txtRMSD.UpperLimit = 1.0E+38R
        Me.txtRMSD.Value = 0.0R
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(148, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 15)
        Me.Label3.TabIndex = 230
        Me.Label3.Text = "+/-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(148, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 15)
        Me.Label2.TabIndex = 229
        Me.Label2.Text = "+/-"
        '
        'txtS020wSigma
        '
        Me.txtS020wSigma.AcceptsReturn = True
        Me.txtS020wSigma.BackColor = System.Drawing.SystemColors.Window
        Me.txtS020wSigma.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtS020wSigma.DoScaling = False
        Me.txtS020wSigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtS020wSigma.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtS020wSigma.FormatRounded = True
        Me.txtS020wSigma.FormatString = ""
        Me.txtS020wSigma.FormatWithString = False
        Me.txtS020wSigma.Location = New System.Drawing.Point(174, 19)
        Me.txtS020wSigma.LowerLimit = -1.0E+38R
        Me.txtS020wSigma.MaxLength = 0
        Me.txtS020wSigma.Name = "txtS020wSigma"
        Me.txtS020wSigma.NextControl = Nothing
        Me.txtS020wSigma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtS020wSigma.ScaleFactor = 1.0R
        Me.txtS020wSigma.SignificantFigures = 2
        Me.txtS020wSigma.Size = New System.Drawing.Size(65, 20)
        Me.txtS020wSigma.TabIndex = 227
        Me.txtS020wSigma.TestRange = False
        Me.txtS020wSigma.Text = "0"
        Me.txtS020wSigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtS020wSigma, "Statistically estimated standard deviation of the intercept")
        Me.txtS020wSigma.UpperLimit = 1.0E+38R
        Me.txtS020wSigma.Value = 0.0R
        '
        'txtKsSigma
        '
        Me.txtKsSigma.AcceptsReturn = True
        Me.txtKsSigma.BackColor = System.Drawing.SystemColors.Window
        Me.txtKsSigma.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKsSigma.DoScaling = True
        Me.txtKsSigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKsSigma.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtKsSigma.FormatRounded = True
        Me.txtKsSigma.FormatString = ""
        Me.txtKsSigma.FormatWithString = False
        Me.txtKsSigma.Location = New System.Drawing.Point(174, 52)
        Me.txtKsSigma.LowerLimit = -1.0E+38R
        Me.txtKsSigma.MaxLength = 0
        Me.txtKsSigma.Name = "txtKsSigma"
        Me.txtKsSigma.NextControl = Nothing
        Me.txtKsSigma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKsSigma.ScaleFactor = 1000.0R
        Me.txtKsSigma.SignificantFigures = 2
        Me.txtKsSigma.Size = New System.Drawing.Size(65, 20)
        Me.txtKsSigma.TabIndex = 228
        Me.txtKsSigma.TestRange = False
        Me.txtKsSigma.Text = "0"
        Me.txtKsSigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtKsSigma, "Statistically estimated standard deviation of the slope")
        Me.txtKsSigma.UpperLimit = 1.0E+38R
        Me.txtKsSigma.Value = 0.0R
        '
        'txtS020w
        '
        Me.txtS020w.AcceptsReturn = True
        Me.txtS020w.BackColor = System.Drawing.SystemColors.Window
        Me.txtS020w.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtS020w.DoScaling = False
        Me.txtS020w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtS020w.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtS020w.FormatRounded = True
        Me.txtS020w.FormatString = ""
        Me.txtS020w.FormatWithString = False
        Me.txtS020w.Location = New System.Drawing.Point(80, 19)
        Me.txtS020w.LowerLimit = -1.0E+38R
        Me.txtS020w.MaxLength = 0
        Me.txtS020w.Name = "txtS020w"
        Me.txtS020w.NextControl = Nothing
        Me.txtS020w.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtS020w.ScaleFactor = 1.0R
        Me.txtS020w.SignificantFigures = 4
        Me.txtS020w.Size = New System.Drawing.Size(65, 20)
        Me.txtS020w.TabIndex = 224
        Me.txtS020w.TestRange = False
        Me.txtS020w.Text = "0"
        Me.txtS020w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtS020w, "Inverse of the extrapolated intercept")
        Me.txtS020w.UpperLimit = 1.0E+38R
        Me.txtS020w.Value = 0.0R
        '
        'txtKs
        '
        Me.txtKs.AcceptsReturn = True
        Me.txtKs.BackColor = System.Drawing.SystemColors.Window
        Me.txtKs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKs.DoScaling = True
        Me.txtKs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKs.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtKs.FormatRounded = True
        Me.txtKs.FormatString = ""
        Me.txtKs.FormatWithString = False
        Me.txtKs.Location = New System.Drawing.Point(80, 52)
        Me.txtKs.LowerLimit = -1.0E+38R
        Me.txtKs.MaxLength = 0
        Me.txtKs.Name = "txtKs"
        Me.txtKs.NextControl = Nothing
        Me.txtKs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKs.ScaleFactor = 1000.0R
        Me.txtKs.SignificantFigures = 3
        Me.txtKs.Size = New System.Drawing.Size(65, 20)
        Me.txtKs.TabIndex = 225
        Me.txtKs.TestRange = False
        Me.txtKs.Text = "0"
        Me.txtKs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtKs, "Best fit slope (minus the slope for kD)")
        Me.txtKs.UpperLimit = 1.0E+38R
        Me.txtKs.Value = 0.0R
        '
        'rtbKs
        '
        Me.rtbKs.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbKs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbKs.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbKs.Location = New System.Drawing.Point(5, 52)
        Me.rtbKs.Multiline = False
        Me.rtbKs.Name = "rtbKs"
        Me.rtbKs.ReadOnly = True
        Me.rtbKs.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbKs.Size = New System.Drawing.Size(68, 18)
        Me.rtbKs.TabIndex = 226
        Me.rtbKs.TabStop = False
        Me.rtbKs.Text = "ks [mL/mg]"
        '
        'rtbS020w
        '
        Me.rtbS020w.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbS020w.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbS020w.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbS020w.Location = New System.Drawing.Point(15, 19)
        Me.rtbS020w.Multiline = False
        Me.rtbS020w.Name = "rtbS020w"
        Me.rtbS020w.ReadOnly = True
        Me.rtbS020w.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbS020w.Size = New System.Drawing.Size(58, 18)
        Me.rtbS020w.TabIndex = 223
        Me.rtbS020w.TabStop = False
        Me.rtbS020w.Text = "s0(20,w) [S]"
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(535, 477)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(64, 24)
        Me.cmdDone.TabIndex = 10
        Me.cmdDone.Text = "&Done"
        Me.cmdDone.UseVisualStyleBackColor = False
        '
        'cmdPlot
        '
        Me.cmdPlot.Location = New System.Drawing.Point(42, 329)
        Me.cmdPlot.Name = "cmdPlot"
        Me.cmdPlot.Size = New System.Drawing.Size(197, 24)
        Me.cmdPlot.TabIndex = 225
        Me.cmdPlot.Text = "&Plot these data"
        Me.ToolTip1.SetToolTip(Me.cmdPlot, "Just plot the points without fitting a line")
        Me.cmdPlot.UseVisualStyleBackColor = True
        '
        'grpFitOptions
        '
        Me.grpFitOptions.Controls.Add(Me.optEnterUncertainty)
        Me.grpFitOptions.Controls.Add(Me.optEqualUncertainty)
        Me.grpFitOptions.Location = New System.Drawing.Point(10, 95)
        Me.grpFitOptions.Name = "grpFitOptions"
        Me.grpFitOptions.Size = New System.Drawing.Size(261, 39)
        Me.grpFitOptions.TabIndex = 4
        Me.grpFitOptions.TabStop = False
        Me.grpFitOptions.Text = "Sedimentation coefficient uncertainties"
        '
        'optEnterUncertainty
        '
        Me.optEnterUncertainty.AutoSize = True
        Me.optEnterUncertainty.Location = New System.Drawing.Point(136, 16)
        Me.optEnterUncertainty.Name = "optEnterUncertainty"
        Me.optEnterUncertainty.Size = New System.Drawing.Size(118, 17)
        Me.optEnterUncertainty.TabIndex = 1
        Me.optEnterUncertainty.Text = "Enter for each point"
        Me.ToolTip1.SetToolTip(Me.optEnterUncertainty, "When fitting, weight each data point according to its entered standard deviation")
        Me.optEnterUncertainty.UseVisualStyleBackColor = True
        '
        'optEqualUncertainty
        '
        Me.optEqualUncertainty.AutoSize = True
        Me.optEqualUncertainty.Location = New System.Drawing.Point(8, 16)
        Me.optEqualUncertainty.Name = "optEqualUncertainty"
        Me.optEqualUncertainty.Size = New System.Drawing.Size(122, 17)
        Me.optEqualUncertainty.TabIndex = 0
        Me.optEqualUncertainty.Text = "Assume all are equal"
        Me.ToolTip1.SetToolTip(Me.optEqualUncertainty, "When fitting, assume the experimental uncertainties in the s or D values are unkno" & _
                "wn (but all the same)")
        Me.optEqualUncertainty.UseVisualStyleBackColor = True
        '
        'grpReturnValues
        '
        Me.grpReturnValues.Controls.Add(Me.chkReturnExpKs)
        Me.grpReturnValues.Controls.Add(Me.chkReturnSampleKs)
        Me.grpReturnValues.Controls.Add(Me.chkReturnIntercept)
        Me.grpReturnValues.Location = New System.Drawing.Point(283, 425)
        Me.grpReturnValues.Name = "grpReturnValues"
        Me.grpReturnValues.Size = New System.Drawing.Size(426, 42)
        Me.grpReturnValues.TabIndex = 8
        Me.grpReturnValues.TabStop = False
        Me.grpReturnValues.Text = "Apply these results from this analysis:"
        '
        'chkReturnExpKs
        '
        Me.chkReturnExpKs.AutoSize = True
        Me.chkReturnExpKs.Location = New System.Drawing.Point(140, 19)
        Me.chkReturnExpKs.Name = "chkReturnExpKs"
        Me.chkReturnExpKs.Size = New System.Drawing.Size(135, 17)
        Me.chkReturnExpKs.TabIndex = 2
        Me.chkReturnExpKs.Text = "ks value for experiment"
        Me.ToolTip1.SetToolTip(Me.chkReturnExpKs, "Apply this value to the current sample")
        Me.chkReturnExpKs.UseVisualStyleBackColor = True
        '
        'chkReturnSampleKs
        '
        Me.chkReturnSampleKs.AutoSize = True
        Me.chkReturnSampleKs.Checked = True
        Me.chkReturnSampleKs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReturnSampleKs.Location = New System.Drawing.Point(10, 19)
        Me.chkReturnSampleKs.Name = "chkReturnSampleKs"
        Me.chkReturnSampleKs.Size = New System.Drawing.Size(114, 17)
        Me.chkReturnSampleKs.TabIndex = 1
        Me.chkReturnSampleKs.Text = "ks value of sample"
        Me.ToolTip1.SetToolTip(Me.chkReturnSampleKs, "Apply this value to the current sample")
        Me.chkReturnSampleKs.UseVisualStyleBackColor = True
        '
        'chkReturnIntercept
        '
        Me.chkReturnIntercept.AutoSize = True
        Me.chkReturnIntercept.Location = New System.Drawing.Point(286, 19)
        Me.chkReturnIntercept.Name = "chkReturnIntercept"
        Me.chkReturnIntercept.Size = New System.Drawing.Size(128, 17)
        Me.chkReturnIntercept.TabIndex = 3
        Me.chkReturnIntercept.Text = "Extrapolated s0(20,w)"
        Me.ToolTip1.SetToolTip(Me.chkReturnIntercept, "Apply this value to the current experiment")
        Me.chkReturnIntercept.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(392, 477)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(64, 24)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Cancel all changes made since opening this form and return to the main form")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'optStandard
        '
        Me.optStandard.AutoSize = True
        Me.optStandard.Location = New System.Drawing.Point(124, 16)
        Me.optStandard.Name = "optStandard"
        Me.optStandard.Size = New System.Drawing.Size(124, 17)
        Me.optStandard.TabIndex = 1
        Me.optStandard.Text = "Standardized s(20,w)"
        Me.ToolTip1.SetToolTip(Me.optStandard, "Enter standardized values (corrected to 20 °C in water)")
        Me.optStandard.UseVisualStyleBackColor = True
        '
        'optRaw
        '
        Me.optRaw.AutoSize = True
        Me.optRaw.Location = New System.Drawing.Point(8, 16)
        Me.optRaw.Name = "optRaw"
        Me.optRaw.Size = New System.Drawing.Size(99, 17)
        Me.optRaw.TabIndex = 0
        Me.optRaw.Text = "Raw (s*) values"
        Me.ToolTip1.SetToolTip(Me.optRaw, "Enter values not corrected for buffer density and viscosity or temperature. The " & _
                "inverse of the intercept will be converted to an s(20,w) value when you fit to a line")
        Me.optRaw.UseVisualStyleBackColor = True
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 509.0R
        Me.ReSize1.InitialHostContainerWidth = 724.0R
        Me.ReSize1.Tag = Nothing
        '
        'grpDataType
        '
        Me.grpDataType.Controls.Add(Me.optStandard)
        Me.grpDataType.Controls.Add(Me.optRaw)
        Me.grpDataType.Location = New System.Drawing.Point(10, 53)
        Me.grpDataType.Name = "grpDataType"
        Me.grpDataType.Size = New System.Drawing.Size(261, 39)
        Me.grpDataType.TabIndex = 3
        Me.grpDataType.TabStop = False
        Me.grpDataType.Text = "Sedimentation coefficient type"
        '
        'chrtDataFit
        '
        ChartArea3.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 12
        ChartArea3.AxisX.LabelAutoFitStyle = CType((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea3.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisX.Minimum = 0.0R
        ChartArea3.AxisX.Title = "Concentration (mg/mL)"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea3.AxisX2.Interval = 2.0R
        ChartArea3.AxisX2.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea3.AxisX2.LabelStyle.Enabled = False
        ChartArea3.AxisX2.MajorGrid.Enabled = False
        ChartArea3.AxisX2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea3.AxisX2.Minimum = 0.0R
        ChartArea3.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea3.AxisY.IsStartedFromZero = False
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea3.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisY.Title = "1/s (per Svedberg)"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea3.AxisY2.IsStartedFromZero = False
        ChartArea3.AxisY2.LabelStyle.Enabled = False
        ChartArea3.AxisY2.MajorGrid.Enabled = False
        ChartArea3.AxisY2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea3.Name = "ChartArea1"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 98.0!
        ChartArea3.Position.Width = 98.0!
        ChartArea3.Position.X = 1.0!
        ChartArea3.Position.Y = 1.0!
        Me.chrtDataFit.ChartAreas.Add(ChartArea3)
        Me.chrtDataFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chrtDataFit.ExpansionEnabled = False
        Me.chrtDataFit.Location = New System.Drawing.Point(284, 52)
        Me.chrtDataFit.Name = "chrtDataFit"
        Me.chrtDataFit.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series4.MarkerSize = 8
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series4.Name = "Series1"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series5.BorderWidth = 2
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.Red
        Series5.MarkerBorderColor = System.Drawing.Color.Red
        Series5.MarkerBorderWidth = 3
        Series5.MarkerColor = System.Drawing.Color.Red
        Series5.Name = "Series2"
        Me.chrtDataFit.Series.Add(Series4)
        Me.chrtDataFit.Series.Add(Series5)
        Me.chrtDataFit.Size = New System.Drawing.Size(426, 367)
        Me.chrtDataFit.TabIndex = 116
        Me.chrtDataFit.ToolTipXFormatString = "#0.00"
        Me.chrtDataFit.ToolTipYFormatString = "#,##0.0000"
        '
        'frmExtrapolate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 509)
        Me.Controls.Add(Me.grpDataType)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.grpReturnValues)
        Me.Controls.Add(Me.grpFitOptions)
        Me.Controls.Add(Me.cmdPlot)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.grpResults)
        Me.Controls.Add(Me.cmdFit)
        Me.Controls.Add(Me._lbl1_11)
        Me.Controls.Add(Me.cmbDilutionSeriesName)
        Me.Controls.Add(Me.cmbDilutionSort)
        Me.Controls.Add(Me.cmdSaveDilutionSeries)
        Me.Controls.Add(Me.chrtDataFit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdDataEntry)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MinimizeBox = False
        Me.Name = "frmExtrapolate"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Extrapolate to zero concentration"
        CType(Me.grdDataEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpResults.ResumeLayout(False)
        Me.grpResults.PerformLayout()
        Me.grpFitOptions.ResumeLayout(False)
        Me.grpFitOptions.PerformLayout()
        Me.grpReturnValues.ResumeLayout(False)
        Me.grpReturnValues.PerformLayout()
        Me.grpDataType.ResumeLayout(False)
        Me.grpDataType.PerformLayout()
        CType(Me.chrtDataFit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdDataEntry As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chrtDataFit As Sednterp_3.MyMSChart
    Public WithEvents _lbl1_11 As System.Windows.Forms.Label
    Public WithEvents cmbDilutionSeriesName As System.Windows.Forms.ComboBox
    Public WithEvents cmbDilutionSort As System.Windows.Forms.ComboBox
    Public WithEvents cmdSaveDilutionSeries As System.Windows.Forms.Button
    Friend WithEvents cmdFit As System.Windows.Forms.Button
    Friend WithEvents grpResults As System.Windows.Forms.GroupBox
    Friend WithEvents rtbS020w As System.Windows.Forms.RichTextBox
    Public WithEvents txtS020w As Sednterp_3.FloatBox
    Public WithEvents txtKs As Sednterp_3.FloatBox
    Friend WithEvents rtbKs As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtS020wSigma As Sednterp_3.FloatBox
    Public WithEvents txtKsSigma As Sednterp_3.FloatBox
    Public WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents cmdPlot As System.Windows.Forms.Button
    Friend WithEvents grpFitOptions As System.Windows.Forms.GroupBox
    Friend WithEvents optEnterUncertainty As System.Windows.Forms.RadioButton
    Friend WithEvents optEqualUncertainty As System.Windows.Forms.RadioButton
    Friend WithEvents Concentration As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpReturnValues As Global.System.Windows.Forms.GroupBox
    Friend WithEvents chkReturnSampleKs As Global.System.Windows.Forms.CheckBox
    Friend WithEvents chkReturnIntercept As Global.System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As Global.System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As Global.System.Windows.Forms.Label
    Public WithEvents txtRMSD As Global.Sednterp_3.FloatBox
    Friend WithEvents ReSize1 As Global.LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents chkReturnExpKs As Global.System.Windows.Forms.CheckBox
    Public WithEvents cmdCancel As Global.System.Windows.Forms.Button
    Friend WithEvents grpDataType As Global.System.Windows.Forms.GroupBox
    Friend WithEvents optStandard As Global.System.Windows.Forms.RadioButton
    Friend WithEvents optRaw As Global.System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider1 As Global.System.Windows.Forms.HelpProvider
End Class
