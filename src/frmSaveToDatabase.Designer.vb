Partial Class frmSaveToDatabase
    Inherits System.Windows.Forms.Form

    'NOTE: Do not modify anything in this file with the code editor...use only the Visual Studio form editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaveToDatabase))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdSaveSample = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSampleModifiedDate = New System.Windows.Forms.Label()
        Me.cmbSampleName = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdSaveBuffer = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblBufferModifiedDate = New System.Windows.Forms.Label()
        Me.cmbBufferName = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.VelExpDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.cmbVelExpName = New System.Windows.Forms.ComboBox()
        Me.cmdSaveVel = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.EqExpDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.cmbEqExpName = New System.Windows.Forms.ComboBox()
        Me.cmdSaveEq = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DiffExpDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.cmbDiffExpName = New System.Windows.Forms.ComboBox()
        Me.cmdSaveDiff = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.cmdSaveResult = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblResultModifiedDate = New System.Windows.Forms.Label()
        Me.cmbResultName = New System.Windows.Forms.ComboBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.cmdSaveSDilution = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSDilutionModifiedDate = New System.Windows.Forms.Label()
        Me.cmbSDilutionName = New System.Windows.Forms.ComboBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.cmdSaveDDilution = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblDDilutionModifiedDate = New System.Windows.Forms.Label()
        Me.cmbDDilutionName = New System.Windows.Forms.ComboBox()
        Me.grpModifyRecord = New System.Windows.Forms.GroupBox()
        Me.cmdChangeDate = New System.Windows.Forms.Button()
        Me.RevisedDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.lblChangeDate = New System.Windows.Forms.Label()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdRename = New System.Windows.Forms.Button()
        Me.txtNewRecordName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpLinkedTo = New System.Windows.Forms.GroupBox()
        Me.lblDDilDate = New System.Windows.Forms.Label()
        Me.chkLinkDDilution = New System.Windows.Forms.CheckBox()
        Me.cmbLinkDDil = New System.Windows.Forms.ComboBox()
        Me.lblSDilDate = New System.Windows.Forms.Label()
        Me.chkLinkSDilution = New System.Windows.Forms.CheckBox()
        Me.cmbLinkSDil = New System.Windows.Forms.ComboBox()
        Me.lblDiffDate = New System.Windows.Forms.Label()
        Me.chkLinkDiffExpt = New System.Windows.Forms.CheckBox()
        Me.cmbLinkDiff = New System.Windows.Forms.ComboBox()
        Me.lblEqDate = New System.Windows.Forms.Label()
        Me.chkLinkEqExpt = New System.Windows.Forms.CheckBox()
        Me.cmbLinkEq = New System.Windows.Forms.ComboBox()
        Me.lblVelDate = New System.Windows.Forms.Label()
        Me.chkLinkVelExpt = New System.Windows.Forms.CheckBox()
        Me.cmbLinkVel = New System.Windows.Forms.ComboBox()
        Me.lblSampleDate = New System.Windows.Forms.Label()
        Me.chkLinkSample = New System.Windows.Forms.CheckBox()
        Me.cmbLinkSample = New System.Windows.Forms.ComboBox()
        Me.lblBufferDate = New System.Windows.Forms.Label()
        Me.chkLinkBuffer = New System.Windows.Forms.CheckBox()
        Me.cmbLinkBuffer = New System.Windows.Forms.ComboBox()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.grpModifyRecord.SuspendLayout()
        Me.grpLinkedTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Controls.Add(Me.TabPage3)
        Me.tabMain.Controls.Add(Me.TabPage4)
        Me.tabMain.Controls.Add(Me.TabPage5)
        Me.tabMain.Controls.Add(Me.TabPage6)
        Me.tabMain.Controls.Add(Me.TabPage7)
        Me.tabMain.Controls.Add(Me.TabPage8)
        Me.tabMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpProvider1.SetHelpNavigator(Me.tabMain, System.Windows.Forms.HelpNavigator.Topic)
        Me.HelpProvider1.SetHelpString(Me.tabMain, "Saving_Data_in_Databases_Form.html")
        Me.tabMain.ItemSize = New System.Drawing.Size(55, 20)
        Me.tabMain.Location = New System.Drawing.Point(4, 4)
        Me.tabMain.Multiline = True
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Drawing.Point(12, 2)
        Me.tabMain.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.tabMain, True)
        Me.tabMain.Size = New System.Drawing.Size(567, 123)
        Me.tabMain.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.Controls.Add(Me.cmdSaveSample)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lblSampleModifiedDate)
        Me.TabPage1.Controls.Add(Me.cmbSampleName)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage1, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage1, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage1.Location = New System.Drawing.Point(4, 44)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.TabPage1, True)
        Me.TabPage1.Size = New System.Drawing.Size(559, 75)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sample"
        '
        'cmdSaveSample
        '
        Me.cmdSaveSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveSample.Location = New System.Drawing.Point(450, 43)
        Me.cmdSaveSample.Name = "cmdSaveSample"
        Me.cmdSaveSample.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveSample.TabIndex = 44
        Me.cmdSaveSample.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveSample, "Save a new sample record using the name entered, or update the record with this n" &
        "ame with the current values and settings")
        Me.cmdSaveSample.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(431, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Modified:"
        '
        'lblSampleModifiedDate
        '
        Me.lblSampleModifiedDate.AutoSize = True
        Me.lblSampleModifiedDate.Location = New System.Drawing.Point(486, 20)
        Me.lblSampleModifiedDate.Name = "lblSampleModifiedDate"
        Me.lblSampleModifiedDate.Size = New System.Drawing.Size(69, 15)
        Me.lblSampleModifiedDate.TabIndex = 2
        Me.lblSampleModifiedDate.Text = "11/11/2019"
        '
        'cmbSampleName
        '
        Me.cmbSampleName.BackColor = System.Drawing.Color.White
        Me.cmbSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSampleName.ForeColor = System.Drawing.Color.Black
        Me.cmbSampleName.Location = New System.Drawing.Point(8, 17)
        Me.cmbSampleName.Name = "cmbSampleName"
        Me.cmbSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSampleName.Size = New System.Drawing.Size(415, 21)
        Me.cmbSampleName.TabIndex = 1
        Me.cmbSampleName.Text = "New Sample"
        Me.ToolTip1.SetToolTip(Me.cmbSampleName, "Enter a name for a new Sample record to be saved, or pull down the list and selec" &
        "t an existing record to rename or delete")
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage2.Controls.Add(Me.cmdSaveBuffer)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.lblBufferModifiedDate)
        Me.TabPage2.Controls.Add(Me.cmbBufferName)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage2, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage2, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage2.Location = New System.Drawing.Point(4, 44)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.TabPage2, True)
        Me.TabPage2.Size = New System.Drawing.Size(559, 75)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Buffer"
        '
        'cmdSaveBuffer
        '
        Me.cmdSaveBuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveBuffer.Location = New System.Drawing.Point(450, 45)
        Me.cmdSaveBuffer.Name = "cmdSaveBuffer"
        Me.cmdSaveBuffer.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveBuffer.TabIndex = 43
        Me.cmdSaveBuffer.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveBuffer, "Save a new buffer record using the name entered, or update the record with this n" &
        "ame with the current values and settings")
        Me.cmdSaveBuffer.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(431, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Modified:"
        '
        'lblBufferModifiedDate
        '
        Me.lblBufferModifiedDate.AutoSize = True
        Me.lblBufferModifiedDate.Location = New System.Drawing.Point(486, 20)
        Me.lblBufferModifiedDate.Name = "lblBufferModifiedDate"
        Me.lblBufferModifiedDate.Size = New System.Drawing.Size(69, 15)
        Me.lblBufferModifiedDate.TabIndex = 41
        Me.lblBufferModifiedDate.Text = "11/11/2019"
        '
        'cmbBufferName
        '
        Me.cmbBufferName.BackColor = System.Drawing.Color.White
        Me.cmbBufferName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBufferName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBufferName.ForeColor = System.Drawing.Color.Black
        Me.cmbBufferName.Location = New System.Drawing.Point(8, 17)
        Me.cmbBufferName.Name = "cmbBufferName"
        Me.cmbBufferName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBufferName.Size = New System.Drawing.Size(415, 21)
        Me.cmbBufferName.TabIndex = 40
        Me.cmbBufferName.Text = "New Buffer"
        Me.ToolTip1.SetToolTip(Me.cmbBufferName, "Enter a name for a new Buffer record to be saved, or pull down the list and selec" &
        "t an existing record to rename or delete")
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage3.Controls.Add(Me.VelExpDatePicker)
        Me.TabPage3.Controls.Add(Me.cmbVelExpName)
        Me.TabPage3.Controls.Add(Me.cmdSaveVel)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage3, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage3, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage3.Location = New System.Drawing.Point(4, 44)
        Me.TabPage3.Name = "TabPage3"
        Me.HelpProvider1.SetShowHelp(Me.TabPage3, True)
        Me.TabPage3.Size = New System.Drawing.Size(559, 75)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Velocity Experiment"
        '
        'VelExpDatePicker
        '
        Me.VelExpDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VelExpDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.VelExpDatePicker.Location = New System.Drawing.Point(428, 17)
        Me.VelExpDatePicker.Name = "VelExpDatePicker"
        Me.VelExpDatePicker.Size = New System.Drawing.Size(91, 20)
        Me.VelExpDatePicker.TabIndex = 112
        Me.ToolTip1.SetToolTip(Me.VelExpDatePicker, "A date is required because you may have measured the same sample multiple times")
        '
        'cmbVelExpName
        '
        Me.cmbVelExpName.BackColor = System.Drawing.Color.White
        Me.cmbVelExpName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbVelExpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVelExpName.ForeColor = System.Drawing.Color.Black
        Me.cmbVelExpName.Location = New System.Drawing.Point(8, 17)
        Me.cmbVelExpName.Name = "cmbVelExpName"
        Me.cmbVelExpName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbVelExpName.Size = New System.Drawing.Size(399, 21)
        Me.cmbVelExpName.TabIndex = 111
        Me.cmbVelExpName.Text = "New Velocity Experiment"
        Me.ToolTip1.SetToolTip(Me.cmbVelExpName, "Enter a name for a new Velocity Experiment record to be saved, or pull down the l" &
        "ist and select an existing record to rename or delete")
        '
        'cmdSaveVel
        '
        Me.cmdSaveVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveVel.Location = New System.Drawing.Point(450, 45)
        Me.cmdSaveVel.Name = "cmdSaveVel"
        Me.cmdSaveVel.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveVel.TabIndex = 44
        Me.cmdSaveVel.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveVel, "Save a new velocity experiment record using the name and experiment date entered," &
        " or update the record with this name with the current values and settings")
        Me.cmdSaveVel.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage4.Controls.Add(Me.EqExpDatePicker)
        Me.TabPage4.Controls.Add(Me.cmbEqExpName)
        Me.TabPage4.Controls.Add(Me.cmdSaveEq)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage4, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage4, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.HelpProvider1.SetShowHelp(Me.TabPage4, True)
        Me.TabPage4.Size = New System.Drawing.Size(559, 95)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Equilibrium Experiment"
        '
        'EqExpDatePicker
        '
        Me.EqExpDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EqExpDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EqExpDatePicker.Location = New System.Drawing.Point(428, 18)
        Me.EqExpDatePicker.Name = "EqExpDatePicker"
        Me.EqExpDatePicker.Size = New System.Drawing.Size(91, 20)
        Me.EqExpDatePicker.TabIndex = 116
        Me.ToolTip1.SetToolTip(Me.EqExpDatePicker, "A date is required because you may have measured the same sample multiple times")
        '
        'cmbEqExpName
        '
        Me.cmbEqExpName.BackColor = System.Drawing.Color.White
        Me.cmbEqExpName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEqExpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEqExpName.ForeColor = System.Drawing.Color.Black
        Me.cmbEqExpName.Location = New System.Drawing.Point(8, 17)
        Me.cmbEqExpName.Name = "cmbEqExpName"
        Me.cmbEqExpName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEqExpName.Size = New System.Drawing.Size(399, 21)
        Me.cmbEqExpName.TabIndex = 115
        Me.cmbEqExpName.Text = "New Equilibrium Experiment"
        Me.ToolTip1.SetToolTip(Me.cmbEqExpName, "Enter a name for a new Equilibrium Experiment record to be saved, or pull down th" &
        "e list and select an existing experiment record to rename, change its experimen" &
        "t date, or delete")
        '
        'cmdSaveEq
        '
        Me.cmdSaveEq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveEq.Location = New System.Drawing.Point(450, 45)
        Me.cmdSaveEq.Name = "cmdSaveEq"
        Me.cmdSaveEq.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveEq.TabIndex = 44
        Me.cmdSaveEq.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveEq, "Save a new equilibrium experiment record using the name and experiment date enter" &
        "ed, or update the record with this name with the current values and settings")
        Me.cmdSaveEq.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage5.Controls.Add(Me.DiffExpDatePicker)
        Me.TabPage5.Controls.Add(Me.cmbDiffExpName)
        Me.TabPage5.Controls.Add(Me.cmdSaveDiff)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage5, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage5, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.HelpProvider1.SetShowHelp(Me.TabPage5, True)
        Me.TabPage5.Size = New System.Drawing.Size(559, 95)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Diffusion Experiment"
        '
        'DiffExpDatePicker
        '
        Me.DiffExpDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiffExpDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DiffExpDatePicker.Location = New System.Drawing.Point(428, 18)
        Me.DiffExpDatePicker.Name = "DiffExpDatePicker"
        Me.DiffExpDatePicker.Size = New System.Drawing.Size(91, 20)
        Me.DiffExpDatePicker.TabIndex = 119
        Me.ToolTip1.SetToolTip(Me.DiffExpDatePicker, "A date is required because you may have measured the same sample multiple times")
        '
        'cmbDiffExpName
        '
        Me.cmbDiffExpName.BackColor = System.Drawing.Color.White
        Me.cmbDiffExpName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDiffExpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiffExpName.ForeColor = System.Drawing.Color.Black
        Me.cmbDiffExpName.Location = New System.Drawing.Point(8, 17)
        Me.cmbDiffExpName.Name = "cmbDiffExpName"
        Me.cmbDiffExpName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDiffExpName.Size = New System.Drawing.Size(399, 21)
        Me.cmbDiffExpName.TabIndex = 118
        Me.cmbDiffExpName.Text = "New Diffusion Experiment"
        Me.ToolTip1.SetToolTip(Me.cmbDiffExpName, "Enter a name for a new Diffusion Experiment record to be saved, or pull down the " &
        "list and select an existing record to rename, change its experiment date, or del" &
        "ete")
        '
        'cmdSaveDiff
        '
        Me.cmdSaveDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveDiff.Location = New System.Drawing.Point(450, 45)
        Me.cmdSaveDiff.Name = "cmdSaveDiff"
        Me.cmdSaveDiff.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveDiff.TabIndex = 44
        Me.cmdSaveDiff.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveDiff, "Save a new diffusion experiment record using the name and experiment date entered" &
        ", or update the record with this name with the current values and settings")
        Me.cmdSaveDiff.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage6.Controls.Add(Me.cmdSaveResult)
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Controls.Add(Me.lblResultModifiedDate)
        Me.TabPage6.Controls.Add(Me.cmbResultName)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage6, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage6, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage6.Location = New System.Drawing.Point(4, 44)
        Me.TabPage6.Name = "TabPage6"
        Me.HelpProvider1.SetShowHelp(Me.TabPage6, True)
        Me.TabPage6.Size = New System.Drawing.Size(559, 75)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Hydrodynamic Result"
        '
        'cmdSaveResult
        '
        Me.cmdSaveResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveResult.Location = New System.Drawing.Point(450, 45)
        Me.cmdSaveResult.Name = "cmdSaveResult"
        Me.cmdSaveResult.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveResult.TabIndex = 45
        Me.cmdSaveResult.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveResult, "Save a new result record using the name entered, or update the record with this n" &
        "ame with the current values and settings")
        Me.cmdSaveResult.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(431, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Modified:"
        '
        'lblResultModifiedDate
        '
        Me.lblResultModifiedDate.AutoSize = True
        Me.lblResultModifiedDate.Location = New System.Drawing.Point(486, 20)
        Me.lblResultModifiedDate.Name = "lblResultModifiedDate"
        Me.lblResultModifiedDate.Size = New System.Drawing.Size(69, 15)
        Me.lblResultModifiedDate.TabIndex = 5
        Me.lblResultModifiedDate.Text = "11/11/2019"
        '
        'cmbResultName
        '
        Me.cmbResultName.BackColor = System.Drawing.Color.White
        Me.cmbResultName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResultName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResultName.ForeColor = System.Drawing.Color.Black
        Me.cmbResultName.Location = New System.Drawing.Point(8, 17)
        Me.cmbResultName.Name = "cmbResultName"
        Me.cmbResultName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResultName.Size = New System.Drawing.Size(415, 21)
        Me.cmbResultName.TabIndex = 4
        Me.cmbResultName.Text = "New Result"
        Me.ToolTip1.SetToolTip(Me.cmbResultName, "Enter a name for a new Result record to be saved, or pull down the list and selec" &
        "t an existing record to rename or delete")
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage7.Controls.Add(Me.cmdSaveSDilution)
        Me.TabPage7.Controls.Add(Me.Label8)
        Me.TabPage7.Controls.Add(Me.lblSDilutionModifiedDate)
        Me.TabPage7.Controls.Add(Me.cmbSDilutionName)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage7, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage7, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage7.Location = New System.Drawing.Point(4, 44)
        Me.TabPage7.Name = "TabPage7"
        Me.HelpProvider1.SetShowHelp(Me.TabPage7, True)
        Me.TabPage7.Size = New System.Drawing.Size(559, 75)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Sedimentation Dilution Series"
        '
        'cmdSaveSDilution
        '
        Me.cmdSaveSDilution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveSDilution.Location = New System.Drawing.Point(451, 45)
        Me.cmdSaveSDilution.Name = "cmdSaveSDilution"
        Me.cmdSaveSDilution.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveSDilution.TabIndex = 49
        Me.cmdSaveSDilution.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveSDilution, "Save a new result record using the name entered, or update the record with this n" &
        "ame with the current values and settings")
        Me.cmdSaveSDilution.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(432, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 15)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Modified:"
        '
        'lblSDilutionModifiedDate
        '
        Me.lblSDilutionModifiedDate.AutoSize = True
        Me.lblSDilutionModifiedDate.Location = New System.Drawing.Point(486, 20)
        Me.lblSDilutionModifiedDate.Name = "lblSDilutionModifiedDate"
        Me.lblSDilutionModifiedDate.Size = New System.Drawing.Size(69, 15)
        Me.lblSDilutionModifiedDate.TabIndex = 47
        Me.lblSDilutionModifiedDate.Text = "11/11/2019"
        '
        'cmbSDilutionName
        '
        Me.cmbSDilutionName.BackColor = System.Drawing.Color.White
        Me.cmbSDilutionName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSDilutionName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSDilutionName.ForeColor = System.Drawing.Color.Black
        Me.cmbSDilutionName.Location = New System.Drawing.Point(9, 17)
        Me.cmbSDilutionName.Name = "cmbSDilutionName"
        Me.cmbSDilutionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSDilutionName.Size = New System.Drawing.Size(415, 21)
        Me.cmbSDilutionName.TabIndex = 46
        Me.cmbSDilutionName.Text = "New Sedimentation Dilution Series"
        Me.ToolTip1.SetToolTip(Me.cmbSDilutionName, "Enter a name for a new Sedimentation Dilution Series record to be saved, or pull " &
        "down the list and select an existing record to rename or delete")
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage8.Controls.Add(Me.cmdSaveDDilution)
        Me.TabPage8.Controls.Add(Me.Label9)
        Me.TabPage8.Controls.Add(Me.lblDDilutionModifiedDate)
        Me.TabPage8.Controls.Add(Me.cmbDDilutionName)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage8, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage8, System.Windows.Forms.HelpNavigator.Topic)
        Me.TabPage8.Location = New System.Drawing.Point(4, 44)
        Me.TabPage8.Name = "TabPage8"
        Me.HelpProvider1.SetShowHelp(Me.TabPage8, True)
        Me.TabPage8.Size = New System.Drawing.Size(559, 75)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Diffusion Dilution Series"
        '
        'cmdSaveDDilution
        '
        Me.cmdSaveDDilution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveDDilution.Location = New System.Drawing.Point(451, 45)
        Me.cmdSaveDDilution.Name = "cmdSaveDDilution"
        Me.cmdSaveDDilution.Size = New System.Drawing.Size(85, 22)
        Me.cmdSaveDDilution.TabIndex = 53
        Me.cmdSaveDDilution.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.cmdSaveDDilution, "Save a new result record using the name entered, or update the record with this n" &
        "ame with the current values and settings")
        Me.cmdSaveDDilution.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(432, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Modified:"
        '
        'lblDDilutionModifiedDate
        '
        Me.lblDDilutionModifiedDate.AutoSize = True
        Me.lblDDilutionModifiedDate.Location = New System.Drawing.Point(486, 20)
        Me.lblDDilutionModifiedDate.Name = "lblDDilutionModifiedDate"
        Me.lblDDilutionModifiedDate.Size = New System.Drawing.Size(69, 15)
        Me.lblDDilutionModifiedDate.TabIndex = 51
        Me.lblDDilutionModifiedDate.Text = "11/11/2019"
        '
        'cmbDDilutionName
        '
        Me.cmbDDilutionName.BackColor = System.Drawing.Color.White
        Me.cmbDDilutionName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbDDilutionName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDDilutionName.ForeColor = System.Drawing.Color.Black
        Me.cmbDDilutionName.Location = New System.Drawing.Point(9, 17)
        Me.cmbDDilutionName.Name = "cmbDDilutionName"
        Me.cmbDDilutionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDDilutionName.Size = New System.Drawing.Size(415, 21)
        Me.cmbDDilutionName.TabIndex = 50
        Me.cmbDDilutionName.Text = "New Diffusion Dilution Series"
        Me.ToolTip1.SetToolTip(Me.cmbDDilutionName, "Enter a name for a new Diffusion Dilution Series record to be saved, or pull down" &
        " the list and select an existing record to rename or delete")
        '
        'grpModifyRecord
        '
        Me.grpModifyRecord.Controls.Add(Me.cmdChangeDate)
        Me.grpModifyRecord.Controls.Add(Me.RevisedDatePicker)
        Me.grpModifyRecord.Controls.Add(Me.lblChangeDate)
        Me.grpModifyRecord.Controls.Add(Me.cmdDelete)
        Me.grpModifyRecord.Controls.Add(Me.cmdRename)
        Me.grpModifyRecord.Controls.Add(Me.txtNewRecordName)
        Me.grpModifyRecord.Controls.Add(Me.Label2)
        Me.grpModifyRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpModifyRecord.Location = New System.Drawing.Point(8, 348)
        Me.grpModifyRecord.Name = "grpModifyRecord"
        Me.grpModifyRecord.Size = New System.Drawing.Size(558, 95)
        Me.grpModifyRecord.TabIndex = 6
        Me.grpModifyRecord.TabStop = False
        Me.grpModifyRecord.Text = "Modify the current record"
        '
        'cmdChangeDate
        '
        Me.cmdChangeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangeDate.Location = New System.Drawing.Point(273, 62)
        Me.cmdChangeDate.Name = "cmdChangeDate"
        Me.cmdChangeDate.Size = New System.Drawing.Size(85, 22)
        Me.cmdChangeDate.TabIndex = 14
        Me.cmdChangeDate.Text = "&Change Date"
        Me.ToolTip1.SetToolTip(Me.cmdChangeDate, "Change the experiment date to the one shown on the left")
        Me.cmdChangeDate.UseVisualStyleBackColor = True
        Me.cmdChangeDate.Visible = False
        '
        'RevisedDatePicker
        '
        Me.RevisedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RevisedDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.RevisedDatePicker.Location = New System.Drawing.Point(172, 63)
        Me.RevisedDatePicker.Name = "RevisedDatePicker"
        Me.RevisedDatePicker.Size = New System.Drawing.Size(91, 20)
        Me.RevisedDatePicker.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.RevisedDatePicker, "Enter a revised date for the experiment shown at the top of this form")
        Me.RevisedDatePicker.Visible = False
        '
        'lblChangeDate
        '
        Me.lblChangeDate.AutoSize = True
        Me.lblChangeDate.Location = New System.Drawing.Point(9, 66)
        Me.lblChangeDate.Name = "lblChangeDate"
        Me.lblChangeDate.Size = New System.Drawing.Size(158, 15)
        Me.lblChangeDate.TabIndex = 11
        Me.lblChangeDate.Text = "Change experiment date to:"
        Me.lblChangeDate.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(450, 65)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(85, 22)
        Me.cmdDelete.TabIndex = 15
        Me.cmdDelete.Text = "&Remove"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Inactivate the record currently shown at the top of this form, as well as any lin" &
        "ks to it")
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdRename
        '
        Me.cmdRename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRename.Location = New System.Drawing.Point(450, 34)
        Me.cmdRename.Name = "cmdRename"
        Me.cmdRename.Size = New System.Drawing.Size(85, 22)
        Me.cmdRename.TabIndex = 8
        Me.cmdRename.Text = "&Rename"
        Me.ToolTip1.SetToolTip(Me.cmdRename, "Rename the record currently shown at the top of this form")
        Me.cmdRename.UseVisualStyleBackColor = True
        '
        'txtNewRecordName
        '
        Me.txtNewRecordName.Location = New System.Drawing.Point(10, 35)
        Me.txtNewRecordName.Name = "txtNewRecordName"
        Me.txtNewRecordName.Size = New System.Drawing.Size(414, 21)
        Me.txtNewRecordName.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtNewRecordName, "Enter a revised name for the record shown at the top of this form")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Rename to:"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(259, 450)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(55, 22)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close and return to the main form")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'grpLinkedTo
        '
        Me.grpLinkedTo.Controls.Add(Me.lblDDilDate)
        Me.grpLinkedTo.Controls.Add(Me.chkLinkDDilution)
        Me.grpLinkedTo.Controls.Add(Me.cmbLinkDDil)
        Me.grpLinkedTo.Controls.Add(Me.lblSDilDate)
        Me.grpLinkedTo.Controls.Add(Me.chkLinkSDilution)
        Me.grpLinkedTo.Controls.Add(Me.cmbLinkSDil)
        Me.grpLinkedTo.Controls.Add(Me.lblDiffDate)
        Me.grpLinkedTo.Controls.Add(Me.chkLinkDiffExpt)
        Me.grpLinkedTo.Controls.Add(Me.cmbLinkDiff)
        Me.grpLinkedTo.Controls.Add(Me.lblEqDate)
        Me.grpLinkedTo.Controls.Add(Me.chkLinkEqExpt)
        Me.grpLinkedTo.Controls.Add(Me.cmbLinkEq)
        Me.grpLinkedTo.Controls.Add(Me.lblVelDate)
        Me.grpLinkedTo.Controls.Add(Me.chkLinkVelExpt)
        Me.grpLinkedTo.Controls.Add(Me.cmbLinkVel)
        Me.grpLinkedTo.Controls.Add(Me.lblSampleDate)
        Me.grpLinkedTo.Controls.Add(Me.chkLinkSample)
        Me.grpLinkedTo.Controls.Add(Me.cmbLinkSample)
        Me.grpLinkedTo.Controls.Add(Me.lblBufferDate)
        Me.grpLinkedTo.Controls.Add(Me.chkLinkBuffer)
        Me.grpLinkedTo.Controls.Add(Me.cmbLinkBuffer)
        Me.grpLinkedTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLinkedTo.Location = New System.Drawing.Point(8, 130)
        Me.grpLinkedTo.Name = "grpLinkedTo"
        Me.grpLinkedTo.Size = New System.Drawing.Size(557, 215)
        Me.grpLinkedTo.TabIndex = 10
        Me.grpLinkedTo.TabStop = False
        Me.grpLinkedTo.Text = "Link the above record to these other database records:"
        Me.ToolTip1.SetToolTip(Me.grpLinkedTo, "Linked records will be loaded whenever the above record is loaded")
        '
        'lblDDilDate
        '
        Me.lblDDilDate.AutoSize = True
        Me.lblDDilDate.Location = New System.Drawing.Point(481, 186)
        Me.lblDDilDate.Name = "lblDDilDate"
        Me.lblDDilDate.Size = New System.Drawing.Size(69, 15)
        Me.lblDDilDate.TabIndex = 22
        Me.lblDDilDate.Text = "01/01/2010"
        '
        'chkLinkDDilution
        '
        Me.chkLinkDDilution.AutoSize = True
        Me.chkLinkDDilution.Location = New System.Drawing.Point(11, 185)
        Me.chkLinkDDilution.Name = "chkLinkDDilution"
        Me.chkLinkDDilution.Size = New System.Drawing.Size(114, 19)
        Me.chkLinkDDilution.TabIndex = 21
        Me.chkLinkDDilution.Text = "D dilution series"
        Me.ToolTip1.SetToolTip(Me.chkLinkDDilution, "Check to link a diffusion experiment record selected from the list to the right")
        Me.chkLinkDDilution.UseVisualStyleBackColor = True
        '
        'cmbLinkDDil
        '
        Me.cmbLinkDDil.BackColor = System.Drawing.Color.White
        Me.cmbLinkDDil.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLinkDDil.Enabled = False
        Me.cmbLinkDDil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLinkDDil.ForeColor = System.Drawing.Color.Black
        Me.cmbLinkDDil.Location = New System.Drawing.Point(135, 185)
        Me.cmbLinkDDil.Name = "cmbLinkDDil"
        Me.cmbLinkDDil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLinkDDil.Size = New System.Drawing.Size(340, 21)
        Me.cmbLinkDDil.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.cmbLinkDDil, "Select which record to link")
        '
        'lblSDilDate
        '
        Me.lblSDilDate.AutoSize = True
        Me.lblSDilDate.Location = New System.Drawing.Point(482, 158)
        Me.lblSDilDate.Name = "lblSDilDate"
        Me.lblSDilDate.Size = New System.Drawing.Size(69, 15)
        Me.lblSDilDate.TabIndex = 19
        Me.lblSDilDate.Text = "01/01/2010"
        '
        'chkLinkSDilution
        '
        Me.chkLinkSDilution.AutoSize = True
        Me.chkLinkSDilution.Location = New System.Drawing.Point(12, 157)
        Me.chkLinkSDilution.Name = "chkLinkSDilution"
        Me.chkLinkSDilution.Size = New System.Drawing.Size(111, 19)
        Me.chkLinkSDilution.TabIndex = 18
        Me.chkLinkSDilution.Text = "s dilution series"
        Me.ToolTip1.SetToolTip(Me.chkLinkSDilution, "Check to link a diffusion experiment record selected from the list to the right")
        Me.chkLinkSDilution.UseVisualStyleBackColor = True
        '
        'cmbLinkSDil
        '
        Me.cmbLinkSDil.BackColor = System.Drawing.Color.White
        Me.cmbLinkSDil.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLinkSDil.Enabled = False
        Me.cmbLinkSDil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLinkSDil.ForeColor = System.Drawing.Color.Black
        Me.cmbLinkSDil.Location = New System.Drawing.Point(136, 157)
        Me.cmbLinkSDil.Name = "cmbLinkSDil"
        Me.cmbLinkSDil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLinkSDil.Size = New System.Drawing.Size(340, 21)
        Me.cmbLinkSDil.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cmbLinkSDil, "Select which record to link")
        '
        'lblDiffDate
        '
        Me.lblDiffDate.AutoSize = True
        Me.lblDiffDate.Location = New System.Drawing.Point(482, 130)
        Me.lblDiffDate.Name = "lblDiffDate"
        Me.lblDiffDate.Size = New System.Drawing.Size(69, 15)
        Me.lblDiffDate.TabIndex = 16
        Me.lblDiffDate.Text = "01/01/2010"
        '
        'chkLinkDiffExpt
        '
        Me.chkLinkDiffExpt.AutoSize = True
        Me.chkLinkDiffExpt.Location = New System.Drawing.Point(12, 129)
        Me.chkLinkDiffExpt.Name = "chkLinkDiffExpt"
        Me.chkLinkDiffExpt.Size = New System.Drawing.Size(103, 19)
        Me.chkLinkDiffExpt.TabIndex = 15
        Me.chkLinkDiffExpt.Text = "Diffusion expt."
        Me.ToolTip1.SetToolTip(Me.chkLinkDiffExpt, "Check to link a diffusion experiment record selected from the list to the right")
        Me.chkLinkDiffExpt.UseVisualStyleBackColor = True
        '
        'cmbLinkDiff
        '
        Me.cmbLinkDiff.BackColor = System.Drawing.Color.White
        Me.cmbLinkDiff.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLinkDiff.Enabled = False
        Me.cmbLinkDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLinkDiff.ForeColor = System.Drawing.Color.Black
        Me.cmbLinkDiff.Location = New System.Drawing.Point(136, 129)
        Me.cmbLinkDiff.Name = "cmbLinkDiff"
        Me.cmbLinkDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLinkDiff.Size = New System.Drawing.Size(340, 21)
        Me.cmbLinkDiff.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmbLinkDiff, "Select which record to link")
        '
        'lblEqDate
        '
        Me.lblEqDate.AutoSize = True
        Me.lblEqDate.Location = New System.Drawing.Point(482, 102)
        Me.lblEqDate.Name = "lblEqDate"
        Me.lblEqDate.Size = New System.Drawing.Size(69, 15)
        Me.lblEqDate.TabIndex = 13
        Me.lblEqDate.Text = "01/01/2010"
        '
        'chkLinkEqExpt
        '
        Me.chkLinkEqExpt.AutoSize = True
        Me.chkLinkEqExpt.Location = New System.Drawing.Point(12, 101)
        Me.chkLinkEqExpt.Name = "chkLinkEqExpt"
        Me.chkLinkEqExpt.Size = New System.Drawing.Size(118, 19)
        Me.chkLinkEqExpt.TabIndex = 12
        Me.chkLinkEqExpt.Text = "Equilibrium expt."
        Me.ToolTip1.SetToolTip(Me.chkLinkEqExpt, "Check to link an equilibrium experiment record selected from the list to the righ" &
        "t")
        Me.chkLinkEqExpt.UseVisualStyleBackColor = True
        '
        'cmbLinkEq
        '
        Me.cmbLinkEq.BackColor = System.Drawing.Color.White
        Me.cmbLinkEq.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLinkEq.Enabled = False
        Me.cmbLinkEq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLinkEq.ForeColor = System.Drawing.Color.Black
        Me.cmbLinkEq.Location = New System.Drawing.Point(136, 101)
        Me.cmbLinkEq.Name = "cmbLinkEq"
        Me.cmbLinkEq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLinkEq.Size = New System.Drawing.Size(340, 21)
        Me.cmbLinkEq.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbLinkEq, "Select which record to link")
        '
        'lblVelDate
        '
        Me.lblVelDate.AutoSize = True
        Me.lblVelDate.Location = New System.Drawing.Point(482, 75)
        Me.lblVelDate.Name = "lblVelDate"
        Me.lblVelDate.Size = New System.Drawing.Size(69, 15)
        Me.lblVelDate.TabIndex = 10
        Me.lblVelDate.Text = "01/01/2010"
        '
        'chkLinkVelExpt
        '
        Me.chkLinkVelExpt.AutoSize = True
        Me.chkLinkVelExpt.Location = New System.Drawing.Point(12, 74)
        Me.chkLinkVelExpt.Name = "chkLinkVelExpt"
        Me.chkLinkVelExpt.Size = New System.Drawing.Size(96, 19)
        Me.chkLinkVelExpt.TabIndex = 9
        Me.chkLinkVelExpt.Text = "Velocity expt."
        Me.ToolTip1.SetToolTip(Me.chkLinkVelExpt, "Check to link a velocity experiment record selected from the list to the right")
        Me.chkLinkVelExpt.UseVisualStyleBackColor = True
        '
        'cmbLinkVel
        '
        Me.cmbLinkVel.BackColor = System.Drawing.Color.White
        Me.cmbLinkVel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLinkVel.Enabled = False
        Me.cmbLinkVel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLinkVel.ForeColor = System.Drawing.Color.Black
        Me.cmbLinkVel.Location = New System.Drawing.Point(136, 74)
        Me.cmbLinkVel.Name = "cmbLinkVel"
        Me.cmbLinkVel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLinkVel.Size = New System.Drawing.Size(340, 21)
        Me.cmbLinkVel.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmbLinkVel, "Select which record to link")
        '
        'lblSampleDate
        '
        Me.lblSampleDate.AutoSize = True
        Me.lblSampleDate.Location = New System.Drawing.Point(482, 21)
        Me.lblSampleDate.Name = "lblSampleDate"
        Me.lblSampleDate.Size = New System.Drawing.Size(69, 15)
        Me.lblSampleDate.TabIndex = 7
        Me.lblSampleDate.Text = "01/01/2010"
        '
        'chkLinkSample
        '
        Me.chkLinkSample.AutoSize = True
        Me.chkLinkSample.Location = New System.Drawing.Point(12, 20)
        Me.chkLinkSample.Name = "chkLinkSample"
        Me.chkLinkSample.Size = New System.Drawing.Size(69, 19)
        Me.chkLinkSample.TabIndex = 1
        Me.chkLinkSample.Text = "Sample"
        Me.ToolTip1.SetToolTip(Me.chkLinkSample, "Check to link a sample record selected from the list to the right")
        Me.chkLinkSample.UseVisualStyleBackColor = True
        '
        'cmbLinkSample
        '
        Me.cmbLinkSample.BackColor = System.Drawing.Color.White
        Me.cmbLinkSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLinkSample.Enabled = False
        Me.cmbLinkSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLinkSample.ForeColor = System.Drawing.Color.Black
        Me.cmbLinkSample.Location = New System.Drawing.Point(136, 20)
        Me.cmbLinkSample.Name = "cmbLinkSample"
        Me.cmbLinkSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLinkSample.Size = New System.Drawing.Size(340, 21)
        Me.cmbLinkSample.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbLinkSample, "Select which record to link")
        '
        'lblBufferDate
        '
        Me.lblBufferDate.AutoSize = True
        Me.lblBufferDate.Location = New System.Drawing.Point(482, 48)
        Me.lblBufferDate.Name = "lblBufferDate"
        Me.lblBufferDate.Size = New System.Drawing.Size(69, 15)
        Me.lblBufferDate.TabIndex = 4
        Me.lblBufferDate.Text = "01/01/2010"
        '
        'chkLinkBuffer
        '
        Me.chkLinkBuffer.AutoSize = True
        Me.chkLinkBuffer.Location = New System.Drawing.Point(12, 47)
        Me.chkLinkBuffer.Name = "chkLinkBuffer"
        Me.chkLinkBuffer.Size = New System.Drawing.Size(58, 19)
        Me.chkLinkBuffer.TabIndex = 3
        Me.chkLinkBuffer.Text = "Buffer"
        Me.ToolTip1.SetToolTip(Me.chkLinkBuffer, "Check to link a buffer record selected from the list to the right")
        Me.chkLinkBuffer.UseVisualStyleBackColor = True
        '
        'cmbLinkBuffer
        '
        Me.cmbLinkBuffer.BackColor = System.Drawing.Color.White
        Me.cmbLinkBuffer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLinkBuffer.Enabled = False
        Me.cmbLinkBuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLinkBuffer.ForeColor = System.Drawing.Color.Black
        Me.cmbLinkBuffer.Location = New System.Drawing.Point(136, 47)
        Me.cmbLinkBuffer.Name = "cmbLinkBuffer"
        Me.cmbLinkBuffer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLinkBuffer.Size = New System.Drawing.Size(340, 21)
        Me.cmbLinkBuffer.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbLinkBuffer, "Select which record to link")
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 479.0R
        Me.ReSize1.InitialHostContainerWidth = 572.0R
        Me.ReSize1.Tag = Nothing
        '
        'frmSaveToDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 479)
        Me.Controls.Add(Me.grpLinkedTo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.grpModifyRecord)
        Me.Controls.Add(Me.tabMain)
        Me.HelpProvider1.SetHelpKeyword(Me, "Saving_Data_in_Databases_Form.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveToDatabase"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "SEDNTERP - Save, Alter, or Delete User Records In Database"
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.grpModifyRecord.ResumeLayout(False)
        Me.grpModifyRecord.PerformLayout()
        Me.grpLinkedTo.ResumeLayout(False)
        Me.grpLinkedTo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
