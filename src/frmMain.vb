' Declares the main window's form-level state: the menu, main panel, sort combo boxes, vbar option
' group, grid columns, folder dialog and recalculation button, each declared WithEvents so
' handlers elsewhere in this partial class can attach with Handles clauses. Boolean flags record
' which experiments or dilution series were loaded by link. Four constant RTF strings hold
' preformatted label text.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    Dim LoadingComplete As Boolean 'to avoid infinite loops as we read text, update text, fire events, etc.
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstimatingDatabaseMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmbSampleSort As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBufferSort As System.Windows.Forms.ComboBox
    Friend WithEvents chkEvaluateKD1 As MyToggleButton
    Friend WithEvents grpVbarOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkAddCovolume As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddTerminii As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Declaring the grid columns WithEvents lets event handlers bind to the column objects
    ''' directly rather than only through their owning grid.
    ''' </summary>
    Friend WithEvents SoluteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Concentration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Units As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SoluteIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DinRange As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents VinRange As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents RinRange As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsRhoData As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IsViscData As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IsRIData As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MolesColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsRefraction As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdRecalcDnDc As System.Windows.Forms.Button
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Both fields are Shared, so a single value exists for the whole application rather than one
    ''' per form; m_vb6FormDefInstance can hold one form reference.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmMain
    Private Shared m_InitializingDefInstance As Boolean
    Private mblnSettingButtons As Boolean
    Dim mCharFrom As Integer
    Dim mCharTo As Integer
    Friend mblnExperimentWasLoaded As Boolean
    ''' <summary>
    ''' These Friend flags can be read or set by any code in the same assembly, and each starts as
    ''' False until assigned.
    ''' </summary>
    Friend VelExptLoadedByLink As Boolean
    Friend DiffExptLoadedByLink As Boolean
    Friend EqExptLoadedByLink As Boolean
    Friend sDilutionLoadedByLink As Boolean
    Friend DDilutionLoadedByLink As Boolean
    Dim frmImport As frmDbImport 'form to use as import progress form
    ''' <summary>
    ''' Each RTF constant is one right-aligned (\qr) Calibri paragraph at \fs22, meaning 22
    ''' half-points, or 11 pt. \super raises the 0, \sub lowers 20,w, and \nosupersub returns to
    ''' normal text before the bracketed tag.
    ''' </summary>
    Private Const rtfS020w As String = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22\lang9 s\super 0\sub 20,w\nosupersub  [S]\par}"
    ''' <summary>
    ''' Same layout as rtfS020w but without the superscript 0, so only the 20,w subscript follows
    ''' the s before [S].
    ''' </summary>
    Private Const rtfS20w As String = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22\lang9 s\sub 20,w\nosupersub  [S]\par}"
    ''' <summary>
    ''' Same formatting with D and [F] in place of s and [S]; rtfD20w likewise drops the superscript
    ''' 0.
    ''' </summary>
    Private Const rtfD020w As String = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22\lang9 D\super 0\sub 20,w\nosupersub  [F]\par}"
    Private Const rtfD20w As String = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1033{\fonttbl{\f0\fnil\fcharset0 Calibri;}}{\*\generator Riched20 10.0.18362}\viewkind4\uc1 \pard\sa200\sl276\slmult1\qr\f0\fs22\lang9 D\sub 20,w\nosupersub  [F]\par}"
End Class
