<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabaseEdit))
        Me.grdRecordEdit = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTableChoice = New System.Windows.Forms.ComboBox()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.cmdGetHelp = New System.Windows.Forms.Button()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdUndo = New System.Windows.Forms.Button()
        Me.cmdDeactivate = New System.Windows.Forms.Button()
        Me.cmdReactivate = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        CType(Me.grdRecordEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdRecordEdit
        '
        Me.grdRecordEdit.AllowUserToAddRows = False
        Me.grdRecordEdit.AllowUserToDeleteRows = False
        Me.grdRecordEdit.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grdRecordEdit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = "(null)"
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRecordEdit.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdRecordEdit.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdRecordEdit.Location = New System.Drawing.Point(12, 134)
        Me.grdRecordEdit.Name = "grdRecordEdit"
        Me.grdRecordEdit.Size = New System.Drawing.Size(780, 316)
        Me.grdRecordEdit.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Table to edit:"
        '
        'cmbTableChoice
        '
        Me.cmbTableChoice.FormattingEnabled = True
        Me.cmbTableChoice.Items.AddRange(New Object() {"Amino Acids", "Conjugates", "Solutes", "Solute Density Data", "Solute Viscosity Data", "Solute Refractive Index Data", "Denaturant Data", "Extinction Data", "Program Defaults"})
        Me.cmbTableChoice.Location = New System.Drawing.Point(95, 15)
        Me.cmbTableChoice.Name = "cmbTableChoice"
        Me.cmbTableChoice.Size = New System.Drawing.Size(160, 21)
        Me.cmbTableChoice.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbTableChoice, "Select a table to edit")
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(720, 14)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(64, 22)
        Me.cmdDone.TabIndex = 3
        Me.cmdDone.Text = "&Done"
        Me.ToolTip1.SetToolTip(Me.cmdDone, "Close this form and return to the main program")
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'cmdGetHelp
        '
        Me.cmdGetHelp.Location = New System.Drawing.Point(274, 14)
        Me.cmdGetHelp.Name = "cmdGetHelp"
        Me.cmdGetHelp.Size = New System.Drawing.Size(163, 22)
        Me.cmdGetHelp.TabIndex = 4
        Me.cmdGetHelp.Text = "Get &Help for editing this table"
        Me.ToolTip1.SetToolTip(Me.cmdGetHelp, "Open a Help file page with more details about the entries in this table")
        Me.cmdGetHelp.UseVisualStyleBackColor = True
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = True
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 499.0R
        Me.ReSize1.InitialHostContainerWidth = 804.0R
        Me.ReSize1.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkRed
        Me.Label2.Location = New System.Drawing.Point(6, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(794, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "CAUTION: Changing existing values in these tables will alter the values calculate" & _
            "d! Please read the Help section before attempting to edit."
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(305, 44)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(100, 22)
        Me.cmdAdd.TabIndex = 6
        Me.cmdAdd.Text = "Add &new row"
        Me.ToolTip1.SetToolTip(Me.cmdAdd, "Add a new row or multiple rows; new rows will initially be positioned at the end " & _
                "of the table")
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 457)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(780, 36)
        Me.Label4.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(780, 36)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(458, 14)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(110, 22)
        Me.cmdApply.TabIndex = 9
        Me.cmdApply.Text = "&Apply changes"
        Me.ToolTip1.SetToolTip(Me.cmdApply, "Accept all changes to this table and write them to the database")
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'cmdUndo
        '
        Me.cmdUndo.Location = New System.Drawing.Point(589, 14)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.Size = New System.Drawing.Size(110, 22)
        Me.cmdUndo.TabIndex = 10
        Me.cmdUndo.Text = "&Undo changes"
        Me.ToolTip1.SetToolTip(Me.cmdUndo, "Undo any changes made since the last 'Apply changes'")
        Me.cmdUndo.UseVisualStyleBackColor = True
        '
        'cmdDeactivate
        '
        Me.cmdDeactivate.Location = New System.Drawing.Point(441, 44)
        Me.cmdDeactivate.Name = "cmdDeactivate"
        Me.cmdDeactivate.Size = New System.Drawing.Size(144, 22)
        Me.cmdDeactivate.TabIndex = 11
        Me.cmdDeactivate.Text = "&De-activate current row"
        Me.ToolTip1.SetToolTip(Me.cmdDeactivate, "Mark the current row as inactive; this entry will no longer be used within the ma" & _
                "in form")
        Me.cmdDeactivate.UseVisualStyleBackColor = True
        '
        'cmdReactivate
        '
        Me.cmdReactivate.Location = New System.Drawing.Point(614, 44)
        Me.cmdReactivate.Name = "cmdReactivate"
        Me.cmdReactivate.Size = New System.Drawing.Size(144, 22)
        Me.cmdReactivate.TabIndex = 12
        Me.cmdReactivate.Text = "&Re-activate current row"
        Me.ToolTip1.SetToolTip(Me.cmdReactivate, "Re-activate a row that was previously inactivated")
        Me.cmdReactivate.UseVisualStyleBackColor = True
        '
        'frmDatabaseEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 499)
        Me.Controls.Add(Me.cmdReactivate)
        Me.Controls.Add(Me.cmdDeactivate)
        Me.Controls.Add(Me.cmdUndo)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdGetHelp)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.cmbTableChoice)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdRecordEdit)
        Me.HelpProvider1.SetHelpKeyword(Me, "The_Estimating_Databases_Menu.html")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.MinimizeBox = False
        Me.Name = "frmDatabaseEdit"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Edit Physical Property or Program Defaults Tables"
        CType(Me.grdRecordEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdRecordEdit As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbTableChoice As ComboBox
    Friend WithEvents cmdDone As Button
    Friend WithEvents cmdGetHelp As Button
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents cmdAdd As Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdUndo As Button
    Friend WithEvents cmdApply As Button
    Friend WithEvents cmdReactivate As Button
    Friend WithEvents cmdDeactivate As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents HelpProvider1 As HelpProvider
End Class
