Partial Public Class frmDbImport
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDbImport))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.chkMoveDefaults = New System.Windows.Forms.CheckBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.chkIgnore = New System.Windows.Forms.CheckBox()
        Me.grpUser = New System.Windows.Forms.GroupBox()
        Me.chkImportResults = New System.Windows.Forms.CheckBox()
        Me.chkImportExperiments = New System.Windows.Forms.CheckBox()
        Me.chkImportBuffers = New System.Windows.Forms.CheckBox()
        Me.chkImportSamples = New System.Windows.Forms.CheckBox()
        Me.grpPhyConst = New System.Windows.Forms.GroupBox()
        Me.chkImportNewPhyConsts = New System.Windows.Forms.CheckBox()
        Me.chkKeepViscosity = New System.Windows.Forms.CheckBox()
        Me.chkKeepConjugates = New System.Windows.Forms.CheckBox()
        Me.chkKeepAmino = New System.Windows.Forms.CheckBox()
        Me.chkKeepDensity = New System.Windows.Forms.CheckBox()
        Me.chkKeepExtinction = New System.Windows.Forms.CheckBox()
        Me.chkKeepDenaturants = New System.Windows.Forms.CheckBox()
        Me.cmdGetFolder = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.rtbLog = New Sednterp_3.MyRichTextBox()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.docLogPrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpUser.SuspendLayout()
        Me.grpPhyConst.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Drawing.Point(12, 3)
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(640, 427)
        Me.tabMain.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.Controls.Add(Me.cmdQuit)
        Me.TabPage1.Controls.Add(Me.chkMoveDefaults)
        Me.TabPage1.Controls.Add(Me.cmdStart)
        Me.TabPage1.Controls.Add(Me.chkIgnore)
        Me.TabPage1.Controls.Add(Me.grpUser)
        Me.TabPage1.Controls.Add(Me.grpPhyConst)
        Me.TabPage1.Controls.Add(Me.cmdGetFolder)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(632, 399)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Import Control"
        '
        'cmdQuit
        '
        Me.cmdQuit.Location = New System.Drawing.Point(346, 362)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(106, 24)
        Me.cmdQuit.TabIndex = 17
        Me.cmdQuit.Text = "&Quit"
        Me.ToolTip1.SetToolTip(Me.cmdQuit, "Don't import, return to the main form")
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'chkMoveDefaults
        '
        Me.chkMoveDefaults.AutoSize = True
        Me.chkMoveDefaults.Location = New System.Drawing.Point(268, 29)
        Me.chkMoveDefaults.Name = "chkMoveDefaults"
        Me.chkMoveDefaults.Size = New System.Drawing.Size(346, 19)
        Me.chkMoveDefaults.TabIndex = 2
        Me.chkMoveDefaults.Text = "Import your &defaults (vbar, density, etc.) from the old version"
        Me.ToolTip1.SetToolTip(Me.chkMoveDefaults, "Check to move the old default values for vbar, buffer density, etc. to this versi" & _
        "on 3 database")
        Me.chkMoveDefaults.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Enabled = False
        Me.cmdStart.Location = New System.Drawing.Point(181, 362)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(106, 24)
        Me.cmdStart.TabIndex = 16
        Me.cmdStart.Text = "&Start Import"
        Me.ToolTip1.SetToolTip(Me.cmdStart, "Start the import using the settings above")
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'chkIgnore
        '
        Me.chkIgnore.AutoSize = True
        Me.chkIgnore.Checked = True
        Me.chkIgnore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIgnore.Location = New System.Drawing.Point(268, 7)
        Me.chkIgnore.Name = "chkIgnore"
        Me.chkIgnore.Size = New System.Drawing.Size(276, 19)
        Me.chkIgnore.TabIndex = 1
        Me.chkIgnore.Text = "&Do not import any previously-imported records"
        Me.ToolTip1.SetToolTip(Me.chkIgnore, "SEDNTERP marks records in the old database that were imported, so un-check this b" & _
        "ox if you wish to import to a different version 3 database")
        Me.chkIgnore.UseVisualStyleBackColor = True
        '
        'grpUser
        '
        Me.grpUser.Controls.Add(Me.chkImportResults)
        Me.grpUser.Controls.Add(Me.chkImportExperiments)
        Me.grpUser.Controls.Add(Me.chkImportBuffers)
        Me.grpUser.Controls.Add(Me.chkImportSamples)
        Me.grpUser.Location = New System.Drawing.Point(8, 239)
        Me.grpUser.Name = "grpUser"
        Me.grpUser.Size = New System.Drawing.Size(615, 112)
        Me.grpUser.TabIndex = 11
        Me.grpUser.TabStop = False
        Me.grpUser.Text = "User tables import options"
        '
        'chkImportResults
        '
        Me.chkImportResults.AutoSize = True
        Me.chkImportResults.Checked = True
        Me.chkImportResults.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImportResults.Location = New System.Drawing.Point(12, 89)
        Me.chkImportResults.Name = "chkImportResults"
        Me.chkImportResults.Size = New System.Drawing.Size(479, 19)
        Me.chkImportResults.TabIndex = 15
        Me.chkImportResults.Text = "Import my RESULT records (names that match current records will not be imported)"
        Me.ToolTip1.SetToolTip(Me.chkImportResults, "Note that old/new name matching ignores upper/lower case differences")
        Me.chkImportResults.UseVisualStyleBackColor = True
        '
        'chkImportExperiments
        '
        Me.chkImportExperiments.AutoSize = True
        Me.chkImportExperiments.Checked = True
        Me.chkImportExperiments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImportExperiments.Location = New System.Drawing.Point(12, 66)
        Me.chkImportExperiments.Name = "chkImportExperiments"
        Me.chkImportExperiments.Size = New System.Drawing.Size(578, 19)
        Me.chkImportExperiments.TabIndex = 14
        Me.chkImportExperiments.Text = "Import my EXPERIMENT records (name/date combos that match current records will no" & _
        "t be imported)"
        Me.ToolTip1.SetToolTip(Me.chkImportExperiments, "Note that old/new name matching ignores upper/lower case differences")
        Me.chkImportExperiments.UseVisualStyleBackColor = True
        '
        'chkImportBuffers
        '
        Me.chkImportBuffers.AutoSize = True
        Me.chkImportBuffers.Checked = True
        Me.chkImportBuffers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImportBuffers.Location = New System.Drawing.Point(12, 43)
        Me.chkImportBuffers.Name = "chkImportBuffers"
        Me.chkImportBuffers.Size = New System.Drawing.Size(479, 19)
        Me.chkImportBuffers.TabIndex = 13
        Me.chkImportBuffers.Text = "Import my BUFFER records (names that match current records will not be imported)"
        Me.ToolTip1.SetToolTip(Me.chkImportBuffers, "Note that old/new name matching ignores upper/lower case differences")
        Me.chkImportBuffers.UseVisualStyleBackColor = True
        '
        'chkImportSamples
        '
        Me.chkImportSamples.AutoSize = True
        Me.chkImportSamples.Checked = True
        Me.chkImportSamples.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImportSamples.Location = New System.Drawing.Point(12, LogIndent)
        Me.chkImportSamples.Name = "chkImportSamples"
        Me.chkImportSamples.Size = New System.Drawing.Size(480, 19)
        Me.chkImportSamples.TabIndex = 12
        Me.chkImportSamples.Text = "Import my SAMPLE records (names that match current records will not be imported)"
        Me.ToolTip1.SetToolTip(Me.chkImportSamples, "Note that old/new name matching ignores upper/lower case differences")
        Me.chkImportSamples.UseVisualStyleBackColor = True
        '
        'grpPhyConst
        '
        Me.grpPhyConst.Controls.Add(Me.chkImportNewPhyConsts)
        Me.grpPhyConst.Controls.Add(Me.chkKeepViscosity)
        Me.grpPhyConst.Controls.Add(Me.chkKeepConjugates)
        Me.grpPhyConst.Controls.Add(Me.chkKeepAmino)
        Me.grpPhyConst.Controls.Add(Me.chkKeepDensity)
        Me.grpPhyConst.Controls.Add(Me.chkKeepExtinction)
        Me.grpPhyConst.Controls.Add(Me.chkKeepDenaturants)
        Me.grpPhyConst.Location = New System.Drawing.Point(8, 47)
        Me.grpPhyConst.Name = "grpPhyConst"
        Me.grpPhyConst.Size = New System.Drawing.Size(615, 181)
        Me.grpPhyConst.TabIndex = 3
        Me.grpPhyConst.TabStop = False
        Me.grpPhyConst.Text = "Physical constant tables import options"
        '
        'chkImportNewPhyConsts
        '
        Me.chkImportNewPhyConsts.AutoSize = True
        Me.chkImportNewPhyConsts.Checked = True
        Me.chkImportNewPhyConsts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImportNewPhyConsts.Location = New System.Drawing.Point(12, LogIndent)
        Me.chkImportNewPhyConsts.Name = "chkImportNewPhyConsts"
        Me.chkImportNewPhyConsts.Size = New System.Drawing.Size(593, 19)
        Me.chkImportNewPhyConsts.TabIndex = 4
        Me.chkImportNewPhyConsts.Text = "Import all NEW records in the 6 physical constants tables (all records not prese" & _
        "nt in the current database)"
        Me.ToolTip1.SetToolTip(Me.chkImportNewPhyConsts, "If checked, all records whose NAME field does not match a value in the current tab" & _
        "le will be imported")
        Me.chkImportNewPhyConsts.UseVisualStyleBackColor = True
        '
        'chkKeepViscosity
        '
        Me.chkKeepViscosity.AutoSize = True
        Me.chkKeepViscosity.Location = New System.Drawing.Point(12, 158)
        Me.chkKeepViscosity.Name = "chkKeepViscosity"
        Me.chkKeepViscosity.Size = New System.Drawing.Size(560, 19)
        Me.chkKeepViscosity.TabIndex = 10
        Me.chkKeepViscosity.Text = "I have modified the VISCOSITY data for the standard solutes and wish to import my" & _
        " modified values"
        Me.ToolTip1.SetToolTip(Me.chkKeepViscosity, "This concerns only the initial startup solute records provided with the program, w" & _
        "hich typically would not be altered by the user")
        Me.chkKeepViscosity.UseVisualStyleBackColor = True
        '
        'chkKeepConjugates
        '
        Me.chkKeepConjugates.AutoSize = True
        Me.chkKeepConjugates.Location = New System.Drawing.Point(12, 66)
        Me.chkKeepConjugates.Name = "chkKeepConjugates"
        Me.chkKeepConjugates.Size = New System.Drawing.Size(565, 19)
        Me.chkKeepConjugates.TabIndex = 6
        Me.chkKeepConjugates.Text = "I have modified the properties of the standard CONJUGATES and wish to import my m" & _
        "odified values"
        Me.ToolTip1.SetToolTip(Me.chkKeepConjugates, "This concerns only the initial startup conjugates provided with the program, NOT a" & _
        "ny added by the user")
        Me.chkKeepConjugates.UseVisualStyleBackColor = True
        '
        'chkKeepAmino
        '
        Me.chkKeepAmino.AutoSize = True
        Me.chkKeepAmino.Location = New System.Drawing.Point(12, 43)
        Me.chkKeepAmino.Name = "chkKeepAmino"
        Me.chkKeepAmino.Size = New System.Drawing.Size(562, 19)
        Me.chkKeepAmino.TabIndex = 5
        Me.chkKeepAmino.Text = "I have modified the properties of the standard AMINO ACIDS and wish to import my " & _
        "modified values"
        Me.ToolTip1.SetToolTip(Me.chkKeepAmino, "This concerns only the standard amino acids provided with the program, NOT any ad" & _
        "ded by the user")
        Me.chkKeepAmino.UseVisualStyleBackColor = True
        '
        'chkKeepDensity
        '
        Me.chkKeepDensity.AutoSize = True
        Me.chkKeepDensity.Location = New System.Drawing.Point(12, 135)
        Me.chkKeepDensity.Name = "chkKeepDensity"
        Me.chkKeepDensity.Size = New System.Drawing.Size(551, 19)
        Me.chkKeepDensity.TabIndex = 9
        Me.chkKeepDensity.Text = "I have modified the DENSITY data for the standard solutes and wish to import my m" & _
        "odified values"
        Me.ToolTip1.SetToolTip(Me.chkKeepDensity, "This concerns the initial startup solute records provided with the program, which" & _
        " typically would not be altered by the user")
        Me.chkKeepDensity.UseVisualStyleBackColor = True
        '
        'chkKeepExtinction
        '
        Me.chkKeepExtinction.AutoSize = True
        Me.chkKeepExtinction.Location = New System.Drawing.Point(12, 112)
        Me.chkKeepExtinction.Name = "chkKeepExtinction"
        Me.chkKeepExtinction.Size = New System.Drawing.Size(575, 19)
        Me.chkKeepExtinction.TabIndex = 8
        Me.chkKeepExtinction.Text = "I have modified the EXTINCTION SPECTRA of the standard amino acids and wish to im" & _
        "port my values"
        Me.ToolTip1.SetToolTip(Me.chkKeepExtinction, "This concerns only the data for the aromatic amino acids and disulfides that were" & _
        " provided with the old version")
        Me.chkKeepExtinction.UseVisualStyleBackColor = True
        '
        'chkKeepDenaturants
        '
        Me.chkKeepDenaturants.AutoSize = True
        Me.chkKeepDenaturants.Location = New System.Drawing.Point(12, 89)
        Me.chkKeepDenaturants.Name = "chkKeepDenaturants"
        Me.chkKeepDenaturants.Size = New System.Drawing.Size(574, 19)
        Me.chkKeepDenaturants.TabIndex = 7
        Me.chkKeepDenaturants.Text = "I have modified the properties of the standard DENATURANTS and wish to import my " & _
        "modified values"
        Me.ToolTip1.SetToolTip(Me.chkKeepDenaturants, "This concerns only the 2 initial startup denaturants (8 M urea, 6 M GdnHCl) provid" & _
        "ed with the program, which typically would not be altered by the user")
        Me.chkKeepDenaturants.UseVisualStyleBackColor = True
        '
        'cmdGetFolder
        '
        Me.cmdGetFolder.Location = New System.Drawing.Point(10, 12)
        Me.cmdGetFolder.Name = "cmdGetFolder"
        Me.cmdGetFolder.Size = New System.Drawing.Size(230, 26)
        Me.cmdGetFolder.TabIndex = 0
        Me.cmdGetFolder.Text = "&Browse to set source folder..."
        Me.cmdGetFolder.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage2.Controls.Add(Me.cmdDone)
        Me.TabPage2.Controls.Add(Me.cmdPrint)
        Me.TabPage2.Controls.Add(Me.cmdCopy)
        Me.TabPage2.Controls.Add(Me.rtbLog)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(632, 399)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Import Log"
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(414, 367)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(72, 24)
        Me.cmdDone.TabIndex = 3
        Me.cmdDone.Text = "&Done"
        Me.ToolTip1.SetToolTip(Me.cmdDone, "Finish and close this window")
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(302, 367)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(72, 24)
        Me.cmdPrint.TabIndex = 2
        Me.cmdPrint.Text = "&Print..."
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print this log on a chosen printer")
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(131, 367)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(132, 24)
        Me.cmdCopy.TabIndex = 1
        Me.cmdCopy.Text = "&Copy to clipboard"
        Me.ToolTip1.SetToolTip(Me.cmdCopy, "Copy this log to the Clipboard")
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'rtbLog
        '
        Me.rtbLog.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbLog.Location = New System.Drawing.Point(8, 8)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.Size = New System.Drawing.Size(602, 349)
        Me.rtbLog.TabIndex = 0
        Me.rtbLog.Text = ""
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 427.0R
        Me.ReSize1.InitialHostContainerWidth = 640.0R
        Me.ReSize1.Tag = Nothing
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmDbImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 427)
        Me.Controls.Add(Me.tabMain)
        Me.HelpProvider1.SetHelpKeyword(Me, "ImportingDatabasesfromEarlierVersions.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmDbImport"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Import version 1 databases"
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpUser.ResumeLayout(False)
        Me.grpUser.PerformLayout()
        Me.grpPhyConst.ResumeLayout(False)
        Me.grpPhyConst.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region


End Class
