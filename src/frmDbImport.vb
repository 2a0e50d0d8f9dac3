' Holds the controls and database objects for the import dialog, as one part of a partial form
' class. The constructor builds the controls through InitializeComponent. One OleDb and one SQLite
' connection-and-command pair are created empty along with the form. They do nothing until a
' connection string is set and the connection is opened. Dispose releases the component container
' first, then the base form.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDbImport
    Inherits System.Windows.Forms.Form

    '*****************************************************************************
    ';frmDbImport
    ' Dialog to copy and translate data from previous version
    ' databases to this one. This was scary - the new database is
    ' substantially different in terms of 'behind-the-scenes' linking
    ' of related records in different tables (project-experiment-sample-data&ld.
    ' Had to build most of this into the new db specifically for the import
    '*****************************************************************************

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Each field stays Nothing until
    ''' InitializeComponent assigns it, and assigning a new object moves the handlers to it
    ''' automatically.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents chkIgnore As System.Windows.Forms.CheckBox
    Friend WithEvents grpUser As System.Windows.Forms.GroupBox
    Friend WithEvents chkImportSamples As System.Windows.Forms.CheckBox
    Friend WithEvents grpPhyConst As System.Windows.Forms.GroupBox
    Friend WithEvents chkKeepViscosity As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepConjugates As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepAmino As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepDensity As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepExtinction As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepDenaturants As System.Windows.Forms.CheckBox
    Friend WithEvents cmdGetFolder As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents rtbLog As MyRichTextBox
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents docLogPrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkMoveDefaults As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportResults As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportExperiments As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportBuffers As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportNewPhyConsts As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    ''' <summary>
    ''' Created unconfigured and unopened, so a connection string and Open are needed before the
    ''' command can run against it.
    ''' </summary>
    Private OldDBCon As New OleDbConnection
    Private OldDBCommand As New OleDbCommand

    ''' <summary>
    ''' Same pattern as the OleDb pair: empty at construction, so it must be configured and opened
    ''' before use.
    ''' </summary>
    Private Old_SQL_DBCon As New SQLiteConnection
    Private Old_SQL_DBCommand As New SQLiteCommand

    Private OldDBPath As String = ""
    ''' <summary>
    ''' Friend so other code in the assembly can read or set it; as a Boolean field it starts False.
    ''' </summary>
    Friend IsVersion2 As Boolean

    Private mCharFrom As Long
    Private mCharTo As Long

    Private Const LogIndent As Integer = 20

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since all of them are Nothing
    ''' until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, and only when a container
            ' was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
