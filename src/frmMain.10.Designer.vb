Imports LarcomAndYoung.Windows.Forms
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponentPart4()
        '
        'txtKD
        '
        Me.txtKD.Text = "0.90"
        Me.txtKD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKD.UpperLimit = 0.1
        Me.txtKD.Value = 0.0009
        '
        '_lblUnits_3
        '
        Me._lblUnits_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_3.Location = New System.Drawing.Point(547, 29)
        Me._lblUnits_3.Name = "_lblUnits_3"
        Me._lblUnits_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_3.Size = New System.Drawing.Size(28, 20)
        Me._lblUnits_3.TabIndex = 18
        Me._lblUnits_3.Text = "g/g"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.chkEvaluateKD)
        Me.GroupBox1.Controls.Add(Me.chkKDDefault)
        Me.GroupBox1.Controls.Add(Me.chkKDUnknown)
        Me.GroupBox1.Controls.Add(Me.txtKD)
        Me.GroupBox1.Controls.Add(Me.chkKDKnown)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(25, 381)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(600, 64)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Concentration Dependence of &Diffusion Coefficient (kD)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(547, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(43, 20)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "mL/g"
        '
        'grpVbar
        '
        Me.grpVbar.BackColor = System.Drawing.SystemColors.Control
        Me.grpVbar.Controls.Add(Me.Label21)
        Me.grpVbar.Controls.Add(Me.txtVbar)
        Me.grpVbar.Controls.Add(Me.chkVBarDefault)
        Me.grpVbar.Controls.Add(Me.chkVbarLocked)
        Me.grpVbar.Controls.Add(Me.chkVbarStandard)
        Me.grpVbar.Controls.Add(Me.chkVBarfromComp)
        Me.grpVbar.Controls.Add(Me._lblUnits_1)
        Me.grpVbar.Controls.Add(Me.lblNoVbarTC)
        Me.grpVbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpVbar.Location = New System.Drawing.Point(25, 141)
        Me.grpVbar.Name = "grpVbar"
        Me.grpVbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpVbar.Size = New System.Drawing.Size(600, 64)
        Me.grpVbar.TabIndex = 9
        Me.grpVbar.TabStop = False
        Me.grpVbar.Text = "&Partial Specific Volume"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(548, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 12)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "20 °C"
        '
        'txtVbar
        '
        Me.txtVbar.AcceptsReturn = True
        Me.txtVbar.BackColor = System.Drawing.SystemColors.Window
        Me.txtVbar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVbar.DoScaling = False
        Me.txtVbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVbar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVbar.FormatRounded = False
        Me.txtVbar.FormatString = "0.0000"
        Me.txtVbar.FormatWithString = True
        Me.txtVbar.Location = New System.Drawing.Point(488, 25)
        Me.txtVbar.LowerLimit = 0.3
        Me.txtVbar.MaxLength = 0
        Me.txtVbar.Name = "txtVbar"
        Me.txtVbar.NextControl = Nothing
        Me.txtVbar.ReadOnly = True
        Me.txtVbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVbar.ScaleFactor = 0.0R
        Me.txtVbar.SignificantFigures = 5
        Me.txtVbar.Size = New System.Drawing.Size(55, 20)
        Me.txtVbar.TabIndex = 14
        Me.txtVbar.TestRange = True
        Me.txtVbar.Text = "0.7300"
        Me.txtVbar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVbar.UpperLimit = 1.5
        Me.txtVbar.Value = 0.73
        '
        '_lblUnits_1
        '
        Me._lblUnits_1.AutoSize = True
        Me._lblUnits_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_1.Location = New System.Drawing.Point(548, 28)
        Me._lblUnits_1.Name = "_lblUnits_1"
        Me._lblUnits_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_1.Size = New System.Drawing.Size(47, 13)
        Me._lblUnits_1.TabIndex = 32
        Me._lblUnits_1.Text = "mL/g, at"
        '
        'lblNoVbarTC
        '
        Me.lblNoVbarTC.AutoSize = True
        Me.lblNoVbarTC.ForeColor = System.Drawing.Color.Red
        Me.lblNoVbarTC.Location = New System.Drawing.Point(470, 45)
        Me.lblNoVbarTC.Name = "lblNoVbarTC"
        Me.lblNoVbarTC.Size = New System.Drawing.Size(81, 13)
        Me.lblNoVbarTC.TabIndex = 38
        Me.lblNoVbarTC.Text = "No T correction"
        Me.lblNoVbarTC.Visible = False
        '
        'grpMW
        '
        Me.grpMW.BackColor = System.Drawing.SystemColors.Control
        Me.grpMW.Controls.Add(Me.txtMW)
        Me.grpMW.Controls.Add(Me.chkMWKnown)
        Me.grpMW.Controls.Add(Me.chkMWfromEq)
        Me.grpMW.Controls.Add(Me.chkMWfromSD)
        Me.grpMW.Controls.Add(Me.chkMWfromComp)
        Me.grpMW.Controls.Add(Me._lblUnits_0)
        Me.grpMW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpMW.Location = New System.Drawing.Point(25, 61)
        Me.grpMW.Name = "grpMW"
        Me.grpMW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpMW.Size = New System.Drawing.Size(600, 64)
        Me.grpMW.TabIndex = 3
        Me.grpMW.TabStop = False
        Me.grpMW.Text = "&Molar Mass"
        '
        'txtMW
        '
        Me.txtMW.AcceptsReturn = True
        Me.txtMW.BackColor = System.Drawing.SystemColors.Window
        Me.txtMW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMW.DoScaling = False
        Me.txtMW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMW.FormatRounded = False
        Me.txtMW.FormatString = "###,###,##0.00"
        Me.txtMW.FormatWithString = True
        Me.txtMW.Location = New System.Drawing.Point(488, 26)
        Me.txtMW.LowerLimit = 0.0R
        Me.txtMW.MaxLength = 0
        Me.txtMW.Name = "txtMW"
        Me.txtMW.NextControl = Nothing
        Me.txtMW.ReadOnly = True
        Me.txtMW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMW.ScaleFactor = 0.0R
        Me.txtMW.SignificantFigures = 5
        Me.txtMW.Size = New System.Drawing.Size(82, 20)
        Me.txtMW.TabIndex = 8
        Me.txtMW.TestRange = True
        Me.txtMW.Text = "0.00"
        Me.txtMW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMW.UpperLimit = 1.0E+38R
        Me.txtMW.Value = 0.0R
        '
        '_lblUnits_0
        '
        Me._lblUnits_0.AutoSize = True
        Me._lblUnits_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_0.Location = New System.Drawing.Point(573, 29)
        Me._lblUnits_0.Name = "_lblUnits_0"
        Me._lblUnits_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_0.Size = New System.Drawing.Size(21, 13)
        Me._lblUnits_0.TabIndex = 29
        Me._lblUnits_0.Text = "Da"
        '
        'grpKs
        '
        Me.grpKs.BackColor = System.Drawing.SystemColors.Control
        Me.grpKs.Controls.Add(Me.chkEvaluateKs)
        Me.grpKs.Controls.Add(Me.chkKsUnknown)
        Me.grpKs.Controls.Add(Me.txtKs)
        Me.grpKs.Controls.Add(Me.chkKsKnown)
        Me.grpKs.Controls.Add(Me._lblUnits_5)
        Me.grpKs.Controls.Add(Me.chkKsDefault)
        Me.grpKs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpKs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpKs.Location = New System.Drawing.Point(25, 301)
        Me.grpKs.Name = "grpKs"
        Me.grpKs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpKs.Size = New System.Drawing.Size(600, 64)
        Me.grpKs.TabIndex = 22
        Me.grpKs.TabStop = False
        Me.grpKs.Text = "&Concentration Dependence of Sedimentation Coefficient (ks)"
        '
        '_lblUnits_5
        '
        Me._lblUnits_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_5.Location = New System.Drawing.Point(547, 29)
        Me._lblUnits_5.Name = "_lblUnits_5"
        Me._lblUnits_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_5.Size = New System.Drawing.Size(43, 20)
        Me._lblUnits_5.TabIndex = 37
        Me._lblUnits_5.Text = "mL/g"
        '
        '_lbl1_7
        '
        Me._lbl1_7.AutoSize = True
        Me._lbl1_7.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_7.Location = New System.Drawing.Point(24, 7)
        Me._lbl1_7.Name = "_lbl1_7"
        Me._lbl1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_7.Size = New System.Drawing.Size(266, 13)
        Me._lbl1_7.TabIndex = 10
        Me._lbl1_7.Text = "Select from list to retrieve Sample record from database"
        Me._lbl1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(488, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(40, 18)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Sort by"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_tabMain_TabPage2
        '
        Me._tabMain_TabPage2.Controls.Add(Me.grpApplyBuffer)
        Me._tabMain_TabPage2.Controls.Add(Me.grpSolventTemp)
        Me._tabMain_TabPage2.Controls.Add(Me.Label3)
        Me._tabMain_TabPage2.Controls.Add(Me.cmbBufferSort)
        Me._tabMain_TabPage2.Controls.Add(Me.grpRefr)
        Me._tabMain_TabPage2.Controls.Add(Me.grppH)
        Me._tabMain_TabPage2.Controls.Add(Me.grpVisc)
        Me._tabMain_TabPage2.Controls.Add(Me.grpRho)
        Me._tabMain_TabPage2.Controls.Add(Me.cmbBufferName)
        Me._tabMain_TabPage2.Controls.Add(Me._lbl1_4)
        Me._tabMain_TabPage2.Controls.Add(Me.cmdSaveBuffer)
        Me.HelpProvider1.SetHelpKeyword(Me._tabMain_TabPage2, "BufferPropertiesMajorTab.html")
        Me.HelpProvider1.SetHelpNavigator(Me._tabMain_TabPage2, System.Windows.Forms.HelpNavigator.Topic)
        Me._tabMain_TabPage2.Location = New System.Drawing.Point(4, 27)
        Me._tabMain_TabPage2.Name = "_tabMain_TabPage2"
        Me.HelpProvider1.SetShowHelp(Me._tabMain_TabPage2, True)
        Me._tabMain_TabPage2.Size = New System.Drawing.Size(650, 491)
        Me._tabMain_TabPage2.TabIndex = 2
        Me._tabMain_TabPage2.Text = "Buffer Properties"
        '
        'grpApplyBuffer
        '
        Me.grpApplyBuffer.Controls.Add(Me.chkApplyBufToDiff)
        Me.grpApplyBuffer.Controls.Add(Me.chkApplyBufToEq)
        Me.grpApplyBuffer.Controls.Add(Me.chkApplyBufToVel)
        Me.grpApplyBuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpApplyBuffer.Location = New System.Drawing.Point(238, 328)
        Me.grpApplyBuffer.Name = "grpApplyBuffer"
        Me.grpApplyBuffer.Size = New System.Drawing.Size(393, 58)
        Me.grpApplyBuffer.TabIndex = 62
        Me.grpApplyBuffer.TabStop = False
        Me.grpApplyBuffer.Text = "Apply buffer properties to these experiment types:"
        '
        'grpSolventTemp
        '
        Me.grpSolventTemp.BackColor = System.Drawing.SystemColors.Control
        Me.grpSolventTemp.Controls.Add(Me.Label22)
        Me.grpSolventTemp.Controls.Add(Me.txtSolventTemperature)
        Me.grpSolventTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSolventTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpSolventTemp.Location = New System.Drawing.Point(96, 328)
        Me.grpSolventTemp.Name = "grpSolventTemp"
        Me.grpSolventTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpSolventTemp.Size = New System.Drawing.Size(128, 58)
        Me.grpSolventTemp.TabIndex = 61
        Me.grpSolventTemp.TabStop = False
        Me.grpSolventTemp.Text = "Display values for &T ="
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(79, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(18, 13)
        Me.Label22.TabIndex = 170
        Me.Label22.Text = "°C"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(488, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(40, 18)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Sort by"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpRefr
        '
        Me.grpRefr.BackColor = System.Drawing.SystemColors.Control
        Me.grpRefr.Controls.Add(Me.lblNoRITc)
        Me.grpRefr.Controls.Add(Me.Label36)
        Me.grpRefr.Controls.Add(Me.Label35)
        Me.grpRefr.Controls.Add(Me.txtLambda)
        Me.grpRefr.Controls.Add(Me.chkRIDefault)
        Me.grpRefr.Controls.Add(Me.chkRIFromComp)
        Me.grpRefr.Controls.Add(Me.chkRIStandard)
        Me.grpRefr.Controls.Add(Me.chkRIExact)
        Me.grpRefr.Controls.Add(Me.txtRefractiveIndex)
        Me.grpRefr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRefr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpRefr.Location = New System.Drawing.Point(18, 248)
        Me.grpRefr.Name = "grpRefr"
        Me.grpRefr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpRefr.Size = New System.Drawing.Size(613, 68)
        Me.grpRefr.TabIndex = 53
        Me.grpRefr.TabStop = False
        Me.grpRefr.Text = "&Refractive Index"
        '
        'lblNoRITc
        '
        Me.lblNoRITc.AutoSize = True
        Me.lblNoRITc.ForeColor = System.Drawing.Color.Red
        Me.lblNoRITc.Location = New System.Drawing.Point(460, 48)
        Me.lblNoRITc.Name = "lblNoRITc"
        Me.lblNoRITc.Size = New System.Drawing.Size(151, 13)
        Me.lblNoRITc.TabIndex = 71
        Me.lblNoRITc.Text = "No wavelength or T correction"
        Me.lblNoRITc.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(589, 29)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(21, 13)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = "nm"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(525, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(18, 13)
        Me.Label35.TabIndex = 69
        Me.Label35.Text = "@"
        '
        'txtLambda
        '
        Me.txtLambda.DoScaling = False
        Me.txtLambda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLambda.FormatRounded = False
        Me.txtLambda.FormatString = "000.0"
        Me.txtLambda.FormatWithString = True
        Me.txtLambda.Location = New System.Drawing.Point(543, 26)
        Me.txtLambda.LowerLimit = 400.0R
        Me.txtLambda.Name = "txtLambda"
        Me.txtLambda.NextControl = Me.txtSolventTemperature
        Me.txtLambda.ScaleFactor = 0.0R
        Me.txtLambda.SignificantFigures = 5
        Me.txtLambda.Size = New System.Drawing.Size(47, 20)
        Me.txtLambda.TabIndex = 68
        Me.txtLambda.TestRange = False
        Me.txtLambda.Text = "589.3"
        Me.txtLambda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLambda.UpperLimit = 800.0R
        Me.txtLambda.Value = 589.3R
        '
        'txtRefractiveIndex
        '
        Me.txtRefractiveIndex.AcceptsReturn = True
        Me.txtRefractiveIndex.BackColor = System.Drawing.SystemColors.Window
        Me.txtRefractiveIndex.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRefractiveIndex.DoScaling = False
        Me.txtRefractiveIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefractiveIndex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRefractiveIndex.FormatRounded = False
        Me.txtRefractiveIndex.FormatString = "0.0000"
        Me.txtRefractiveIndex.FormatWithString = True
        Me.txtRefractiveIndex.Location = New System.Drawing.Point(473, 26)
        Me.txtRefractiveIndex.LowerLimit = 1.0R
        Me.txtRefractiveIndex.MaxLength = 0
        Me.txtRefractiveIndex.Name = "txtRefractiveIndex"
        Me.txtRefractiveIndex.NextControl = Me.txtpH
        Me.txtRefractiveIndex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRefractiveIndex.ScaleFactor = 0.0R
        Me.txtRefractiveIndex.SignificantFigures = 5
        Me.txtRefractiveIndex.Size = New System.Drawing.Size(52, 20)
        Me.txtRefractiveIndex.TabIndex = 58
        Me.txtRefractiveIndex.TestRange = False
        Me.txtRefractiveIndex.Text = "1.3334"
        Me.txtRefractiveIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRefractiveIndex.UpperLimit = 3.0R
        Me.txtRefractiveIndex.Value = 1.3333585088061039R
        '
        'grppH
        '
        Me.grppH.BackColor = System.Drawing.SystemColors.Control
        Me.grppH.Controls.Add(Me.txtpH)
        Me.grppH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grppH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grppH.Location = New System.Drawing.Point(18, 328)
        Me.grppH.Name = "grppH"
        Me.grppH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grppH.Size = New System.Drawing.Size(66, 58)
        Me.grppH.TabIndex = 59
        Me.grppH.TabStop = False
        Me.grppH.Text = "p&H"
        '
        'grpVisc
        '
        Me.grpVisc.BackColor = System.Drawing.SystemColors.Control
        Me.grpVisc.Controls.Add(Me.lblNoEtaTc)
        Me.grpVisc.Controls.Add(Me.txtVisc)
        Me.grpVisc.Controls.Add(Me.chkViscExact)
        Me.grpVisc.Controls.Add(Me.chkViscStandard)
        Me.grpVisc.Controls.Add(Me.chkViscFromComp)
        Me.grpVisc.Controls.Add(Me.chkViscDefault)
        Me.grpVisc.Controls.Add(Me._lblUnits_7)
        Me.grpVisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVisc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpVisc.Location = New System.Drawing.Point(18, 160)
        Me.grpVisc.Name = "grpVisc"
        Me.grpVisc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpVisc.Size = New System.Drawing.Size(613, 67)
        Me.grpVisc.TabIndex = 47
        Me.grpVisc.TabStop = False
        Me.grpVisc.Text = "&Viscosity"
        '
        'lblNoEtaTc
        '
        Me.lblNoEtaTc.AutoSize = True
        Me.lblNoEtaTc.ForeColor = System.Drawing.Color.Red
        Me.lblNoEtaTc.Location = New System.Drawing.Point(486, 48)
        Me.lblNoEtaTc.Name = "lblNoEtaTc"
        Me.lblNoEtaTc.Size = New System.Drawing.Size(81, 13)
        Me.lblNoEtaTc.TabIndex = 54
        Me.lblNoEtaTc.Text = "No T correction"
        Me.lblNoEtaTc.Visible = False
        '
        'txtVisc
        '
        Me.txtVisc.AcceptsReturn = True
        Me.txtVisc.BackColor = System.Drawing.SystemColors.Window
        Me.txtVisc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVisc.DoScaling = True
        Me.txtVisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVisc.FormatRounded = False
        Me.txtVisc.FormatString = "0.0000"
        Me.txtVisc.FormatWithString = True
        Me.txtVisc.Location = New System.Drawing.Point(493, 26)
        Me.txtVisc.LowerLimit = 0.0R
        Me.txtVisc.MaxLength = 0
        Me.txtVisc.Name = "txtVisc"
        Me.txtVisc.NextControl = Me.txtRefractiveIndex
        Me.txtVisc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVisc.ScaleFactor = 100.0R
        Me.txtVisc.SignificantFigures = 5
        Me.txtVisc.Size = New System.Drawing.Size(65, 20)
        Me.txtVisc.TabIndex = 52
        Me.txtVisc.TestRange = True
        Me.txtVisc.Text = "1.0016"
        Me.txtVisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtVisc.UpperLimit = 1.0R
        Me.txtVisc.Value = 0.010015672646030016R
        '
        '_lblUnits_7
        '
        Me._lblUnits_7.AutoSize = True
        Me._lblUnits_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_7.Location = New System.Drawing.Point(562, 29)
        Me._lblUnits_7.Name = "_lblUnits_7"
        Me._lblUnits_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_7.Size = New System.Drawing.Size(19, 13)
        Me._lblUnits_7.TabIndex = 53
        Me._lblUnits_7.Text = "cp"
        '
        'grpRho
        '
        Me.grpRho.BackColor = System.Drawing.SystemColors.Control
        Me.grpRho.Controls.Add(Me.lblNoRhoTc)
        Me.grpRho.Controls.Add(Me.chkRhoExact)
        Me.grpRho.Controls.Add(Me.chkRhoStandard)
        Me.grpRho.Controls.Add(Me.chkRhoFromComp)
        Me.grpRho.Controls.Add(Me.chkRhoDefault)
        Me.grpRho.Controls.Add(Me.txtRho)
        Me.grpRho.Controls.Add(Me._lblUnits_6)
        Me.grpRho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpRho.Location = New System.Drawing.Point(18, 80)
        Me.grpRho.Name = "grpRho"
        Me.grpRho.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpRho.Size = New System.Drawing.Size(613, 67)
        Me.grpRho.TabIndex = 41
        Me.grpRho.TabStop = False
        Me.grpRho.Text = "&Density"
        '
        'lblNoRhoTc
        '
        Me.lblNoRhoTc.AutoSize = True
        Me.lblNoRhoTc.ForeColor = System.Drawing.Color.Red
        Me.lblNoRhoTc.Location = New System.Drawing.Point(486, 48)
        Me.lblNoRhoTc.Name = "lblNoRhoTc"
        Me.lblNoRhoTc.Size = New System.Drawing.Size(81, 13)
        Me.lblNoRhoTc.TabIndex = 47
        Me.lblNoRhoTc.Text = "No T correction"
        Me.lblNoRhoTc.Visible = False
        '
        'txtRho
        '
        Me.txtRho.AcceptsReturn = True
        Me.txtRho.BackColor = System.Drawing.SystemColors.Window
        Me.txtRho.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRho.DoScaling = False
        Me.txtRho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRho.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRho.FormatRounded = False
        Me.txtRho.FormatString = "0.00000"
        Me.txtRho.FormatWithString = True
        Me.txtRho.Location = New System.Drawing.Point(493, 26)
        Me.txtRho.LowerLimit = 0.0R
        Me.txtRho.MaxLength = 0
        Me.txtRho.Name = "txtRho"
        Me.txtRho.NextControl = Me.txtVisc
        Me.txtRho.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRho.ScaleFactor = 0.0R
        Me.txtRho.SignificantFigures = 5
        Me.txtRho.Size = New System.Drawing.Size(65, 20)
        Me.txtRho.TabIndex = 46
        Me.txtRho.TestRange = True
        Me.txtRho.Text = "0.99821"
        Me.txtRho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRho.UpperLimit = 3.0R
        Me.txtRho.Value = 0.9982126161705054R
        '
        '_lblUnits_6
        '
        Me._lblUnits_6.AutoSize = True
        Me._lblUnits_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblUnits_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_6.Location = New System.Drawing.Point(562, 29)
        Me._lblUnits_6.Name = "_lblUnits_6"
        Me._lblUnits_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_6.Size = New System.Drawing.Size(32, 13)
        Me._lblUnits_6.TabIndex = 46
        Me._lblUnits_6.Text = "g/mL"
        '
        '_lbl1_4
        '
        Me._lbl1_4.AutoSize = True
        Me._lbl1_4.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_4.Location = New System.Drawing.Point(18, 7)
        Me._lbl1_4.Name = "_lbl1_4"
        Me._lbl1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_4.Size = New System.Drawing.Size(259, 13)
        Me._lbl1_4.TabIndex = 54
        Me._lbl1_4.Text = "Select from list to retrieve Buffer record from database"
        '
        '_tabMain_TabPage1
        '
        Me._tabMain_TabPage1.Controls.Add(Me.grpMassFrom)
        Me._tabMain_TabPage1.Controls.Add(Me.tabExperimentTypes)
        Me.HelpProvider1.SetHelpKeyword(Me._tabMain_TabPage1, "The_Experimental_Data_Major_Tab.html")
        Me.HelpProvider1.SetHelpNavigator(Me._tabMain_TabPage1, System.Windows.Forms.HelpNavigator.Topic)
        Me._tabMain_TabPage1.Location = New System.Drawing.Point(4, 27)
        Me._tabMain_TabPage1.Name = "_tabMain_TabPage1"
        Me.HelpProvider1.SetShowHelp(Me._tabMain_TabPage1, True)
        Me._tabMain_TabPage1.Size = New System.Drawing.Size(650, 491)
        Me._tabMain_TabPage1.TabIndex = 1
        Me._tabMain_TabPage1.Text = "Experimental Data"
        '
        'grpMassFrom
        '
        Me.grpMassFrom.Controls.Add(Me.chkMassFromSandD)
        Me.grpMassFrom.Controls.Add(Me.chkMassFromVel)
        Me.grpMassFrom.Controls.Add(Me.chkMassFromEq)
        Me.grpMassFrom.Location = New System.Drawing.Point(12, 12)
        Me.grpMassFrom.Name = "grpMassFrom"
        Me.grpMassFrom.Size = New System.Drawing.Size(626, 54)
        Me.grpMassFrom.TabIndex = 99
        Me.grpMassFrom.TabStop = False
        Me.grpMassFrom.Text = "Use experimental molar mass from:"
        '
        'chkMassFromSandD
        '
        Me.chkMassFromSandD.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMassFromSandD.AutoCheck = False
        Me.chkMassFromSandD.Location = New System.Drawing.Point(345, 20)
        Me.chkMassFromSandD.Name = "chkMassFromSandD"
        Me.chkMassFromSandD.Size = New System.Drawing.Size(272, 26)
        Me.chkMassFromSandD.TabIndex = 2
        Me.chkMassFromSandD.Text = "Combining diffusion and velocity experiments"
        Me.chkMassFromSandD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMassFromSandD.UseVisualStyleBackColor = True
        '
        'chkMassFromVel
        '
        Me.chkMassFromVel.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMassFromVel.AutoCheck = False
        Me.chkMassFromVel.Location = New System.Drawing.Point(189, 20)
        Me.chkMassFromVel.Name = "chkMassFromVel"
        Me.chkMassFromVel.Size = New System.Drawing.Size(148, 26)
        Me.chkMassFromVel.TabIndex = 1
        Me.chkMassFromVel.Text = "Sedimentation velocity"
        Me.chkMassFromVel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMassFromVel.UseVisualStyleBackColor = True
        '
        'chkMassFromEq
        '
        Me.chkMassFromEq.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMassFromEq.AutoCheck = False
        Me.chkMassFromEq.Location = New System.Drawing.Point(10, 20)
        Me.chkMassFromEq.Name = "chkMassFromEq"
        Me.chkMassFromEq.Size = New System.Drawing.Size(171, 26)
        Me.chkMassFromEq.TabIndex = 0
        Me.chkMassFromEq.Text = "Sedimentation equilibrium"
        Me.chkMassFromEq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkMassFromEq.UseVisualStyleBackColor = True
        '
        'tabExperimentTypes
        '
        Me.tabExperimentTypes.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tabExperimentTypes.Controls.Add(Me._tabResults_TabPage1)
        Me.tabExperimentTypes.Controls.Add(Me._tabResults_TabPage2)
        Me.tabExperimentTypes.Controls.Add(Me._tabResults_TabPage0)
        Me.tabExperimentTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpNavigator(Me.tabExperimentTypes, System.Windows.Forms.HelpNavigator.Topic)
        Me.tabExperimentTypes.ImageList = Me.ImageList1
        Me.tabExperimentTypes.ItemSize = New System.Drawing.Size(42, 23)
        Me.tabExperimentTypes.Location = New System.Drawing.Point(0, 72)
        Me.tabExperimentTypes.Multiline = True
        Me.tabExperimentTypes.Name = "tabExperimentTypes"
        Me.tabExperimentTypes.Padding = New System.Drawing.Point(14, 3)
        Me.tabExperimentTypes.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.tabExperimentTypes, True)
        Me.tabExperimentTypes.Size = New System.Drawing.Size(649, 406)
        Me.tabExperimentTypes.TabIndex = 98
        '
        '_tabResults_TabPage1
        '
        Me._tabResults_TabPage1.Controls.Add(Me._lbl1_11)
        Me._tabResults_TabPage1.Controls.Add(Me._lbl1_12)
        Me._tabResults_TabPage1.Controls.Add(Me.cmbVelExpName)
        Me._tabResults_TabPage1.Controls.Add(Me.cmbVelExpSort)
        Me._tabResults_TabPage1.Controls.Add(Me.grpVelExpType)
        Me._tabResults_TabPage1.Controls.Add(Me.grpVelResult)
        Me._tabResults_TabPage1.Controls.Add(Me.grpVelDerived)
        Me._tabResults_TabPage1.Controls.Add(Me.cmdSaveVelExp)
        Me.HelpProvider1.SetHelpKeyword(Me._tabResults_TabPage1, "Sedimentation_Velocity_Minor_Tab.html")
        Me.HelpProvider1.SetHelpNavigator(Me._tabResults_TabPage1, System.Windows.Forms.HelpNavigator.Topic)
        Me._tabResults_TabPage1.Location = New System.Drawing.Point(27, 4)
        Me._tabResults_TabPage1.Name = "_tabResults_TabPage1"
        Me.HelpProvider1.SetShowHelp(Me._tabResults_TabPage1, True)
        Me._tabResults_TabPage1.Size = New System.Drawing.Size(618, 398)
        Me._tabResults_TabPage1.TabIndex = 1
        Me._tabResults_TabPage1.Text = "Sed. Velocity"
        '
        '_lbl1_11
        '
        Me._lbl1_11.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_11.Location = New System.Drawing.Point(460, 26)
        Me._lbl1_11.Name = "_lbl1_11"
        Me._lbl1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_11.Size = New System.Drawing.Size(47, 15)
        Me._lbl1_11.TabIndex = 216
        Me._lbl1_11.Text = "Sort by"
        Me._lbl1_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lbl1_12
        '
        Me._lbl1_12.AutoSize = True
        Me._lbl1_12.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_12.Location = New System.Drawing.Point(5, 6)
        Me._lbl1_12.Name = "_lbl1_12"
        Me._lbl1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_12.Size = New System.Drawing.Size(323, 13)
        Me._lbl1_12.TabIndex = 217
        Me._lbl1_12.Text = "Select from list to retrieve Velocity Experiment record from database"
        '
        'grpVelExpType
        '
        Me.grpVelExpType.BackColor = System.Drawing.SystemColors.Control
        Me.grpVelExpType.Controls.Add(Me.optSandM)
        Me.grpVelExpType.Controls.Add(Me.optSOnly)
        Me.grpVelExpType.Controls.Add(Me.optSandD)
        Me.grpVelExpType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVelExpType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpVelExpType.Location = New System.Drawing.Point(8, 57)
        Me.grpVelExpType.Name = "grpVelExpType"
        Me.grpVelExpType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpVelExpType.Size = New System.Drawing.Size(601, 38)
        Me.grpVelExpType.TabIndex = 113
        Me.grpVelExpType.TabStop = False
        Me.grpVelExpType.Text = "Properties measured from this experiment"
        '
        'grpVelResult
        '
        Me.grpVelResult.BackColor = System.Drawing.SystemColors.Control
        Me.grpVelResult.Controls.Add(Me.chkEvalKD)
        Me.grpVelResult.Controls.Add(Me.txtVelKD)
        Me.grpVelResult.Controls.Add(Me.lblVelKD)
        Me.grpVelResult.Controls.Add(Me.chkEvalKs)
        Me.grpVelResult.Controls.Add(Me.txtVelKs)
        Me.grpVelResult.Controls.Add(Me.Label4)
        Me.grpVelResult.Controls.Add(Me.txtS)
        Me.grpVelResult.Controls.Add(Me.txtVelD)
        Me.grpVelResult.Controls.Add(Me.txtVelC)
        Me.grpVelResult.Controls.Add(Me.txtVelRho)
        Me.grpVelResult.Controls.Add(Me.txtVelVbar)
        Me.grpVelResult.Controls.Add(Me.txtVelEta)
        Me.grpVelResult.Controls.Add(Me.txtVelT)
        Me.grpVelResult.Controls.Add(Me._lbl1_38)
        Me.grpVelResult.Controls.Add(Me._lbl1_14)
        Me.grpVelResult.Controls.Add(Me.lblDfromVel)
        Me.grpVelResult.Controls.Add(Me._lbl1_16)
        Me.grpVelResult.Controls.Add(Me._lbl1_22)
        Me.grpVelResult.Controls.Add(Me._lbl1_23)
        Me.grpVelResult.Controls.Add(Me._lbl1_24)
        Me.grpVelResult.Controls.Add(Me._lbl1_25)
        Me.grpVelResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVelResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpVelResult.Location = New System.Drawing.Point(8, 104)
        Me.grpVelResult.Name = "grpVelResult"
        Me.grpVelResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpVelResult.Size = New System.Drawing.Size(416, 150)
        Me.grpVelResult.TabIndex = 117
        Me.grpVelResult.TabStop = False
        Me.grpVelResult.Text = "Experimental Values"
        '
        'lblVelKD
        '
        Me.lblVelKD.AutoSize = True
        Me.lblVelKD.BackColor = System.Drawing.SystemColors.Control
        Me.lblVelKD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVelKD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelKD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVelKD.Location = New System.Drawing.Point(209, 123)
        Me.lblVelKD.Name = "lblVelKD"
        Me.lblVelKD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVelKD.Size = New System.Drawing.Size(55, 13)
        Me.lblVelKD.TabIndex = 219
        Me.lblVelKD.Text = "kD [mL/g]"
        Me.lblVelKD.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 130
        Me.Label4.Text = "&ks [mL/g]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lbl1_38
        '
        Me._lbl1_38.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_38.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_38.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_38.Location = New System.Drawing.Point(204, 24)
        Me._lbl1_38.Name = "_lbl1_38"
        Me._lbl1_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_38.Size = New System.Drawing.Size(15, 14)
        Me._lbl1_38.TabIndex = 218
        Me._lbl1_38.Text = "@"
        Me._lbl1_38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lbl1_14
        '
        Me._lbl1_14.AutoSize = True
        Me._lbl1_14.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_14.Location = New System.Drawing.Point(14, 24)
        Me._lbl1_14.Name = "_lbl1_14"
        Me._lbl1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_14.Size = New System.Drawing.Size(118, 13)
        Me._lbl1_14.TabIndex = 117
        Me._lbl1_14.Text = "&Sedimentation Coef. [S]"
        Me._lbl1_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDfromVel
        '
        Me.lblDfromVel.AutoSize = True
        Me.lblDfromVel.BackColor = System.Drawing.SystemColors.Control
        Me.lblDfromVel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDfromVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDfromVel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDfromVel.Location = New System.Drawing.Point(41, 57)
        Me.lblDfromVel.Name = "lblDfromVel"
        Me.lblDfromVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDfromVel.Size = New System.Drawing.Size(91, 13)
        Me.lblDfromVel.TabIndex = 122
        Me.lblDfromVel.Text = "&Diffusion Coef. [F]"
        Me.lblDfromVel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lbl1_16
        '
        Me._lbl1_16.AutoSize = True
        Me._lbl1_16.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_16.Location = New System.Drawing.Point(18, 90)
        Me._lbl1_16.Name = "_lbl1_16"
        Me._lbl1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_16.Size = New System.Drawing.Size(115, 13)
        Me._lbl1_16.TabIndex = 126
        Me._lbl1_16.Text = "&Concentration [mg/mL]"
        Me._lbl1_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lbl1_22
        '
        Me._lbl1_22.AutoSize = True
        Me._lbl1_22.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_22.Location = New System.Drawing.Point(242, 57)
        Me._lbl1_22.Name = "_lbl1_22"
        Me._lbl1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_22.Size = New System.Drawing.Size(107, 13)
        Me._lbl1_22.TabIndex = 124
        Me._lbl1_22.Text = "B&uffer Density [g/mL]"
        Me._lbl1_22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lbl1_23
        '
        Me._lbl1_23.AutoSize = True
        Me._lbl1_23.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_23.Location = New System.Drawing.Point(286, 24)
        Me._lbl1_23.Name = "_lbl1_23"
        Me._lbl1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_23.Size = New System.Drawing.Size(63, 13)
        Me._lbl1_23.TabIndex = 120
        Me._lbl1_23.Text = "&Vbar [mL/g]"
        Me._lbl1_23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lbl1_24
        '
        Me._lbl1_24.AutoSize = True
        Me._lbl1_24.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_24.Location = New System.Drawing.Point(249, 90)
        Me._lbl1_24.Name = "_lbl1_24"
        Me._lbl1_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_24.Size = New System.Drawing.Size(100, 13)
        Me._lbl1_24.TabIndex = 128
        Me._lbl1_24.Text = "Buffer &Viscosity [cp]"
        Me._lbl1_24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lbl1_25
        '
        Me._lbl1_25.BackColor = System.Drawing.SystemColors.Control
        Me._lbl1_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl1_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl1_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl1_25.Location = New System.Drawing.Point(259, 23)
        Me._lbl1_25.Name = "_lbl1_25"
        Me._lbl1_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl1_25.Size = New System.Drawing.Size(24, 14)
        Me._lbl1_25.TabIndex = 202
        Me._lbl1_25.Text = "°C"
        '
        'grpVelDerived
        '
        Me.grpVelDerived.BackColor = System.Drawing.SystemColors.Control
        Me.grpVelDerived.Controls.Add(Me.txtMbFromVel)
        Me.grpVelDerived.Controls.Add(Me.lblMbFromVel)
        Me.grpVelDerived.Controls.Add(Me.txtMfromVel)
        Me.grpVelDerived.Controls.Add(Me.txtS20wFromVel)
        Me.grpVelDerived.Controls.Add(Me.txtD20wFromVel)
        Me.grpVelDerived.Controls.Add(Me.lblMfromVel)
        Me.grpVelDerived.Controls.Add(Me.rtbS20wLabelVel)
        Me.grpVelDerived.Controls.Add(Me.rtbD20wLabelVel)
        Me.grpVelDerived.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVelDerived.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpVelDerived.Location = New System.Drawing.Point(432, 104)
        Me.grpVelDerived.Name = "grpVelDerived"
        Me.grpVelDerived.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpVelDerived.Size = New System.Drawing.Size(177, 150)
        Me.grpVelDerived.TabIndex = 209
        Me.grpVelDerived.TabStop = False
        Me.grpVelDerived.Text = "Derived Values"
        '
        'txtMbFromVel
        '
        Me.txtMbFromVel.AcceptsReturn = True
        Me.txtMbFromVel.BackColor = System.Drawing.SystemColors.Window
        Me.txtMbFromVel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMbFromVel.DoScaling = False
        Me.txtMbFromVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMbFromVel.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtMbFromVel.FormatRounded = True
        Me.txtMbFromVel.FormatString = "###,###,##0"
        Me.txtMbFromVel.FormatWithString = True
        Me.txtMbFromVel.Location = New System.Drawing.Point(104, 120)
        Me.txtMbFromVel.LowerLimit = -1.0E+38R
        Me.txtMbFromVel.MaxLength = 0
        Me.txtMbFromVel.Name = "txtMbFromVel"
        Me.txtMbFromVel.NextControl = Nothing
        Me.txtMbFromVel.ReadOnly = True
        Me.txtMbFromVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMbFromVel.ScaleFactor = 0.0R
        Me.txtMbFromVel.SignificantFigures = 4
        Me.txtMbFromVel.Size = New System.Drawing.Size(65, 20)
        Me.txtMbFromVel.TabIndex = 130
        Me.txtMbFromVel.TestRange = False
        Me.txtMbFromVel.Text = "0"
        Me.txtMbFromVel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMbFromVel.UpperLimit = 1.0E+38R
        Me.txtMbFromVel.Value = 0.0R
        '
        'txtMfromVel
        '
        Me.txtMfromVel.AcceptsReturn = True
        Me.txtMfromVel.BackColor = System.Drawing.SystemColors.Window
        Me.txtMfromVel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMfromVel.DoScaling = False
        Me.txtMfromVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMfromVel.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtMfromVel.FormatRounded = True
        Me.txtMfromVel.FormatString = "###,###,##0"
        Me.txtMfromVel.FormatWithString = True
        Me.txtMfromVel.Location = New System.Drawing.Point(104, 87)
        Me.txtMfromVel.LowerLimit = -1.0E+38R
        Me.txtMfromVel.MaxLength = 0
        Me.txtMfromVel.Name = "txtMfromVel"
        Me.txtMfromVel.NextControl = Nothing
        Me.txtMfromVel.ReadOnly = True
        Me.txtMfromVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMfromVel.ScaleFactor = 0.0R
        Me.txtMfromVel.SignificantFigures = 4
        Me.txtMfromVel.Size = New System.Drawing.Size(65, 20)
        Me.txtMfromVel.TabIndex = 129
        Me.txtMfromVel.TestRange = False
        Me.txtMfromVel.Text = "0"
        Me.txtMfromVel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtMfromVel.UpperLimit = 1.0E+38R
        Me.txtMfromVel.Value = 0.0R
        '
        'txtS20wFromVel
        '
        Me.txtS20wFromVel.AcceptsReturn = True
        Me.txtS20wFromVel.BackColor = System.Drawing.SystemColors.Window
        Me.txtS20wFromVel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtS20wFromVel.DoScaling = True
        Me.txtS20wFromVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtS20wFromVel.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtS20wFromVel.FormatRounded = True
        Me.txtS20wFromVel.FormatString = ""
        Me.txtS20wFromVel.FormatWithString = False
        Me.txtS20wFromVel.Location = New System.Drawing.Point(104, 21)
        Me.txtS20wFromVel.LowerLimit = -1.0E+38R
        Me.txtS20wFromVel.MaxLength = 0
        Me.txtS20wFromVel.Name = "txtS20wFromVel"
        Me.txtS20wFromVel.NextControl = Nothing
        Me.txtS20wFromVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtS20wFromVel.ScaleFactor = 1.0E+13R
        Me.txtS20wFromVel.SignificantFigures = 4
        Me.txtS20wFromVel.Size = New System.Drawing.Size(65, 20)
        Me.txtS20wFromVel.TabIndex = 127
        Me.txtS20wFromVel.TestRange = False
        Me.txtS20wFromVel.Text = "0"
        Me.txtS20wFromVel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtS20wFromVel.UpperLimit = 1.0E+38R
        Me.txtS20wFromVel.Value = 0.0R
        '
        'txtD20wFromVel
        '
        Me.txtD20wFromVel.AcceptsReturn = True
        Me.txtD20wFromVel.BackColor = System.Drawing.SystemColors.Window
        Me.txtD20wFromVel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtD20wFromVel.DoScaling = True
        Me.txtD20wFromVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtD20wFromVel.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtD20wFromVel.FormatRounded = True
        Me.txtD20wFromVel.FormatString = ""
        Me.txtD20wFromVel.FormatWithString = False
        Me.txtD20wFromVel.Location = New System.Drawing.Point(104, 54)
        Me.txtD20wFromVel.LowerLimit = -1.0E+38R
        Me.txtD20wFromVel.MaxLength = 0
        Me.txtD20wFromVel.Name = "txtD20wFromVel"
        Me.txtD20wFromVel.NextControl = Nothing
        Me.txtD20wFromVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtD20wFromVel.ScaleFactor = 10000000.0R
        Me.txtD20wFromVel.SignificantFigures = 4
        Me.txtD20wFromVel.Size = New System.Drawing.Size(65, 20)
        Me.txtD20wFromVel.TabIndex = 128
        Me.txtD20wFromVel.TestRange = False
        Me.txtD20wFromVel.Text = "0"
        Me.txtD20wFromVel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtD20wFromVel.UpperLimit = 1.0E+38R
        Me.txtD20wFromVel.Value = 0.0R
        '
        'lblMfromVel
        '
        Me.lblMfromVel.AutoSize = True
        Me.lblMfromVel.BackColor = System.Drawing.SystemColors.Control
        Me.lblMfromVel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMfromVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMfromVel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMfromVel.Location = New System.Drawing.Point(17, 90)
        Me.lblMfromVel.Name = "lblMfromVel"
        Me.lblMfromVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMfromVel.Size = New System.Drawing.Size(84, 13)
        Me.lblMfromVel.TabIndex = 215
        Me.lblMfromVel.Text = "Molar Mass [Da]"
        Me.lblMfromVel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'rtbS20wLabelVel
        '
        Me.rtbS20wLabelVel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbS20wLabelVel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbS20wLabelVel.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbS20wLabelVel.Location = New System.Drawing.Point(44, 21)
        Me.rtbS20wLabelVel.Multiline = False
        Me.rtbS20wLabelVel.Name = "rtbS20wLabelVel"
        Me.rtbS20wLabelVel.ReadOnly = True
        Me.rtbS20wLabelVel.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbS20wLabelVel.Size = New System.Drawing.Size(58, 18)
        Me.rtbS20wLabelVel.TabIndex = 218
        Me.rtbS20wLabelVel.TabStop = False
        Me.rtbS20wLabelVel.Text = "s(20,w) [S]"
        '
        'rtbD20wLabelVel
        '
        Me.rtbD20wLabelVel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtbD20wLabelVel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbD20wLabelVel.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbD20wLabelVel.Location = New System.Drawing.Point(43, 54)
        Me.rtbD20wLabelVel.Multiline = False
        Me.rtbD20wLabelVel.Name = "rtbD20wLabelVel"
        Me.rtbD20wLabelVel.ReadOnly = True
        Me.rtbD20wLabelVel.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbD20wLabelVel.Size = New System.Drawing.Size(58, 18)
        Me.rtbD20wLabelVel.TabIndex = 219
        Me.rtbD20wLabelVel.TabStop = False
        Me.rtbD20wLabelVel.Text = "D(20,w) [F]"
        '
        '_tabResults_TabPage2
        '
        Me._tabResults_TabPage2.Controls.Add(Me._lbl1_2)
        Me._tabResults_TabPage2.Controls.Add(Me._lbl1_3)
        Me._tabResults_TabPage2.Controls.Add(Me.cmbEquilExpSort)
        Me._tabResults_TabPage2.Controls.Add(Me.cmbEquilExpName)
        Me._tabResults_TabPage2.Controls.Add(Me.grpEqEquivalents)
        Me._tabResults_TabPage2.Controls.Add(Me.grpEqResult)
        Me._tabResults_TabPage2.Controls.Add(Me.cmdSaveEqExp)
    End Sub

End Class
