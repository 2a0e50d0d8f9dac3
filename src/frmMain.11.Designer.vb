Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.lbl2a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl2a.Location = New System.Drawing.Point(415, 19)
        Me.lbl2a.Name = "lbl2a"
        Me.lbl2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl2a.Size = New System.Drawing.Size(64, 13)
        Me.lbl2a.TabIndex = 133
        Me.lbl2a.Text = "2a max (nm)"
        Me.lbl2a.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(469, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(47, 18)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Sort by"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lbl1_13
        '
        Me._lbl1_13.AutoSize = True
        Me._lbl1_13.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_13.Location = New System.Drawing.Point(13, 2)
        Me._lbl1_13.Name = "_lbl1_13"
        Me._lbl1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_13.Size = New System.Drawing.Size(266, 13)
        Me._lbl1_13.TabIndex = 133
        Me._lbl1_13.Text = "Select Results record from list to retrieve from database"
        Me._lbl1_13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpRMethod
        '
        Me.grpRMethod.BackColor = System.Drawing.SystemColors.Control
        Me.grpRMethod.Controls.Add(Me.txtDmax)
        Me.grpRMethod.Controls.Add(Me.lblDmax)
        Me.grpRMethod.Controls.Add(Me.txtSmax)
        Me.grpRMethod.Controls.Add(Me.lblSmax)
        Me.grpRMethod.Controls.Add(Me.txtF0)
        Me.grpRMethod.Controls.Add(Me.txtR0)
        Me.grpRMethod.Controls.Add(Me.lblRo)
        Me.grpRMethod.Controls.Add(Me.chkTellerMethod)
        Me.grpRMethod.Controls.Add(Me.chkVbarMethod)
        Me.grpRMethod.Controls.Add(Me.lblFo)
        Me.grpRMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpRMethod.Location = New System.Drawing.Point(16, 48)
        Me.grpRMethod.Name = "grpRMethod"
        Me.grpRMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpRMethod.Size = New System.Drawing.Size(622, 41)
        Me.grpRMethod.TabIndex = 153
        Me.grpRMethod.TabStop = False
        Me.grpRMethod.Text = "Anhydrous sphere radius computation"
        '
        'lblDmax
        '
        Me.lblDmax.AutoSize = True
        Me.lblDmax.BackColor = System.Drawing.SystemColors.Control
        Me.lblDmax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDmax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDmax.Location = New System.Drawing.Point(519, 18)
        Me.lblDmax.Name = "lblDmax"
        Me.lblDmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDmax.Size = New System.Drawing.Size(49, 13)
        Me.lblDmax.TabIndex = 113
        Me.lblDmax.Text = "Dmax [F]"
        Me.lblDmax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSmax
        '
        Me.lblSmax.AutoSize = True
        Me.lblSmax.BackColor = System.Drawing.SystemColors.Control
        Me.lblSmax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSmax.Location = New System.Drawing.Point(418, 18)
        Me.lblSmax.Name = "lblSmax"
        Me.lblSmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSmax.Size = New System.Drawing.Size(49, 13)
        Me.lblSmax.TabIndex = 111
        Me.lblSmax.Text = "Smax [S]"
        Me.lblSmax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRo
        '
        Me.lblRo.AutoSize = True
        Me.lblRo.BackColor = System.Drawing.SystemColors.Control
        Me.lblRo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRo.Location = New System.Drawing.Point(235, 19)
        Me.lblRo.Name = "lblRo"
        Me.lblRo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRo.Size = New System.Drawing.Size(44, 13)
        Me.lblRo.TabIndex = 105
        Me.lblRo.Text = "Ro [nm]"
        Me.lblRo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkTellerMethod
        '
        Me.chkTellerMethod.BackColor = System.Drawing.SystemColors.Control
        Me.chkTellerMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTellerMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTellerMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTellerMethod.Location = New System.Drawing.Point(116, 17)
        Me.chkTellerMethod.Name = "chkTellerMethod"
        Me.chkTellerMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTellerMethod.Size = New System.Drawing.Size(129, 17)
        Me.chkTellerMethod.TabIndex = 155
        Me.chkTellerMethod.Text = "Use &Teller method"
        Me.chkTellerMethod.UseVisualStyleBackColor = False
        '
        'chkVbarMethod
        '
        Me.chkVbarMethod.BackColor = System.Drawing.SystemColors.Control
        Me.chkVbarMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVbarMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVbarMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVbarMethod.Location = New System.Drawing.Point(8, 17)
        Me.chkVbarMethod.Name = "chkVbarMethod"
        Me.chkVbarMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVbarMethod.Size = New System.Drawing.Size(120, 17)
        Me.chkVbarMethod.TabIndex = 154
        Me.chkVbarMethod.Text = "Use &vbar method"
        Me.chkVbarMethod.UseVisualStyleBackColor = False
        '
        'lblFo
        '
        Me.lblFo.AutoSize = True
        Me.lblFo.BackColor = System.Drawing.SystemColors.Control
        Me.lblFo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFo.Location = New System.Drawing.Point(333, 19)
        Me.lblFo.Name = "lblFo"
        Me.lblFo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFo.Size = New System.Drawing.Size(16, 13)
        Me.lblFo.TabIndex = 107
        Me.lblFo.Text = "fo"
        Me.lblFo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpFrictionMethod
        '
        Me.grpFrictionMethod.BackColor = System.Drawing.SystemColors.Control
        Me.grpFrictionMethod.Controls.Add(Me.optCalcFromVelD)
        Me.grpFrictionMethod.Controls.Add(Me.optCalcFromD)
        Me.grpFrictionMethod.Controls.Add(Me.optCalcFromS)
        Me.grpFrictionMethod.Controls.Add(Me.txtRstokesFromF)
        Me.grpFrictionMethod.Controls.Add(Me.txtF)
        Me.grpFrictionMethod.Controls.Add(Me.txtFoverF0)
        Me.grpFrictionMethod.Controls.Add(Me.lblRstokes1)
        Me.grpFrictionMethod.Controls.Add(Me.lblF)
        Me.grpFrictionMethod.Controls.Add(Me.lblfoverfo)
        Me.grpFrictionMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFrictionMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpFrictionMethod.Location = New System.Drawing.Point(16, 93)
        Me.grpFrictionMethod.Name = "grpFrictionMethod"
        Me.grpFrictionMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpFrictionMethod.Size = New System.Drawing.Size(622, 41)
        Me.grpFrictionMethod.TabIndex = 160
        Me.grpFrictionMethod.TabStop = False
        Me.grpFrictionMethod.Text = "Sample frictional coefficient computation"
        '
        'lblF
        '
        Me.lblF.AutoSize = True
        Me.lblF.BackColor = System.Drawing.SystemColors.Control
        Me.lblF.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblF.Location = New System.Drawing.Point(331, 19)
        Me.lblF.Name = "lblF"
        Me.lblF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblF.Size = New System.Drawing.Size(10, 13)
        Me.lblF.TabIndex = 125
        Me.lblF.Text = "f"
        Me.lblF.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblfoverfo
        '
        Me.lblfoverfo.AutoSize = True
        Me.lblfoverfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblfoverfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblfoverfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfoverfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfoverfo.Location = New System.Drawing.Point(417, 19)
        Me.lblfoverfo.Name = "lblfoverfo"
        Me.lblfoverfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblfoverfo.Size = New System.Drawing.Size(24, 13)
        Me.lblfoverfo.TabIndex = 107
        Me.lblfoverfo.Text = "f/fo"
        Me.lblfoverfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlSampleComposition
        '
        Me.pnlSampleComposition.Controls.Add(Me.cmdCopyReport)
        Me.pnlSampleComposition.Controls.Add(Me.grpReturnEstimates)
        Me.pnlSampleComposition.Controls.Add(Me.cmdPrint)
        Me.pnlSampleComposition.Controls.Add(Me.cmdSaveComposition)
        Me.pnlSampleComposition.Controls.Add(Me.cmdCompositionCancel)
        Me.pnlSampleComposition.Controls.Add(Me.cmdCompositionOk)
        Me.pnlSampleComposition.Controls.Add(Me.tbCompositionMain)
        Me.HelpProvider1.SetHelpKeyword(Me.pnlSampleComposition, "The_Sample_Composition_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.pnlSampleComposition, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlSampleComposition.Location = New System.Drawing.Point(0, 26)
        Me.pnlSampleComposition.Name = "pnlSampleComposition"
        Me.HelpProvider1.SetShowHelp(Me.pnlSampleComposition, True)
        Me.pnlSampleComposition.Size = New System.Drawing.Size(665, 529)
        Me.pnlSampleComposition.TabIndex = 3
        '
        'grpReturnEstimates
        '
        Me.grpReturnEstimates.BackColor = System.Drawing.SystemColors.Control
        Me.grpReturnEstimates.Controls.Add(Me._lblUnits_19)
        Me.grpReturnEstimates.Controls.Add(Me.chkReturnHydration)
        Me.grpReturnEstimates.Controls.Add(Me.chkReturnMr)
        Me.grpReturnEstimates.Controls.Add(Me.txtDelta1FromComp)
        Me.grpReturnEstimates.Controls.Add(Me.txtMWFromComp)
        Me.grpReturnEstimates.Controls.Add(Me.txtVbarFromComp)
        Me.grpReturnEstimates.Controls.Add(Me.Label29)
        Me.grpReturnEstimates.Controls.Add(Me._lblUnits_4)
        Me.grpReturnEstimates.Controls.Add(Me.chkReturnVbar)
        Me.grpReturnEstimates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReturnEstimates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpReturnEstimates.Location = New System.Drawing.Point(452, 30)
        Me.grpReturnEstimates.Name = "grpReturnEstimates"
        Me.grpReturnEstimates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpReturnEstimates.Size = New System.Drawing.Size(202, 119)
        Me.grpReturnEstimates.TabIndex = 24
        Me.grpReturnEstimates.TabStop = False
        Me.grpReturnEstimates.Text = "Use these property estimates"
        '
        '_lblUnits_19
        '
        Me._lblUnits_19.AutoSize = True
        Me._lblUnits_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_19.Location = New System.Drawing.Point(176, 22)
        Me._lblUnits_19.Name = "_lblUnits_19"
        Me._lblUnits_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_19.Size = New System.Drawing.Size(21, 13)
        Me._lblUnits_19.TabIndex = 97
        Me._lblUnits_19.Text = "Da"
        '
        'txtDelta1FromComp
        '
        Me.txtDelta1FromComp.AcceptsReturn = True
        Me.txtDelta1FromComp.BackColor = System.Drawing.SystemColors.Window
        Me.txtDelta1FromComp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDelta1FromComp.DoScaling = False
        Me.txtDelta1FromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDelta1FromComp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtDelta1FromComp.FormatRounded = False
        Me.txtDelta1FromComp.FormatString = "0.000"
        Me.txtDelta1FromComp.FormatWithString = True
        Me.txtDelta1FromComp.Location = New System.Drawing.Point(92, 83)
        Me.txtDelta1FromComp.LowerLimit = -1.0E+38R
        Me.txtDelta1FromComp.MaxLength = 0
        Me.txtDelta1FromComp.Name = "txtDelta1FromComp"
        Me.txtDelta1FromComp.NextControl = Nothing
        Me.txtDelta1FromComp.ReadOnly = True
        Me.txtDelta1FromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDelta1FromComp.ScaleFactor = 0.0R
        Me.txtDelta1FromComp.SignificantFigures = 5
        Me.txtDelta1FromComp.Size = New System.Drawing.Size(47, 20)
        Me.txtDelta1FromComp.TabIndex = 35
        Me.txtDelta1FromComp.TestRange = False
        Me.txtDelta1FromComp.Text = "0.300"
        Me.txtDelta1FromComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDelta1FromComp.UpperLimit = 1.0E+38R
        Me.txtDelta1FromComp.Value = 0.3R
        '
        'txtMWFromComp
        '
        Me.txtMWFromComp.AcceptsReturn = True
        Me.txtMWFromComp.BackColor = System.Drawing.SystemColors.Window
        Me.txtMWFromComp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMWFromComp.DoScaling = False
        Me.txtMWFromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMWFromComp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtMWFromComp.FormatRounded = False
        Me.txtMWFromComp.FormatString = "###,###,##0.##"
        Me.txtMWFromComp.FormatWithString = True
        Me.txtMWFromComp.Location = New System.Drawing.Point(92, 19)
        Me.txtMWFromComp.LowerLimit = -1.0E+38R
        Me.txtMWFromComp.MaxLength = 0
        Me.txtMWFromComp.Name = "txtMWFromComp"
        Me.txtMWFromComp.NextControl = Nothing
        Me.txtMWFromComp.ReadOnly = True
        Me.txtMWFromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMWFromComp.ScaleFactor = 0.0R
        Me.txtMWFromComp.SignificantFigures = 5
        Me.txtMWFromComp.Size = New System.Drawing.Size(82, 20)
        Me.txtMWFromComp.TabIndex = 34
        Me.txtMWFromComp.TestRange = False
        Me.txtMWFromComp.Text = "0"
        Me.txtMWFromComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMWFromComp.UpperLimit = 1.0E+38R
        Me.txtMWFromComp.Value = 0.0R
        '
        'txtVbarFromComp
        '
        Me.txtVbarFromComp.AcceptsReturn = True
        Me.txtVbarFromComp.BackColor = System.Drawing.SystemColors.Window
        Me.txtVbarFromComp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVbarFromComp.DoScaling = False
        Me.txtVbarFromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVbarFromComp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtVbarFromComp.FormatRounded = False
        Me.txtVbarFromComp.FormatString = "0.0000"
        Me.txtVbarFromComp.FormatWithString = True
        Me.txtVbarFromComp.Location = New System.Drawing.Point(92, 51)
        Me.txtVbarFromComp.LowerLimit = -1.0E+38R
        Me.txtVbarFromComp.MaxLength = 0
        Me.txtVbarFromComp.Name = "txtVbarFromComp"
        Me.txtVbarFromComp.NextControl = Nothing
        Me.txtVbarFromComp.ReadOnly = True
        Me.txtVbarFromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVbarFromComp.ScaleFactor = 0.0R
        Me.txtVbarFromComp.SignificantFigures = 5
        Me.txtVbarFromComp.Size = New System.Drawing.Size(55, 20)
        Me.txtVbarFromComp.TabIndex = 32
        Me.txtVbarFromComp.TestRange = False
        Me.txtVbarFromComp.Text = "0.7300"
        Me.txtVbarFromComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVbarFromComp.UpperLimit = 1.0E+38R
        Me.txtVbarFromComp.Value = 0.73R
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(141, 86)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(28, 15)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "g/g"
        '
        '_lblUnits_4
        '
        Me._lblUnits_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_4.Location = New System.Drawing.Point(149, 54)
        Me._lblUnits_4.Name = "_lblUnits_4"
        Me._lblUnits_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_4.Size = New System.Drawing.Size(40, 15)
        Me._lblUnits_4.TabIndex = 33
        Me._lblUnits_4.Text = "mL/g"
        '
        'tbCompositionMain
        '
        Me.tbCompositionMain.Controls.Add(Me._tbCompositionMain_TabPage0)
        Me.tbCompositionMain.Controls.Add(Me._tbCompositionMain_TabPage1)
        Me.tbCompositionMain.Controls.Add(Me._tbCompositionMain_TabPage2)
        Me.tbCompositionMain.Controls.Add(Me._tbCompositionMain_TabPage3)
        Me.HelpProvider1.SetHelpKeyword(Me.tbCompositionMain, "The_Sample_Composition_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.tbCompositionMain, System.Windows.Forms.HelpNavigator.Topic)
        Me.tbCompositionMain.Location = New System.Drawing.Point(0, 8)
        Me.tbCompositionMain.Name = "tbCompositionMain"
        Me.tbCompositionMain.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.tbCompositionMain, True)
        Me.tbCompositionMain.ShowToolTips = True
        Me.tbCompositionMain.Size = New System.Drawing.Size(446, 517)
        Me.tbCompositionMain.TabIndex = 0
        '
        '_tbCompositionMain_TabPage0
        '
        Me._tbCompositionMain_TabPage0.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._tbCompositionMain_TabPage0.Controls.Add(Me.cmdClear)
        Me._tbCompositionMain_TabPage0.Controls.Add(Me.cmdCompute)
        Me._tbCompositionMain_TabPage0.Controls.Add(Me.tabComposition)
        Me.HelpProvider1.SetHelpKeyword(Me._tbCompositionMain_TabPage0, "The_Sample_Composition_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me._tbCompositionMain_TabPage0, System.Windows.Forms.HelpNavigator.Topic)
        Me._tbCompositionMain_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tbCompositionMain_TabPage0.Name = "_tbCompositionMain_TabPage0"
        Me._tbCompositionMain_TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me._tbCompositionMain_TabPage0, True)
        Me._tbCompositionMain_TabPage0.Size = New System.Drawing.Size(438, 491)
        Me._tbCompositionMain_TabPage0.TabIndex = 0
        Me._tbCompositionMain_TabPage0.Text = "Composition"
        Me._tbCompositionMain_TabPage0.ToolTipText = "Enter the sample's composition information"
        '
        'tabComposition
        '
        Me.tabComposition.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.tabComposition.Controls.Add(Me._tabComposition_TabPage0)
        Me.tabComposition.Controls.Add(Me._tabComposition_TabPage1)
        Me.tabComposition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabComposition.ItemSize = New System.Drawing.Size(46, 22)
        Me.tabComposition.Location = New System.Drawing.Point(8, 8)
        Me.tabComposition.Multiline = True
        Me.tabComposition.Name = "tabComposition"
        Me.tabComposition.Padding = New System.Drawing.Point(12, 3)
        Me.tabComposition.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.tabComposition, True)
        Me.tabComposition.ShowToolTips = True
        Me.tabComposition.Size = New System.Drawing.Size(428, 423)
        Me.tabComposition.TabIndex = 1
        '
        '_tabComposition_TabPage0
        '
        Me._tabComposition_TabPage0.Controls.Add(Me.grpVbarOptions)
        Me._tabComposition_TabPage0.Controls.Add(Me.grpChains)
        Me._tabComposition_TabPage0.Controls.Add(Me.grpHydrationOptions)
        Me._tabComposition_TabPage0.Controls.Add(Me.lblCompositionTable)
        Me._tabComposition_TabPage0.Controls.Add(Me.lblTotalAA)
        Me._tabComposition_TabPage0.Controls.Add(Me.grdAmino)
        Me._tabComposition_TabPage0.Controls.Add(Me.txtTotalAA)
        Me._tabComposition_TabPage0.Controls.Add(Me.grpSequence)
        Me._tabComposition_TabPage0.Controls.Add(Me.grpPeptideNMer)
        Me._tabComposition_TabPage0.Controls.Add(Me.grpAminoCodes)
        Me._tabComposition_TabPage0.Controls.Add(Me.grpDenature)
        Me.HelpProvider1.SetHelpKeyword(Me._tabComposition_TabPage0, "The_Sample_Composition_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me._tabComposition_TabPage0, System.Windows.Forms.HelpNavigator.Topic)
        Me._tabComposition_TabPage0.Location = New System.Drawing.Point(4, 4)
        Me._tabComposition_TabPage0.Name = "_tabComposition_TabPage0"
        Me.HelpProvider1.SetShowHelp(Me._tabComposition_TabPage0, True)
        Me._tabComposition_TabPage0.Size = New System.Drawing.Size(398, 415)
        Me._tabComposition_TabPage0.TabIndex = 0
        Me._tabComposition_TabPage0.Text = "Polypeptide"
        Me._tabComposition_TabPage0.ToolTipText = "Specify the amino acid composition"
        '
        'grpVbarOptions
        '
        Me.grpVbarOptions.Controls.Add(Me.chkAddCovolume)
        Me.grpVbarOptions.Controls.Add(Me.chkAddTerminii)
        Me.grpVbarOptions.Location = New System.Drawing.Point(200, 212)
        Me.grpVbarOptions.Name = "grpVbarOptions"
        Me.grpVbarOptions.Size = New System.Drawing.Size(185, 63)
        Me.grpVbarOptions.TabIndex = 10
        Me.grpVbarOptions.TabStop = False
        Me.grpVbarOptions.Text = "Vbar && dn/dc calculation options"
        '
        'grpChains
        '
        Me.grpChains.BackColor = System.Drawing.SystemColors.Control
        Me.grpChains.Controls.Add(Me.Label39)
        Me.grpChains.Controls.Add(Me.txtChainNumber)
        Me.grpChains.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpChains.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpChains.Location = New System.Drawing.Point(200, 102)
        Me.grpChains.Name = "grpChains"
        Me.grpChains.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpChains.Size = New System.Drawing.Size(185, 49)
        Me.grpChains.TabIndex = 9
        Me.grpChains.TabStop = False
        Me.grpChains.Text = "Multi-chain proteins or complexes"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(36, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(99, 13)
        Me.Label39.TabIndex = 15
        Me.Label39.Text = "Number of chains ="
        '
        'grpHydrationOptions
        '
        Me.grpHydrationOptions.Controls.Add(Me.chkLowpHHydration)
        Me.grpHydrationOptions.Location = New System.Drawing.Point(200, 281)
        Me.grpHydrationOptions.Name = "grpHydrationOptions"
        Me.grpHydrationOptions.Size = New System.Drawing.Size(185, 49)
        Me.grpHydrationOptions.TabIndex = 5
        Me.grpHydrationOptions.TabStop = False
        Me.grpHydrationOptions.Text = "Hydration calculation options"
        '
        'lblCompositionTable
        '
        Me.lblCompositionTable.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompositionTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompositionTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompositionTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompositionTable.Location = New System.Drawing.Point(15, 90)
        Me.lblCompositionTable.Name = "lblCompositionTable"
        Me.lblCompositionTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompositionTable.Size = New System.Drawing.Size(156, 16)
        Me.lblCompositionTable.TabIndex = 6
        Me.lblCompositionTable.Text = "Amino acid composition"
        '
        'lblTotalAA
        '
        Me.lblTotalAA.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalAA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalAA.Location = New System.Drawing.Point(16, 382)
        Me.lblTotalAA.Name = "lblTotalAA"
        Me.lblTotalAA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalAA.Size = New System.Drawing.Size(120, 19)
        Me.lblTotalAA.TabIndex = 8
        Me.lblTotalAA.Text = "Total a.a. per monomer"
        Me.lblTotalAA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grdAmino
        '
        Me.grdAmino.AllowUserToAddRows = False
        Me.grdAmino.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAmino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAmino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAmino.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdAmino.Location = New System.Drawing.Point(16, 107)
        Me.grdAmino.Name = "grdAmino"
        Me.grdAmino.RowHeadersVisible = False
        Me.grdAmino.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdAmino.Size = New System.Drawing.Size(170, 260)
        Me.grdAmino.TabIndex = 0
        '
        'Column1
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = "Name"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 55
        '
        'Column2
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 22
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column3.HeaderText = "Moles"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.ToolTipText = "Note that the number of moles is not required to be an integer (e.g. it could be " & _
    "0.5 for a half disulfide)"
        '
        'txtTotalAA
        '
        Me.txtTotalAA.AcceptsReturn = True
        Me.txtTotalAA.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalAA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAA.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtTotalAA.Location = New System.Drawing.Point(138, 379)
        Me.txtTotalAA.MaxLength = 0
        Me.txtTotalAA.Name = "txtTotalAA"
        Me.txtTotalAA.ReadOnly = True
        Me.txtTotalAA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalAA.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalAA.TabIndex = 7
        Me.txtTotalAA.Text = "0"
        Me.txtTotalAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpSequence
        '
        Me.grpSequence.BackColor = System.Drawing.SystemColors.Control
        Me.grpSequence.Controls.Add(Me.cmdPeptideEdit)
        Me.grpSequence.Controls.Add(Me.cmdPeptidePaste)
        Me.grpSequence.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSequence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpSequence.Location = New System.Drawing.Point(200, 15)
        Me.grpSequence.Name = "grpSequence"
        Me.grpSequence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpSequence.Size = New System.Drawing.Size(185, 81)
        Me.grpSequence.TabIndex = 2
        Me.grpSequence.TabStop = False
        Me.grpSequence.Text = "Amino acid sequence"
        '
        'grpPeptideNMer
        '
        Me.grpPeptideNMer.BackColor = System.Drawing.SystemColors.Control
        Me.grpPeptideNMer.Controls.Add(Me.txtPeptideNMer)
        Me.grpPeptideNMer.Controls.Add(Me.chkPeptideNMer)
        Me.grpPeptideNMer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPeptideNMer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpPeptideNMer.Location = New System.Drawing.Point(200, 157)
        Me.grpPeptideNMer.Name = "grpPeptideNMer"
        Me.grpPeptideNMer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpPeptideNMer.Size = New System.Drawing.Size(185, 49)
        Me.grpPeptideNMer.TabIndex = 3
        Me.grpPeptideNMer.TabStop = False
        Me.grpPeptideNMer.Text = "State of oligomerization"
        '
        'grpAminoCodes
        '
        Me.grpAminoCodes.BackColor = System.Drawing.SystemColors.Control
        Me.grpAminoCodes.Controls.Add(Me.opt3LetterCodes)
        Me.grpAminoCodes.Controls.Add(Me.opt1LetterCodes)
        Me.grpAminoCodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAminoCodes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpAminoCodes.Location = New System.Drawing.Point(16, 14)
        Me.grpAminoCodes.Name = "grpAminoCodes"
        Me.grpAminoCodes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpAminoCodes.Size = New System.Drawing.Size(170, 66)
        Me.grpAminoCodes.TabIndex = 1
        Me.grpAminoCodes.TabStop = False
        Me.grpAminoCodes.Text = "Sort amino acid table by"
        '
        'opt3LetterCodes
        '
        Me.opt3LetterCodes.AutoSize = True
        Me.opt3LetterCodes.BackColor = System.Drawing.SystemColors.Control
        Me.opt3LetterCodes.Checked = True
        Me.opt3LetterCodes.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt3LetterCodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt3LetterCodes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt3LetterCodes.Location = New System.Drawing.Point(41, 40)
        Me.opt3LetterCodes.Name = "opt3LetterCodes"
        Me.opt3LetterCodes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt3LetterCodes.Size = New System.Drawing.Size(89, 17)
        Me.opt3LetterCodes.TabIndex = 2
        Me.opt3LetterCodes.TabStop = True
        Me.opt3LetterCodes.Text = "&3-letter codes"
        Me.opt3LetterCodes.UseVisualStyleBackColor = False
        '
        'opt1LetterCodes
        '
        Me.opt1LetterCodes.AutoSize = True
        Me.opt1LetterCodes.BackColor = System.Drawing.SystemColors.Control
        Me.opt1LetterCodes.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1LetterCodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1LetterCodes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1LetterCodes.Location = New System.Drawing.Point(41, 19)
        Me.opt1LetterCodes.Name = "opt1LetterCodes"
        Me.opt1LetterCodes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1LetterCodes.Size = New System.Drawing.Size(89, 17)
        Me.opt1LetterCodes.TabIndex = 1
        Me.opt1LetterCodes.Text = "&1-letter codes"
        Me.opt1LetterCodes.UseVisualStyleBackColor = False
        '
        'grpDenature
        '
        Me.grpDenature.BackColor = System.Drawing.SystemColors.Control
        Me.grpDenature.Controls.Add(Me.cmbDenaturants)
        Me.grpDenature.Controls.Add(Me.chkDenature)
        Me.grpDenature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDenature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpDenature.Location = New System.Drawing.Point(200, 338)
        Me.grpDenature.Name = "grpDenature"
        Me.grpDenature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpDenature.Size = New System.Drawing.Size(185, 70)
        Me.grpDenature.TabIndex = 4
        Me.grpDenature.TabStop = False
        Me.grpDenature.Text = "Defined denaturants"
        '
        'cmbDenaturants
        '
        Me.cmbDenaturants.FormattingEnabled = True
        Me.cmbDenaturants.Location = New System.Drawing.Point(25, 42)
        Me.cmbDenaturants.Name = "cmbDenaturants"
        Me.cmbDenaturants.Size = New System.Drawing.Size(134, 21)
        Me.cmbDenaturants.TabIndex = 45
        '
        '_tabComposition_TabPage1
        '
        Me._tabComposition_TabPage1.Controls.Add(Me.txtConjugateSearch)
        Me._tabComposition_TabPage1.Controls.Add(Me.grdConjugate)
        Me._tabComposition_TabPage1.Controls.Add(Me.Label28)
        Me.HelpProvider1.SetHelpKeyword(Me._tabComposition_TabPage1, "The_Sample_Composition_Form.html#Conjugates")
        Me.HelpProvider1.SetHelpNavigator(Me._tabComposition_TabPage1, System.Windows.Forms.HelpNavigator.Topic)
        Me._tabComposition_TabPage1.Location = New System.Drawing.Point(4, 4)
        Me._tabComposition_TabPage1.Name = "_tabComposition_TabPage1"
        Me.HelpProvider1.SetShowHelp(Me._tabComposition_TabPage1, True)
        Me._tabComposition_TabPage1.Size = New System.Drawing.Size(398, 415)
        Me._tabComposition_TabPage1.TabIndex = 2
        Me._tabComposition_TabPage1.Text = "Conjugates"
        Me._tabComposition_TabPage1.ToolTipText = "Specify additional conjugates or ligands"
        '
        'txtConjugateSearch
        '
        Me.txtConjugateSearch.AcceptsReturn = True
        Me.txtConjugateSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtConjugateSearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConjugateSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConjugateSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConjugateSearch.Location = New System.Drawing.Point(16, 28)
        Me.txtConjugateSearch.MaxLength = 0
        Me.txtConjugateSearch.Name = "txtConjugateSearch"
        Me.txtConjugateSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConjugateSearch.Size = New System.Drawing.Size(278, 20)
        Me.txtConjugateSearch.TabIndex = 66
        '
        'grdConjugate
        '
        Me.grdConjugate.AllowUserToAddRows = False
        Me.grdConjugate.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdConjugate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdConjugate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.MolesColumn, Me.IsRefraction})
        Me.grdConjugate.Location = New System.Drawing.Point(16, 60)
        Me.grdConjugate.Name = "grdConjugate"
        Me.grdConjugate.RowHeadersVisible = False
        Me.grdConjugate.Size = New System.Drawing.Size(282, 339)
        Me.grdConjugate.TabIndex = 0
        '
        'NameColumn
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.NameColumn.HeaderText = "Name"
        Me.NameColumn.Name = "NameColumn"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameColumn.Width = 172
        '
        'MolesColumn
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MolesColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.MolesColumn.HeaderText = "Moles"
        Me.MolesColumn.Name = "MolesColumn"
        Me.MolesColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MolesColumn.Width = 66
        '
        'IsRefraction
        '
        Me.IsRefraction.HeaderText = "R"
        Me.IsRefraction.Name = "IsRefraction"
        Me.IsRefraction.ReadOnly = True
        Me.IsRefraction.ToolTipText = "If checked refractivity data exists for this conjugate"
        Me.IsRefraction.Width = 23
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(13, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(156, 20)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Search for conjugates:"
        '
        '_tbCompositionMain_TabPage1
        '
        Me._tbCompositionMain_TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._tbCompositionMain_TabPage1.Controls.Add(Me.chrtAbsSpectrum)
        Me._tbCompositionMain_TabPage1.Controls.Add(Me.grpAbsorbance2)
        Me._tbCompositionMain_TabPage1.Controls.Add(Me.grpAbsorbance1)
        Me.HelpProvider1.SetHelpKeyword(Me._tbCompositionMain_TabPage1, "The_Sample_Composition_Form.html#AbsorbanceTab")
        Me.HelpProvider1.SetHelpNavigator(Me._tbCompositionMain_TabPage1, System.Windows.Forms.HelpNavigator.Topic)
        Me._tbCompositionMain_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tbCompositionMain_TabPage1.Name = "_tbCompositionMain_TabPage1"
        Me._tbCompositionMain_TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me._tbCompositionMain_TabPage1, True)
        Me._tbCompositionMain_TabPage1.Size = New System.Drawing.Size(438, 491)
        Me._tbCompositionMain_TabPage1.TabIndex = 1
        Me._tbCompositionMain_TabPage1.Text = "Absorbance"
        Me._tbCompositionMain_TabPage1.ToolTipText = "View the calculated absorbance properties"
        '
        'chrtAbsSpectrum
        '
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.Title = "Wavelength (nm)"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX2.LabelStyle.Enabled = False
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.Title = "Molar extinction"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.chrtAbsSpectrum.ChartAreas.Add(ChartArea1)
        Me.chrtAbsSpectrum.Cursor = System.Windows.Forms.Cursors.Default
        Me.chrtAbsSpectrum.ExpansionEnabled = False
        Me.chrtAbsSpectrum.Location = New System.Drawing.Point(13, 138)
        Me.chrtAbsSpectrum.Name = "chrtAbsSpectrum"
        Me.chrtAbsSpectrum.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series1.BorderWidth = 3
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.MarkerColor = System.Drawing.Color.RoyalBlue
        Series1.Name = "Series1"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.chrtAbsSpectrum.Series.Add(Series1)
        Me.chrtAbsSpectrum.Size = New System.Drawing.Size(412, 338)
        Me.chrtAbsSpectrum.TabIndex = 116
        Me.chrtAbsSpectrum.Text = "Chart1"
        Me.chrtAbsSpectrum.ToolTipXFormatString = "#0.00"
        Me.chrtAbsSpectrum.ToolTipYFormatString = "#,##0.00"
        '
        'grpAbsorbance2
        '
        Me.grpAbsorbance2.Controls.Add(Me.Label17)
        Me.grpAbsorbance2.Controls.Add(Me.txtAbsorptivity2)
        Me.grpAbsorbance2.Controls.Add(Me.Label18)
        Me.grpAbsorbance2.Controls.Add(Me.Label19)
        Me.grpAbsorbance2.Controls.Add(Me.txtExtinction2)
        Me.grpAbsorbance2.Controls.Add(Me.Label20)
        Me.grpAbsorbance2.Location = New System.Drawing.Point(13, 72)
        Me.grpAbsorbance2.Name = "grpAbsorbance2"
        Me.grpAbsorbance2.Size = New System.Drawing.Size(412, 49)
        Me.grpAbsorbance2.TabIndex = 114
        Me.grpAbsorbance2.TabStop = False
        Me.grpAbsorbance2.Text = "Absorbance at 280 nm for native protein (Pace method)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(220, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(61, 13)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "Absorptivity"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAbsorptivity2
        '
        Me.txtAbsorptivity2.AcceptsReturn = True
        Me.txtAbsorptivity2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbsorptivity2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbsorptivity2.DoScaling = False
        Me.txtAbsorptivity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbsorptivity2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtAbsorptivity2.FormatRounded = False
        Me.txtAbsorptivity2.FormatString = "#0.000"
        Me.txtAbsorptivity2.FormatWithString = True
        Me.txtAbsorptivity2.Location = New System.Drawing.Point(284, 20)
        Me.txtAbsorptivity2.LowerLimit = -1.0E+38R
        Me.txtAbsorptivity2.MaxLength = 0
        Me.txtAbsorptivity2.Name = "txtAbsorptivity2"
        Me.txtAbsorptivity2.NextControl = Nothing
        Me.txtAbsorptivity2.ReadOnly = True
        Me.txtAbsorptivity2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbsorptivity2.ScaleFactor = 0.0R
        Me.txtAbsorptivity2.SignificantFigures = 5
        Me.txtAbsorptivity2.Size = New System.Drawing.Size(52, 20)
        Me.txtAbsorptivity2.TabIndex = 114
        Me.txtAbsorptivity2.TestRange = False
        Me.txtAbsorptivity2.Text = "0.889"
        Me.txtAbsorptivity2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAbsorptivity2.UpperLimit = 1.0E+38R
        Me.txtAbsorptivity2.Value = 0.889R
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(341, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(65, 20)
        Me.Label18.TabIndex = 115
        Me.Label18.Text = "mL/mg*cm"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(10, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(81, 13)
        Me.Label19.TabIndex = 113
        Me.Label19.Text = "Molar extinction"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtExtinction2
        '
        Me.txtExtinction2.AcceptsReturn = True
        Me.txtExtinction2.BackColor = System.Drawing.SystemColors.Window
        Me.txtExtinction2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExtinction2.DoScaling = False
        Me.txtExtinction2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtinction2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtExtinction2.FormatRounded = False
        Me.txtExtinction2.FormatString = "0.000E0"
        Me.txtExtinction2.FormatWithString = True
        Me.txtExtinction2.Location = New System.Drawing.Point(95, 20)
        Me.txtExtinction2.LowerLimit = -1.0E+38R
        Me.txtExtinction2.MaxLength = 0
        Me.txtExtinction2.Name = "txtExtinction2"
        Me.txtExtinction2.NextControl = Nothing
        Me.txtExtinction2.ReadOnly = True
        Me.txtExtinction2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExtinction2.ScaleFactor = 0.0R
        Me.txtExtinction2.SignificantFigures = 5
        Me.txtExtinction2.Size = New System.Drawing.Size(60, 20)
        Me.txtExtinction2.TabIndex = 108
        Me.txtExtinction2.TestRange = False
        Me.txtExtinction2.Text = "1.240E4"
        Me.txtExtinction2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtExtinction2.UpperLimit = 1.0E+38R
        Me.txtExtinction2.Value = 12400.0R
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(159, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(61, 20)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "L/mol*cm"
        '
        'grpAbsorbance1
        '
        Me.grpAbsorbance1.Controls.Add(Me.Label16)
        Me.grpAbsorbance1.Controls.Add(Me.txtAbsorptivity1)
        Me.grpAbsorbance1.Controls.Add(Me._lblUnits_9)
        Me.grpAbsorbance1.Controls.Add(Me.Label15)
        Me.grpAbsorbance1.Controls.Add(Me.txtExtinction1)
        Me.grpAbsorbance1.Controls.Add(Me._lblUnits_2)
        Me.grpAbsorbance1.Location = New System.Drawing.Point(13, 13)
        Me.grpAbsorbance1.Name = "grpAbsorbance1"
        Me.grpAbsorbance1.Size = New System.Drawing.Size(412, 49)
        Me.grpAbsorbance1.TabIndex = 113
        Me.grpAbsorbance1.TabStop = False
        Me.grpAbsorbance1.Text = "Absorbance at 280 nm in 6 M GdnHCl (Edelhoch method)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(220, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 116
        Me.Label16.Text = "Absorptivity"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAbsorptivity1
        '
        Me.txtAbsorptivity1.AcceptsReturn = True
        Me.txtAbsorptivity1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbsorptivity1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbsorptivity1.DoScaling = False
        Me.txtAbsorptivity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbsorptivity1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtAbsorptivity1.FormatRounded = False
        Me.txtAbsorptivity1.FormatString = "#0.000"
        Me.txtAbsorptivity1.FormatWithString = True
        Me.txtAbsorptivity1.Location = New System.Drawing.Point(284, 20)
        Me.txtAbsorptivity1.LowerLimit = -1.0E+38R
        Me.txtAbsorptivity1.MaxLength = 0
        Me.txtAbsorptivity1.Name = "txtAbsorptivity1"
        Me.txtAbsorptivity1.NextControl = Nothing
        Me.txtAbsorptivity1.ReadOnly = True
        Me.txtAbsorptivity1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbsorptivity1.ScaleFactor = 0.0R
        Me.txtAbsorptivity1.SignificantFigures = 5
        Me.txtAbsorptivity1.Size = New System.Drawing.Size(52, 20)
        Me.txtAbsorptivity1.TabIndex = 114
        Me.txtAbsorptivity1.TestRange = False
        Me.txtAbsorptivity1.Text = "0.889"
        Me.txtAbsorptivity1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAbsorptivity1.UpperLimit = 1.0E+38R
        Me.txtAbsorptivity1.Value = 0.889R
        '
        '_lblUnits_9
        '
        Me._lblUnits_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_9.Location = New System.Drawing.Point(341, 23)
        Me._lblUnits_9.Name = "_lblUnits_9"
        Me._lblUnits_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_9.Size = New System.Drawing.Size(65, 20)
        Me._lblUnits_9.TabIndex = 115
        Me._lblUnits_9.Text = "mL/mg*cm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
