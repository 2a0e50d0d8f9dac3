' Holds the state of a Windows Forms dialog for saving several kinds of lab records to a database:
' designer controls, paired Long and Date arrays per record kind, one new record object per kind,
' and Boolean flags per kind. The constructor builds the controls through InitializeComponent, and
' Dispose releases the designer container before the base form cleans up.
Imports System.Math
Imports System.Data.SQLite
Imports LabDBOperations

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSaveToDatabase
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdSaveSDilution As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSDilutionModifiedDate As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents lblDDilDate As System.Windows.Forms.Label
    Friend WithEvents chkLinkDDilution As System.Windows.Forms.CheckBox
    Friend WithEvents lblSDilDate As System.Windows.Forms.Label
    Friend WithEvents chkLinkSDilution As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSaveDDilution As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDDilutionModifiedDate As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    ''' <summary>
    ''' These Long arrays and the Date arrays below are declared without size, so each is Nothing
    ''' until code elsewhere in the class assigns it.
    ''' </summary>
    Private SampleIDList As Long()
    Private BufferIDList As Long()
    Private VelExpIDList As Long()
    Private EqExpIDList As Long()
    Private DiffExpIDList As Long()
    Private ResultIDList As Long()
    Private SDilutionIDList As Long()
    Private DDilutionIDList As Long()
    Private SampleDates As Date()
    Private BufferDates As Date()
    Private VelExpDates As Date()
    Private EqExpDates As Date()
    Private DiffExpDates As Date()
    Private ResultDates As Date()
    Private SDilutionDates As Date()
    Private DDilutionDates As Date()

    ''' <summary>
    ''' Each record object is created with New as the form is constructed, so all eight exist before
    ''' any save code runs.
    ''' </summary>
    Private SampleToSave As New CSample
    Private BufferToSave As New CBuffer
    Private ResultToSave As New CResult
    Private VelExpToSave As New CVelocityExperiment
    Private EqExpToSave As New EqExperimentClass
    Private DiffExpToSave As New DiffExperimentClass
    Private SDilutionToSave As New DilutionSeriesClass
    Private DDilutionToSave As New DilutionSeriesClass

    ''' <summary>
    ''' Like every Boolean field here, these start as False.
    ''' </summary>
    Private blnSettingButtons As Boolean
    Private VelExpDateWasSet As Boolean
    Private DiffExpDateWasSet As Boolean
    Private EqExpDateWasSet As Boolean

    Private OriginalgrpModifyTop As Integer
    ''' <summary>
    ''' Friend members are reachable from other code in the same assembly; TabToLoad starts at 0 and
    ''' both saved IDs start at 0.
    ''' </summary>
    Friend TabToLoad As Integer
    Friend SavedSDilutionID As Long
    Friend SavedDDilutionID As Long


    ''' <summary>
    ''' Friend flags that any code in the assembly can read or set; all start as False.
    ''' </summary>
    Friend SampleWasSaved As Boolean
    Friend BufferWasSaved As Boolean
    Friend VelExpWasSaved As Boolean
    Friend EqExpWasSaved As Boolean
    Friend DiffExpWasSaved As Boolean
    Friend ResultWasSaved As Boolean
    Friend SDilutionWasSaved As Boolean
    Friend DDilutionWasSaved As Boolean

    ''' <summary>
    ''' Private counterparts of the saved flags, visible only inside this form.
    ''' </summary>
    Private SampleWasChanged As Boolean
    Private BufferWasChanged As Boolean
    Private VelExpWasChanged As Boolean
    Private EqExpWasChanged As Boolean
    Private DiffExpWasChanged As Boolean
    Private ResultWasChanged As Boolean
    Private SDilutionWasChanged As Boolean
    Private DDilutionWasChanged As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container may be Nothing, so the check keeps Dispose from calling a method on a
            ' null reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally makes the base form dispose even if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
