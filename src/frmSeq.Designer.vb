<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSeq
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdCopyFrom As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents txtSeq As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCopyFrom = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdCopy = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.txtSeq = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(components)
		Me.SuspendLayout()
		Me.cmdCopyFrom.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCopyFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCopyFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		Me.cmdCopyFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopyFrom.Location = New System.Drawing.Point(75, 100)
		Me.cmdCopyFrom.Name = "cmdCopyFrom"
		Me.cmdCopyFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCopyFrom.Size = New System.Drawing.Size(193, 25)
		Me.cmdCopyFrom.TabIndex = 5
		Me.cmdCopyFrom.Text = "&Paste Sequence from Clipboard"
		Me.cmdCopyFrom.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(180, 132)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(113, 25)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "&Cancel Changes"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopy.Location = New System.Drawing.Point(295, 100)
		Me.cmdCopy.Name = "cmdCopy"
		Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCopy.Size = New System.Drawing.Size(181, 25)
		Me.cmdCopy.TabIndex = 3
		Me.cmdCopy.Text = "Copy &Sequence to Clipboard"
		Me.cmdCopy.UseVisualStyleBackColor = False
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(321, 132)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(49, 25)
		Me.cmdOk.TabIndex = 1
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		Me.txtSeq.AcceptsReturn = True
		Me.txtSeq.BackColor = System.Drawing.SystemColors.Window
		Me.txtSeq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtSeq.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSeq.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSeq.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSeq.HideSelection = False
		Me.txtSeq.Location = New System.Drawing.Point(8, 8)
		Me.txtSeq.MaxLength = 0
		Me.txtSeq.Multiline = True
		Me.txtSeq.Name = "txtSeq"
		Me.txtSeq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSeq.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
		Me.txtSeq.Size = New System.Drawing.Size(535, 49)
		Me.txtSeq.TabIndex = 0
		Me.txtSeq.WordWrap = False
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label1.Location = New System.Drawing.Point(8, 60)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(535, 37)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Note that when typing in a sequence, or when sequences are pasted from the clipbo" & _
			"ard, spaces and other characters not currently defined as single-letter amino ac" & _
			"id codes will be removed."
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ReSize1.About = Nothing
		Me.ReSize1.AutoCenterFormOnLoad = False
		Me.ReSize1.Enabled = True
		Me.ReSize1.HostContainer = Me
		Me.ReSize1.InitialHostContainerHeight = 163.0R
		Me.ReSize1.InitialHostContainerWidth = 551.0R
		Me.ReSize1.Tag = Nothing
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(551, 163)
		Me.ControlBox = False
		Me.Controls.Add(cmdCopyFrom)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdCopy)
		Me.Controls.Add(cmdOk)
		Me.Controls.Add(txtSeq)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Location = New System.Drawing.Point(73, 99)
		Me.Name = "frmSeq"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Enter or Edit Amino Acid Sequence (single letter codes)"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
#End Region 
End Class
