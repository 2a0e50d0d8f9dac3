' Starts the application on the main form's default instance and records which frmMain object
' serves as that default, in the VB6 manner. Main passes My.Forms.frmMain to Application.Run, and
' creating that instance runs the constructor. The constructor registers the instance before
' InitializeComponent builds the controls declared below. Dispose releases the designer's
' component container on explicit disposal and then defers to the base form. The remaining members
' are WithEvents control fields for the sample, buffer and experiment tabs, so any Handles clauses
' on them attach when the designer assigns them.
Imports System.Data.SQLite
Imports System.Windows.Forms.DataVisualization.Charting
Imports LarcomAndYoung.Windows.Forms.ReSize

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms needs the UI thread in a single-threaded apartment, which this attribute gives
    ''' Main.
    ''' </summary>
    <STAThread>
    Public Shared Shadows Sub Main()
        ' My.Forms creates the default instance on first access, so this line both constructs the
        ' form and runs its message loop until it closes.
        Application.Run(My.Forms.frmMain)
    End Sub

    Public Sub New()
        MyBase.New()
        ' Only the first instance can become the default; any later instance leaves the existing
        ' reference unchanged.
        If m_vb6FormDefInstance Is Nothing Then
            ' When m_InitializingDefInstance is set, this object becomes the default without
            ' checking the entry point.
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any exception while reading the entry point is swallowed, so construction still
                ' finishes and the default simply stays unset.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component container is released only when Disposing is True, while the base call at
        ' the end always runs.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents tabMain As System.Windows.Forms.TabControl
    Public WithEvents _tabMain_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _lbl1_7 As System.Windows.Forms.Label
    Public WithEvents cmbSampleName As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdSaveSample As System.Windows.Forms.Button
    Public WithEvents _tabMain_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Refractive index, viscosity and density each pair a FloatBox with four MyToggleButton fields
    ''' named Default, FromComp, Standard and Exact, while pH has only its FloatBox.
    ''' </summary>
    Public WithEvents grpRefr As System.Windows.Forms.GroupBox
    Public WithEvents chkRIDefault As MyToggleButton
    Public WithEvents chkRIFromComp As MyToggleButton
    Public WithEvents chkRIStandard As MyToggleButton
    Public WithEvents chkRIExact As MyToggleButton
    Public WithEvents txtRefractiveIndex As FloatBox
    Public WithEvents grppH As System.Windows.Forms.GroupBox
    Public WithEvents txtpH As FloatBox
    Public WithEvents grpVisc As System.Windows.Forms.GroupBox
    Public WithEvents txtVisc As FloatBox
    Public WithEvents chkViscExact As MyToggleButton
    Public WithEvents chkViscStandard As MyToggleButton
    Public WithEvents chkViscFromComp As MyToggleButton
    Public WithEvents chkViscDefault As MyToggleButton
    Public WithEvents _lblUnits_7 As System.Windows.Forms.Label
    Public WithEvents grpRho As System.Windows.Forms.GroupBox
    Public WithEvents chkRhoExact As MyToggleButton
    Public WithEvents chkRhoStandard As MyToggleButton
    Public WithEvents chkRhoFromComp As MyToggleButton
    Public WithEvents chkRhoDefault As MyToggleButton
    Public WithEvents txtRho As FloatBox
    Public WithEvents _lblUnits_6 As System.Windows.Forms.Label
    Public WithEvents cmbBufferName As System.Windows.Forms.ComboBox
    Public WithEvents cmdSaveBuffer As System.Windows.Forms.Button
    Public WithEvents _lbl1_4 As System.Windows.Forms.Label
    Public WithEvents _tabMain_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents tabExperimentTypes As System.Windows.Forms.TabControl
    Public WithEvents _tabResults_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _lbl1_21 As System.Windows.Forms.Label
    Public WithEvents _lbl1_20 As System.Windows.Forms.Label
    Public WithEvents grpDiffValue As System.Windows.Forms.GroupBox
    Public WithEvents txtDifKd As FloatBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtDiffT As FloatBox
    Public WithEvents txtDiffEta As FloatBox
    Public WithEvents txtDiffC As FloatBox
    Public WithEvents txtDiffD As FloatBox
    Public WithEvents _lbl1_30 As System.Windows.Forms.Label
    Public WithEvents _lbl1_33 As System.Windows.Forms.Label
    Public WithEvents lblDFromDiff As System.Windows.Forms.Label
    Public WithEvents _lbl1_37 As System.Windows.Forms.Label
    Public WithEvents grpDiffDerived As System.Windows.Forms.GroupBox
    Public WithEvents txtRStokesfromD As FloatBox
End Class
