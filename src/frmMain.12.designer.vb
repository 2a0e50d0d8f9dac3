Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(10, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 113
        Me.Label15.Text = "Molar extinction"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.txtExtinction1.AcceptsReturn = True
        Me.txtExtinction1.BackColor = System.Drawing.SystemColors.Window
        Me.txtExtinction1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExtinction1.DoScaling = False
        Me.txtExtinction1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtinction1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtExtinction1.FormatRounded = False
        Me.txtExtinction1.FormatString = "0.000E0"
        Me.txtExtinction1.FormatWithString = True
        Me.txtExtinction1.Location = New System.Drawing.Point(95, 20)
        Me.txtExtinction1.LowerLimit = -1.0E+38
        Me.txtExtinction1.MaxLength = 0
        Me.txtExtinction1.Name = "txtExtinction1"
        Me.txtExtinction1.NextControl = Nothing
        Me.txtExtinction1.ReadOnly = True
        Me.txtExtinction1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExtinction1.ScaleFactor = 0.0R
        Me.txtExtinction1.SignificantFigures = 5
        Me.txtExtinction1.Size = New System.Drawing.Size(60, 20)
        Me.txtExtinction1.TabIndex = 108
        Me.txtExtinction1.TestRange = False
        Me.txtExtinction1.Text = "1.240E4"
        Me.txtExtinction1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtExtinction1.UpperLimit = 1.0E+38
        Me.txtExtinction1.Value = 12400.0R
        Me._lblUnits_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_2.Location = New System.Drawing.Point(159, 23)
        Me._lblUnits_2.Name = "_lblUnits_2"
        Me._lblUnits_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_2.Size = New System.Drawing.Size(61, 20)
        Me._lblUnits_2.TabIndex = 109
        Me._lblUnits_2.Text = "L/mol*cm"
        Me._tbCompositionMain_TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._tbCompositionMain_TabPage2.Controls.Add(Me.chrtTitration)
        Me._tbCompositionMain_TabPage2.Controls.Add(Me.grpCharge)
        HelpProvider1.SetHelpKeyword(Me._tbCompositionMain_TabPage2, "The_Sample_Composition_Form.html#ChargeTab")
        HelpProvider1.SetHelpNavigator(Me._tbCompositionMain_TabPage2, System.Windows.Forms.HelpNavigator.Topic)
        Me._tbCompositionMain_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tbCompositionMain_TabPage2.Name = "_tbCompositionMain_TabPage2"
        HelpProvider1.SetShowHelp(Me._tbCompositionMain_TabPage2, True)
        Me._tbCompositionMain_TabPage2.Size = New System.Drawing.Size(438, 491)
        Me._tbCompositionMain_TabPage2.TabIndex = 2
        Me._tbCompositionMain_TabPage2.Text = "Charge"
        Me._tbCompositionMain_TabPage2.ToolTipText = "View the calculated electric charge properties"
        ChartArea1.AxisX.Interval = 2.0R
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.LabelAutoFitStyle = CType((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.Maximum = 14.0R
        ChartArea1.AxisX.Minimum = 0.0R
        ChartArea1.AxisX.Title = "pH"
        ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX2.Interval = 2.0R
        ChartArea1.AxisX2.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX2.LabelStyle.Enabled = False
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.AxisX2.Maximum = 14.0R
        ChartArea1.AxisX2.Minimum = 0.0R
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.Title = "Charge"
        ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY2.LabelStyle.Enabled = False
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 98.0!
        ChartArea1.Position.Width = 98.0!
        ChartArea1.Position.X = 1.0!
        ChartArea1.Position.Y = 1.0!
        Me.chrtTitration.ChartAreas.Add(ChartArea1)
        Me.chrtTitration.Cursor = System.Windows.Forms.Cursors.Default
        Me.chrtTitration.ExpansionEnabled = False
        Me.chrtTitration.Location = New System.Drawing.Point(8, 98)
        Me.chrtTitration.Name = "chrtTitration"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Name = "Series1"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.chrtTitration.Series.Add(Series1)
        Me.chrtTitration.Size = New System.Drawing.Size(422, 385)
        Me.chrtTitration.TabIndex = 115
        Me.chrtTitration.Text = "Chart1"
        Me.chrtTitration.ToolTipXFormatString = "#0.00"
        Me.chrtTitration.ToolTipYFormatString = "#,##0.00"
        Me.grpCharge.Controls.Add(Me.txtNTermPK)
        Me.grpCharge.Controls.Add(Me.chkNTermTitrate)
        Me.grpCharge.Controls.Add(Me.txtCTermPK)
        Me.grpCharge.Controls.Add(Me.txtpI)
        Me.grpCharge.Controls.Add(Me.lblpI)
        Me.grpCharge.Controls.Add(Me.Label30)
        Me.grpCharge.Controls.Add(Me.txtChargepH)
        Me.grpCharge.Controls.Add(Me.lblCharge)
        Me.grpCharge.Controls.Add(Me.txtCharge)
        Me.grpCharge.Controls.Add(Me.chkCTermTitrate)
        Me.grpCharge.Location = New System.Drawing.Point(8, 12)
        Me.grpCharge.Name = "grpCharge"
        Me.grpCharge.Size = New System.Drawing.Size(422, 76)
        Me.grpCharge.TabIndex = 113
        Me.grpCharge.TabStop = False
        Me.grpCharge.Text = "Estimated charge and isoelectric point"
        Me.txtNTermPK.DoScaling = False
        Me.txtNTermPK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNTermPK.FormatRounded = False
        Me.txtNTermPK.FormatString = "#0.00#"
        Me.txtNTermPK.FormatWithString = True
        Me.txtNTermPK.Location = New System.Drawing.Point(374, 48)
        Me.txtNTermPK.LowerLimit = -1.0E+38
        Me.txtNTermPK.Name = "txtNTermPK"
        Me.txtNTermPK.NextControl = Nothing
        Me.txtNTermPK.ScaleFactor = 0.0R
        Me.txtNTermPK.SignificantFigures = 5
        Me.txtNTermPK.Size = New System.Drawing.Size(40, 20)
        Me.txtNTermPK.TabIndex = 119
        Me.txtNTermPK.TestRange = False
        Me.txtNTermPK.Text = "7.35"
        Me.txtNTermPK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNTermPK.UpperLimit = 1.0E+38
        Me.txtNTermPK.Value = 7.35R
        Me.chkNTermTitrate.AutoSize = True
        Me.chkNTermTitrate.Checked = True
        Me.chkNTermTitrate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNTermTitrate.Location = New System.Drawing.Point(217, 50)
        Me.chkNTermTitrate.Name = "chkNTermTitrate"
        Me.chkNTermTitrate.Size = New System.Drawing.Size(148, 17)
        Me.chkNTermTitrate.TabIndex = 120
        Me.chkNTermTitrate.Text = "Titrable N-terminus, pKa ="
        Me.chkNTermTitrate.UseVisualStyleBackColor = True
        Me.txtCTermPK.DoScaling = False
        Me.txtCTermPK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTermPK.FormatRounded = False
        Me.txtCTermPK.FormatString = "#0.00#"
        Me.txtCTermPK.FormatWithString = True
        Me.txtCTermPK.Location = New System.Drawing.Point(165, 48)
        Me.txtCTermPK.LowerLimit = -1.0E+38
        Me.txtCTermPK.Name = "txtCTermPK"
        Me.txtCTermPK.NextControl = Nothing
        Me.txtCTermPK.ScaleFactor = 0.0R
        Me.txtCTermPK.SignificantFigures = 5
        Me.txtCTermPK.Size = New System.Drawing.Size(40, 20)
        Me.txtCTermPK.TabIndex = 117
        Me.txtCTermPK.TestRange = False
        Me.txtCTermPK.Text = "3.90"
        Me.txtCTermPK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCTermPK.UpperLimit = 14.0R
        Me.txtCTermPK.Value = 3.9R
        Me.txtpI.AcceptsReturn = True
        Me.txtpI.BackColor = System.Drawing.SystemColors.Window
        Me.txtpI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtpI.DoScaling = False
        Me.txtpI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpI.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtpI.FormatRounded = False
        Me.txtpI.FormatString = "#0.000"
        Me.txtpI.FormatWithString = True
        Me.txtpI.Location = New System.Drawing.Point(335, 20)
        Me.txtpI.LowerLimit = -1.0E+38
        Me.txtpI.MaxLength = 0
        Me.txtpI.Name = "txtpI"
        Me.txtpI.NextControl = Nothing
        Me.txtpI.ReadOnly = True
        Me.txtpI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtpI.ScaleFactor = 0.0R
        Me.txtpI.SignificantFigures = 5
        Me.txtpI.Size = New System.Drawing.Size(55, 20)
        Me.txtpI.TabIndex = 115
        Me.txtpI.TestRange = False
        Me.txtpI.Text = "7.000"
        Me.txtpI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtpI.UpperLimit = 1.0E+38
        Me.txtpI.Value = 7.0R
        Me.lblpI.BackColor = System.Drawing.SystemColors.Control
        Me.lblpI.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblpI.Location = New System.Drawing.Point(234, 23)
        Me.lblpI.Name = "lblpI"
        Me.lblpI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpI.Size = New System.Drawing.Size(94, 15)
        Me.lblpI.TabIndex = 116
        Me.lblpI.Text = "Isoelectric point ="
        Me.lblpI.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(141, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(15, 17)
        Me.Label30.TabIndex = 114
        Me.Label30.Text = "="
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtChargepH.AcceptsReturn = True
        Me.txtChargepH.BackColor = System.Drawing.SystemColors.Window
        Me.txtChargepH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtChargepH.DoScaling = False
        Me.txtChargepH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChargepH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtChargepH.FormatRounded = False
        Me.txtChargepH.FormatString = "#0.00#"
        Me.txtChargepH.FormatWithString = True
        Me.txtChargepH.Location = New System.Drawing.Point(101, 20)
        Me.txtChargepH.LowerLimit = -1.0E+38
        Me.txtChargepH.MaxLength = 0
        Me.txtChargepH.Name = "txtChargepH"
        Me.txtChargepH.NextControl = Nothing
        Me.txtChargepH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChargepH.ScaleFactor = 0.0R
        Me.txtChargepH.SignificantFigures = 5
        Me.txtChargepH.Size = New System.Drawing.Size(40, 20)
        Me.txtChargepH.TabIndex = 113
        Me.txtChargepH.TestRange = False
        Me.txtChargepH.Text = "7.00"
        Me.txtChargepH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtChargepH.UpperLimit = 1.0E+38
        Me.txtChargepH.Value = 7.0R
        Me.lblCharge.BackColor = System.Drawing.SystemColors.Control
        Me.lblCharge.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCharge.Location = New System.Drawing.Point(17, 23)
        Me.lblCharge.Name = "lblCharge"
        Me.lblCharge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCharge.Size = New System.Drawing.Size(80, 15)
        Me.lblCharge.TabIndex = 112
        Me.lblCharge.Text = "Charge at pH"
        Me.lblCharge.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.txtCharge.AcceptsReturn = True
        Me.txtCharge.BackColor = System.Drawing.SystemColors.Window
        Me.txtCharge.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCharge.DoScaling = False
        Me.txtCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCharge.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtCharge.FormatRounded = False
        Me.txtCharge.FormatString = "#,##0.000"
        Me.txtCharge.FormatWithString = True
        Me.txtCharge.Location = New System.Drawing.Point(160, 20)
        Me.txtCharge.LowerLimit = -1.0E+38
        Me.txtCharge.MaxLength = 0
        Me.txtCharge.Name = "txtCharge"
        Me.txtCharge.NextControl = Nothing
        Me.txtCharge.ReadOnly = True
        Me.txtCharge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCharge.ScaleFactor = 0.0R
        Me.txtCharge.SignificantFigures = 5
        Me.txtCharge.Size = New System.Drawing.Size(66, 20)
        Me.txtCharge.TabIndex = 111
        Me.txtCharge.TestRange = False
        Me.txtCharge.Text = "0.000"
        Me.txtCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCharge.UpperLimit = 1.0E+38
        Me.txtCharge.Value = 0.0R
        Me.chkCTermTitrate.AutoSize = True
        Me.chkCTermTitrate.Checked = True
        Me.chkCTermTitrate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCTermTitrate.Location = New System.Drawing.Point(8, 50)
        Me.chkCTermTitrate.Name = "chkCTermTitrate"
        Me.chkCTermTitrate.Size = New System.Drawing.Size(147, 17)
        Me.chkCTermTitrate.TabIndex = 118
        Me.chkCTermTitrate.Text = "Titrable C-terminus, pKa ="
        Me.chkCTermTitrate.UseVisualStyleBackColor = True
        Me._tbCompositionMain_TabPage3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._tbCompositionMain_TabPage3.Controls.Add(Me.grpDnDc)
        HelpProvider1.SetHelpKeyword(Me._tbCompositionMain_TabPage3, "The_Sample_Composition_Form.html#dndcTab")
        HelpProvider1.SetHelpNavigator(Me._tbCompositionMain_TabPage3, System.Windows.Forms.HelpNavigator.Topic)
        Me._tbCompositionMain_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._tbCompositionMain_TabPage3.Name = "_tbCompositionMain_TabPage3"
        HelpProvider1.SetShowHelp(Me._tbCompositionMain_TabPage3, True)
        Me._tbCompositionMain_TabPage3.Size = New System.Drawing.Size(438, 491)
        Me._tbCompositionMain_TabPage3.TabIndex = 3
        Me._tbCompositionMain_TabPage3.Text = "dn/dc"
        Me._tbCompositionMain_TabPage3.ToolTipText = "View the calculated refractive increment"
        Me.grpDnDc.Controls.Add(Me.cmdRecalcDnDc)
        Me.grpDnDc.Controls.Add(Me.Label32)
        Me.grpDnDc.Controls.Add(Me.Label31)
        Me.grpDnDc.Controls.Add(Me.Label27)
        Me.grpDnDc.Controls.Add(Me.Label25)
        Me.grpDnDc.Controls.Add(Me.txtFringes)
        Me.grpDnDc.Controls.Add(Me.Label9)
        Me.grpDnDc.Controls.Add(Me.Label24)
        Me.grpDnDc.Controls.Add(Me.txtDnDc)
        Me.grpDnDc.Controls.Add(Me.Label26)
        Me.grpDnDc.Controls.Add(Me.Label7)
        Me.grpDnDc.Controls.Add(Me.txtDnDcTemp)
        Me.grpDnDc.Controls.Add(Me.Label14)
        Me.grpDnDc.Controls.Add(Me.Label13)
        Me.grpDnDc.Controls.Add(Me.txtBufferRI)
        Me.grpDnDc.Controls.Add(Me.txtDndc2)
        Me.grpDnDc.Controls.Add(Me.txtDndcLambda)
        Me.grpDnDc.Controls.Add(Me._lblUnits_11)
        Me.grpDnDc.Controls.Add(Me._lblUnits_8)
        Me.grpDnDc.Location = New System.Drawing.Point(18, 18)
        Me.grpDnDc.Name = "grpDnDc"
        Me.grpDnDc.Size = New System.Drawing.Size(400, 207)
        Me.grpDnDc.TabIndex = 113
        Me.grpDnDc.TabStop = False
        Me.grpDnDc.Text = "Estimated specific refractive increment"
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(15, 97)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(45, 13)
        Me.Label32.TabIndex = 128
        Me.Label32.Text = "dn/dc ="
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(15, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(45, 13)
        Me.Label31.TabIndex = 127
        Me.Label31.Text = "dn/dc ="
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(61, 174)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(175, 13)
        Me.Label27.TabIndex = 126
        Me.Label27.Text = "pathlength at the above wavelenth."
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(219, 148)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(153, 13)
        Me.Label25.TabIndex = 125
        Me.Label25.Text = "fringes per mg/mL for a 12 mm "
        Me.txtFringes.AcceptsReturn = True
        Me.txtFringes.BackColor = System.Drawing.SystemColors.Window
        Me.txtFringes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFringes.DoScaling = False
        Me.txtFringes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFringes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFringes.FormatRounded = False
        Me.txtFringes.FormatString = "0.000"
        Me.txtFringes.FormatWithString = True
        Me.txtFringes.Location = New System.Drawing.Point(166, 145)
        Me.txtFringes.LowerLimit = -1.0E+38
        Me.txtFringes.MaxLength = 0
        Me.txtFringes.Name = "txtFringes"
        Me.txtFringes.NextControl = Nothing
        Me.txtFringes.ReadOnly = True
        Me.txtFringes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFringes.ScaleFactor = 0.0R
        Me.txtFringes.SignificantFigures = 5
        Me.txtFringes.Size = New System.Drawing.Size(45, 20)
        Me.txtFringes.TabIndex = 124
        Me.txtFringes.TestRange = False
        Me.txtFringes.Text = "3.313"
        Me.txtFringes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFringes.UpperLimit = 1.0E+38
        Me.txtFringes.Value = 3.313R
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(61, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 123
        Me.Label9.Text = "This corresponds to "
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(62, 61)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(98, 13)
        Me.Label24.TabIndex = 122
        Me.Label24.Text = "water, and at 25 °C"
        Me.txtDnDc.AcceptsReturn = True
        Me.txtDnDc.BackColor = System.Drawing.SystemColors.Window
        Me.txtDnDc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDnDc.DoScaling = False
        Me.txtDnDc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDnDc.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtDnDc.FormatRounded = False
        Me.txtDnDc.FormatString = "0.0000"
        Me.txtDnDc.FormatWithString = True
        Me.txtDnDc.Location = New System.Drawing.Point(63, 32)
        Me.txtDnDc.LowerLimit = -1.0E+38
        Me.txtDnDc.MaxLength = 0
        Me.txtDnDc.Name = "txtDnDc"
        Me.txtDnDc.NextControl = Nothing
        Me.txtDnDc.ReadOnly = True
        Me.txtDnDc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDnDc.ScaleFactor = 0.0R
        Me.txtDnDc.SignificantFigures = 5
        Me.txtDnDc.Size = New System.Drawing.Size(51, 20)
        Me.txtDnDc.TabIndex = 117
        Me.txtDnDc.TestRange = False
        Me.txtDnDc.Text = "0.1800"
        Me.txtDnDc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDnDc.UpperLimit = 1.0E+38
        Me.txtDnDc.Value = 0.18R
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(118, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(261, 13)
        Me.Label26.TabIndex = 118
        Me.Label26.Text = "mL/g at the standard wavelength of 589.3 nm, in pure"
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(352, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(28, 15)
        Me.Label7.TabIndex = 116
        Me.Label7.Text = "°C."
        Me.txtDnDcTemp.AcceptsReturn = True
        Me.txtDnDcTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtDnDcTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDnDcTemp.DoScaling = False
        Me.txtDnDcTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDnDcTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDnDcTemp.FormatRounded = False
        Me.txtDnDcTemp.FormatString = "#0.0"
        Me.txtDnDcTemp.FormatWithString = True
        Me.txtDnDcTemp.Location = New System.Drawing.Point(313, 119)
        Me.txtDnDcTemp.LowerLimit = 0.0R
        Me.txtDnDcTemp.MaxLength = 0
        Me.txtDnDcTemp.Name = "txtDnDcTemp"
        Me.txtDnDcTemp.NextControl = Nothing
        Me.txtDnDcTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDnDcTemp.ScaleFactor = 0.0R
        Me.txtDnDcTemp.SignificantFigures = 5
        Me.txtDnDcTemp.Size = New System.Drawing.Size(37, 20)
        Me.txtDnDcTemp.TabIndex = 115
        Me.txtDnDcTemp.TestRange = True
        Me.txtDnDcTemp.Text = "25.0"
        Me.txtDnDcTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDnDcTemp.UpperLimit = 100.0R
        Me.txtDnDcTemp.Value = 25.0R
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(209, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 114
        Me.Label14.Text = "and a temperature ="
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(61, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(88, 13)
        Me.Label13.TabIndex = 113
        Me.Label13.Text = "refractive index ="
        Me.txtBufferRI.AcceptsReturn = True
        Me.txtBufferRI.BackColor = System.Drawing.SystemColors.Window
        Me.txtBufferRI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBufferRI.DoScaling = False
        Me.txtBufferRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBufferRI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtBufferRI.FormatRounded = False
        Me.txtBufferRI.FormatString = "0.0000"
        Me.txtBufferRI.FormatWithString = True
        Me.txtBufferRI.Location = New System.Drawing.Point(153, 119)
        Me.txtBufferRI.LowerLimit = 1.0R
        Me.txtBufferRI.MaxLength = 0
        Me.txtBufferRI.Name = "txtBufferRI"
        Me.txtBufferRI.NextControl = Nothing
        Me.txtBufferRI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBufferRI.ScaleFactor = 0.0R
        Me.txtBufferRI.SignificantFigures = 5
        Me.txtBufferRI.Size = New System.Drawing.Size(54, 20)
        Me.txtBufferRI.TabIndex = 112
        Me.txtBufferRI.TestRange = True
        Me.txtBufferRI.Text = "1.3340"
        Me.txtBufferRI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBufferRI.UpperLimit = 3.0R
        Me.txtBufferRI.Value = 1.334R
        Me.txtDndc2.AcceptsReturn = True
        Me.txtDndc2.BackColor = System.Drawing.SystemColors.Window
        Me.txtDndc2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDndc2.DoScaling = False
        Me.txtDndc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDndc2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtDndc2.FormatRounded = False
        Me.txtDndc2.FormatString = "0.0000"
        Me.txtDndc2.FormatWithString = True
        Me.txtDndc2.Location = New System.Drawing.Point(63, 93)
        Me.txtDndc2.LowerLimit = -1.0E+38
        Me.txtDndc2.MaxLength = 0
        Me.txtDndc2.Name = "txtDndc2"
        Me.txtDndc2.NextControl = Nothing
        Me.txtDndc2.ReadOnly = True
        Me.txtDndc2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDndc2.ScaleFactor = 0.0R
        Me.txtDndc2.SignificantFigures = 5
        Me.txtDndc2.Size = New System.Drawing.Size(51, 20)
        Me.txtDndc2.TabIndex = 108
        Me.txtDndc2.TestRange = False
        Me.txtDndc2.Text = "0.1800"
        Me.txtDndc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDndc2.UpperLimit = 1.0E+38
        Me.txtDndc2.Value = 0.18R
        Me.txtDndcLambda.AcceptsReturn = True
        Me.txtDndcLambda.BackColor = System.Drawing.SystemColors.Window
        Me.txtDndcLambda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDndcLambda.DoScaling = False
        Me.txtDndcLambda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDndcLambda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDndcLambda.FormatRounded = False
        Me.txtDndcLambda.FormatString = "#,##0.0"
        Me.txtDndcLambda.FormatWithString = True
        Me.txtDndcLambda.Location = New System.Drawing.Point(244, 93)
        Me.txtDndcLambda.LowerLimit = 300.0R
        Me.txtDndcLambda.MaxLength = 0
        Me.txtDndcLambda.Name = "txtDndcLambda"
        Me.txtDndcLambda.NextControl = Nothing
        Me.txtDndcLambda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDndcLambda.ScaleFactor = 0.0R
        Me.txtDndcLambda.SignificantFigures = 5
        Me.txtDndcLambda.Size = New System.Drawing.Size(53, 20)
        Me.txtDndcLambda.TabIndex = 110
        Me.txtDndcLambda.TestRange = True
        Me.txtDndcLambda.Text = "675.0"
        Me.txtDndcLambda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDndcLambda.UpperLimit = 1100.0R
        Me.txtDndcLambda.Value = 675.0R
        Me._lblUnits_11.AutoSize = True
        Me._lblUnits_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_11.Location = New System.Drawing.Point(299, 97)
        Me._lblUnits_11.Name = "_lblUnits_11"
        Me._lblUnits_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_11.Size = New System.Drawing.Size(82, 13)
        Me._lblUnits_11.TabIndex = 111
        Me._lblUnits_11.Text = "nm, at a solvent"
        Me._lblUnits_8.AutoSize = True
        Me._lblUnits_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_8.Location = New System.Drawing.Point(118, 97)
        Me._lblUnits_8.Name = "_lblUnits_8"
        Me._lblUnits_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_8.Size = New System.Drawing.Size(123, 13)
        Me._lblUnits_8.TabIndex = 109
        Me._lblUnits_8.Text = "mL/g at a wavelength of"
        Me.pnlBufferComposition.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlBufferComposition.Controls.Add(Me.txtNewBufpH)
        Me.pnlBufferComposition.Controls.Add(Me.Label8)
        Me.pnlBufferComposition.Controls.Add(Me.chkHeavy)
        Me.pnlBufferComposition.Controls.Add(Me.grpHeavy)
        Me.pnlBufferComposition.Controls.Add(Me.cmdComputeBuffer)
        Me.pnlBufferComposition.Controls.Add(Me.grdSolutesAdded)
        Me.pnlBufferComposition.Controls.Add(Me.grdSolutesAvailable)
        Me.pnlBufferComposition.Controls.Add(Me.Label10)
        Me.pnlBufferComposition.Controls.Add(Me.Label11)
        Me.pnlBufferComposition.Controls.Add(Me._lbl2_0)
        Me.pnlBufferComposition.Controls.Add(Me._lbl2_1)
        Me.pnlBufferComposition.Controls.Add(Me.Label12)
        Me.pnlBufferComposition.Controls.Add(Me.txtSearch)
        Me.pnlBufferComposition.Controls.Add(Me.cmdRemoveSolute)
        Me.pnlBufferComposition.Controls.Add(Me.cmdAddSolute)
        Me.pnlBufferComposition.Controls.Add(Me._fraComputeChoices_0)
        Me.pnlBufferComposition.Controls.Add(Me.cmdSaveBufferComp)
        Me.pnlBufferComposition.Controls.Add(Me.cmdBufferCancel)
        Me.pnlBufferComposition.Controls.Add(Me.cmdBufferOk)
        HelpProvider1.SetHelpKeyword(Me.pnlBufferComposition, "Buffer_Components_Form.html")
        HelpProvider1.SetHelpNavigator(Me.pnlBufferComposition, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlBufferComposition.Location = New System.Drawing.Point(0, 26)
        Me.pnlBufferComposition.Name = "pnlBufferComposition"
        HelpProvider1.SetShowHelp(Me.pnlBufferComposition, True)
        Me.pnlBufferComposition.Size = New System.Drawing.Size(665, 529)
        Me.pnlBufferComposition.TabIndex = 4
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(476, 381)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 13)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Enter the pH for this buffer"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkHeavy.AutoSize = True
        Me.chkHeavy.Location = New System.Drawing.Point(19, 411)
        Me.chkHeavy.Name = "chkHeavy"
        Me.chkHeavy.Size = New System.Drawing.Size(219, 17)
        Me.chkHeavy.TabIndex = 58
        Me.chkHeavy.Text = "Heavy isotopes of water (in % by volume)"
        Me.chkHeavy.UseVisualStyleBackColor = True
        Me.grpHeavy.Controls.Add(Me.Label38)
        Me.grpHeavy.Controls.Add(Me.Label37)
        Me.grpHeavy.Controls.Add(Me.Label34)
        Me.grpHeavy.Controls.Add(Me.Label23)
        Me.grpHeavy.Controls.Add(Me.lblHeavy)
        Me.grpHeavy.Controls.Add(Me.lblHeavy2)
        Me.grpHeavy.Controls.Add(Me.txtH2O)
        Me.grpHeavy.Controls.Add(Me.txtD2O18)
        Me.grpHeavy.Controls.Add(Me.txtH2O18)
        Me.grpHeavy.Controls.Add(Me.txtD2O)
        Me.grpHeavy.Controls.Add(Me.rtbD20)
        Me.grpHeavy.Controls.Add(Me.rtbH20)
        Me.grpHeavy.Controls.Add(Me.rtbD2018)
        Me.grpHeavy.Controls.Add(Me.rtbH2018)
        Me.grpHeavy.Location = New System.Drawing.Point(10, 414)
        Me.grpHeavy.Name = "grpHeavy"
        Me.grpHeavy.Size = New System.Drawing.Size(645, 62)
        Me.grpHeavy.TabIndex = 56
        Me.grpHeavy.TabStop = False
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(542, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 13)
        Me.Label38.TabIndex = 57
        Me.Label38.Text = "%"
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(409, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 13)
        Me.Label37.TabIndex = 56
        Me.Label37.Text = "%"
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(143, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 13)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "%"
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(276, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "%"
        Me.lblHeavy.AutoSize = True
        Me.lblHeavy.Location = New System.Drawing.Point(177, 43)
        Me.lblHeavy.Name = "lblHeavy"
        Me.lblHeavy.Size = New System.Drawing.Size(63, 13)
        Me.lblHeavy.TabIndex = 53
        Me.lblHeavy.Text = "(no RI data)"
        Me.lblHeavy2.AutoSize = True
        Me.lblHeavy2.Location = New System.Drawing.Point(310, 43)
        Me.lblHeavy2.Name = "lblHeavy2"
        Me.lblHeavy2.Size = New System.Drawing.Size(63, 13)
        Me.lblHeavy2.TabIndex = 52
        Me.lblHeavy2.Text = "(no RI data)"
        Me.txtH2O.AcceptsReturn = True
        Me.txtH2O.BackColor = System.Drawing.SystemColors.Window
        Me.txtH2O.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtH2O.DoScaling = False
        Me.txtH2O.Enabled = False
        Me.txtH2O.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtH2O.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtH2O.FormatRounded = False
        Me.txtH2O.FormatString = "#0.00"
        Me.txtH2O.FormatWithString = True
        Me.txtH2O.Location = New System.Drawing.Point(491, 20)
        Me.txtH2O.LowerLimit = 0.0R
        Me.txtH2O.MaxLength = 0
        Me.txtH2O.Name = "txtH2O"
        Me.txtH2O.NextControl = Nothing
        Me.txtH2O.ReadOnly = True
        Me.txtH2O.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtH2O.ScaleFactor = 0.0R
        Me.txtH2O.ShortcutsEnabled = False
        Me.txtH2O.SignificantFigures = 5
        Me.txtH2O.Size = New System.Drawing.Size(49, 20)
        Me.txtH2O.TabIndex = 47
        Me.txtH2O.TabStop = False
        Me.txtH2O.TestRange = False
        Me.txtH2O.Text = "100.00"
        Me.txtH2O.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtH2O.UpperLimit = 100.0R
        Me.txtH2O.Value = 100.0R
        Me.txtD2O18.AcceptsReturn = True
        Me.txtD2O18.BackColor = System.Drawing.SystemColors.Window
        Me.txtD2O18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtD2O18.DoScaling = False
        Me.txtD2O18.Enabled = False
        Me.txtD2O18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtD2O18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtD2O18.FormatRounded = False
        Me.txtD2O18.FormatString = "#0.00"
        Me.txtD2O18.FormatWithString = True
        Me.txtD2O18.Location = New System.Drawing.Point(358, 20)
        Me.txtD2O18.LowerLimit = 0.0R
        Me.txtD2O18.MaxLength = 0
        Me.txtD2O18.Name = "txtD2O18"
        Me.txtD2O18.NextControl = Me.txtH2O
        Me.txtD2O18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtD2O18.ScaleFactor = 1.0R
        Me.txtD2O18.SignificantFigures = 5
        Me.txtD2O18.Size = New System.Drawing.Size(49, 20)
        Me.txtD2O18.TabIndex = 46
        Me.txtD2O18.TestRange = True
        Me.txtD2O18.Text = "0.00"
        Me.txtD2O18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtD2O18.UpperLimit = 100.0R
        Me.txtD2O18.Value = 0.0R
        Me.txtH2O18.AcceptsReturn = True
        Me.txtH2O18.BackColor = System.Drawing.SystemColors.Window
        Me.txtH2O18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtH2O18.DoScaling = False
        Me.txtH2O18.Enabled = False
        Me.txtH2O18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtH2O18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtH2O18.FormatRounded = False
        Me.txtH2O18.FormatString = "#0.00"
        Me.txtH2O18.FormatWithString = True
        Me.txtH2O18.Location = New System.Drawing.Point(225, 20)
        Me.txtH2O18.LowerLimit = 0.0R
        Me.txtH2O18.MaxLength = 0
        Me.txtH2O18.Name = "txtH2O18"
        Me.txtH2O18.NextControl = Me.txtD2O18
        Me.txtH2O18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtH2O18.ScaleFactor = 1.0R
        Me.txtH2O18.SignificantFigures = 5
        Me.txtH2O18.Size = New System.Drawing.Size(49, 20)
        Me.txtH2O18.TabIndex = 45
        Me.txtH2O18.TestRange = True
        Me.txtH2O18.Text = "0.00"
        Me.txtH2O18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtH2O18.UpperLimit = 100.0R
        Me.txtH2O18.Value = 0.0R
        Me.txtD2O.AcceptsReturn = True
        Me.txtD2O.BackColor = System.Drawing.SystemColors.Window
        Me.txtD2O.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtD2O.DoScaling = False
        Me.txtD2O.Enabled = False
        Me.txtD2O.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtD2O.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtD2O.FormatRounded = False
        Me.txtD2O.FormatString = "#0.00"
        Me.txtD2O.FormatWithString = True
        Me.txtD2O.Location = New System.Drawing.Point(92, 20)
        Me.txtD2O.LowerLimit = 0.0R
        Me.txtD2O.MaxLength = 0
        Me.txtD2O.Name = "txtD2O"
        Me.txtD2O.NextControl = Me.txtH2O18
        Me.txtD2O.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtD2O.ScaleFactor = 1.0R
        Me.txtD2O.SignificantFigures = 5
        Me.txtD2O.Size = New System.Drawing.Size(49, 20)
        Me.txtD2O.TabIndex = 44
        Me.txtD2O.TestRange = True
        Me.txtD2O.Text = "0.00"
        Me.txtD2O.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtD2O.UpperLimit = 100.0R
        Me.txtD2O.Value = 0.0R
        Me.rtbD20.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbD20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbD20.Enabled = False
        Me.rtbD20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbD20.Location = New System.Drawing.Point(58, 22)
        Me.rtbD20.Multiline = False
        Me.rtbD20.Name = "rtbD20"
        Me.rtbD20.ReadOnly = True
        Me.rtbD20.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbD20.Size = New System.Drawing.Size(40, 18)
        Me.rtbD20.TabIndex = 48
        Me.rtbD20.TabStop = False
        Me.rtbD20.Text = "D2O"
        Me.rtbH20.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbH20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbH20.Enabled = False
        Me.rtbH20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbH20.Location = New System.Drawing.Point(457, 22)
        Me.rtbH20.Multiline = False
        Me.rtbH20.Name = "rtbH20"
        Me.rtbH20.ReadOnly = True
        Me.rtbH20.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbH20.Size = New System.Drawing.Size(40, 18)
        Me.rtbH20.TabIndex = 51
        Me.rtbH20.TabStop = False
        Me.rtbH20.Text = "D2O"
        Me.rtbD2018.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbD2018.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbD2018.Enabled = False
        Me.rtbD2018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbD2018.Location = New System.Drawing.Point(313, 22)
        Me.rtbD2018.Multiline = False
        Me.rtbD2018.Name = "rtbD2018"
        Me.rtbD2018.ReadOnly = True
        Me.rtbD2018.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbD2018.Size = New System.Drawing.Size(40, 18)
        Me.rtbD2018.TabIndex = 50
        Me.rtbD2018.TabStop = False
        Me.rtbD2018.Text = "D2O"
        Me.rtbH2018.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbH2018.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbH2018.Enabled = False
        Me.rtbH2018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbH2018.Location = New System.Drawing.Point(180, 22)
        Me.rtbH2018.Multiline = False
        Me.rtbH2018.Name = "rtbH2018"
        Me.rtbH2018.ReadOnly = True
        Me.rtbH2018.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbH2018.Size = New System.Drawing.Size(40, 18)
        Me.rtbH2018.TabIndex = 49
        Me.rtbH2018.TabStop = False
        Me.rtbH2018.Text = "D2O"
        Me.cmdComputeBuffer.Location = New System.Drawing.Point(253, 224)
        Me.cmdComputeBuffer.Name = "cmdComputeBuffer"
        Me.cmdComputeBuffer.Size = New System.Drawing.Size(61, 25)
        Me.cmdComputeBuffer.TabIndex = 55
        Me.cmdComputeBuffer.Text = "&Compute"
        Me.cmdComputeBuffer.UseVisualStyleBackColor = False
        Me.grdSolutesAdded.AllowUserToAddRows = False
        Me.grdSolutesAdded.AllowUserToDeleteRows = False
        Me.grdSolutesAdded.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSolutesAdded.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.grdSolutesAdded.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSolutesAdded.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SoluteName, Me.Concentration, Me.Units, Me.SoluteIndex, Me.DinRange, Me.VinRange, Me.RinRange})
        Me.grdSolutesAdded.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdSolutesAdded.Location = New System.Drawing.Point(320, 122)
        Me.grdSolutesAdded.MultiSelect = False
        Me.grdSolutesAdded.Name = "grdSolutesAdded"
        Me.grdSolutesAdded.RowHeadersVisible = False
        Me.grdSolutesAdded.Size = New System.Drawing.Size(335, 232)
        Me.grdSolutesAdded.TabIndex = 54
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.NullValue = Nothing
        Me.SoluteName.DefaultCellStyle = DataGridViewCellStyle26
        Me.SoluteName.HeaderText = "Buffer Components"
        Me.SoluteName.Name = "SoluteName"
        Me.SoluteName.ReadOnly = True
        Me.SoluteName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SoluteName.Width = 112
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.Format = "#0.#####"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.Concentration.DefaultCellStyle = DataGridViewCellStyle27
        Me.Concentration.HeaderText = "Concentration"
        Me.Concentration.Name = "Concentration"
        Me.Concentration.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Concentration.Width = 94
        Me.Units.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Units.DropDownWidth = 41
        Me.Units.HeaderText = "Units"
        Me.Units.Name = "Units"
        Me.Units.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Units.Width = 61
        Me.SoluteIndex.HeaderText = "SoluteIndex"
        Me.SoluteIndex.Name = "SoluteIndex"
        Me.SoluteIndex.Visible = False
        Me.DinRange.HeaderText = "D"
        Me.DinRange.Name = "DinRange"
        Me.DinRange.ReadOnly = True
        Me.DinRange.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DinRange.ThreeState = True
        Me.DinRange.ToolTipText = "If checked molarity is within range for the density computation"
        Me.DinRange.Width = 20
        Me.VinRange.HeaderText = "V"
        Me.VinRange.Name = "VinRange"
        Me.VinRange.ReadOnly = True
        Me.VinRange.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VinRange.ThreeState = True
        Me.VinRange.ToolTipText = "If checked molarity is within range for the viscosity computation"
        Me.VinRange.Width = 20
        Me.RinRange.HeaderText = "R"
        Me.RinRange.Name = "RinRange"
        Me.RinRange.ReadOnly = True
        Me.RinRange.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RinRange.ThreeState = True
        Me.RinRange.ToolTipText = "If checked molarity is within range for the RI computation"
        Me.RinRange.Width = 20
        Me.grdSolutesAvailable.AllowUserToAddRows = False
        Me.grdSolutesAvailable.AllowUserToDeleteRows = False
        Me.grdSolutesAvailable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSolutesAvailable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.grdSolutesAvailable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSolutesAvailable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.IsRhoData, Me.IsViscData, Me.IsRIData})
        Me.grdSolutesAvailable.Location = New System.Drawing.Point(10, 122)
        Me.grdSolutesAvailable.Name = "grdSolutesAvailable"
        Me.grdSolutesAvailable.ReadOnly = True
        Me.grdSolutesAvailable.RowHeadersVisible = False
        Me.grdSolutesAvailable.Size = New System.Drawing.Size(238, 232)
        Me.grdSolutesAvailable.TabIndex = 53
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn1.HeaderText = "Known Components"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 156
        Me.IsRhoData.HeaderText = "D"
        Me.IsRhoData.Name = "IsRhoData"
        Me.IsRhoData.ReadOnly = True
        Me.IsRhoData.ToolTipText = "If checked density data is available"
        Me.IsRhoData.Width = 20
        Me.IsViscData.HeaderText = "V"
        Me.IsViscData.Name = "IsViscData"
        Me.IsViscData.ReadOnly = True
        Me.IsViscData.ToolTipText = "If checked viscosity data is available"
        Me.IsViscData.Width = 20
        Me.IsRIData.HeaderText = "R"
        Me.IsRIData.Name = "IsRIData"
        Me.IsRIData.ReadOnly = True
        Me.IsRIData.ToolTipText = "If checked RI data is available"
        Me.IsRIData.Width = 20
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(319, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(335, 35)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "Remove solutes from this list with the Remove button or by double-clicking on that" & _
    " row"
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub
#End Region

End Class
