Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Do not modify.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'txtDiffT
        '
        Me.txtDiffT.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiffT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiffT.DoScaling = False
        Me.txtDiffT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiffT.FormatRounded = False
        Me.txtDiffT.FormatString = "#0.0"
        Me.txtDiffT.FormatWithString = True
        Me.txtDiffT.Location = New System.Drawing.Point(133, 57)
        Me.txtDiffT.LowerLimit = 0.0R
        Me.txtDiffT.MaxLength = 0
        Me.txtDiffT.Name = "txtDiffT"
        Me.txtDiffT.NextControl = Me.txtDiffC
        Me.txtDiffT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiffT.ScaleFactor = 0.0R
        Me.txtDiffT.SignificantFigures = 5
        Me.txtDiffT.Size = New System.Drawing.Size(60, 20)
        Me.txtDiffT.TabIndex = 96
        Me.txtDiffT.TestRange = True
        Me.txtDiffT.Text = "0.0"
        Me.txtDiffT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDiffT, "Experiment temperature")
        Me.txtDiffT.UpperLimit = 100.0R
        Me.txtDiffT.Value = 0.0R
        '
        'txtDiffC
        '
        Me.txtDiffC.AcceptsReturn = True
        Me.txtDiffC.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiffC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiffC.DoScaling = False
        Me.txtDiffC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiffC.FormatRounded = False
        Me.txtDiffC.FormatString = ""
        Me.txtDiffC.FormatWithString = False
        Me.txtDiffC.Location = New System.Drawing.Point(133, 90)
        Me.txtDiffC.LowerLimit = -1.0E+38R
        Me.txtDiffC.MaxLength = 0
        Me.txtDiffC.Name = "txtDiffC"
        Me.txtDiffC.NextControl = Me.txtDifKd
        Me.txtDiffC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiffC.ScaleFactor = 0.0R
        Me.txtDiffC.SignificantFigures = 5
        Me.txtDiffC.Size = New System.Drawing.Size(60, 20)
        Me.txtDiffC.TabIndex = 98
        Me.txtDiffC.TestRange = False
        Me.txtDiffC.Text = "0"
        Me.txtDiffC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDiffC, "Experiment concentration")
        Me.txtDiffC.UpperLimit = 1.0E+38R
        Me.txtDiffC.Value = 0.0R
        '
        'txtDiffD
        '
        Me.txtDiffD.AcceptsReturn = True
        Me.txtDiffD.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiffD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiffD.DoScaling = True
        Me.txtDiffD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiffD.FormatRounded = True
        Me.txtDiffD.FormatString = ""
        Me.txtDiffD.FormatWithString = False
        Me.txtDiffD.Location = New System.Drawing.Point(133, 24)
        Me.txtDiffD.LowerLimit = -1.0E+38R
        Me.txtDiffD.MaxLength = 0
        Me.txtDiffD.Name = "txtDiffD"
        Me.txtDiffD.NextControl = Me.txtDiffEta
        Me.txtDiffD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiffD.ScaleFactor = 10000000.0R
        Me.txtDiffD.SignificantFigures = 4
        Me.txtDiffD.Size = New System.Drawing.Size(60, 20)
        Me.txtDiffD.TabIndex = 94
        Me.txtDiffD.TestRange = False
        Me.txtDiffD.Text = "0"
        Me.txtDiffD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDiffD, "Raw diffusion coefficient (in Ficks)")
        Me.txtDiffD.UpperLimit = 1.0E+38R
        Me.txtDiffD.Value = 0.0R
        '
        'txtDiffEta
        '
        Me.txtDiffEta.AcceptsReturn = True
        Me.txtDiffEta.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiffEta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiffEta.DoScaling = True
        Me.txtDiffEta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffEta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiffEta.FormatRounded = True
        Me.txtDiffEta.FormatString = "#0.0000"
        Me.txtDiffEta.FormatWithString = False
        Me.txtDiffEta.Location = New System.Drawing.Point(326, 24)
        Me.txtDiffEta.LowerLimit = 0.001R
        Me.txtDiffEta.MaxLength = 0
        Me.txtDiffEta.Name = "txtDiffEta"
        Me.txtDiffEta.NextControl = Me.txtDiffT
        Me.txtDiffEta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiffEta.ScaleFactor = 100.0R
        Me.txtDiffEta.SignificantFigures = 4
        Me.txtDiffEta.Size = New System.Drawing.Size(60, 20)
        Me.txtDiffEta.TabIndex = 104
        Me.txtDiffEta.TestRange = True
        Me.txtDiffEta.Text = "0"
        Me.txtDiffEta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDiffEta.UpperLimit = 1.0R
        Me.txtDiffEta.Value = 0.0R
        '
        'txtMWfromSD
        '
        Me.txtMWfromSD.AcceptsReturn = True
        Me.txtMWfromSD.BackColor = System.Drawing.SystemColors.Window
        Me.txtMWfromSD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMWfromSD.DoScaling = False
        Me.txtMWfromSD.Enabled = False
        Me.txtMWfromSD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMWfromSD.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtMWfromSD.FormatRounded = True
        Me.txtMWfromSD.FormatString = "##,###,##0"
        Me.txtMWfromSD.FormatWithString = True
        Me.txtMWfromSD.Location = New System.Drawing.Point(117, 90)
        Me.txtMWfromSD.LowerLimit = -1.0E+38R
        Me.txtMWfromSD.MaxLength = 0
        Me.txtMWfromSD.Name = "txtMWfromSD"
        Me.txtMWfromSD.NextControl = Nothing
        Me.txtMWfromSD.ReadOnly = True
        Me.txtMWfromSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMWfromSD.ScaleFactor = 0.0R
        Me.txtMWfromSD.SignificantFigures = 4
        Me.txtMWfromSD.Size = New System.Drawing.Size(65, 20)
        Me.txtMWfromSD.TabIndex = 218
        Me.txtMWfromSD.TestRange = False
        Me.txtMWfromSD.Text = "0"
        Me.txtMWfromSD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMWfromSD, "This is the value computed from this diffusion coefficient measurement and the cu" & _
        "rrent sedimentation velocity experiment")
        Me.txtMWfromSD.UpperLimit = 1.0E+38R
        Me.txtMWfromSD.Value = 0.0R
        '
        'txtD20wFromDiff
        '
        Me.txtD20wFromDiff.AcceptsReturn = True
        Me.txtD20wFromDiff.BackColor = System.Drawing.SystemColors.Window
        Me.txtD20wFromDiff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtD20wFromDiff.DoScaling = True
        Me.txtD20wFromDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtD20wFromDiff.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtD20wFromDiff.FormatRounded = True
        Me.txtD20wFromDiff.FormatString = ""
        Me.txtD20wFromDiff.FormatWithString = False
        Me.txtD20wFromDiff.Location = New System.Drawing.Point(117, 57)
        Me.txtD20wFromDiff.LowerLimit = 1.0E-09R
        Me.txtD20wFromDiff.MaxLength = 0
        Me.txtD20wFromDiff.Name = "txtD20wFromDiff"
        Me.txtD20wFromDiff.NextControl = Nothing
        Me.txtD20wFromDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtD20wFromDiff.ScaleFactor = 10000000.0R
        Me.txtD20wFromDiff.SignificantFigures = 4
        Me.txtD20wFromDiff.Size = New System.Drawing.Size(65, 20)
        Me.txtD20wFromDiff.TabIndex = 101
        Me.txtD20wFromDiff.TestRange = True
        Me.txtD20wFromDiff.Text = "0"
        Me.txtD20wFromDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtD20wFromDiff, "This is the value derived from this diffusion experiment")
        Me.txtD20wFromDiff.UpperLimit = 1.0E-05R
        Me.txtD20wFromDiff.Value = 0.0R
        '
        'lblPerrin
        '
        Me.lblPerrin.BackColor = System.Drawing.SystemColors.Control
        Me.lblPerrin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPerrin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerrin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPerrin.Location = New System.Drawing.Point(487, 22)
        Me.lblPerrin.Name = "lblPerrin"
        Me.lblPerrin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPerrin.Size = New System.Drawing.Size(79, 15)
        Me.lblPerrin.TabIndex = 125
        Me.lblPerrin.Text = "max Perrin P"
        Me.lblPerrin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblPerrin, "Perrin translational frictional function, P, which is a measure of molecular sha" & _
        "pe or flexibility")
        '
        'txtFhydOverFo
        '
        Me.txtFhydOverFo.AcceptsReturn = True
        Me.txtFhydOverFo.BackColor = System.Drawing.SystemColors.Window
        Me.txtFhydOverFo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFhydOverFo.DoScaling = False
        Me.txtFhydOverFo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFhydOverFo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtFhydOverFo.FormatRounded = True
        Me.txtFhydOverFo.FormatString = ""
        Me.txtFhydOverFo.FormatWithString = False
        Me.txtFhydOverFo.Location = New System.Drawing.Point(439, 19)
        Me.txtFhydOverFo.LowerLimit = -1.0E+38R
        Me.txtFhydOverFo.MaxLength = 0
        Me.txtFhydOverFo.Name = "txtFhydOverFo"
        Me.txtFhydOverFo.NextControl = Nothing
        Me.txtFhydOverFo.ReadOnly = True
        Me.txtFhydOverFo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFhydOverFo.ScaleFactor = 0.0R
        Me.txtFhydOverFo.SignificantFigures = 4
        Me.txtFhydOverFo.Size = New System.Drawing.Size(44, 19)
        Me.txtFhydOverFo.TabIndex = 169
        Me.txtFhydOverFo.TestRange = False
        Me.txtFhydOverFo.Text = "0"
        Me.txtFhydOverFo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFhydOverFo, "Ratio of the frictional coefficients for equivalent hydrated and unhydrated spher" & _
        "e")
        Me.txtFhydOverFo.UpperLimit = 1.0E+38R
        Me.txtFhydOverFo.Value = 0.0R
        '
        'txtDmax
        '
        Me.txtDmax.AcceptsReturn = True
        Me.txtDmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtDmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDmax.DoScaling = True
        Me.txtDmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDmax.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtDmax.FormatRounded = True
        Me.txtDmax.FormatString = ""
        Me.txtDmax.FormatWithString = False
        Me.txtDmax.Location = New System.Drawing.Point(570, 16)
        Me.txtDmax.LowerLimit = -1.0E+38R
        Me.txtDmax.MaxLength = 0
        Me.txtDmax.Name = "txtDmax"
        Me.txtDmax.NextControl = Nothing
        Me.txtDmax.ReadOnly = True
        Me.txtDmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDmax.ScaleFactor = 10000000.0R
        Me.txtDmax.SignificantFigures = 4
        Me.txtDmax.Size = New System.Drawing.Size(44, 19)
        Me.txtDmax.TabIndex = 159
        Me.txtDmax.TestRange = False
        Me.txtDmax.Text = "0"
        Me.txtDmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDmax, "Maximum possible diffusion coefficient (max D(20,w) value)")
        Me.txtDmax.UpperLimit = 1.0E+38R
        Me.txtDmax.Value = 0.0R
        '
        'txtSmax
        '
        Me.txtSmax.AcceptsReturn = True
        Me.txtSmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtSmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSmax.DoScaling = True
        Me.txtSmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSmax.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtSmax.FormatRounded = True
        Me.txtSmax.FormatString = ""
        Me.txtSmax.FormatWithString = False
        Me.txtSmax.Location = New System.Drawing.Point(469, 16)
        Me.txtSmax.LowerLimit = -1.0E+38R
        Me.txtSmax.MaxLength = 0
        Me.txtSmax.Name = "txtSmax"
        Me.txtSmax.NextControl = Nothing
        Me.txtSmax.ReadOnly = True
        Me.txtSmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSmax.ScaleFactor = 1.0E+13R
        Me.txtSmax.SignificantFigures = 4
        Me.txtSmax.Size = New System.Drawing.Size(44, 19)
        Me.txtSmax.TabIndex = 158
        Me.txtSmax.TestRange = False
        Me.txtSmax.Text = "2.186"
        Me.txtSmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSmax, "Maximum possible sedimentation coefficient (max s(20,w) value)")
        Me.txtSmax.UpperLimit = 1.0E+38R
        Me.txtSmax.Value = 2.1864E-13R
        '
        'txtF0
        '
        Me.txtF0.AcceptsReturn = True
        Me.txtF0.BackColor = System.Drawing.SystemColors.Window
        Me.txtF0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtF0.DoScaling = False
        Me.txtF0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF0.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtF0.FormatRounded = False
        Me.txtF0.FormatString = "0.000E+0"
        Me.txtF0.FormatWithString = True
        Me.txtF0.Location = New System.Drawing.Point(348, 16)
        Me.txtF0.LowerLimit = -1.0E+38R
        Me.txtF0.MaxLength = 0
        Me.txtF0.Name = "txtF0"
        Me.txtF0.NextControl = Nothing
        Me.txtF0.ReadOnly = True
        Me.txtF0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtF0.ScaleFactor = 0.0R
        Me.txtF0.SignificantFigures = 4
        Me.txtF0.Size = New System.Drawing.Size(64, 19)
        Me.txtF0.TabIndex = 157
        Me.txtF0.TestRange = False
        Me.txtF0.Text = "3.164E-8"
        Me.txtF0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtF0, "Minimum translational frictional coefficient (in water, in grams/second)")
        Me.txtF0.UpperLimit = 1.0E+38R
        Me.txtF0.Value = 3.1639E-08R
        '
        'txtR0
        '
        Me.txtR0.AcceptsReturn = True
        Me.txtR0.BackColor = System.Drawing.SystemColors.Window
        Me.txtR0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR0.DoScaling = True
        Me.txtR0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR0.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtR0.FormatRounded = True
        Me.txtR0.FormatString = ""
        Me.txtR0.FormatWithString = False
        Me.txtR0.Location = New System.Drawing.Point(279, 16)
        Me.txtR0.LowerLimit = 1.0E-08R
        Me.txtR0.MaxLength = 0
        Me.txtR0.Name = "txtR0"
        Me.txtR0.NextControl = Nothing
        Me.txtR0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR0.ScaleFactor = 10000000.0R
        Me.txtR0.SignificantFigures = 4
        Me.txtR0.Size = New System.Drawing.Size(44, 19)
        Me.txtR0.TabIndex = 156
        Me.txtR0.TestRange = True
        Me.txtR0.Text = "1.654"
        Me.txtR0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtR0, "Equivalent anhydrous radius")
        Me.txtR0.UpperLimit = 0.0001R
        Me.txtR0.Value = 1.654E-07R
        '
        'optCalcFromD
        '
        Me.optCalcFromD.AutoSize = True
        Me.optCalcFromD.Location = New System.Drawing.Point(92, 17)
        Me.optCalcFromD.Name = "optCalcFromD"
        Me.optCalcFromD.Size = New System.Drawing.Size(104, 17)
        Me.optCalcFromD.TabIndex = 162
        Me.optCalcFromD.Text = "Use diff. D(20,w)"
        Me.ToolTip1.SetToolTip(Me.optCalcFromD, "Compute the frictional coefficient from the measured D(20,w) value from the curre" & _
        "nt diffusion experiment")
        Me.optCalcFromD.UseVisualStyleBackColor = True
        '
        'optCalcFromS
        '
        Me.optCalcFromS.AutoSize = True
        Me.optCalcFromS.Location = New System.Drawing.Point(8, 17)
        Me.optCalcFromS.Name = "optCalcFromS"
        Me.optCalcFromS.Size = New System.Drawing.Size(81, 17)
        Me.optCalcFromS.TabIndex = 161
        Me.optCalcFromS.Text = "Use s(20,w)"
        Me.ToolTip1.SetToolTip(Me.optCalcFromS, "Compute the frictional coefficient from the current measured s(20,w) value and t" & _
        "his samples buoyant molar mass in water")
        Me.optCalcFromS.UseVisualStyleBackColor = True
        '
        'txtRstokesFromF
        '
        Me.txtRstokesFromF.AcceptsReturn = True
        Me.txtRstokesFromF.BackColor = System.Drawing.SystemColors.Window
        Me.txtRstokesFromF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRstokesFromF.DoScaling = True
        Me.txtRstokesFromF.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRstokesFromF.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtRstokesFromF.FormatRounded = True
        Me.txtRstokesFromF.FormatString = ""
        Me.txtRstokesFromF.FormatWithString = False
        Me.txtRstokesFromF.Location = New System.Drawing.Point(570, 16)
        Me.txtRstokesFromF.LowerLimit = -1.0E+38R
        Me.txtRstokesFromF.MaxLength = 0
        Me.txtRstokesFromF.Name = "txtRstokesFromF"
        Me.txtRstokesFromF.NextControl = Nothing
        Me.txtRstokesFromF.ReadOnly = True
        Me.txtRstokesFromF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRstokesFromF.ScaleFactor = 10000000.0R
        Me.txtRstokesFromF.SignificantFigures = 4
        Me.txtRstokesFromF.Size = New System.Drawing.Size(44, 19)
        Me.txtRstokesFromF.TabIndex = 165
        Me.txtRstokesFromF.TestRange = False
        Me.txtRstokesFromF.Text = "0"
        Me.txtRstokesFromF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtRstokesFromF, "The Stokes (hydrodynamic) radius calculated from this frictional coefficient")
        Me.txtRstokesFromF.UpperLimit = 1.0E+38R
        Me.txtRstokesFromF.Value = 0.0R
        '
        'txtF
        '
        Me.txtF.AcceptsReturn = True
        Me.txtF.BackColor = System.Drawing.SystemColors.Window
        Me.txtF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtF.DoScaling = False
        Me.txtF.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtF.FormatRounded = True
        Me.txtF.FormatString = "0.000E+0"
        Me.txtF.FormatWithString = True
        Me.txtF.Location = New System.Drawing.Point(342, 16)
        Me.txtF.LowerLimit = -1.0E+38R
        Me.txtF.MaxLength = 0
        Me.txtF.Name = "txtF"
        Me.txtF.NextControl = Nothing
        Me.txtF.ReadOnly = True
        Me.txtF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtF.ScaleFactor = 0.0R
        Me.txtF.SignificantFigures = 4
        Me.txtF.Size = New System.Drawing.Size(64, 19)
        Me.txtF.TabIndex = 163
        Me.txtF.TestRange = False
        Me.txtF.Text = "4.164E-8"
        Me.txtF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtF, "Experimental frictional coefficient (in water)")
        Me.txtF.UpperLimit = 1.0E+38R
        Me.txtF.Value = 4.1636E-08R
        '
        'txtFoverF0
        '
        Me.txtFoverF0.AcceptsReturn = True
        Me.txtFoverF0.BackColor = System.Drawing.SystemColors.Window
        Me.txtFoverF0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFoverF0.DoScaling = False
        Me.txtFoverF0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFoverF0.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtFoverF0.FormatRounded = True
        Me.txtFoverF0.FormatString = ""
        Me.txtFoverF0.FormatWithString = False
        Me.txtFoverF0.Location = New System.Drawing.Point(439, 16)
        Me.txtFoverF0.LowerLimit = -1.0E+38R
        Me.txtFoverF0.MaxLength = 0
        Me.txtFoverF0.Name = "txtFoverF0"
        Me.txtFoverF0.NextControl = Nothing
        Me.txtFoverF0.ReadOnly = True
        Me.txtFoverF0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFoverF0.ScaleFactor = 0.0R
        Me.txtFoverF0.SignificantFigures = 4
        Me.txtFoverF0.Size = New System.Drawing.Size(44, 19)
        Me.txtFoverF0.TabIndex = 164
        Me.txtFoverF0.TestRange = False
        Me.txtFoverF0.Text = "1.345"
        Me.txtFoverF0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFoverF0, "Ratio of the measured frictional coefficient to that of the equivalent anhydrous" & _
        " sphere")
        Me.txtFoverF0.UpperLimit = 1.0E+38R
        Me.txtFoverF0.Value = 1.345R
        '
        'optCalcFromVelD
        '
        Me.optCalcFromVelD.AutoSize = True
        Me.optCalcFromVelD.Location = New System.Drawing.Point(198, 17)
        Me.optCalcFromVelD.Name = "optCalcFromVelD"
        Me.optCalcFromVelD.Size = New System.Drawing.Size(123, 17)
        Me.optCalcFromVelD.TabIndex = 221
        Me.optCalcFromVelD.Text = "Use velocity D(20,w)"
        Me.ToolTip1.SetToolTip(Me.optCalcFromVelD, "Compute the frictional coefficient from the measured D(20,w) value from the curre" & _
        "nt sedimentation velocity experiment")
        Me.optCalcFromVelD.UseVisualStyleBackColor = True
        '
        'txtPerrin
        '
        Me.txtPerrin.AcceptsReturn = True
        Me.txtPerrin.BackColor = System.Drawing.SystemColors.Window
        Me.txtPerrin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPerrin.DoScaling = False
        Me.txtPerrin.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPerrin.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtPerrin.FormatRounded = True
        Me.txtPerrin.FormatString = ""
        Me.txtPerrin.FormatWithString = False
        Me.txtPerrin.Location = New System.Drawing.Point(570, 19)
        Me.txtPerrin.LowerLimit = -1.0E+38R
        Me.txtPerrin.MaxLength = 0
        Me.txtPerrin.Name = "txtPerrin"
        Me.txtPerrin.NextControl = Nothing
        Me.txtPerrin.ReadOnly = True
        Me.txtPerrin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPerrin.ScaleFactor = 0.0R
        Me.txtPerrin.SignificantFigures = 4
        Me.txtPerrin.Size = New System.Drawing.Size(44, 19)
        Me.txtPerrin.TabIndex = 170
        Me.txtPerrin.TestRange = False
        Me.txtPerrin.Text = "1.234"
        Me.txtPerrin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPerrin, "Perrin translational friction function, a measure of shape assymetry and/or flexi" & _
        "bility")
        Me.txtPerrin.UpperLimit = 1.0E+38R
        Me.txtPerrin.Value = 1.234R
        '
        'txtHydration
        '
        Me.txtHydration.AcceptsReturn = True
        Me.txtHydration.BackColor = System.Drawing.SystemColors.Window
        Me.txtHydration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHydration.DoScaling = False
        Me.txtHydration.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHydration.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtHydration.FormatRounded = True
        Me.txtHydration.FormatString = "0.000"
        Me.txtHydration.FormatWithString = True
        Me.txtHydration.Location = New System.Drawing.Point(310, 19)
        Me.txtHydration.LowerLimit = -1.0E+38R
        Me.txtHydration.MaxLength = 0
        Me.txtHydration.Name = "txtHydration"
        Me.txtHydration.NextControl = Nothing
        Me.txtHydration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHydration.ScaleFactor = 0.0R
        Me.txtHydration.SignificantFigures = 3
        Me.txtHydration.Size = New System.Drawing.Size(44, 19)
        Me.txtHydration.TabIndex = 168
        Me.txtHydration.TestRange = False
        Me.txtHydration.Text = "0.365"
        Me.txtHydration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtHydration, "Sample hydration (in grams per gram)")
        Me.txtHydration.UpperLimit = 1.0E+38R
        Me.txtHydration.Value = 0.3646R
        '
        'txt2b
        '
        Me.txt2b.AcceptsReturn = True
        Me.txt2b.BackColor = System.Drawing.SystemColors.Window
        Me.txt2b.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt2b.DoScaling = False
        Me.txt2b.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2b.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txt2b.FormatRounded = True
        Me.txt2b.FormatString = ""
        Me.txt2b.FormatWithString = False
        Me.txt2b.Location = New System.Drawing.Point(580, 16)
        Me.txt2b.LowerLimit = -1.0E+38R
        Me.txt2b.MaxLength = 0
        Me.txt2b.Name = "txt2b"
        Me.txt2b.NextControl = Nothing
        Me.txt2b.ReadOnly = True
        Me.txt2b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2b.ScaleFactor = 10000000.0R
        Me.txt2b.SignificantFigures = 3
        Me.txt2b.Size = New System.Drawing.Size(34, 19)
        Me.txt2b.TabIndex = 177
        Me.txt2b.TestRange = False
        Me.txt2b.Text = "3.13"
        Me.txt2b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt2b, "Ellipsoid minor axis total length, rod diameter, or disk height")
        Me.txt2b.UpperLimit = 1.0E+38R
        Me.txt2b.Value = 3.13R
        '
        'txt2a
        '
        Me.txt2a.AcceptsReturn = True
        Me.txt2a.BackColor = System.Drawing.SystemColors.Window
        Me.txt2a.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt2a.DoScaling = False
        Me.txt2a.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2a.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txt2a.FormatRounded = True
        Me.txt2a.FormatString = ""
        Me.txt2a.FormatWithString = False
        Me.txt2a.Location = New System.Drawing.Point(480, 16)
        Me.txt2a.LowerLimit = -1.0E+38R
        Me.txt2a.MaxLength = 0
        Me.txt2a.Name = "txt2a"
        Me.txt2a.NextControl = Nothing
        Me.txt2a.ReadOnly = True
        Me.txt2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2a.ScaleFactor = 10000000.0R
        Me.txt2a.SignificantFigures = 3
        Me.txt2a.Size = New System.Drawing.Size(34, 19)
        Me.txt2a.TabIndex = 176
        Me.txt2a.TestRange = False
        Me.txt2a.Text = "13.2"
        Me.txt2a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt2a, "Ellipsoid major axis total length, rod length, or disk diameter")
        Me.txt2a.UpperLimit = 1.0E+38R
        Me.txt2a.Value = 13.2R
        '
        'txtAoverB
        '
        Me.txtAoverB.AcceptsReturn = True
        Me.txtAoverB.BackColor = System.Drawing.SystemColors.Window
        Me.txtAoverB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAoverB.DoScaling = False
        Me.txtAoverB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAoverB.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtAoverB.FormatRounded = True
        Me.txtAoverB.FormatString = ""
        Me.txtAoverB.FormatWithString = False
        Me.txtAoverB.Location = New System.Drawing.Point(371, 16)
        Me.txtAoverB.LowerLimit = 1.0R
        Me.txtAoverB.MaxLength = 0
        Me.txtAoverB.Name = "txtAoverB"
        Me.txtAoverB.NextControl = Nothing
        Me.txtAoverB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAoverB.ScaleFactor = 0.0R
        Me.txtAoverB.SignificantFigures = 3
        Me.txtAoverB.Size = New System.Drawing.Size(44, 19)
        Me.txtAoverB.TabIndex = 175
        Me.txtAoverB.TestRange = True
        Me.txtAoverB.Text = "1"
        Me.txtAoverB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtAoverB, "Ellipsoid axial ratio, rod length/diameter ratio, or disk diameter/height ratio")
        Me.txtAoverB.UpperLimit = 1000.0R
        Me.txtAoverB.Value = 1.0R
        '
        'optRod
        '
        Me.optRod.BackColor = System.Drawing.SystemColors.Control
        Me.optRod.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRod.Location = New System.Drawing.Point(222, 17)
        Me.optRod.Name = "optRod"
        Me.optRod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRod.Size = New System.Drawing.Size(65, 17)
        Me.optRod.TabIndex = 174
        Me.optRod.Text = "&Rod"
        Me.ToolTip1.SetToolTip(Me.optRod, "Set assumed shape as a rod (cylinder with length/diameter ratio > 1")
        Me.optRod.UseVisualStyleBackColor = False
        '
        'optOblate
        '
        Me.optOblate.BackColor = System.Drawing.SystemColors.Control
        Me.optOblate.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOblate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOblate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOblate.Location = New System.Drawing.Point(116, 17)
        Me.optOblate.Name = "optOblate"
        Me.optOblate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOblate.Size = New System.Drawing.Size(106, 17)
        Me.optOblate.TabIndex = 173
        Me.optOblate.Text = "&Oblate ellipsoid"
        Me.ToolTip1.SetToolTip(Me.optOblate, "Set assumed shape as an oblate ellipsoid of revolution")
        Me.optOblate.UseVisualStyleBackColor = False
        '
        'optProlate
        '
        Me.optProlate.BackColor = System.Drawing.SystemColors.Control
        Me.optProlate.Checked = True
        Me.optProlate.Cursor = System.Windows.Forms.Cursors.Default
        Me.optProlate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optProlate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optProlate.Location = New System.Drawing.Point(8, 17)
        Me.optProlate.Name = "optProlate"
        Me.optProlate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optProlate.Size = New System.Drawing.Size(120, 17)
        Me.optProlate.TabIndex = 172
        Me.optProlate.TabStop = True
        Me.optProlate.Text = "&Prolate ellipsoid"
        Me.ToolTip1.SetToolTip(Me.optProlate, "Set assumed shape as a prolate ellipsoid of revolution")
        Me.optProlate.UseVisualStyleBackColor = False
        '
        'optDisk
        '
        Me.optDisk.BackColor = System.Drawing.SystemColors.Control
        Me.optDisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDisk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDisk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDisk.Location = New System.Drawing.Point(270, 17)
        Me.optDisk.Name = "optDisk"
        Me.optDisk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDisk.Size = New System.Drawing.Size(48, 17)
        Me.optDisk.TabIndex = 178
        Me.optDisk.Text = "&Disk"
        Me.ToolTip1.SetToolTip(Me.optDisk, "Set assumed shape as a disk (cylinder with diameter/height ratio > 1")
        Me.optDisk.UseVisualStyleBackColor = False
        '
        'cmdSaveSample
        '
        Me.cmdSaveSample.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveSample.Image = CType(resources.GetObject("cmdSaveSample.Image"), System.Drawing.Image)
        Me.cmdSaveSample.Location = New System.Drawing.Point(602, 28)
        Me.cmdSaveSample.Name = "cmdSaveSample"
        Me.cmdSaveSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveSample.Size = New System.Drawing.Size(21, 20)
        Me.cmdSaveSample.TabIndex = 2
        Me.cmdSaveSample.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSaveSample, "Save sample record to database")
        Me.cmdSaveSample.UseVisualStyleBackColor = False
        '
        'cmdSaveBuffer
        '
        Me.cmdSaveBuffer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveBuffer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveBuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveBuffer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveBuffer.Image = CType(resources.GetObject("cmdSaveBuffer.Image"), System.Drawing.Image)
        Me.cmdSaveBuffer.Location = New System.Drawing.Point(602, 27)
        Me.cmdSaveBuffer.Name = "cmdSaveBuffer"
        Me.cmdSaveBuffer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveBuffer.Size = New System.Drawing.Size(21, 20)
        Me.cmdSaveBuffer.TabIndex = 38
        Me.cmdSaveBuffer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSaveBuffer, "Save solvent record to database")
        Me.cmdSaveBuffer.UseVisualStyleBackColor = False
        '
        'cmdSaveVelExp
        '
        Me.cmdSaveVelExp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveVelExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveVelExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveVelExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveVelExp.Image = CType(resources.GetObject("cmdSaveVelExp.Image"), System.Drawing.Image)
        Me.cmdSaveVelExp.Location = New System.Drawing.Point(582, 24)
        Me.cmdSaveVelExp.Name = "cmdSaveVelExp"
        Me.cmdSaveVelExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveVelExp.Size = New System.Drawing.Size(24, 20)
        Me.cmdSaveVelExp.TabIndex = 112
        Me.cmdSaveVelExp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSaveVelExp, "Save velocity experiment record to database")
        Me.cmdSaveVelExp.UseVisualStyleBackColor = False
        '
        'cmdSaveEqExp
        '
        Me.cmdSaveEqExp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveEqExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveEqExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveEqExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveEqExp.Image = CType(resources.GetObject("cmdSaveEqExp.Image"), System.Drawing.Image)
        Me.cmdSaveEqExp.Location = New System.Drawing.Point(582, 24)
        Me.cmdSaveEqExp.Name = "cmdSaveEqExp"
        Me.cmdSaveEqExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveEqExp.Size = New System.Drawing.Size(21, 20)
        Me.cmdSaveEqExp.TabIndex = 133
        Me.cmdSaveEqExp.Text = "133"
        Me.cmdSaveEqExp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSaveEqExp, "Save equilibrium experiment record to database")
        Me.cmdSaveEqExp.UseVisualStyleBackColor = False
        '
        'cmdSaveDiffExp
        '
        Me.cmdSaveDiffExp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveDiffExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveDiffExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveDiffExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveDiffExp.Image = CType(resources.GetObject("cmdSaveDiffExp.Image"), System.Drawing.Image)
        Me.cmdSaveDiffExp.Location = New System.Drawing.Point(582, 24)
        Me.cmdSaveDiffExp.Name = "cmdSaveDiffExp"
        Me.cmdSaveDiffExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveDiffExp.Size = New System.Drawing.Size(21, 20)
        Me.cmdSaveDiffExp.TabIndex = 92
        Me.cmdSaveDiffExp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSaveDiffExp, "Save diffusion experiment record to database")
        Me.cmdSaveDiffExp.UseVisualStyleBackColor = False
        '
        'cmdSaveResult
        '
        Me.cmdSaveResult.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveResult.Image = CType(resources.GetObject("cmdSaveResult.Image"), System.Drawing.Image)
        Me.cmdSaveResult.Location = New System.Drawing.Point(590, 22)
        Me.cmdSaveResult.Name = "cmdSaveResult"
        Me.cmdSaveResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveResult.Size = New System.Drawing.Size(21, 20)
        Me.cmdSaveResult.TabIndex = 152
        Me.cmdSaveResult.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSaveResult, "Save result record to database")
        Me.cmdSaveResult.UseVisualStyleBackColor = False
        '
        'txtNewBufpH
        '
        Me.txtNewBufpH.DoScaling = False
        Me.txtNewBufpH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewBufpH.FormatRounded = False
        Me.txtNewBufpH.FormatString = "#0.00"
        Me.txtNewBufpH.FormatWithString = True
        Me.txtNewBufpH.Location = New System.Drawing.Point(611, 378)
        Me.txtNewBufpH.LowerLimit = 0.0R
        Me.txtNewBufpH.Name = "txtNewBufpH"
        Me.txtNewBufpH.NextControl = Me.cmdSaveBufferComp
        Me.txtNewBufpH.ScaleFactor = 0.0R
        Me.txtNewBufpH.SignificantFigures = 5
        Me.txtNewBufpH.Size = New System.Drawing.Size(44, 20)
        Me.txtNewBufpH.TabIndex = 60
        Me.txtNewBufpH.TestRange = True
        Me.txtNewBufpH.Text = "7.00"
        Me.txtNewBufpH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtNewBufpH, "Note that this value is just a descriptor; it is not used in the calculations")
        Me.txtNewBufpH.UpperLimit = 14.0R
        Me.txtNewBufpH.Value = 7.0R
        '
        'cmdSaveBufferComp
        '
        Me.cmdSaveBufferComp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveBufferComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveBufferComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveBufferComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveBufferComp.Location = New System.Drawing.Point(320, 492)
        Me.cmdSaveBufferComp.Name = "cmdSaveBufferComp"
        Me.cmdSaveBufferComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveBufferComp.Size = New System.Drawing.Size(150, 25)
        Me.cmdSaveBufferComp.TabIndex = 25
        Me.cmdSaveBufferComp.Text = "Save to &Database"
        Me.cmdSaveBufferComp.UseVisualStyleBackColor = False
        '
        'txtPeptideNMer
        '
        Me.txtPeptideNMer.BackColor = System.Drawing.SystemColors.Window
        Me.txtPeptideNMer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPeptideNMer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeptideNMer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPeptideNMer.Location = New System.Drawing.Point(148, 21)
        Me.txtPeptideNMer.MaxLength = 0
        Me.txtPeptideNMer.Name = "txtPeptideNMer"
        Me.txtPeptideNMer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPeptideNMer.Size = New System.Drawing.Size(24, 20)
        Me.txtPeptideNMer.TabIndex = 14
        Me.txtPeptideNMer.Text = "2"
        Me.txtPeptideNMer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPeptideNMer, "Stoichiometry of the oligomer")
        '
        'txtChainNumber
        '
        Me.txtChainNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtChainNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtChainNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChainNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtChainNumber.Location = New System.Drawing.Point(142, 20)
        Me.txtChainNumber.MaxLength = 0
        Me.txtChainNumber.Name = "txtChainNumber"
        Me.txtChainNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChainNumber.Size = New System.Drawing.Size(24, 20)
        Me.txtChainNumber.TabIndex = 14
        Me.txtChainNumber.Text = "1"
        Me.txtChainNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtChainNumber, "Total # of chains for this AA composition")
        '
        'chkAddCovolume
        '
        Me.chkAddCovolume.AutoSize = True
        Me.chkAddCovolume.Location = New System.Drawing.Point(10, 40)
        Me.chkAddCovolume.Name = "chkAddCovolume"
        Me.chkAddCovolume.Size = New System.Drawing.Size(147, 17)
        Me.chkAddCovolume.TabIndex = 1
        Me.chkAddCovolume.Text = "Include Traube co&volume"
        Me.ToolTip1.SetToolTip(Me.chkAddCovolume, "Add one Traube covolume term to the vbar calculation")
        Me.chkAddCovolume.UseVisualStyleBackColor = True
        '
        'chkAddTerminii
        '
        Me.chkAddTerminii.AutoSize = True
        Me.chkAddTerminii.Location = New System.Drawing.Point(10, 19)
        Me.chkAddTerminii.Name = "chkAddTerminii"
        Me.chkAddTerminii.Size = New System.Drawing.Size(135, 17)
        Me.chkAddTerminii.TabIndex = 0
        Me.chkAddTerminii.Text = "&Include terminal groups"
        Me.ToolTip1.SetToolTip(Me.chkAddTerminii, "Include the N- and C-terminal groups in the vbar and dn/dc calculations")
        Me.chkAddTerminii.UseVisualStyleBackColor = True
        '
        'cmdRecalcDnDc
        '
        Me.cmdRecalcDnDc.Location = New System.Drawing.Point(242, 168)
        Me.cmdRecalcDnDc.Name = "cmdRecalcDnDc"
        Me.cmdRecalcDnDc.Size = New System.Drawing.Size(111, 28)
        Me.cmdRecalcDnDc.TabIndex = 129
        Me.cmdRecalcDnDc.Text = "&Recalculate"
        Me.ToolTip1.SetToolTip(Me.cmdRecalcDnDc, "Click to recalculate after changing the wavelength, solvent refractive index, or " & _
        "temperature")
        Me.cmdRecalcDnDc.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EstimatingDatabaseMenu, Me.HelpMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(665, 27)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuOpenDatabase, Me.ToolStripSeparator1, Me.mnuSaveSample, Me.mnuSaveBuffer, Me.mnuSaveVelExperiment, Me.mnuSaveEqExperiment, Me.mnuSaveDiffExperiment, Me.mnuSaveResults, Me.mnuSaveSDilution, Me.mnuSaveDDilution, Me.ToolStripSeparator2, Me.mnuSaveDefaults, Me.ToolStripSeparator3, Me.mnuImportV1Database, Me.mnuImportV2Database, Me.ToolStripSeparator4, Me.mnuExit})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(41, 23)
        Me.FileMenu.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(397, 24)
        Me.mnuFileNew.Text = "New data entry form"
        '
        'mnuOpenDatabase
        '
        Me.mnuOpenDatabase.Name = "mnuOpenDatabase"
        Me.mnuOpenDatabase.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpenDatabase.Size = New System.Drawing.Size(397, 24)
        Me.mnuOpenDatabase.Text = "Open different database..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(394, 6)
        '
        'mnuSaveSample
        '
        Me.mnuSaveSample.Name = "mnuSaveSample"
        Me.mnuSaveSample.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveSample.Text = "Save sample info to database...."
        '
        'mnuSaveBuffer
        '
        Me.mnuSaveBuffer.Name = "mnuSaveBuffer"
        Me.mnuSaveBuffer.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveBuffer.Text = "Save buffer info to database..."
        '
        'mnuSaveVelExperiment
        '
        Me.mnuSaveVelExperiment.Name = "mnuSaveVelExperiment"
        Me.mnuSaveVelExperiment.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveVelExperiment.Text = "Save velocity experiment info to database..."
        '
        'mnuSaveEqExperiment
        '
        Me.mnuSaveEqExperiment.Name = "mnuSaveEqExperiment"
        Me.mnuSaveEqExperiment.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveEqExperiment.Text = "Save equilibrium experiment info to database..."
        '
        'mnuSaveDiffExperiment
        '
        Me.mnuSaveDiffExperiment.Name = "mnuSaveDiffExperiment"
        Me.mnuSaveDiffExperiment.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveDiffExperiment.Text = "Save diffusion experiment info to database..."
        '
        'mnuSaveResults
        '
        Me.mnuSaveResults.Name = "mnuSaveResults"
        Me.mnuSaveResults.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveResults.Text = "Save results to database..."
        '
        'mnuSaveSDilution
        '
        Me.mnuSaveSDilution.Name = "mnuSaveSDilution"
        Me.mnuSaveSDilution.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveSDilution.Text = "Save sedimentation dilution series info to database..."
        '
        'mnuSaveDDilution
        '
        Me.mnuSaveDDilution.Name = "mnuSaveDDilution"
        Me.mnuSaveDDilution.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveDDilution.Text = "Save diffusion dilution series info to database..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(394, 6)
        '
        'mnuSaveDefaults
        '
        Me.mnuSaveDefaults.Name = "mnuSaveDefaults"
        Me.mnuSaveDefaults.Size = New System.Drawing.Size(397, 24)
        Me.mnuSaveDefaults.Text = "Alter program defaults..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(394, 6)
        '
        'mnuImportV1Database
        '
        Me.mnuImportV1Database.Name = "mnuImportV1Database"
        Me.mnuImportV1Database.Size = New System.Drawing.Size(397, 24)
        Me.mnuImportV1Database.Text = "Import version 1 database..."
        '
        'mnuImportV2Database
        '
        Me.mnuImportV2Database.Name = "mnuImportV2Database"
        Me.mnuImportV2Database.Size = New System.Drawing.Size(397, 24)
        Me.mnuImportV2Database.Text = "Import version 2 database..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(394, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(397, 24)
        Me.mnuExit.Text = "Exit"
        '
        'EstimatingDatabaseMenu
        '
        Me.EstimatingDatabaseMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpdateAmino, Me.mnuUpdateConjugates, Me.mnuUpdateSolutes, Me.mnuUpdateDensity, Me.mnuUpdateViscosity, Me.mnuUpdateRefraction, Me.mnuUpdateExtinction, Me.mnuUpdateDenaturants})
        Me.EstimatingDatabaseMenu.Name = "EstimatingDatabaseMenu"
        Me.EstimatingDatabaseMenu.Size = New System.Drawing.Size(146, 23)
        Me.EstimatingDatabaseMenu.Text = "&Estimating Database"
        '
        'mnuUpdateAmino
        '
        Me.mnuUpdateAmino.Name = "mnuUpdateAmino"
        Me.mnuUpdateAmino.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateAmino.Text = "Update amino acid data..."
        '
        'mnuUpdateConjugates
        '
        Me.mnuUpdateConjugates.Name = "mnuUpdateConjugates"
        Me.mnuUpdateConjugates.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateConjugates.Text = "Update conjugates data..."
        '
        'mnuUpdateSolutes
        '
        Me.mnuUpdateSolutes.Name = "mnuUpdateSolutes"
        Me.mnuUpdateSolutes.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateSolutes.Text = "Update defined solutes"
        '
        'mnuUpdateDensity
        '
        Me.mnuUpdateDensity.Name = "mnuUpdateDensity"
        Me.mnuUpdateDensity.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateDensity.Text = "Update solute density data..."
        '
        'mnuUpdateViscosity
        '
        Me.mnuUpdateViscosity.Name = "mnuUpdateViscosity"
        Me.mnuUpdateViscosity.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateViscosity.Text = "Update solute viscosity data..."
        '
        'mnuUpdateRefraction
        '
        Me.mnuUpdateRefraction.Name = "mnuUpdateRefraction"
        Me.mnuUpdateRefraction.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateRefraction.Text = "Update solute refractive index data..."
        '
        'mnuUpdateExtinction
        '
        Me.mnuUpdateExtinction.Name = "mnuUpdateExtinction"
        Me.mnuUpdateExtinction.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateExtinction.Text = "Update extinction spectrum data..."
        '
        'mnuUpdateDenaturants
        '
        Me.mnuUpdateDenaturants.Name = "mnuUpdateDenaturants"
        Me.mnuUpdateDenaturants.Size = New System.Drawing.Size(300, 24)
        Me.mnuUpdateDenaturants.Text = "Update defined denaturant data..."
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me.ToolStripSeparator5, Me.mnuAbout})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(49, 23)
        Me.HelpMenu.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.ShortcutKeyDisplayString = "Ctrl+F1"
        Me.mnuHelpContents.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuHelpContents.Size = New System.Drawing.Size(193, 24)
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(193, 24)
        Me.mnuHelpIndex.Text = "&Index"
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Size = New System.Drawing.Size(193, 24)
        Me.mnuHelpSearch.Text = "&Search"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(190, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(193, 24)
        Me.mnuAbout.Text = "&About SEDNTERP..."
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.tabMain)
        Me.pnlMain.Location = New System.Drawing.Point(0, 26)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(665, 529)
        Me.pnlMain.TabIndex = 2
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me._tabMain_TabPage0)
        Me.tabMain.Controls.Add(Me._tabMain_TabPage2)
        Me.tabMain.Controls.Add(Me._tabMain_TabPage1)
        Me.tabMain.Controls.Add(Me._tabMain_TabPage3)
        Me.tabMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpNavigator(Me.tabMain, System.Windows.Forms.HelpNavigator.Topic)
        Me.tabMain.ItemSize = New System.Drawing.Size(42, 23)
        Me.tabMain.Location = New System.Drawing.Point(5, 3)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Drawing.Point(14, 3)
        Me.tabMain.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.tabMain, True)
        Me.tabMain.Size = New System.Drawing.Size(658, 522)
        Me.tabMain.TabIndex = 1
        '
        '_tabMain_TabPage0
        '
        Me._tabMain_TabPage0.Controls.Add(Me.grpHydration)
        Me._tabMain_TabPage0.Controls.Add(Me.GroupBox1)
        Me._tabMain_TabPage0.Controls.Add(Me.grpVbar)
        Me._tabMain_TabPage0.Controls.Add(Me.grpMW)
        Me._tabMain_TabPage0.Controls.Add(Me.grpKs)
        Me._tabMain_TabPage0.Controls.Add(Me._lbl1_7)
        Me._tabMain_TabPage0.Controls.Add(Me.cmbSampleName)
        Me._tabMain_TabPage0.Controls.Add(Me.Label1)
        Me._tabMain_TabPage0.Controls.Add(Me.cmbSampleSort)
        Me._tabMain_TabPage0.Controls.Add(Me.cmdSaveSample)
        Me.HelpProvider1.SetHelpKeyword(Me._tabMain_TabPage0, "The_Sample_Major_Tab.html")
        Me.HelpProvider1.SetHelpNavigator(Me._tabMain_TabPage0, System.Windows.Forms.HelpNavigator.Topic)
        Me._tabMain_TabPage0.Location = New System.Drawing.Point(4, 27)
        Me._tabMain_TabPage0.Name = "_tabMain_TabPage0"
        Me.HelpProvider1.SetShowHelp(Me._tabMain_TabPage0, True)
        Me._tabMain_TabPage0.Size = New System.Drawing.Size(650, 491)
        Me._tabMain_TabPage0.TabIndex = 0
        Me._tabMain_TabPage0.Text = "Sample Properties"
        '
        'grpHydration
        '
        Me.grpHydration.BackColor = System.Drawing.SystemColors.Control
        Me.grpHydration.Controls.Add(Me.chkHydrDefault)
        Me.grpHydration.Controls.Add(Me.chkHydrUnknown)
        Me.grpHydration.Controls.Add(Me.txtHydr)
        Me.grpHydration.Controls.Add(Me.chkHydrKnown)
        Me.grpHydration.Controls.Add(Me.chkHydrFromComp)
        Me.grpHydration.Controls.Add(Me._lblUnits_3)
        Me.grpHydration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHydration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpHydration.Location = New System.Drawing.Point(25, 221)
        Me.grpHydration.Name = "grpHydration"
        Me.grpHydration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpHydration.Size = New System.Drawing.Size(600, 64)
        Me.grpHydration.TabIndex = 16
        Me.grpHydration.TabStop = False
        Me.grpHydration.Text = "&Hydration"
        '
        'txtHydr
        '
        Me.txtHydr.AcceptsReturn = True
        Me.txtHydr.BackColor = System.Drawing.SystemColors.Window
        Me.txtHydr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHydr.DoScaling = False
        Me.txtHydr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHydr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHydr.FormatRounded = False
        Me.txtHydr.FormatString = "##0.000"
        Me.txtHydr.FormatWithString = True
        Me.txtHydr.Location = New System.Drawing.Point(488, 26)
        Me.txtHydr.LowerLimit = 0.0R
        Me.txtHydr.MaxLength = 0
        Me.txtHydr.Name = "txtHydr"
        Me.txtHydr.NextControl = Me.txtKs
        Me.txtHydr.ReadOnly = True
        Me.txtHydr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHydr.ScaleFactor = 0.0R
        Me.txtHydr.SignificantFigures = 5
        Me.txtHydr.Size = New System.Drawing.Size(55, 20)
        Me.txtHydr.TabIndex = 21
        Me.txtHydr.TestRange = True
        Me.txtHydr.Text = "0.300"
        Me.txtHydr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHydr.UpperLimit = 100.0R
        Me.txtHydr.Value = 0.3R
        '
        'txtKs
        '
        Me.txtKs.AcceptsReturn = True
        Me.txtKs.BackColor = System.Drawing.SystemColors.Window
        Me.txtKs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKs.DoScaling = True
        Me.txtKs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKs.FormatRounded = False
        Me.txtKs.FormatString = "#0.00"
        Me.txtKs.FormatWithString = True
        Me.txtKs.Location = New System.Drawing.Point(488, 26)
        Me.txtKs.LowerLimit = -0.1R
        Me.txtKs.MaxLength = 0
        Me.txtKs.Name = "txtKs"
        Me.txtKs.NextControl = Me.txtKD
        Me.txtKs.ReadOnly = True
        Me.txtKs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKs.ScaleFactor = 1000.0R
        Me.txtKs.SignificantFigures = 5
        Me.txtKs.Size = New System.Drawing.Size(55, 20)
        Me.txtKs.TabIndex = 27
        Me.txtKs.TestRange = True
        Me.txtKs.Text = "9.00"
        Me.txtKs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKs.UpperLimit = 0.1R
        Me.txtKs.Value = 0.009R
        '
        'txtKD
        '
        Me.txtKD.AcceptsReturn = True
        Me.txtKD.BackColor = System.Drawing.SystemColors.Window
        Me.txtKD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKD.DoScaling = True
        Me.txtKD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKD.FormatRounded = False
        Me.txtKD.FormatString = "#0.00"
        Me.txtKD.FormatWithString = True
        Me.txtKD.Location = New System.Drawing.Point(488, 26)
        Me.txtKD.LowerLimit = -0.1R
        Me.txtKD.MaxLength = 0
        Me.txtKD.Name = "txtKD"
        Me.txtKD.NextControl = Nothing
        Me.txtKD.ReadOnly = True
        Me.txtKD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKD.ScaleFactor = 1000.0R
        Me.txtKD.SignificantFigures = 5
        Me.txtKD.Size = New System.Drawing.Size(55, 20)
        Me.txtKD.TabIndex = 33
        Me.txtKD.TestRange = True
    End Sub

End Class
