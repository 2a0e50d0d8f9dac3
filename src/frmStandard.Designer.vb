<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStandard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents txtTemp As FloatBox
    Public WithEvents txtValue As FloatBox
    Public WithEvents lblProperty As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblProperty = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.txtTemp = New Sednterp_3.FloatBox()
        Me.txtValue = New Sednterp_3.FloatBox()
        Me.SuspendLayout()
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(148, 92)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(65, 26)
        Me.CancelButton_Renamed.TabIndex = 3
        Me.CancelButton_Renamed.Text = "&Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(48, 92)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(61, 26)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblProperty
        '
        Me.lblProperty.BackColor = System.Drawing.SystemColors.Control
        Me.lblProperty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProperty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProperty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProperty.Location = New System.Drawing.Point(21, 46)
        Me.lblProperty.Name = "lblProperty"
        Me.lblProperty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProperty.Size = New System.Drawing.Size(156, 33)
        Me.lblProperty.TabIndex = 5
        Me.lblProperty.Text = "Temperature at which this value was measured [°C]"
        Me.lblProperty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(124, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Value"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 129.0R
        Me.ReSize1.InitialHostContainerWidth = 260.0R
        Me.ReSize1.Tag = Nothing
        '
        'txtTemp
        '
        Me.txtTemp.AcceptsReturn = True
        Me.txtTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemp.DoScaling = False
        Me.txtTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTemp.FormatRounded = False
        Me.txtTemp.FormatString = "#0.0"
        Me.txtTemp.FormatWithString = True
        Me.txtTemp.Location = New System.Drawing.Point(183, 53)
        Me.txtTemp.LowerLimit = 0.0R
        Me.txtTemp.MaxLength = 0
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.NextControl = Me.cmdOK
        Me.txtTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemp.ScaleFactor = 0.0R
        Me.txtTemp.SignificantFigures = 5
        Me.txtTemp.Size = New System.Drawing.Size(47, 21)
        Me.txtTemp.TabIndex = 1
        Me.txtTemp.TestRange = True
        Me.txtTemp.Text = "20.0"
        Me.txtTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTemp.UpperLimit = 100.0R
        Me.txtTemp.Value = 20.0R
        '
        'txtValue
        '
        Me.txtValue.AcceptsReturn = True
        Me.txtValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue.DoScaling = False
        Me.txtValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue.FormatRounded = False
        Me.txtValue.FormatString = "0.00000"
        Me.txtValue.FormatWithString = True
        Me.txtValue.Location = New System.Drawing.Point(166, 13)
        Me.txtValue.LowerLimit = 0.0R
        Me.txtValue.MaxLength = 0
        Me.txtValue.Name = "txtValue"
        Me.txtValue.NextControl = Me.txtTemp
        Me.txtValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue.ScaleFactor = 100.0R
        Me.txtValue.SignificantFigures = 5
        Me.txtValue.Size = New System.Drawing.Size(64, 21)
        Me.txtValue.TabIndex = 0
        Me.txtValue.TestRange = True
        Me.txtValue.Text = "0.00000"
        Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtValue.UpperLimit = 2.0R
        Me.txtValue.Value = 0.0R
        '
        'frmStandard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(260, 129)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtTemp)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lblProperty)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(189, 136)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStandard"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Enter Known Value"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
End Class
