Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Data.SQLite
Imports System.IO.Directory


Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(241, 27)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Add solutes from this list with the Add button or by double-clicking on that row"
        Me._lbl2_0.BackColor = System.Drawing.SystemColors.Control
        Me._lbl2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl2_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl2_0.Location = New System.Drawing.Point(9, 78)
        Me._lbl2_0.Name = "_lbl2_0"
        Me._lbl2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl2_0.Size = New System.Drawing.Size(216, 15)
        Me._lbl2_0.TabIndex = 50
        Me._lbl2_0.Text = "Known solutes:"
        Me._lbl2_1.BackColor = System.Drawing.SystemColors.Control
        Me._lbl2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl2_1.Location = New System.Drawing.Point(319, 78)
        Me._lbl2_1.Name = "_lbl2_1"
        Me._lbl2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl2_1.Size = New System.Drawing.Size(216, 15)
        Me._lbl2_1.TabIndex = 51
        Me._lbl2_1.Text = "Included solutes:"
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 361)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(95, 13)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Search for solutes:"
        Me.txtSearch.AcceptsReturn = True
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSearch.Location = New System.Drawing.Point(10, 378)
        Me.txtSearch.MaxLength = 0
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearch.Size = New System.Drawing.Size(238, 20)
        Me.txtSearch.TabIndex = 44
        Me.cmdRemoveSolute.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdRemoveSolute.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveSolute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveSolute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveSolute.Image = My.Resources.Resources.arrow_left
        Me.cmdRemoveSolute.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRemoveSolute.Location = New System.Drawing.Point(253, 261)
        Me.cmdRemoveSolute.Name = "cmdRemoveSolute"
        Me.cmdRemoveSolute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveSolute.Size = New System.Drawing.Size(62, 42)
        Me.cmdRemoveSolute.TabIndex = 45
        Me.cmdRemoveSolute.Text = "&Remove"
        Me.cmdRemoveSolute.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRemoveSolute.UseVisualStyleBackColor = False
        Me.cmdAddSolute.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdAddSolute.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddSolute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddSolute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddSolute.Image = CType(resources.GetObject("cmdAddSolute.Image"), System.Drawing.Image)
        Me.cmdAddSolute.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAddSolute.Location = New System.Drawing.Point(253, 170)
        Me.cmdAddSolute.Name = "cmdAddSolute"
        Me.cmdAddSolute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddSolute.Size = New System.Drawing.Size(62, 42)
        Me.cmdAddSolute.TabIndex = 46
        Me.cmdAddSolute.Text = "&Add"
        Me.cmdAddSolute.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAddSolute.UseVisualStyleBackColor = False
        Me._fraComputeChoices_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraComputeChoices_0.Controls.Add(Me.lblDensity)
        Me._fraComputeChoices_0.Controls.Add(Me.lblViscosity)
        Me._fraComputeChoices_0.Controls.Add(Me.lblRefractive)
        Me._fraComputeChoices_0.Controls.Add(Me.chkUseViscosity)
        Me._fraComputeChoices_0.Controls.Add(Me.chkUseDensity)
        Me._fraComputeChoices_0.Controls.Add(Me.chkUseRefractive)
        Me._fraComputeChoices_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraComputeChoices_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraComputeChoices_0.Location = New System.Drawing.Point(10, 16)
        Me._fraComputeChoices_0.Name = "_fraComputeChoices_0"
        Me._fraComputeChoices_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraComputeChoices_0.Size = New System.Drawing.Size(645, 53)
        Me._fraComputeChoices_0.TabIndex = 47
        Me._fraComputeChoices_0.TabStop = False
        Me._fraComputeChoices_0.Text = "Select which properties should be set based on these solutes and the isotopic com" &
    "position"
        Me.lblDensity.BackColor = System.Drawing.SystemColors.Window
        Me.lblDensity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDensity.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblDensity.Location = New System.Drawing.Point(132, 21)
        Me.lblDensity.Name = "lblDensity"
        Me.lblDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDensity.Size = New System.Drawing.Size(60, 20)
        Me.lblDensity.TabIndex = 15
        Me.lblDensity.Text = "0.99832"
        Me.lblDensity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.lblViscosity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblViscosity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblViscosity.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblViscosity.Location = New System.Drawing.Point(320, 21)
        Me.lblViscosity.Name = "lblViscosity"
        Me.lblViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblViscosity.Size = New System.Drawing.Size(54, 20)
        Me.lblViscosity.TabIndex = 14
        Me.lblViscosity.Text = "1.0020"
        Me.lblViscosity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkUseViscosity.AutoSize = True
        Me.chkUseViscosity.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseViscosity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseViscosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseViscosity.Location = New System.Drawing.Point(205, 22)
        Me.chkUseViscosity.Name = "chkUseViscosity"
        Me.chkUseViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseViscosity.Size = New System.Drawing.Size(110, 17)
        Me.chkUseViscosity.TabIndex = 11
        Me.chkUseViscosity.Text = "&Viscosity (20°, cp)"
        Me.chkUseViscosity.UseVisualStyleBackColor = False
        Me.chkUseDensity.AutoSize = True
        Me.chkUseDensity.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseDensity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseDensity.Location = New System.Drawing.Point(11, 22)
        Me.chkUseDensity.Name = "chkUseDensity"
        Me.chkUseDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseDensity.Size = New System.Drawing.Size(117, 17)
        Me.chkUseDensity.TabIndex = 12
        Me.chkUseDensity.Text = "&Density (20°, g/mL)"
        Me.chkUseDensity.UseVisualStyleBackColor = False
        Me.chkUseRefractive.AutoSize = True
        Me.chkUseRefractive.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseRefractive.Checked = True
        Me.chkUseRefractive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseRefractive.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseRefractive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseRefractive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseRefractive.Location = New System.Drawing.Point(388, 22)
        Me.chkUseRefractive.Name = "chkUseRefractive"
        Me.chkUseRefractive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseRefractive.Size = New System.Drawing.Size(178, 17)
        Me.chkUseRefractive.TabIndex = 10
        Me.chkUseRefractive.Text = "&Refractive index (20°, 589.3 nm)"
        Me.chkUseRefractive.UseVisualStyleBackColor = False
        Me.cmdBufferCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBufferCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBufferCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBufferCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBufferCancel.Location = New System.Drawing.Point(481, 493)
        Me.cmdBufferCancel.Name = "cmdBufferCancel"
        Me.cmdBufferCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBufferCancel.Size = New System.Drawing.Size(80, 25)
        Me.cmdBufferCancel.TabIndex = 24
        Me.cmdBufferCancel.Text = "&Cancel"
        Me.cmdBufferCancel.UseVisualStyleBackColor = False
        Me.cmdBufferOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBufferOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBufferOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBufferOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBufferOk.Location = New System.Drawing.Point(574, 493)
        Me.cmdBufferOk.Name = "cmdBufferOk"
        Me.cmdBufferOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBufferOk.Size = New System.Drawing.Size(80, 25)
        Me.cmdBufferOk.TabIndex = 23
        Me.cmdBufferOk.Text = "&Ok"
        Me.cmdBufferOk.UseVisualStyleBackColor = False
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 555.0R
        Me.ReSize1.InitialHostContainerWidth = 665.0R
        Me.ReSize1.Tag = Nothing
        Me.PrintDialog1.UseEXDialog = True
        Me.rtbReport.DetectUrls = False
        Me.rtbReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbReport.Location = New System.Drawing.Point(0, 0)
        Me.rtbReport.Name = "rtbReport"
        Me.rtbReport.ReadOnly = True
        Me.rtbReport.Size = New System.Drawing.Size(660, 500)
        Me.rtbReport.TabIndex = 6
        Me.rtbReport.Text = ""
        Me.rtbReport.WordWrap = False
        Me.OpenFileDialog1.FileName = "Sednterp"
        Me.OpenFileDialog1.Title = "Open a different Sednterp database"
        Me.mnuSaveDilution.Name = "mnuSaveDilution"
        Me.mnuSaveDilution.Size = New System.Drawing.Size(451, 22)
        Me.mnuSaveDilution.Text = "Save sedimentation dilution series info to database..."
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 555)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.rtbReport)
        Me.Controls.Add(Me.pnlBufferComposition)
        Me.Controls.Add(Me.pnlSampleComposition)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpKeyword(Me, "The_Main_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(168, 140)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SEDNTERP"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me._tabMain_TabPage0.ResumeLayout(False)
        Me._tabMain_TabPage0.PerformLayout()
        Me.grpHydration.ResumeLayout(False)
        Me.grpHydration.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpVbar.ResumeLayout(False)
        Me.grpVbar.PerformLayout()
        Me.grpMW.ResumeLayout(False)
        Me.grpMW.PerformLayout()
        Me.grpKs.ResumeLayout(False)
        Me.grpKs.PerformLayout()
        Me._tabMain_TabPage2.ResumeLayout(False)
        Me._tabMain_TabPage2.PerformLayout()
        Me.grpApplyBuffer.ResumeLayout(False)
        Me.grpSolventTemp.ResumeLayout(False)
        Me.grpSolventTemp.PerformLayout()
        Me.grpRefr.ResumeLayout(False)
        Me.grpRefr.PerformLayout()
        Me.grppH.ResumeLayout(False)
        Me.grppH.PerformLayout()
        Me.grpVisc.ResumeLayout(False)
        Me.grpVisc.PerformLayout()
        Me.grpRho.ResumeLayout(False)
        Me.grpRho.PerformLayout()
        Me._tabMain_TabPage1.ResumeLayout(False)
        Me.grpMassFrom.ResumeLayout(False)
        Me.tabExperimentTypes.ResumeLayout(False)
        Me._tabResults_TabPage1.ResumeLayout(False)
        Me._tabResults_TabPage1.PerformLayout()
        Me.grpVelExpType.ResumeLayout(False)
        Me.grpVelResult.ResumeLayout(False)
        Me.grpVelResult.PerformLayout()
        Me.grpVelDerived.ResumeLayout(False)
        Me.grpVelDerived.PerformLayout()
        Me._tabResults_TabPage2.ResumeLayout(False)
        Me._tabResults_TabPage2.PerformLayout()
        Me.grpEqEquivalents.ResumeLayout(False)
        Me.grpEqEquivalents.PerformLayout()
        Me.grpEqResult.ResumeLayout(False)
        Me.grpEqResult.PerformLayout()
        Me.grpEqUnits.ResumeLayout(False)
        Me.grpEqUnits.PerformLayout()
        Me._tabResults_TabPage0.ResumeLayout(False)
        Me._tabResults_TabPage0.PerformLayout()
        Me.grpDiffExpType.ResumeLayout(False)
        Me.grpDiffExpType.PerformLayout()
        Me.grpDiffValue.ResumeLayout(False)
        Me.grpDiffValue.PerformLayout()
        Me.grpDiffDerived.ResumeLayout(False)
        Me.grpDiffDerived.PerformLayout()
        Me._tabMain_TabPage3.ResumeLayout(False)
        Me._tabMain_TabPage3.PerformLayout()
        CType(Me.chrtShape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrtAxialRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpHydrationChoice.ResumeLayout(False)
        Me.grpHydrationChoice.PerformLayout()
        Me.grpShapeChoice.ResumeLayout(False)
        Me.grpShapeChoice.PerformLayout()
        Me.grpRMethod.ResumeLayout(False)
        Me.grpRMethod.PerformLayout()
        Me.grpFrictionMethod.ResumeLayout(False)
        Me.grpFrictionMethod.PerformLayout()
        Me.pnlSampleComposition.ResumeLayout(False)
        Me.grpReturnEstimates.ResumeLayout(False)
        Me.grpReturnEstimates.PerformLayout()
        Me.tbCompositionMain.ResumeLayout(False)
        Me._tbCompositionMain_TabPage0.ResumeLayout(False)
        Me.tabComposition.ResumeLayout(False)
        Me._tabComposition_TabPage0.ResumeLayout(False)
        Me._tabComposition_TabPage0.PerformLayout()
        Me.grpVbarOptions.ResumeLayout(False)
        Me.grpVbarOptions.PerformLayout()
        Me.grpChains.ResumeLayout(False)
        Me.grpChains.PerformLayout()
        Me.grpHydrationOptions.ResumeLayout(False)
        Me.grpHydrationOptions.PerformLayout()
        CType(Me.grdAmino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSequence.ResumeLayout(False)
        Me.grpPeptideNMer.ResumeLayout(False)
        Me.grpPeptideNMer.PerformLayout()
        Me.grpAminoCodes.ResumeLayout(False)
        Me.grpAminoCodes.PerformLayout()
        Me.grpDenature.ResumeLayout(False)
        Me.grpDenature.PerformLayout()
        Me._tabComposition_TabPage1.ResumeLayout(False)
        Me._tabComposition_TabPage1.PerformLayout()
        CType(Me.grdConjugate, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbCompositionMain_TabPage1.ResumeLayout(False)
        CType(Me.chrtAbsSpectrum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAbsorbance2.ResumeLayout(False)
        Me.grpAbsorbance2.PerformLayout()
        Me.grpAbsorbance1.ResumeLayout(False)
        Me.grpAbsorbance1.PerformLayout()
        Me._tbCompositionMain_TabPage2.ResumeLayout(False)
        CType(Me.chrtTitration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCharge.ResumeLayout(False)
        Me.grpCharge.PerformLayout()
        Me._tbCompositionMain_TabPage3.ResumeLayout(False)
        Me.grpDnDc.ResumeLayout(False)
        Me.grpDnDc.PerformLayout()
        Me.pnlBufferComposition.ResumeLayout(False)
        Me.pnlBufferComposition.PerformLayout()
        Me.grpHeavy.ResumeLayout(False)
        Me.grpHeavy.PerformLayout()
        CType(Me.grdSolutesAdded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSolutesAvailable, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraComputeChoices_0.ResumeLayout(False)
        Me._fraComputeChoices_0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
