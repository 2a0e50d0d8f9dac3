Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Data.SqlTypes
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Data.SQLite
Imports Microsoft.Win32

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Dim Ellipse1 As System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation = New System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation
		Dim Ellipse2 As System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation = New System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation
		Dim Ellipse3 As System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation = New System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation
		Dim Ellipse4 As System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation = New System.Windows.Forms.DataVisualization.Charting.EllipseAnnotation
		Dim Line1 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation
		Dim Rectangle1 As System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation = New System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation
		Dim Rectangle2 As System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation = New System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation
		Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
		Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
		Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
		Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
		Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(12.5R, 12.5R)
		Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
		Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
		Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
		Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
		Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
		Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
		Me.HelpProvider1.SetHelpKeyword(Me._tabResults_TabPage2, "The_Sedimentation_Equilibrium_Minor_Tab.html")
		Me.HelpProvider1.SetHelpNavigator(Me._tabResults_TabPage2, System.Windows.Forms.HelpNavigator.Topic)
		Me._tabResults_TabPage2.Location = New System.Drawing.Point(27, 4)
		Me._tabResults_TabPage2.Name = "_tabResults_TabPage2"
		Me.HelpProvider1.SetShowHelp(Me._tabResults_TabPage2, True)
		Me._tabResults_TabPage2.Size = New System.Drawing.Size(618, 398)
		Me._tabResults_TabPage2.TabIndex = 2
		Me._tabResults_TabPage2.Text = "Sed. Equilibrium"
		Me._lbl1_2.AutoSize = True
		Me._lbl1_2.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_2.Location = New System.Drawing.Point(5, 6)
		Me._lbl1_2.Name = "_lbl1_2"
		Me._lbl1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_2.Size = New System.Drawing.Size(336, 13)
		Me._lbl1_2.TabIndex = 168
		Me._lbl1_2.Text = "Select from list to retrieve Equilibrium Experiment record from database"
		Me._lbl1_3.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_3.Location = New System.Drawing.Point(460, 26)
		Me._lbl1_3.Name = "_lbl1_3"
		Me._lbl1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_3.Size = New System.Drawing.Size(47, 15)
		Me._lbl1_3.TabIndex = 169
		Me._lbl1_3.Text = "Sort by"
		Me._lbl1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.grpEqEquivalents.BackColor = System.Drawing.SystemColors.Control
		Me.grpEqEquivalents.Controls.Add(Me.txtMWCalc)
		Me.grpEqEquivalents.Controls.Add(Me.txtMb)
		Me.grpEqEquivalents.Controls.Add(Me.txtSigmaCalc)
		Me.grpEqEquivalents.Controls.Add(Me._lbl1_9)
		Me.grpEqEquivalents.Controls.Add(Me._lbl1_10)
		Me.grpEqEquivalents.Controls.Add(Me._lbl1_5)
		Me.grpEqEquivalents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpEqEquivalents.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpEqEquivalents.Location = New System.Drawing.Point(412, 104)
		Me.grpEqEquivalents.Name = "grpEqEquivalents"
		Me.grpEqEquivalents.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpEqEquivalents.Size = New System.Drawing.Size(197, 132)
		Me.grpEqEquivalents.TabIndex = 144
		Me.grpEqEquivalents.TabStop = False
		Me.grpEqEquivalents.Text = "Equivalent Molar Mass Values"
		Me.txtMWCalc.AcceptsReturn = True
		Me.txtMWCalc.BackColor = System.Drawing.SystemColors.Window
		Me.txtMWCalc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMWCalc.DoScaling = False
		Me.txtMWCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMWCalc.ForeColor = System.Drawing.Color.RoyalBlue
		Me.txtMWCalc.FormatRounded = True
		Me.txtMWCalc.FormatString = "###,###,##0"
		Me.txtMWCalc.FormatWithString = True
		Me.txtMWCalc.Location = New System.Drawing.Point(110, 68)
		Me.txtMWCalc.LowerLimit = -1.0E+38R
		Me.txtMWCalc.MaxLength = 0
		Me.txtMWCalc.Name = "txtMWCalc"
		Me.txtMWCalc.NextControl = Nothing
		Me.txtMWCalc.ReadOnly = True
		Me.txtMWCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMWCalc.ScaleFactor = 0.0R
		Me.txtMWCalc.SignificantFigures = 4
		Me.txtMWCalc.Size = New System.Drawing.Size(77, 20)
		Me.txtMWCalc.TabIndex = 146
		Me.txtMWCalc.TestRange = False
		Me.txtMWCalc.Text = "0"
		Me.txtMWCalc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtMWCalc.UpperLimit = 1.0E+38R
		Me.txtMWCalc.Value = 0.0R
		Me.txtMb.AcceptsReturn = True
		Me.txtMb.BackColor = System.Drawing.SystemColors.Window
		Me.txtMb.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMb.DoScaling = False
		Me.txtMb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMb.ForeColor = System.Drawing.Color.RoyalBlue
		Me.txtMb.FormatRounded = True
		Me.txtMb.FormatString = "##,###,##0"
		Me.txtMb.FormatWithString = True
		Me.txtMb.Location = New System.Drawing.Point(110, 32)
		Me.txtMb.LowerLimit = -1.0E+38R
		Me.txtMb.MaxLength = 0
		Me.txtMb.Name = "txtMb"
		Me.txtMb.NextControl = Nothing
		Me.txtMb.ReadOnly = True
		Me.txtMb.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMb.ScaleFactor = 0.0R
		Me.txtMb.SignificantFigures = 4
		Me.txtMb.Size = New System.Drawing.Size(77, 20)
		Me.txtMb.TabIndex = 145
		Me.txtMb.TestRange = False
		Me.txtMb.Text = "0"
		Me.txtMb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtMb.UpperLimit = 1.0E+38R
		Me.txtMb.Value = 0.0R
		Me.txtSigmaCalc.AcceptsReturn = True
		Me.txtSigmaCalc.BackColor = System.Drawing.SystemColors.Window
		Me.txtSigmaCalc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSigmaCalc.DoScaling = False
		Me.txtSigmaCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSigmaCalc.ForeColor = System.Drawing.Color.RoyalBlue
		Me.txtSigmaCalc.FormatRounded = True
		Me.txtSigmaCalc.FormatString = ""
		Me.txtSigmaCalc.FormatWithString = False
		Me.txtSigmaCalc.Location = New System.Drawing.Point(110, 101)
		Me.txtSigmaCalc.LowerLimit = -1.0E+38R
		Me.txtSigmaCalc.MaxLength = 0
		Me.txtSigmaCalc.Name = "txtSigmaCalc"
		Me.txtSigmaCalc.NextControl = Nothing
		Me.txtSigmaCalc.ReadOnly = True
		Me.txtSigmaCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSigmaCalc.ScaleFactor = 0.0R
		Me.txtSigmaCalc.SignificantFigures = 4
		Me.txtSigmaCalc.Size = New System.Drawing.Size(77, 20)
		Me.txtSigmaCalc.TabIndex = 147
		Me.txtSigmaCalc.TestRange = False
		Me.txtSigmaCalc.Text = "0"
		Me.txtSigmaCalc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtSigmaCalc.UpperLimit = 1.0E+38R
		Me.txtSigmaCalc.Value = 0.0R
		Me._lbl1_9.AutoSize = True
		Me._lbl1_9.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_9.Location = New System.Drawing.Point(26, 71)
		Me._lbl1_9.Name = "_lbl1_9"
		Me._lbl1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_9.Size = New System.Drawing.Size(80, 13)
		Me._lbl1_9.TabIndex = 141
		Me._lbl1_9.Text = "True Mass [Da]"
		Me._lbl1_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lbl1_10.AutoSize = True
		Me._lbl1_10.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_10.Location = New System.Drawing.Point(9, 35)
		Me._lbl1_10.Name = "_lbl1_10"
		Me._lbl1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_10.Size = New System.Drawing.Size(97, 13)
		Me._lbl1_10.TabIndex = 140
		Me._lbl1_10.Text = "Buoyant Mass [Da]"
		Me._lbl1_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lbl1_5.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_5.Location = New System.Drawing.Point(36, 104)
		Me._lbl1_5.Name = "_lbl1_5"
		Me._lbl1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_5.Size = New System.Drawing.Size(70, 17)
		Me._lbl1_5.TabIndex = 139
		Me._lbl1_5.Text = "Sigma"
		Me._lbl1_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.grpEqResult.BackColor = System.Drawing.SystemColors.Control
		Me.grpEqResult.Controls.Add(Me.Label33)
		Me.grpEqResult.Controls.Add(Me.txtEqT)
		Me.grpEqResult.Controls.Add(Me.txtRPM)
		Me.grpEqResult.Controls.Add(Me.txtEqResult)
		Me.grpEqResult.Controls.Add(Me.grpEqUnits)
		Me.grpEqResult.Controls.Add(Me.txtEqVbar)
		Me.grpEqResult.Controls.Add(Me.txtEqRho)
		Me.grpEqResult.Controls.Add(Me._lbl1_36)
		Me.grpEqResult.Controls.Add(Me._lbl1_35)
		Me.grpEqResult.Controls.Add(Me._lbl1_1)
		Me.grpEqResult.Controls.Add(Me._lbl1_0)
		Me.grpEqResult.Controls.Add(Me._lbl1_6)
		Me.grpEqResult.Controls.Add(Me._lbl1_8)
		Me.grpEqResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpEqResult.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpEqResult.Location = New System.Drawing.Point(8, 104)
		Me.grpEqResult.Name = "grpEqResult"
		Me.grpEqResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpEqResult.Size = New System.Drawing.Size(394, 132)
		Me.grpEqResult.TabIndex = 134
		Me.grpEqResult.TabStop = False
		Me.grpEqResult.Text = "Experimental Values"
		Me.Label33.AutoSize = True
		Me.Label33.Location = New System.Drawing.Point(7, 18)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(40, 13)
		Me.Label33.TabIndex = 161
		Me.Label33.Text = "Result:"
		Me.txtEqT.AcceptsReturn = True
		Me.txtEqT.BackColor = System.Drawing.SystemColors.Window
		Me.txtEqT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEqT.DoScaling = False
		Me.txtEqT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEqT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEqT.FormatRounded = False
		Me.txtEqT.FormatString = "#0.0"
		Me.txtEqT.FormatWithString = True
		Me.txtEqT.Location = New System.Drawing.Point(243, 70)
		Me.txtEqT.LowerLimit = 0.0R
		Me.txtEqT.MaxLength = 0
		Me.txtEqT.Name = "txtEqT"
		Me.txtEqT.NextControl = Me.txtEqVbar
		Me.txtEqT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEqT.ScaleFactor = 0.0R
		Me.txtEqT.SignificantFigures = 5
		Me.txtEqT.Size = New System.Drawing.Size(38, 20)
		Me.txtEqT.TabIndex = 140
		Me.txtEqT.TestRange = True
		Me.txtEqT.Text = "0.0"
		Me.txtEqT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtEqT.UpperLimit = 100.0R
		Me.txtEqT.Value = 0.0R
		Me.txtEqVbar.AcceptsReturn = True
		Me.txtEqVbar.BackColor = System.Drawing.SystemColors.Window
		Me.txtEqVbar.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEqVbar.DoScaling = False
		Me.txtEqVbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEqVbar.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEqVbar.FormatRounded = False
		Me.txtEqVbar.FormatString = "0.0000"
		Me.txtEqVbar.FormatWithString = True
		Me.txtEqVbar.Location = New System.Drawing.Point(110, 101)
		Me.txtEqVbar.LowerLimit = 0.3R
		Me.txtEqVbar.MaxLength = 0
		Me.txtEqVbar.Name = "txtEqVbar"
		Me.txtEqVbar.NextControl = Me.txtEqRho
		Me.txtEqVbar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEqVbar.ScaleFactor = 0.0R
		Me.txtEqVbar.SignificantFigures = 5
		Me.txtEqVbar.Size = New System.Drawing.Size(60, 20)
		Me.txtEqVbar.TabIndex = 142
		Me.txtEqVbar.TestRange = True
		Me.txtEqVbar.Text = "0.0000"
		Me.txtEqVbar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtEqVbar.UpperLimit = 1.5R
		Me.txtEqVbar.Value = 0.0R
		Me.txtEqRho.AcceptsReturn = True
		Me.txtEqRho.BackColor = System.Drawing.SystemColors.Window
		Me.txtEqRho.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEqRho.DoScaling = False
		Me.txtEqRho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEqRho.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEqRho.FormatRounded = False
		Me.txtEqRho.FormatString = "0.00000"
		Me.txtEqRho.FormatWithString = True
		Me.txtEqRho.Location = New System.Drawing.Point(308, 101)
		Me.txtEqRho.LowerLimit = 0.5R
		Me.txtEqRho.MaxLength = 0
		Me.txtEqRho.Name = "txtEqRho"
		Me.txtEqRho.NextControl = Nothing
		Me.txtEqRho.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEqRho.ScaleFactor = 0.0R
		Me.txtEqRho.SignificantFigures = 5
		Me.txtEqRho.Size = New System.Drawing.Size(60, 20)
		Me.txtEqRho.TabIndex = 144
		Me.txtEqRho.TestRange = True
		Me.txtEqRho.Text = "0.00000"
		Me.txtEqRho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtEqRho.UpperLimit = 2.0R
		Me.txtEqRho.Value = 0.0R
		Me.txtRPM.AcceptsReturn = True
		Me.txtRPM.BackColor = System.Drawing.SystemColors.Window
		Me.txtRPM.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRPM.DoScaling = False
		Me.txtRPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRPM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRPM.FormatRounded = False
		Me.txtRPM.FormatString = "##,##0"
		Me.txtRPM.FormatWithString = True
		Me.txtRPM.Location = New System.Drawing.Point(37, 70)
		Me.txtRPM.LowerLimit = 1000.0R
		Me.txtRPM.MaxLength = 0
		Me.txtRPM.Name = "txtRPM"
		Me.txtRPM.NextControl = Me.txtEqT
		Me.txtRPM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRPM.ScaleFactor = 0.0R
		Me.txtRPM.SignificantFigures = 5
		Me.txtRPM.Size = New System.Drawing.Size(51, 20)
		Me.txtRPM.TabIndex = 138
		Me.txtRPM.TestRange = True
		Me.txtRPM.Text = "0"
		Me.txtRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtRPM.UpperLimit = 60000.0R
		Me.txtRPM.Value = 0.0R
		Me.txtEqResult.AcceptsReturn = True
		Me.txtEqResult.BackColor = System.Drawing.SystemColors.Window
		Me.txtEqResult.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEqResult.DoScaling = False
		Me.txtEqResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEqResult.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEqResult.FormatRounded = True
		Me.txtEqResult.FormatString = "###,###,##0"
		Me.txtEqResult.FormatWithString = True
		Me.txtEqResult.Location = New System.Drawing.Point(10, 36)
		Me.txtEqResult.LowerLimit = 0.0R
		Me.txtEqResult.MaxLength = 0
		Me.txtEqResult.Name = "txtEqResult"
		Me.txtEqResult.NextControl = Me.txtRPM
		Me.txtEqResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEqResult.ScaleFactor = 0.0R
		Me.txtEqResult.SignificantFigures = 4
		Me.txtEqResult.Size = New System.Drawing.Size(76, 20)
		Me.txtEqResult.TabIndex = 135
		Me.txtEqResult.TestRange = True
		Me.txtEqResult.Text = "0"
		Me.txtEqResult.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtEqResult.UpperLimit = 999999999.0R
		Me.txtEqResult.Value = 0.0R
		Me.grpEqUnits.BackColor = System.Drawing.SystemColors.Control
		Me.grpEqUnits.Controls.Add(Me.optEqUnitsTrue)
		Me.grpEqUnits.Controls.Add(Me.optEqUnitsBuoyant)
		Me.grpEqUnits.Controls.Add(Me.optEqUnitsSigma)
		Me.grpEqUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpEqUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpEqUnits.Location = New System.Drawing.Point(96, 18)
		Me.grpEqUnits.Name = "grpEqUnits"
		Me.grpEqUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpEqUnits.Size = New System.Drawing.Size(288, 44)
		Me.grpEqUnits.TabIndex = 136
		Me.grpEqUnits.TabStop = False
		Me.grpEqUnits.Text = "Mass units for the experimental result"
		Me.optEqUnitsTrue.AutoSize = True
		Me.optEqUnitsTrue.BackColor = System.Drawing.SystemColors.Control
		Me.optEqUnitsTrue.Cursor = System.Windows.Forms.Cursors.Default
		Me.optEqUnitsTrue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optEqUnitsTrue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEqUnitsTrue.Location = New System.Drawing.Point(186, 19)
		Me.optEqUnitsTrue.Name = "optEqUnitsTrue"
		Me.optEqUnitsTrue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optEqUnitsTrue.Size = New System.Drawing.Size(98, 17)
		Me.optEqUnitsTrue.TabIndex = 140
		Me.optEqUnitsTrue.Text = "True &Mass [Da]"
		Me.optEqUnitsTrue.UseVisualStyleBackColor = False
		Me.optEqUnitsBuoyant.AutoSize = True
		Me.optEqUnitsBuoyant.BackColor = System.Drawing.SystemColors.Control
		Me.optEqUnitsBuoyant.Cursor = System.Windows.Forms.Cursors.Default
		Me.optEqUnitsBuoyant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optEqUnitsBuoyant.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEqUnitsBuoyant.Location = New System.Drawing.Point(67, 19)
		Me.optEqUnitsBuoyant.Name = "optEqUnitsBuoyant"
		Me.optEqUnitsBuoyant.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optEqUnitsBuoyant.Size = New System.Drawing.Size(115, 17)
		Me.optEqUnitsBuoyant.TabIndex = 139
		Me.optEqUnitsBuoyant.Text = "&Buoyant Mass [Da]"
		Me.optEqUnitsBuoyant.UseVisualStyleBackColor = False
		Me.optEqUnitsSigma.AutoSize = True
		Me.optEqUnitsSigma.BackColor = System.Drawing.SystemColors.Control
		Me.optEqUnitsSigma.Cursor = System.Windows.Forms.Cursors.Default
		Me.optEqUnitsSigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optEqUnitsSigma.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEqUnitsSigma.Location = New System.Drawing.Point(9, 19)
		Me.optEqUnitsSigma.Name = "optEqUnitsSigma"
		Me.optEqUnitsSigma.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optEqUnitsSigma.Size = New System.Drawing.Size(54, 17)
		Me.optEqUnitsSigma.TabIndex = 138
		Me.optEqUnitsSigma.Text = "&Sigma"
		Me.optEqUnitsSigma.UseVisualStyleBackColor = False
		Me._lbl1_36.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_36.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_36.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_36.Location = New System.Drawing.Point(158, 73)
		Me._lbl1_36.Name = "_lbl1_36"
		Me._lbl1_36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_36.Size = New System.Drawing.Size(83, 15)
		Me._lbl1_36.TabIndex = 139
		Me._lbl1_36.Text = "&Temperature"
		Me._lbl1_36.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lbl1_35.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_35.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_35.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_35.Location = New System.Drawing.Point(6, 73)
		Me._lbl1_35.Name = "_lbl1_35"
		Me._lbl1_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_35.Size = New System.Drawing.Size(28, 14)
		Me._lbl1_35.TabIndex = 160
		Me._lbl1_35.Text = "@"
		Me._lbl1_35.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lbl1_1.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_1.Location = New System.Drawing.Point(283, 73)
		Me._lbl1_1.Name = "_lbl1_1"
		Me._lbl1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_1.Size = New System.Drawing.Size(19, 15)
		Me._lbl1_1.TabIndex = 157
		Me._lbl1_1.Text = "°C"
		Me._lbl1_0.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_0.Location = New System.Drawing.Point(91, 73)
		Me._lbl1_0.Name = "_lbl1_0"
		Me._lbl1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_0.Size = New System.Drawing.Size(35, 15)
		Me._lbl1_0.TabIndex = 137
		Me._lbl1_0.Text = "&RPM"
		Me._lbl1_6.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_6.Location = New System.Drawing.Point(27, 104)
		Me._lbl1_6.Name = "_lbl1_6"
		Me._lbl1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_6.Size = New System.Drawing.Size(78, 17)
		Me._lbl1_6.TabIndex = 141
		Me._lbl1_6.Text = "&Vbar [mL/g]"
		Me._lbl1_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lbl1_8.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_8.Location = New System.Drawing.Point(174, 104)
		Me._lbl1_8.Name = "_lbl1_8"
		Me._lbl1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_8.Size = New System.Drawing.Size(129, 19)
		Me._lbl1_8.TabIndex = 143
		Me._lbl1_8.Text = "Buffer &Density [g/mL]"
		Me._lbl1_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._tabResults_TabPage0.Controls.Add(Me.grpDiffExpType)
		Me._tabResults_TabPage0.Controls.Add(Me._lbl1_21)
		Me._tabResults_TabPage0.Controls.Add(Me._lbl1_20)
		Me._tabResults_TabPage0.Controls.Add(Me.grpDiffValue)
		Me._tabResults_TabPage0.Controls.Add(Me.grpDiffDerived)
		Me._tabResults_TabPage0.Controls.Add(Me.cmbDiffExpName)
		Me._tabResults_TabPage0.Controls.Add(Me.cmbDiffExpSort)
		Me._tabResults_TabPage0.Controls.Add(Me.cmdSaveDiffExp)
		Me.HelpProvider1.SetHelpKeyword(Me._tabResults_TabPage0, "Diffusion_minor_tab.html")
		Me.HelpProvider1.SetHelpNavigator(Me._tabResults_TabPage0, System.Windows.Forms.HelpNavigator.Topic)
		Me._tabResults_TabPage0.Location = New System.Drawing.Point(27, 4)
		Me._tabResults_TabPage0.Name = "_tabResults_TabPage0"
		Me.HelpProvider1.SetShowHelp(Me._tabResults_TabPage0, True)
		Me._tabResults_TabPage0.Size = New System.Drawing.Size(618, 398)
		Me._tabResults_TabPage0.TabIndex = 0
		Me._tabResults_TabPage0.Text = "Diffusion"
		Me.grpDiffExpType.BackColor = System.Drawing.SystemColors.Control
		Me.grpDiffExpType.Controls.Add(Me.optMeasuredD)
		Me.grpDiffExpType.Controls.Add(Me.optMeasuredRstokes)
		Me.grpDiffExpType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpDiffExpType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpDiffExpType.Location = New System.Drawing.Point(8, 57)
		Me.grpDiffExpType.Name = "grpDiffExpType"
		Me.grpDiffExpType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpDiffExpType.Size = New System.Drawing.Size(601, 38)
		Me.grpDiffExpType.TabIndex = 188
		Me.grpDiffExpType.TabStop = False
		Me.grpDiffExpType.Text = "Property measured from this experiment"
		Me._lbl1_21.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_21.Location = New System.Drawing.Point(460, 26)
		Me._lbl1_21.Name = "_lbl1_21"
		Me._lbl1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_21.Size = New System.Drawing.Size(47, 15)
		Me._lbl1_21.TabIndex = 186
		Me._lbl1_21.Text = "Sort by"
		Me._lbl1_21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._lbl1_20.AutoSize = True
		Me._lbl1_20.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_20.Location = New System.Drawing.Point(5, 6)
		Me._lbl1_20.Name = "_lbl1_20"
		Me._lbl1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_20.Size = New System.Drawing.Size(327, 13)
		Me._lbl1_20.TabIndex = 187
		Me._lbl1_20.Text = "Select from list to retrieve Diffusion Experiment record from database"
		Me.grpDiffValue.BackColor = System.Drawing.SystemColors.Control
		Me.grpDiffValue.Controls.Add(Me.chkEvaluateKD1)
		Me.grpDiffValue.Controls.Add(Me.txtDifKd)
		Me.grpDiffValue.Controls.Add(Me.Label5)
		Me.grpDiffValue.Controls.Add(Me.txtDiffT)
		Me.grpDiffValue.Controls.Add(Me.txtDiffEta)
		Me.grpDiffValue.Controls.Add(Me.txtDiffC)
		Me.grpDiffValue.Controls.Add(Me.txtDiffD)
		Me.grpDiffValue.Controls.Add(Me._lbl1_30)
		Me.grpDiffValue.Controls.Add(Me._lbl1_33)
		Me.grpDiffValue.Controls.Add(Me.lblDFromDiff)
		Me.grpDiffValue.Controls.Add(Me._lbl1_37)
		Me.grpDiffValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpDiffValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpDiffValue.Location = New System.Drawing.Point(8, 104)
		Me.grpDiffValue.Name = "grpDiffValue"
		Me.grpDiffValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpDiffValue.Size = New System.Drawing.Size(396, 156)
		Me.grpDiffValue.TabIndex = 93
		Me.grpDiffValue.TabStop = False
		Me.grpDiffValue.Text = "Experimental Values"
		Me._lbl1_30.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_30.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_30.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_30.Location = New System.Drawing.Point(197, 27)
		Me._lbl1_30.Name = "_lbl1_30"
		Me._lbl1_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_30.Size = New System.Drawing.Size(123, 15)
		Me._lbl1_30.TabIndex = 103
		Me._lbl1_30.Text = "Buffer &Viscosity [cp]"
		Me._lbl1_30.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lbl1_33.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_33.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_33.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_33.Location = New System.Drawing.Point(5, 93)
		Me._lbl1_33.Name = "_lbl1_33"
		Me._lbl1_33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_33.Size = New System.Drawing.Size(124, 15)
		Me._lbl1_33.TabIndex = 97
		Me._lbl1_33.Text = "&Concentration (mg/mL)"
		Me._lbl1_33.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblDFromDiff.BackColor = System.Drawing.SystemColors.Control
		Me.lblDFromDiff.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDFromDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDFromDiff.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDFromDiff.Location = New System.Drawing.Point(27, 27)
		Me.lblDFromDiff.Name = "lblDFromDiff"
		Me.lblDFromDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDFromDiff.Size = New System.Drawing.Size(102, 15)
		Me.lblDFromDiff.TabIndex = 93
		Me.lblDFromDiff.Text = "&Diffusion coef. [F]"
		Me.lblDFromDiff.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lbl1_37.BackColor = System.Drawing.SystemColors.Control
		Me._lbl1_37.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl1_37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lbl1_37.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl1_37.Location = New System.Drawing.Point(18, 60)
		Me._lbl1_37.Name = "_lbl1_37"
		Me._lbl1_37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl1_37.Size = New System.Drawing.Size(111, 15)
		Me._lbl1_37.TabIndex = 95
		Me._lbl1_37.Text = "&Temperature [°C]"
		Me._lbl1_37.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.grpDiffDerived.BackColor = System.Drawing.SystemColors.Control
		Me.grpDiffDerived.Controls.Add(Me.txtMWfromSD)
		Me.grpDiffDerived.Controls.Add(Me.lblMWfromSD)
		Me.grpDiffDerived.Controls.Add(Me.txtRStokesfromD)
		Me.grpDiffDerived.Controls.Add(Me.txtD20wFromDiff)
		Me.grpDiffDerived.Controls.Add(Me.lblRStokes)
		Me.grpDiffDerived.Controls.Add(Me.rtbD20wLabelDiff)
		Me.grpDiffDerived.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpDiffDerived.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpDiffDerived.Location = New System.Drawing.Point(414, 104)
		Me.grpDiffDerived.Name = "grpDiffDerived"
		Me.grpDiffDerived.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpDiffDerived.Size = New System.Drawing.Size(194, 156)
		Me.grpDiffDerived.TabIndex = 176
		Me.grpDiffDerived.TabStop = False
		Me.grpDiffDerived.Text = "Derived Values"
		Me.txtRStokesfromD.AcceptsReturn = True
		Me.txtRStokesfromD.BackColor = System.Drawing.SystemColors.Window
		Me.txtRStokesfromD.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRStokesfromD.DoScaling = True
		Me.txtRStokesfromD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRStokesfromD.ForeColor = System.Drawing.Color.RoyalBlue
		Me.txtRStokesfromD.FormatRounded = True
		Me.txtRStokesfromD.FormatString = ""
		Me.txtRStokesfromD.FormatWithString = False
		Me.txtRStokesfromD.Location = New System.Drawing.Point(117, 24)
		Me.txtRStokesfromD.LowerLimit = -1.0E+38R
		Me.txtRStokesfromD.MaxLength = 0
		Me.txtRStokesfromD.Name = "txtRStokesfromD"
		Me.txtRStokesfromD.NextControl = Nothing
		Me.txtRStokesfromD.ReadOnly = True
		Me.txtRStokesfromD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRStokesfromD.ScaleFactor = 10000000.0R
		Me.txtRStokesfromD.SignificantFigures = 4
		Me.txtRStokesfromD.Size = New System.Drawing.Size(65, 20)
		Me.txtRStokesfromD.TabIndex = 102
		Me.txtRStokesfromD.TestRange = False
		Me.txtRStokesfromD.Text = "0"
		Me.txtRStokesfromD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtRStokesfromD.UpperLimit = 1.0E+38R
		Me.txtRStokesfromD.Value = 0.0R
		Me.rtbD20wLabelDiff.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.rtbD20wLabelDiff.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.rtbD20wLabelDiff.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtbD20wLabelDiff.Location = New System.Drawing.Point(54, 57)
		Me.rtbD20wLabelDiff.Multiline = False
		Me.rtbD20wLabelDiff.Name = "rtbD20wLabelDiff"
		Me.rtbD20wLabelDiff.ReadOnly = True
		Me.rtbD20wLabelDiff.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
		Me.rtbD20wLabelDiff.Size = New System.Drawing.Size(58, 18)
		Me.rtbD20wLabelDiff.TabIndex = 221
		Me.rtbD20wLabelDiff.TabStop = False
		Me.rtbD20wLabelDiff.Text = "D(20,w) [F]"
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "Link.png")
		Me._tabMain_TabPage3.Controls.Add(Me.chrtShape)
		Me._tabMain_TabPage3.Controls.Add(Me.chrtAxialRatio)
		Me._tabMain_TabPage3.Controls.Add(Me.grpHydrationChoice)
		Me._tabMain_TabPage3.Controls.Add(Me.grpShapeChoice)
		Me._tabMain_TabPage3.Controls.Add(Me.Label2)
		Me._tabMain_TabPage3.Controls.Add(Me.cmbResultSort)
		Me._tabMain_TabPage3.Controls.Add(Me._lbl1_13)
		Me._tabMain_TabPage3.Controls.Add(Me.grpRMethod)
		Me._tabMain_TabPage3.Controls.Add(Me.grpFrictionMethod)
		Me._tabMain_TabPage3.Controls.Add(Me.cmbResultName)
		Me._tabMain_TabPage3.Controls.Add(Me.cmdSaveResult)
		Me.HelpProvider1.SetHelpKeyword(Me._tabMain_TabPage3, "The_Results_tab.html")
		Me.HelpProvider1.SetHelpNavigator(Me._tabMain_TabPage3, System.Windows.Forms.HelpNavigator.Topic)
		Me._tabMain_TabPage3.Location = New System.Drawing.Point(4, 27)
		Me._tabMain_TabPage3.Name = "_tabMain_TabPage3"
		Me.HelpProvider1.SetShowHelp(Me._tabMain_TabPage3, True)
		Me._tabMain_TabPage3.Size = New System.Drawing.Size(650, 491)
		Me._tabMain_TabPage3.TabIndex = 3
		Me._tabMain_TabPage3.Text = "Derived Hydrodynamic Results"
		Ellipse1.AxisXName = "ChartArea1\rX"
		Ellipse1.BackColor = System.Drawing.Color.LightSkyBlue
		Ellipse1.Height = 10.0R
		Ellipse1.IsSizeAlwaysRelative = False
		Ellipse1.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
		Ellipse1.Name = "Ellipse1"
		Ellipse1.Text = "Ellipse1"
		Ellipse1.Width = 6.0R
		Ellipse1.X = 1.0R
		Ellipse1.Y = 0.0R
		Ellipse1.YAxisName = "ChartArea1\rY"
		Ellipse2.AxisXName = "ChartArea1\rX"
		Ellipse2.BackColor = System.Drawing.Color.Gold
		Ellipse2.Height = 8.0R
		Ellipse2.IsSizeAlwaysRelative = False
		Ellipse2.Name = "Ellipse2"
		Ellipse2.Text = "Ellipse2"
		Ellipse2.Width = 4.8R
		Ellipse2.X = 1.6R
		Ellipse2.Y = 1.0R
		Ellipse2.YAxisName = "ChartArea1\rY"
		Ellipse3.AxisXName = "ChartArea1\rX"
		Ellipse3.BackColor = System.Drawing.Color.LightSkyBlue
		Ellipse3.Height = 6.0R
		Ellipse3.IsSizeAlwaysRelative = False
		Ellipse3.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
		Ellipse3.Name = "Ellipse3"
		Ellipse3.Text = "Ellipse3"
		Ellipse3.Width = 6.0R
		Ellipse3.X = 9.0R
		Ellipse3.Y = 2.0R
		Ellipse3.YAxisName = "ChartArea1\rY"
		Ellipse4.AxisXName = "ChartArea1\rX"
		Ellipse4.BackColor = System.Drawing.Color.Gold
		Ellipse4.Height = 4.8R
		Ellipse4.IsSizeAlwaysRelative = False
		Ellipse4.Name = "Ellipse4"
		Ellipse4.Text = "Ellipse4"
		Ellipse4.Width = 4.8R
		Ellipse4.X = 9.6R
		Ellipse4.Y = 2.6R
		Ellipse4.YAxisName = "ChartArea1\rY"
		Line1.AxisXName = "ChartArea1\rX"
		Line1.Height = 1.0R
		Line1.IsSizeAlwaysRelative = False
		Line1.Name = "Line1"
		Line1.X = 4.0R
		Line1.Y = 11.0R
		Line1.YAxisName = "ChartArea1\rY"
		Rectangle1.AxisXName = "ChartArea1\rX"
		Rectangle1.BackColor = System.Drawing.Color.LightSkyBlue
		Rectangle1.Height = 6.0R
		Rectangle1.IsSizeAlwaysRelative = False
		Rectangle1.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
		Rectangle1.Name = "Rectangle1"
		Rectangle1.Text = "Rectangle1"
		Rectangle1.Width = 3.0R
		Rectangle1.X = 18.0R
		Rectangle1.Y = 6.0R
		Rectangle1.YAxisName = "ChartArea1\rY"
		Rectangle2.AxisXName = "ChartArea1\rX"
		Rectangle2.BackColor = System.Drawing.Color.Gold
		Rectangle2.Height = 5.0R
		Rectangle2.IsSizeAlwaysRelative = False
		Rectangle2.Name = "Rectangle2"
		Rectangle2.Text = "Rectangle2"
		Rectangle2.Width = 2.2R
		Rectangle2.X = 18.3R
		Rectangle2.Y = 6.5R
		Rectangle2.YAxisName = "ChartArea1\rY"
		Me.chrtShape.Annotations.Add(Ellipse1)
		Me.chrtShape.Annotations.Add(Ellipse2)
		Me.chrtShape.Annotations.Add(Ellipse3)
		Me.chrtShape.Annotations.Add(Ellipse4)
		Me.chrtShape.Annotations.Add(Line1)
		Me.chrtShape.Annotations.Add(Rectangle1)
		Me.chrtShape.Annotations.Add(Rectangle2)
		ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
		ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
		ChartArea1.AxisX.LabelAutoFitMaxFontSize = 7
		ChartArea1.AxisX.LabelAutoFitMinFontSize = 5
		ChartArea1.AxisX.MajorGrid.Enabled = False
		ChartArea1.AxisX.Minimum = 0.0R
		ChartArea1.AxisX.Title = "nm"
		ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea1.AxisX2.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
		ChartArea1.AxisX2.LabelStyle.Enabled = False
		ChartArea1.AxisX2.MajorGrid.Enabled = False
		ChartArea1.AxisX2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
		ChartArea1.AxisX2.Minimum = 0.0R
		ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea1.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
		ChartArea1.AxisY.LabelAutoFitMaxFontSize = 7
		ChartArea1.AxisY.LabelAutoFitMinFontSize = 5
		ChartArea1.AxisY.MajorGrid.Enabled = False
		ChartArea1.AxisY.Minimum = 0.0R
		ChartArea1.AxisY.Title = "nm"
		ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea1.AxisY2.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
		ChartArea1.AxisY2.LabelStyle.Enabled = False
		ChartArea1.AxisY2.MajorGrid.Enabled = False
		ChartArea1.AxisY2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
		ChartArea1.AxisY2.Minimum = 0.0R
		ChartArea1.IsSameFontSizeForAllAxes = True
		ChartArea1.Name = "ChartArea1"
		ChartArea1.Position.Auto = False
		ChartArea1.Position.Height = 90.0!
		ChartArea1.Position.Width = 70.0!
		ChartArea1.Position.X = 10.0!
		ChartArea1.Position.Y = 10.0!
		Me.chrtShape.ChartAreas.Add(ChartArea1)
		Me.chrtShape.ExpansionEnabled = True
		Legend1.Enabled = False
		Legend1.Name = "Legend1"
		Me.chrtShape.Legends.Add(Legend1)
		Me.chrtShape.Location = New System.Drawing.Point(335, 244)
		Me.chrtShape.Name = "chrtShape"
		Series1.ChartArea = "ChartArea1"
		Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
		Series1.Legend = "Legend1"
		Series1.MarkerColor = System.Drawing.Color.Transparent
		Series1.MarkerSize = 3
		Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Cross
		Series1.Name = "Series1"
		Series1.Points.Add(DataPoint1)
		Series1.Points.Add(DataPoint2)
		Me.chrtShape.Series.Add(Series1)
		Me.chrtShape.Size = New System.Drawing.Size(303, 234)
		Me.chrtShape.TabIndex = 179
		Me.chrtShape.Text = "Chart2"
		Title1.Alignment = System.Drawing.ContentAlignment.TopCenter
		Title1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Title1.IsDockedInsideChartArea = False
		Title1.Name = "Title1"
		Title1.Position.Auto = False
		Title1.Position.Height = 4.798148!
		Title1.Position.Width = 94.0!
		Title1.Position.X = 3.0!
		Title1.Position.Y = 1.0!
		Title1.Text = "BSA, prolate, Teller method, hydrated"
		Title2.Alignment = System.Drawing.ContentAlignment.TopCenter
		Title2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Title2.IsDockedInsideChartArea = False
		Title2.Name = "Title2"
		Title2.Position.Auto = False
		Title2.Position.Height = 4.798148!
		Title2.Position.Width = 94.0!
		Title2.Position.X = 3.0!
		Title2.Position.Y = 5.5!
		Title2.Text = "a/b = 1.312, 2a = 13.3 nm, 2b = 3.22 nm, expansion = 16.3%"
		Me.chrtShape.Titles.Add(Title1)
		Me.chrtShape.Titles.Add(Title2)
		Me.chrtShape.ToolTipXFormatString = "#0.00"
		Me.chrtShape.ToolTipYFormatString = "#,##0.00"
		ChartArea2.AxisX.Interval = 0.1R
		ChartArea2.AxisX.LabelAutoFitMaxFontSize = 7
		ChartArea2.AxisX.LabelAutoFitMinFontSize = 5
		ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ChartArea2.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
		ChartArea2.AxisX.Maximum = 0.7R
		ChartArea2.AxisX.Minimum = 0.0R
		ChartArea2.AxisX.Title = "Hydration (g/g)"
		ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ChartArea2.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea2.AxisX2.Interval = 0.1R
		ChartArea2.AxisX2.LabelStyle.Enabled = False
		ChartArea2.AxisX2.MajorGrid.Enabled = False
		ChartArea2.AxisX2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
		ChartArea2.AxisX2.Maximum = 0.7R
		ChartArea2.AxisX2.Minimum = 0.0R
		ChartArea2.AxisY.Interval = 1.0R
		ChartArea2.AxisY.LabelAutoFitMaxFontSize = 7
		ChartArea2.AxisY.LabelAutoFitMinFontSize = 5
		ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
		ChartArea2.AxisY.Title = "Prolate axial ratio"
		ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		ChartArea2.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea2.AxisY2.LabelStyle.Enabled = False
		ChartArea2.AxisY2.MajorGrid.Enabled = False
		ChartArea2.AxisY2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
		ChartArea2.IsSameFontSizeForAllAxes = True
		ChartArea2.Name = "ChartArea1"
		ChartArea2.Position.Auto = False
		ChartArea2.Position.Height = 94.0!
		ChartArea2.Position.Width = 99.0!
		ChartArea2.Position.X = 1.0!
		ChartArea2.Position.Y = 6.0!
		Me.chrtAxialRatio.ChartAreas.Add(ChartArea2)
		Me.chrtAxialRatio.ExpansionEnabled = True
		Legend2.Enabled = False
		Legend2.Name = "Legend1"
		Me.chrtAxialRatio.Legends.Add(Legend2)
		Me.chrtAxialRatio.Location = New System.Drawing.Point(16, 244)
		Me.chrtAxialRatio.Name = "chrtAxialRatio"
		Me.chrtAxialRatio.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
		Series2.BorderWidth = 3
		Series2.ChartArea = "ChartArea1"
		Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
		Series2.Legend = "Legend1"
		Series2.MarkerBorderWidth = 3
		Series2.MarkerColor = System.Drawing.Color.RoyalBlue
		Series2.Name = "Series1"
		Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
		Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
		Me.chrtAxialRatio.Series.Add(Series2)
		Me.chrtAxialRatio.Size = New System.Drawing.Size(303, 234)
		Me.chrtAxialRatio.TabIndex = 178
		Me.chrtAxialRatio.Text = "Chart1"
		Title3.Alignment = System.Drawing.ContentAlignment.TopCenter
		Title3.DockedToChartArea = "ChartArea1"
		Title3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Title3.IsDockedInsideChartArea = False
		Title3.Name = "MainTitle"
		Title3.Text = "BSA"
		Me.chrtAxialRatio.Titles.Add(Title3)
		Me.chrtAxialRatio.ToolTipXFormatString = "#0.00"
		Me.chrtAxialRatio.ToolTipYFormatString = "#,##0.00"
		Me.grpHydrationChoice.Controls.Add(Me.cmbHydration)
		Me.grpHydrationChoice.Controls.Add(Me.txtPerrin)
		Me.grpHydrationChoice.Controls.Add(Me.txtFhydOverFo)
		Me.grpHydrationChoice.Controls.Add(Me.txtHydration)
		Me.grpHydrationChoice.Controls.Add(Me.lblDelta1)
		Me.grpHydrationChoice.Controls.Add(Me.lblFhydOverFo)
		Me.grpHydrationChoice.Controls.Add(Me.lblPerrin)
		Me.grpHydrationChoice.Location = New System.Drawing.Point(16, 138)
		Me.grpHydrationChoice.Name = "grpHydrationChoice"
		Me.grpHydrationChoice.Size = New System.Drawing.Size(622, 48)
		Me.grpHydrationChoice.TabIndex = 166
		Me.grpHydrationChoice.TabStop = False
		Me.grpHydrationChoice.Text = "Hydration"
		Me.cmbHydration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbHydration.DropDownWidth = 190
		Me.cmbHydration.FormattingEnabled = True
		Me.cmbHydration.IntegralHeight = False
		Me.cmbHydration.Items.AddRange(New Object() {"Unknown", "Default", "Use known value", "Calculate from composition", "Calculate from prolate a/b ratio", "Calculate from oblate a/b ratio", "Calculate from rod L/d ratio", "Calculate from disk d/H ratio"})
		Me.cmbHydration.Location = New System.Drawing.Point(14, 19)
		Me.cmbHydration.Name = "cmbHydration"
		Me.cmbHydration.Size = New System.Drawing.Size(192, 23)
		Me.cmbHydration.TabIndex = 167
		Me.lblDelta1.BackColor = System.Drawing.SystemColors.Control
		Me.lblDelta1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDelta1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDelta1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDelta1.Location = New System.Drawing.Point(201, 22)
		Me.lblDelta1.Name = "lblDelta1"
		Me.lblDelta1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDelta1.Size = New System.Drawing.Size(105, 17)
		Me.lblDelta1.TabIndex = 115
		Me.lblDelta1.Text = "Known delta1 [g/g]"
		Me.lblDelta1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblFhydOverFo.BackColor = System.Drawing.SystemColors.Control
		Me.lblFhydOverFo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFhydOverFo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFhydOverFo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFhydOverFo.Location = New System.Drawing.Point(351, 22)
		Me.lblFhydOverFo.Name = "lblFhydOverFo"
		Me.lblFhydOverFo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFhydOverFo.Size = New System.Drawing.Size(85, 17)
		Me.lblFhydOverFo.TabIndex = 123
		Me.lblFhydOverFo.Text = "max f(hyd)/fo"
		Me.lblFhydOverFo.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.grpShapeChoice.BackColor = System.Drawing.SystemColors.Control
		Me.grpShapeChoice.Controls.Add(Me.optDisk)
		Me.grpShapeChoice.Controls.Add(Me.lblAoverB)
		Me.grpShapeChoice.Controls.Add(Me.txt2b)
		Me.grpShapeChoice.Controls.Add(Me.lbl2b)
		Me.grpShapeChoice.Controls.Add(Me.txt2a)
		Me.grpShapeChoice.Controls.Add(Me.lbl2a)
		Me.grpShapeChoice.Controls.Add(Me.txtAoverB)
		Me.grpShapeChoice.Controls.Add(Me.optRod)
		Me.grpShapeChoice.Controls.Add(Me.optOblate)
		Me.grpShapeChoice.Controls.Add(Me.optProlate)
		Me.grpShapeChoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpShapeChoice.ForeColor = System.Drawing.SystemColors.ControlText
		Me.grpShapeChoice.Location = New System.Drawing.Point(16, 192)
		Me.grpShapeChoice.Name = "grpShapeChoice"
		Me.grpShapeChoice.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.grpShapeChoice.Size = New System.Drawing.Size(622, 41)
		Me.grpShapeChoice.TabIndex = 171
		Me.grpShapeChoice.TabStop = False
		Me.grpShapeChoice.Text = "Shape model"
		Me.lblAoverB.BackColor = System.Drawing.SystemColors.Control
		Me.lblAoverB.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAoverB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAoverB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAoverB.Location = New System.Drawing.Point(315, 19)
		Me.lblAoverB.Name = "lblAoverB"
		Me.lblAoverB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAoverB.Size = New System.Drawing.Size(54, 13)
		Me.lblAoverB.TabIndex = 131
		Me.lblAoverB.Text = "Exact a/b"
		Me.lblAoverB.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl2b.BackColor = System.Drawing.SystemColors.Control
		Me.lbl2b.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl2b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl2b.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl2b.Location = New System.Drawing.Point(517, 19)
		Me.lbl2b.Name = "lbl2b"
		Me.lbl2b.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl2b.Size = New System.Drawing.Size(61, 13)
		Me.lbl2b.TabIndex = 135
		Me.lbl2b.Text = "2b min (nm)"
		Me.lbl2b.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl2a.BackColor = System.Drawing.SystemColors.Control
		Me.lbl2a.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
End Class
