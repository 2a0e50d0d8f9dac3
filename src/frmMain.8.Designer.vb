Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.optMeasuredRstokes.BackColor = System.Drawing.SystemColors.Control
        Me.optMeasuredRstokes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMeasuredRstokes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMeasuredRstokes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMeasuredRstokes.Location = New System.Drawing.Point(367, 15)
        Me.optMeasuredRstokes.Name = "optMeasuredRstokes"
        Me.optMeasuredRstokes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMeasuredRstokes.Size = New System.Drawing.Size(89, 17)
        Me.optMeasuredRstokes.TabIndex = 116
        Me.optMeasuredRstokes.Text = "&Stokes radius"
        Me.ToolTip1.SetToolTip(Me.optMeasuredRstokes, "The SV data analysis returned both s and D, and both of those should be used in o" & _
        "ther calculations")
        Me.optMeasuredRstokes.UseVisualStyleBackColor = False
        '
        'lblMWfromSD
        '
        Me.lblMWfromSD.AutoSize = True
        Me.lblMWfromSD.BackColor = System.Drawing.SystemColors.Control
        Me.lblMWfromSD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMWfromSD.Enabled = False
        Me.lblMWfromSD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMWfromSD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMWfromSD.Location = New System.Drawing.Point(7, 93)
        Me.lblMWfromSD.Name = "lblMWfromSD"
        Me.lblMWfromSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMWfromSD.Size = New System.Drawing.Size(105, 13)
        Me.lblMWfromSD.TabIndex = 220
        Me.lblMWfromSD.Text = "Mass (from s/D) [Da]"
        Me.lblMWfromSD.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblMWfromSD, "Molar mass computed by combining sedimentation and diffusion data")
        '
        'chkApplyBufToDiff
        '
        Me.chkApplyBufToDiff.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkApplyBufToDiff.AutoCheck = False
        Me.chkApplyBufToDiff.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkApplyBufToDiff.Location = New System.Drawing.Point(300, 20)
        Me.chkApplyBufToDiff.Name = "chkApplyBufToDiff"
        Me.chkApplyBufToDiff.Size = New System.Drawing.Size(83, 24)
        Me.chkApplyBufToDiff.TabIndex = 2
        Me.chkApplyBufToDiff.Text = "&Diffusion"
        Me.chkApplyBufToDiff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkApplyBufToDiff, "Set the diffusion experiment buffer as this buffer")
        Me.chkApplyBufToDiff.UseVisualStyleBackColor = False
        '
        'chkApplyBufToEq
        '
        Me.chkApplyBufToEq.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkApplyBufToEq.AutoCheck = False
        Me.chkApplyBufToEq.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkApplyBufToEq.Location = New System.Drawing.Point(149, 21)
        Me.chkApplyBufToEq.Name = "chkApplyBufToEq"
        Me.chkApplyBufToEq.Size = New System.Drawing.Size(144, 24)
        Me.chkApplyBufToEq.TabIndex = 1
        Me.chkApplyBufToEq.Text = "Sedimentation &Equilibrium"
        Me.chkApplyBufToEq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkApplyBufToEq, "Set the equlibrium experiment buffer as this buffer")
        Me.chkApplyBufToEq.UseVisualStyleBackColor = False
        '
        'chkApplyBufToVel
        '
        Me.chkApplyBufToVel.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkApplyBufToVel.AutoCheck = False
        Me.chkApplyBufToVel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkApplyBufToVel.Location = New System.Drawing.Point(9, 21)
        Me.chkApplyBufToVel.Name = "chkApplyBufToVel"
        Me.chkApplyBufToVel.Size = New System.Drawing.Size(132, 24)
        Me.chkApplyBufToVel.TabIndex = 0
        Me.chkApplyBufToVel.Text = "Sedimentation &Velocity"
        Me.chkApplyBufToVel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkApplyBufToVel, "Set the velocity experiment buffer as this buffer")
        Me.chkApplyBufToVel.UseVisualStyleBackColor = False
        '
        'chkHydrDefault
        '
        Me.chkHydrDefault.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHydrDefault.AutoCheck = False
        Me.chkHydrDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkHydrDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHydrDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHydrDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHydrDefault.Location = New System.Drawing.Point(390, 24)
        Me.chkHydrDefault.Name = "chkHydrDefault"
        Me.chkHydrDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHydrDefault.Size = New System.Drawing.Size(81, 24)
        Me.chkHydrDefault.TabIndex = 20
        Me.chkHydrDefault.Text = "Default"
        Me.chkHydrDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkHydrDefault, "Set to the default value (which the user can change)")
        Me.chkHydrDefault.UseVisualStyleBackColor = False
        '
        'chkHydrUnknown
        '
        Me.chkHydrUnknown.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHydrUnknown.AutoCheck = False
        Me.chkHydrUnknown.BackColor = System.Drawing.SystemColors.Control
        Me.chkHydrUnknown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHydrUnknown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHydrUnknown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHydrUnknown.Location = New System.Drawing.Point(8, 24)
        Me.chkHydrUnknown.Name = "chkHydrUnknown"
        Me.chkHydrUnknown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHydrUnknown.Size = New System.Drawing.Size(112, 24)
        Me.chkHydrUnknown.TabIndex = 17
        Me.chkHydrUnknown.Text = "Unknown"
        Me.chkHydrUnknown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkHydrUnknown, "Assume the hydration is completely unknown, allowing calculation of only upper an" & _
        "d lower limits for many hydrodynamic properties")
        Me.chkHydrUnknown.UseVisualStyleBackColor = False
        '
        'chkHydrKnown
        '
        Me.chkHydrKnown.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHydrKnown.AutoCheck = False
        Me.chkHydrKnown.BackColor = System.Drawing.SystemColors.Control
        Me.chkHydrKnown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHydrKnown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHydrKnown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHydrKnown.Location = New System.Drawing.Point(128, 24)
        Me.chkHydrKnown.Name = "chkHydrKnown"
        Me.chkHydrKnown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHydrKnown.Size = New System.Drawing.Size(132, 24)
        Me.chkHydrKnown.TabIndex = 18
        Me.chkHydrKnown.Text = "Use Known Value"
        Me.chkHydrKnown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkHydrKnown, "Use a hydration value known independent experiments or the literature")
        Me.chkHydrKnown.UseVisualStyleBackColor = False
        '
        'chkHydrFromComp
        '
        Me.chkHydrFromComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHydrFromComp.AutoCheck = False
        Me.chkHydrFromComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkHydrFromComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHydrFromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHydrFromComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHydrFromComp.Location = New System.Drawing.Point(268, 24)
        Me.chkHydrFromComp.Name = "chkHydrFromComp"
        Me.chkHydrFromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHydrFromComp.Size = New System.Drawing.Size(114, 24)
        Me.chkHydrFromComp.TabIndex = 19
        Me.chkHydrFromComp.Text = "From Composition..."
        Me.chkHydrFromComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkHydrFromComp, "Use a value calculated based on the sample composition")
        Me.chkHydrFromComp.UseVisualStyleBackColor = False
        '
        'chkEvaluateKD
        '
        Me.chkEvaluateKD.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEvaluateKD.AutoCheck = False
        Me.chkEvaluateKD.BackColor = System.Drawing.SystemColors.Control
        Me.chkEvaluateKD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEvaluateKD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEvaluateKD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEvaluateKD.Location = New System.Drawing.Point(268, 24)
        Me.chkEvaluateKD.Name = "chkEvaluateKD"
        Me.chkEvaluateKD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEvaluateKD.Size = New System.Drawing.Size(114, 24)
        Me.chkEvaluateKD.TabIndex = 32
        Me.chkEvaluateKD.Text = "Evaluate kD..."
        Me.chkEvaluateKD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkEvaluateKD, "Fit experimental D values at multiple concentrations")
        Me.chkEvaluateKD.UseVisualStyleBackColor = False
        '
        'chkKDDefault
        '
        Me.chkKDDefault.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkKDDefault.AutoCheck = False
        Me.chkKDDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkKDDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkKDDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKDDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKDDefault.Location = New System.Drawing.Point(390, 24)
        Me.chkKDDefault.Name = "chkKDDefault"
        Me.chkKDDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKDDefault.Size = New System.Drawing.Size(81, 24)
        Me.chkKDDefault.TabIndex = 31
        Me.chkKDDefault.Text = "Default"
        Me.chkKDDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkKDDefault, "Set to the default value (which the user can change)")
        Me.chkKDDefault.UseVisualStyleBackColor = False
        '
        'chkKDUnknown
        '
        Me.chkKDUnknown.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkKDUnknown.AutoCheck = False
        Me.chkKDUnknown.BackColor = System.Drawing.SystemColors.Control
        Me.chkKDUnknown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkKDUnknown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKDUnknown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKDUnknown.Location = New System.Drawing.Point(8, 24)
        Me.chkKDUnknown.Name = "chkKDUnknown"
        Me.chkKDUnknown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKDUnknown.Size = New System.Drawing.Size(112, 24)
        Me.chkKDUnknown.TabIndex = 29
        Me.chkKDUnknown.Text = "Unknown"
        Me.chkKDUnknown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkKDUnknown, "Assume the value of kD is completely unknown, and make no concentration correctio" & _
        "ns on diffusion coefficients")
        Me.chkKDUnknown.UseVisualStyleBackColor = False
        '
        'chkKDKnown
        '
        Me.chkKDKnown.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkKDKnown.AutoCheck = False
        Me.chkKDKnown.BackColor = System.Drawing.SystemColors.Control
        Me.chkKDKnown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkKDKnown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKDKnown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKDKnown.Location = New System.Drawing.Point(128, 24)
        Me.chkKDKnown.Name = "chkKDKnown"
        Me.chkKDKnown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKDKnown.Size = New System.Drawing.Size(132, 24)
        Me.chkKDKnown.TabIndex = 30
        Me.chkKDKnown.Text = "Use Known Value"
        Me.chkKDKnown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkKDKnown, "Use an independently known value for kD")
        Me.chkKDKnown.UseVisualStyleBackColor = False
        '
        'chkVBarDefault
        '
        Me.chkVBarDefault.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVBarDefault.AutoCheck = False
        Me.chkVBarDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkVBarDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVBarDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVBarDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVBarDefault.Location = New System.Drawing.Point(390, 24)
        Me.chkVBarDefault.Name = "chkVBarDefault"
        Me.chkVBarDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVBarDefault.Size = New System.Drawing.Size(81, 24)
        Me.chkVBarDefault.TabIndex = 13
        Me.chkVBarDefault.Text = "Default"
        Me.chkVBarDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkVBarDefault, "Set to the default value (which the user can change)")
        Me.chkVBarDefault.UseVisualStyleBackColor = False
        '
        'chkVbarLocked
        '
        Me.chkVbarLocked.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVbarLocked.AutoCheck = False
        Me.chkVbarLocked.BackColor = System.Drawing.SystemColors.Control
        Me.chkVbarLocked.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVbarLocked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVbarLocked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVbarLocked.Location = New System.Drawing.Point(8, 24)
        Me.chkVbarLocked.Name = "chkVbarLocked"
        Me.chkVbarLocked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVbarLocked.Size = New System.Drawing.Size(112, 24)
        Me.chkVbarLocked.TabIndex = 10
        Me.chkVbarLocked.Text = "Lock Known Value"
        Me.chkVbarLocked.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkVbarLocked, "Use a value known independently, and do NOT adjust that value for differences in " & _
        "temperature")
        Me.chkVbarLocked.UseVisualStyleBackColor = False
        '
        'chkVbarStandard
        '
        Me.chkVbarStandard.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVbarStandard.AutoCheck = False
        Me.chkVbarStandard.BackColor = System.Drawing.SystemColors.Control
        Me.chkVbarStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVbarStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVbarStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVbarStandard.Location = New System.Drawing.Point(128, 24)
        Me.chkVbarStandard.Name = "chkVbarStandard"
        Me.chkVbarStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVbarStandard.Size = New System.Drawing.Size(132, 24)
        Me.chkVbarStandard.TabIndex = 11
        Me.chkVbarStandard.Text = "Use Known Value"
        Me.chkVbarStandard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkVbarStandard, "Use a value known independently, and when needed adjust that value for difference" & _
        "s in temperature")
        Me.chkVbarStandard.UseVisualStyleBackColor = False
        '
        'chkVBarfromComp
        '
        Me.chkVBarfromComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVBarfromComp.AutoCheck = False
        Me.chkVBarfromComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkVBarfromComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVBarfromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVBarfromComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVBarfromComp.Location = New System.Drawing.Point(268, 24)
        Me.chkVBarfromComp.Name = "chkVBarfromComp"
        Me.chkVBarfromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVBarfromComp.Size = New System.Drawing.Size(114, 24)
        Me.chkVBarfromComp.TabIndex = 12
        Me.chkVBarfromComp.Text = "From Composition..."
        Me.chkVBarfromComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkVBarfromComp, "Use a value calculated based on the sample composition")
        Me.chkVBarfromComp.UseVisualStyleBackColor = False
        '
        'chkMWKnown
        '
        Me.chkMWKnown.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMWKnown.AutoCheck = False
        Me.chkMWKnown.BackColor = System.Drawing.SystemColors.Control
        Me.chkMWKnown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMWKnown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMWKnown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMWKnown.Location = New System.Drawing.Point(9, 24)
        Me.chkMWKnown.Name = "chkMWKnown"
        Me.chkMWKnown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMWKnown.Size = New System.Drawing.Size(115, 24)
        Me.chkMWKnown.TabIndex = 4
        Me.chkMWKnown.Text = "Use Known Value"
        Me.chkMWKnown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkMWKnown, "Use a value known independently (e.g. from mass spectroscopy)")
        Me.chkMWKnown.UseVisualStyleBackColor = False
        '
        'chkMWfromEq
        '
        Me.chkMWfromEq.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMWfromEq.AutoCheck = False
        Me.chkMWfromEq.BackColor = System.Drawing.SystemColors.Control
        Me.chkMWfromEq.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMWfromEq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMWfromEq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMWfromEq.Location = New System.Drawing.Point(132, 24)
        Me.chkMWfromEq.Name = "chkMWfromEq"
        Me.chkMWfromEq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMWfromEq.Size = New System.Drawing.Size(106, 24)
        Me.chkMWfromEq.TabIndex = 5
        Me.chkMWfromEq.Text = "From Sed. Equil..."
        Me.chkMWfromEq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkMWfromEq, "Use a value determined from sedimentation equilibrium (to be entered on the Exper" & _
        "imental Data tab)")
        Me.chkMWfromEq.UseVisualStyleBackColor = False
        '
        'chkMWfromSD
        '
        Me.chkMWfromSD.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMWfromSD.AutoCheck = False
        Me.chkMWfromSD.BackColor = System.Drawing.SystemColors.Control
        Me.chkMWfromSD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMWfromSD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMWfromSD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMWfromSD.Location = New System.Drawing.Point(247, 24)
        Me.chkMWfromSD.Name = "chkMWfromSD"
        Me.chkMWfromSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMWfromSD.Size = New System.Drawing.Size(101, 24)
        Me.chkMWfromSD.TabIndex = 6
        Me.chkMWfromSD.Text = "From s/D Ratio..."
        Me.chkMWfromSD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkMWfromSD, "Use a value determined from the ratio of sedimentation and diffusion coefficients" & _
        " (to be entered on the Experimental Data tab)")
        Me.chkMWfromSD.UseVisualStyleBackColor = False
        '
        'chkMWfromComp
        '
        Me.chkMWfromComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMWfromComp.AutoCheck = False
        Me.chkMWfromComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkMWfromComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMWfromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMWfromComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMWfromComp.Location = New System.Drawing.Point(356, 24)
        Me.chkMWfromComp.Name = "chkMWfromComp"
        Me.chkMWfromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMWfromComp.Size = New System.Drawing.Size(115, 24)
        Me.chkMWfromComp.TabIndex = 7
        Me.chkMWfromComp.Text = "From Composition..."
        Me.chkMWfromComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkMWfromComp, "Use a value calculated based on the sample composition")
        Me.chkMWfromComp.UseVisualStyleBackColor = False
        '
        'chkEvaluateKs
        '
        Me.chkEvaluateKs.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEvaluateKs.AutoCheck = False
        Me.chkEvaluateKs.BackColor = System.Drawing.SystemColors.Control
        Me.chkEvaluateKs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEvaluateKs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEvaluateKs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEvaluateKs.Location = New System.Drawing.Point(268, 24)
        Me.chkEvaluateKs.Name = "chkEvaluateKs"
        Me.chkEvaluateKs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEvaluateKs.Size = New System.Drawing.Size(114, 24)
        Me.chkEvaluateKs.TabIndex = 26
        Me.chkEvaluateKs.Text = "Evaluate ks..."
        Me.chkEvaluateKs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkEvaluateKs, "Fit experimental s values at multiple concentrations")
        Me.chkEvaluateKs.UseVisualStyleBackColor = False
        '
        'chkKsUnknown
        '
        Me.chkKsUnknown.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkKsUnknown.AutoCheck = False
        Me.chkKsUnknown.BackColor = System.Drawing.SystemColors.Control
        Me.chkKsUnknown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkKsUnknown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKsUnknown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKsUnknown.Location = New System.Drawing.Point(8, 24)
        Me.chkKsUnknown.Name = "chkKsUnknown"
        Me.chkKsUnknown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKsUnknown.Size = New System.Drawing.Size(112, 24)
        Me.chkKsUnknown.TabIndex = 23
        Me.chkKsUnknown.Text = "Unknown"
        Me.chkKsUnknown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkKsUnknown, "Assume the value of ks is completely unknown, and make no concentration correctio" & _
        "ns on sedimentation coefficients")
        Me.chkKsUnknown.UseVisualStyleBackColor = False
        '
        'chkKsKnown
        '
        Me.chkKsKnown.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkKsKnown.AutoCheck = False
        Me.chkKsKnown.BackColor = System.Drawing.SystemColors.Control
        Me.chkKsKnown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkKsKnown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKsKnown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKsKnown.Location = New System.Drawing.Point(128, 24)
        Me.chkKsKnown.Name = "chkKsKnown"
        Me.chkKsKnown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKsKnown.Size = New System.Drawing.Size(132, 24)
        Me.chkKsKnown.TabIndex = 24
        Me.chkKsKnown.Text = "Use Known Value"
        Me.chkKsKnown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkKsKnown, "Use an independently known value for ks")
        Me.chkKsKnown.UseVisualStyleBackColor = False
        '
        'chkKsDefault
        '
        Me.chkKsDefault.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkKsDefault.AutoCheck = False
        Me.chkKsDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkKsDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkKsDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKsDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKsDefault.Location = New System.Drawing.Point(390, 24)
        Me.chkKsDefault.Name = "chkKsDefault"
        Me.chkKsDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKsDefault.Size = New System.Drawing.Size(81, 24)
        Me.chkKsDefault.TabIndex = 25
        Me.chkKsDefault.Text = "Default"
        Me.chkKsDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkKsDefault, "Set to the default value (which the user can change)")
        Me.chkKsDefault.UseVisualStyleBackColor = False
        '
        'txtSolventTemperature
        '
        Me.txtSolventTemperature.AcceptsReturn = True
        Me.txtSolventTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.txtSolventTemperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSolventTemperature.DoScaling = False
        Me.txtSolventTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolventTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSolventTemperature.FormatRounded = False
        Me.txtSolventTemperature.FormatString = "##0.0"
        Me.txtSolventTemperature.FormatWithString = True
        Me.txtSolventTemperature.Location = New System.Drawing.Point(36, 24)
        Me.txtSolventTemperature.LowerLimit = 0R
        Me.txtSolventTemperature.MaxLength = 0
        Me.txtSolventTemperature.Name = "txtSolventTemperature"
        Me.txtSolventTemperature.NextControl = Nothing
        Me.txtSolventTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSolventTemperature.ScaleFactor = 0R
        Me.txtSolventTemperature.SignificantFigures = 5
        Me.txtSolventTemperature.Size = New System.Drawing.Size(41, 20)
        Me.txtSolventTemperature.TabIndex = 62
        Me.txtSolventTemperature.TestRange = True
        Me.txtSolventTemperature.Text = "20.0"
        Me.txtSolventTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtSolventTemperature, "The displayed density, viscosity, and RI will be at this temperature")
        Me.txtSolventTemperature.UpperLimit = 100R
        Me.txtSolventTemperature.Value = 20.0R
        '
        'chkRIDefault
        '
        Me.chkRIDefault.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRIDefault.AutoCheck = False
        Me.chkRIDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkRIDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRIDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRIDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRIDefault.Location = New System.Drawing.Point(374, 24)
        Me.chkRIDefault.Name = "chkRIDefault"
        Me.chkRIDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRIDefault.Size = New System.Drawing.Size(93, 24)
        Me.chkRIDefault.TabIndex = 57
        Me.chkRIDefault.Text = "Default"
        Me.chkRIDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRIDefault, "Set to the default value (which the user can change)")
        Me.chkRIDefault.UseVisualStyleBackColor = False
        '
        'chkRIFromComp
        '
        Me.chkRIFromComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRIFromComp.AutoCheck = False
        Me.chkRIFromComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkRIFromComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRIFromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRIFromComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRIFromComp.Location = New System.Drawing.Point(251, 24)
        Me.chkRIFromComp.Name = "chkRIFromComp"
        Me.chkRIFromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRIFromComp.Size = New System.Drawing.Size(115, 24)
        Me.chkRIFromComp.TabIndex = 56
        Me.chkRIFromComp.Text = "From Composition..."
        Me.chkRIFromComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRIFromComp, "Calculate based on the buffer composition (to be entered)")
        Me.chkRIFromComp.UseVisualStyleBackColor = False
        '
        'chkRIStandard
        '
        Me.chkRIStandard.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRIStandard.AutoCheck = False
        Me.chkRIStandard.BackColor = System.Drawing.SystemColors.Control
        Me.chkRIStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRIStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRIStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRIStandard.Location = New System.Drawing.Point(137, 24)
        Me.chkRIStandard.Name = "chkRIStandard"
        Me.chkRIStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRIStandard.Size = New System.Drawing.Size(106, 24)
        Me.chkRIStandard.TabIndex = 55
        Me.chkRIStandard.Text = "Adjust for Temp."
        Me.chkRIStandard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRIStandard, "Enter a measured value for some temperature, and when needed correct that value t" & _
        "o the current temperature")
        Me.chkRIStandard.UseVisualStyleBackColor = False
        '
        'chkRIExact
        '
        Me.chkRIExact.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRIExact.AutoCheck = False
        Me.chkRIExact.BackColor = System.Drawing.SystemColors.Control
        Me.chkRIExact.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRIExact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRIExact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRIExact.Location = New System.Drawing.Point(9, 24)
        Me.chkRIExact.Name = "chkRIExact"
        Me.chkRIExact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRIExact.Size = New System.Drawing.Size(120, 24)
        Me.chkRIExact.TabIndex = 54
        Me.chkRIExact.Text = "Lock Known Value"
        Me.chkRIExact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRIExact, "Enter and use a known value, even if measured at a different temperature or wave" & _
        "length")
        Me.chkRIExact.UseVisualStyleBackColor = False
        '
        'txtpH
        '
        Me.txtpH.AcceptsReturn = True
        Me.txtpH.BackColor = System.Drawing.SystemColors.Window
        Me.txtpH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtpH.DoScaling = False
        Me.txtpH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtpH.FormatRounded = False
        Me.txtpH.FormatString = "0.00"
        Me.txtpH.FormatWithString = True
        Me.txtpH.Location = New System.Drawing.Point(9, 24)
        Me.txtpH.LowerLimit = 0R
        Me.txtpH.MaxLength = 0
        Me.txtpH.Name = "txtpH"
        Me.txtpH.NextControl = Me.txtSolventTemperature
        Me.txtpH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtpH.ScaleFactor = 0R
        Me.txtpH.SignificantFigures = 5
        Me.txtpH.Size = New System.Drawing.Size(47, 20)
        Me.txtpH.TabIndex = 60
        Me.txtpH.TestRange = True
        Me.txtpH.Text = "7.00"
        Me.txtpH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtpH, "Note: the pH of your buffer (not directly used in calculations")
        Me.txtpH.UpperLimit = 14.0R
        Me.txtpH.Value = 7.0R
        '
        'chkViscExact
        '
        Me.chkViscExact.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkViscExact.AutoCheck = False
        Me.chkViscExact.BackColor = System.Drawing.SystemColors.Control
        Me.chkViscExact.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViscExact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViscExact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViscExact.Location = New System.Drawing.Point(9, 24)
        Me.chkViscExact.Name = "chkViscExact"
        Me.chkViscExact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViscExact.Size = New System.Drawing.Size(120, 24)
        Me.chkViscExact.TabIndex = 48
        Me.chkViscExact.Text = "Lock Known Value"
        Me.chkViscExact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkViscExact, "Enter and use a known value, even if measured at a different temperature")
        Me.chkViscExact.UseVisualStyleBackColor = False
        '
        'chkViscStandard
        '
        Me.chkViscStandard.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkViscStandard.AutoCheck = False
        Me.chkViscStandard.BackColor = System.Drawing.SystemColors.Control
        Me.chkViscStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViscStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViscStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViscStandard.Location = New System.Drawing.Point(137, 24)
        Me.chkViscStandard.Name = "chkViscStandard"
        Me.chkViscStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViscStandard.Size = New System.Drawing.Size(106, 24)
        Me.chkViscStandard.TabIndex = 49
        Me.chkViscStandard.Text = "Adjust for Temp."
        Me.chkViscStandard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkViscStandard, "Enter a measured value for some temperature, and when needed correct that value t" & _
        "o the current temperature")
        Me.chkViscStandard.UseVisualStyleBackColor = False
        '
        'chkViscFromComp
        '
        Me.chkViscFromComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkViscFromComp.AutoCheck = False
        Me.chkViscFromComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkViscFromComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViscFromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViscFromComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViscFromComp.Location = New System.Drawing.Point(251, 24)
        Me.chkViscFromComp.Name = "chkViscFromComp"
        Me.chkViscFromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViscFromComp.Size = New System.Drawing.Size(115, 24)
        Me.chkViscFromComp.TabIndex = 50
        Me.chkViscFromComp.Text = "From Composition..."
        Me.chkViscFromComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkViscFromComp, "Calculate based on the buffer composition (to be entered)")
        Me.chkViscFromComp.UseVisualStyleBackColor = False
        '
        'chkViscDefault
        '
        Me.chkViscDefault.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkViscDefault.AutoCheck = False
        Me.chkViscDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkViscDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViscDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViscDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViscDefault.Location = New System.Drawing.Point(374, 24)
        Me.chkViscDefault.Name = "chkViscDefault"
        Me.chkViscDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViscDefault.Size = New System.Drawing.Size(93, 24)
        Me.chkViscDefault.TabIndex = 51
        Me.chkViscDefault.Text = "Default"
        Me.chkViscDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkViscDefault, "Set to the default value (which the user can change)")
        Me.chkViscDefault.UseVisualStyleBackColor = False
        '
        'chkRhoExact
        '
        Me.chkRhoExact.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRhoExact.AutoCheck = False
        Me.chkRhoExact.BackColor = System.Drawing.SystemColors.Control
        Me.chkRhoExact.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRhoExact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRhoExact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRhoExact.Location = New System.Drawing.Point(9, 24)
        Me.chkRhoExact.Name = "chkRhoExact"
        Me.chkRhoExact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRhoExact.Size = New System.Drawing.Size(120, 24)
        Me.chkRhoExact.TabIndex = 42
        Me.chkRhoExact.Text = "Lock Known Value"
        Me.chkRhoExact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRhoExact, "Enter and use a known value, even if measured at a different temperature")
        Me.chkRhoExact.UseVisualStyleBackColor = False
        '
        'chkRhoStandard
        '
        Me.chkRhoStandard.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRhoStandard.AutoCheck = False
        Me.chkRhoStandard.BackColor = System.Drawing.SystemColors.Control
        Me.chkRhoStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRhoStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRhoStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRhoStandard.Location = New System.Drawing.Point(137, 24)
        Me.chkRhoStandard.Name = "chkRhoStandard"
        Me.chkRhoStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRhoStandard.Size = New System.Drawing.Size(106, 24)
        Me.chkRhoStandard.TabIndex = 43
        Me.chkRhoStandard.Text = "Adjust for Temp."
        Me.chkRhoStandard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRhoStandard, "Enter a measured value for some temperature, and when needed correct that value t" & _
        "o the current temperature")
        Me.chkRhoStandard.UseVisualStyleBackColor = False
        '
        'chkRhoFromComp
        '
        Me.chkRhoFromComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRhoFromComp.AutoCheck = False
        Me.chkRhoFromComp.BackColor = System.Drawing.SystemColors.Control
        Me.chkRhoFromComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRhoFromComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRhoFromComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpProvider1.SetHelpKeyword(Me.chkRhoFromComp, "Buffer_Components_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.chkRhoFromComp, System.Windows.Forms.HelpNavigator.Topic)
        Me.chkRhoFromComp.Location = New System.Drawing.Point(251, 24)
        Me.chkRhoFromComp.Name = "chkRhoFromComp"
        Me.chkRhoFromComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpProvider1.SetShowHelp(Me.chkRhoFromComp, True)
        Me.chkRhoFromComp.Size = New System.Drawing.Size(115, 24)
        Me.chkRhoFromComp.TabIndex = 44
        Me.chkRhoFromComp.Text = "From Composition..."
        Me.chkRhoFromComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRhoFromComp, "Calculate based on the buffer composition (to be entered)")
        Me.chkRhoFromComp.UseVisualStyleBackColor = False
        '
        'chkRhoDefault
        '
        Me.chkRhoDefault.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRhoDefault.AutoCheck = False
        Me.chkRhoDefault.BackColor = System.Drawing.SystemColors.Control
        Me.chkRhoDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRhoDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRhoDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRhoDefault.Location = New System.Drawing.Point(374, 24)
        Me.chkRhoDefault.Name = "chkRhoDefault"
        Me.chkRhoDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRhoDefault.Size = New System.Drawing.Size(93, 24)
        Me.chkRhoDefault.TabIndex = 45
        Me.chkRhoDefault.Text = "Default"
        Me.chkRhoDefault.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkRhoDefault, "Set to the default value (which the user can change)")
        Me.chkRhoDefault.UseVisualStyleBackColor = False
        '
        'chkEvalKD
        '
        Me.chkEvalKD.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEvalKD.AutoCheck = False
        Me.chkEvalKD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkEvalKD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEvalKD.Location = New System.Drawing.Point(326, 119)
        Me.chkEvalKD.Name = "chkEvalKD"
        Me.chkEvalKD.Size = New System.Drawing.Size(85, 22)
        Me.chkEvalKD.TabIndex = 221
        Me.chkEvalKD.Text = "Evaluate kD..."
        Me.chkEvalKD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkEvalKD, "Fit experimental s values at multiple concentrations")
        Me.chkEvalKD.UseVisualStyleBackColor = False
        '
        'txtVelKD
        '
        Me.txtVelKD.AcceptsReturn = True
        Me.txtVelKD.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelKD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelKD.DoScaling = True
        Me.txtVelKD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelKD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelKD.FormatRounded = False
        Me.txtVelKD.FormatString = "#0.00"
        Me.txtVelKD.FormatWithString = True
        Me.txtVelKD.Location = New System.Drawing.Point(272, 120)
        Me.txtVelKD.LowerLimit = -0.1R
        Me.txtVelKD.MaxLength = 0
        Me.txtVelKD.Name = "txtVelKD"
        Me.txtVelKD.NextControl = Me.chkEvalKD
        Me.txtVelKD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelKD.ScaleFactor = 1000.0R
        Me.txtVelKD.SignificantFigures = 5
        Me.txtVelKD.Size = New System.Drawing.Size(50, 20)
        Me.txtVelKD.TabIndex = 220
        Me.txtVelKD.TestRange = True
        Me.txtVelKD.Text = "0.90"
        Me.txtVelKD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVelKD, "Concentration dependence of the sedimentation coefficient")
        Me.txtVelKD.UpperLimit = 0.5R
        Me.txtVelKD.Value = 0.0009R
        '
        'chkEvalKs
        '
        Me.chkEvalKs.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEvalKs.AutoCheck = False
        Me.chkEvalKs.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkEvalKs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEvalKs.Location = New System.Drawing.Point(119, 119)
        Me.chkEvalKs.Name = "chkEvalKs"
        Me.chkEvalKs.Size = New System.Drawing.Size(85, 22)
        Me.chkEvalKs.TabIndex = 132
        Me.chkEvalKs.Text = "&Evaluate ks..."
        Me.chkEvalKs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkEvalKs, "Fit experimental s values at multiple concentrations")
        Me.chkEvalKs.UseVisualStyleBackColor = False
        '
        'txtVelKs
        '
        Me.txtVelKs.AcceptsReturn = True
        Me.txtVelKs.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelKs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelKs.DoScaling = True
        Me.txtVelKs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelKs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelKs.FormatRounded = False
        Me.txtVelKs.FormatString = "#0.00"
        Me.txtVelKs.FormatWithString = True
        Me.txtVelKs.Location = New System.Drawing.Point(65, 120)
        Me.txtVelKs.LowerLimit = -0.1R
        Me.txtVelKs.MaxLength = 0
        Me.txtVelKs.Name = "txtVelKs"
        Me.txtVelKs.NextControl = Me.chkEvalKs
        Me.txtVelKs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelKs.ScaleFactor = 1000.0R
        Me.txtVelKs.SignificantFigures = 5
        Me.txtVelKs.Size = New System.Drawing.Size(50, 20)
        Me.txtVelKs.TabIndex = 131
        Me.txtVelKs.TestRange = True
        Me.txtVelKs.Text = "9.00"
        Me.txtVelKs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVelKs, "Concentration dependence of the sedimentation coefficient")
        Me.txtVelKs.UpperLimit = 0.5R
        Me.txtVelKs.Value = 0.009R
        '
        'txtS
        '
        Me.txtS.AcceptsReturn = True
        Me.txtS.BackColor = System.Drawing.SystemColors.Window
        Me.txtS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtS.DoScaling = True
        Me.txtS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtS.FormatRounded = True
        Me.txtS.FormatString = "#,###,##0.000"
        Me.txtS.FormatWithString = False
        Me.txtS.Location = New System.Drawing.Point(137, 21)
        Me.txtS.LowerLimit = -1.0E+38R
        Me.txtS.MaxLength = 0
        Me.txtS.Name = "txtS"
        Me.txtS.NextControl = Me.txtVelT
        Me.txtS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtS.ScaleFactor = 1.0E+13R
        Me.txtS.SignificantFigures = 4
        Me.txtS.Size = New System.Drawing.Size(60, 20)
        Me.txtS.TabIndex = 118
        Me.txtS.TestRange = False
        Me.txtS.Text = "0"
        Me.txtS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtS, "Raw experimental value")
        Me.txtS.UpperLimit = 1.0E+38R
        Me.txtS.Value = 0.0R
        '
        'txtVelT
        '
        Me.txtVelT.AcceptsReturn = True
        Me.txtVelT.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelT.DoScaling = False
        Me.txtVelT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelT.FormatRounded = False
        Me.txtVelT.FormatString = "#0.0"
        Me.txtVelT.FormatWithString = True
        Me.txtVelT.Location = New System.Drawing.Point(222, 21)
        Me.txtVelT.LowerLimit = 0R
        Me.txtVelT.MaxLength = 0
        Me.txtVelT.Name = "txtVelT"
        Me.txtVelT.NextControl = Me.txtVelVbar
        Me.txtVelT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelT.ScaleFactor = 0R
        Me.txtVelT.SignificantFigures = 5
        Me.txtVelT.Size = New System.Drawing.Size(35, 20)
        Me.txtVelT.TabIndex = 119
        Me.txtVelT.TestRange = True
        Me.txtVelT.Text = "20.0"
        Me.txtVelT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVelT.UpperLimit = 100R
        Me.txtVelT.Value = 20.0R
        '
        'txtVelVbar
        '
        Me.txtVelVbar.AcceptsReturn = True
        Me.txtVelVbar.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelVbar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelVbar.DoScaling = False
        Me.txtVelVbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelVbar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelVbar.FormatRounded = False
        Me.txtVelVbar.FormatString = "0.0000"
        Me.txtVelVbar.FormatWithString = True
        Me.txtVelVbar.Location = New System.Drawing.Point(353, 21)
        Me.txtVelVbar.LowerLimit = 0.2R
        Me.txtVelVbar.MaxLength = 0
        Me.txtVelVbar.Name = "txtVelVbar"
        Me.txtVelVbar.NextControl = Me.txtVelD
        Me.txtVelVbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelVbar.ScaleFactor = 0R
        Me.txtVelVbar.SignificantFigures = 5
        Me.txtVelVbar.Size = New System.Drawing.Size(57, 20)
        Me.txtVelVbar.TabIndex = 121
        Me.txtVelVbar.TestRange = True
        Me.txtVelVbar.Text = "0.0000"
        Me.txtVelVbar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVelVbar, "Vbar at the experiment temperature")
        Me.txtVelVbar.UpperLimit = 2.0R
        Me.txtVelVbar.Value = 0.0R
        '
        'txtVelD
        '
        Me.txtVelD.AcceptsReturn = True
        Me.txtVelD.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelD.DoScaling = True
        Me.txtVelD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelD.FormatRounded = True
        Me.txtVelD.FormatString = "###,###,##0"
        Me.txtVelD.FormatWithString = False
        Me.txtVelD.Location = New System.Drawing.Point(137, 54)
        Me.txtVelD.LowerLimit = 0.001R
        Me.txtVelD.MaxLength = 0
        Me.txtVelD.Name = "txtVelD"
        Me.txtVelD.NextControl = Me.txtVelRho
        Me.txtVelD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelD.ScaleFactor = 10000000.0R
        Me.txtVelD.SignificantFigures = 4
        Me.txtVelD.Size = New System.Drawing.Size(60, 20)
        Me.txtVelD.TabIndex = 123
        Me.txtVelD.TestRange = True
        Me.txtVelD.Text = "0"
        Me.txtVelD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVelD.UpperLimit = 100.0R
        Me.txtVelD.Value = 0.0R
        '
        'txtVelRho
        '
        Me.txtVelRho.AcceptsReturn = True
        Me.txtVelRho.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelRho.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelRho.DoScaling = False
        Me.txtVelRho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelRho.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelRho.FormatRounded = False
        Me.txtVelRho.FormatString = "0.00000"
        Me.txtVelRho.FormatWithString = True
        Me.txtVelRho.Location = New System.Drawing.Point(353, 54)
        Me.txtVelRho.LowerLimit = 0.5R
        Me.txtVelRho.MaxLength = 0
        Me.txtVelRho.Name = "txtVelRho"
        Me.txtVelRho.NextControl = Me.txtVelC
        Me.txtVelRho.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelRho.ScaleFactor = 0R
        Me.txtVelRho.SignificantFigures = 5
        Me.txtVelRho.Size = New System.Drawing.Size(57, 20)
        Me.txtVelRho.TabIndex = 125
        Me.txtVelRho.TestRange = True
        Me.txtVelRho.Text = "0.00000"
        Me.txtVelRho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVelRho, "Solvent density at the experiment temperature")
        Me.txtVelRho.UpperLimit = 1.5R
        Me.txtVelRho.Value = 0.0R
        '
        'txtVelC
        '
        Me.txtVelC.AcceptsReturn = True
        Me.txtVelC.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelC.DoScaling = False
        Me.txtVelC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelC.FormatRounded = False
        Me.txtVelC.FormatString = "##0.00"
        Me.txtVelC.FormatWithString = True
        Me.txtVelC.Location = New System.Drawing.Point(137, 87)
        Me.txtVelC.LowerLimit = 0R
        Me.txtVelC.MaxLength = 0
        Me.txtVelC.Name = "txtVelC"
        Me.txtVelC.NextControl = Me.txtVelEta
        Me.txtVelC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelC.ScaleFactor = 0R
        Me.txtVelC.SignificantFigures = 5
        Me.txtVelC.Size = New System.Drawing.Size(60, 20)
        Me.txtVelC.TabIndex = 127
        Me.txtVelC.TestRange = True
        Me.txtVelC.Text = "0.00"
        Me.txtVelC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVelC, "Loading concentration")
        Me.txtVelC.UpperLimit = 200.0R
        Me.txtVelC.Value = 0.0R
        '
        'txtVelEta
        '
        Me.txtVelEta.AcceptsReturn = True
        Me.txtVelEta.BackColor = System.Drawing.SystemColors.Window
        Me.txtVelEta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVelEta.DoScaling = True
        Me.txtVelEta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelEta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVelEta.FormatRounded = False
        Me.txtVelEta.FormatString = "#0.0000"
        Me.txtVelEta.FormatWithString = True
        Me.txtVelEta.Location = New System.Drawing.Point(353, 87)
        Me.txtVelEta.LowerLimit = 0.001R
        Me.txtVelEta.MaxLength = 0
        Me.txtVelEta.Name = "txtVelEta"
        Me.txtVelEta.NextControl = Me.txtVelKs
        Me.txtVelEta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVelEta.ScaleFactor = 100.0R
        Me.txtVelEta.SignificantFigures = 5
        Me.txtVelEta.Size = New System.Drawing.Size(57, 20)
        Me.txtVelEta.TabIndex = 129
        Me.txtVelEta.TestRange = True
        Me.txtVelEta.Text = "0.0000"
        Me.txtVelEta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVelEta, "Solvent viscosity at the experiment temperature")
        Me.txtVelEta.UpperLimit = 1.0R
        Me.txtVelEta.Value = 0.0R
        '
        'chkEvaluateKD1
        '
        Me.chkEvaluateKD1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEvaluateKD1.AutoCheck = False
        Me.chkEvaluateKD1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.chkEvaluateKD1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEvaluateKD1.Location = New System.Drawing.Point(209, 123)
        Me.chkEvaluateKD1.Name = "chkEvaluateKD1"
        Me.chkEvaluateKD1.Size = New System.Drawing.Size(92, 22)
        Me.chkEvaluateKD1.TabIndex = 105
        Me.chkEvaluateKD1.Text = "&Evaluate kD..."
        Me.chkEvaluateKD1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkEvaluateKD1, "Fit experimental D values at multiple concentrations")
        Me.chkEvaluateKD1.UseVisualStyleBackColor = False
        '
        'txtDifKd
        '
        Me.txtDifKd.AcceptsReturn = True
        Me.txtDifKd.BackColor = System.Drawing.SystemColors.Window
        Me.txtDifKd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDifKd.DoScaling = True
        Me.txtDifKd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDifKd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDifKd.FormatRounded = False
        Me.txtDifKd.FormatString = "#0.00"
        Me.txtDifKd.FormatWithString = True
        Me.txtDifKd.Location = New System.Drawing.Point(133, 123)
        Me.txtDifKd.LowerLimit = 0R
        Me.txtDifKd.MaxLength = 0
        Me.txtDifKd.Name = "txtDifKd"
        Me.txtDifKd.NextControl = Me.chkEvaluateKD1
        Me.txtDifKd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDifKd.ScaleFactor = 1000.0R
        Me.txtDifKd.SignificantFigures = 5
        Me.txtDifKd.Size = New System.Drawing.Size(60, 20)
        Me.txtDifKd.TabIndex = 100
        Me.txtDifKd.TestRange = True
        Me.txtDifKd.Text = "0.90"
        Me.txtDifKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDifKd, "Concentration dependence of the diffusion coefficient")
        Me.txtDifKd.UpperLimit = 0.2R
        Me.txtDifKd.Value = 0.0009R
        '
        'txtDiffT
        '
        Me.txtDiffT.AcceptsReturn = True
    End Sub
End Class
