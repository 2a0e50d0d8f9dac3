''' <summary>
''' The main window as the program starts it (frmMain_Load on a copy of the shipped database), shared
''' by the tests, and a helper that answers the program's message boxes.
''' </summary>
Module MainWindow
    Private mMain As frmMain
    Friend DatabasePath As String

    Function Loaded() As frmMain
        If mMain Is Nothing Then
            DatabasePath = TestDatabase.Make()
            Sednterp_3.Settings.Default.DatabasePath = DatabasePath
            mMain = Sednterp_3.My.MyProject.Forms.frmMain
            mMain.Show() ' runs frmMain_Load; its splash closes itself
        End If
        Return mMain
    End Function

    ''' <summary>A new data entry form, as File > New gives it.</summary>
    Function Fresh() As frmMain
        Dim main As frmMain = Loaded()
        main.tabMain.SelectedIndex = 0
        main.mnuFileNew.PerformClick()
        Return main
    End Function

    ''' <summary>Opens the composition panel and pastes a sequence from the clipboard, as the user does.</summary>
    Sub PasteSequence(main As frmMain, sequence As String)
        Raise(main.chkMWfromComp, "Click")
        Clipboard.SetText(sequence)
        main.cmdPeptidePaste.PerformClick()
    End Sub

    ''' <summary>What a restart does with the database: the tables, lists and components are read from the file again.</summary>
    Sub ReadDatabaseAgain()
        OpenDB("")
        FillSampleDataSet()
        FillBufferDataSet()
        FillExperimentDataSet()
        FillIdSequenceTable()
        DBCon.Close()
        FillAllLists()
        InitComponentArrays()
        Loaded().LoadSolutesGrid()
    End Sub

    ''' <summary>Puts back the defaults row a test changed (the other tests expect the shipped one) and reloads it.</summary>
    Sub RestoreDefaults(values As Object())
        DefaultsTable.Rows(0).ItemArray = values
        WriteTableUpdates(DefaultsTable, "Defaults")
        LoadDefaults()
    End Sub

    ''' <summary>Presses a "standard value" button and types the value and its temperature in the dialog.</summary>
    Sub EnterStandard(button As Control, value As Double, temperature As Double)
        Answering(Sub(f)
                      Dim std As frmStandard = DirectCast(f, frmStandard)
                      std.txtValue.Value = value
                      std.txtTemp.Value = temperature
                      std.cmdOK.PerformClick()
                  End Sub, Sub() Raise(button, "Click"))
    End Sub

    ''' <summary>
    ''' Runs the action; each modal box it opens is answered with the given result. Returns the texts
    ''' of the boxes, so a test can check what the program told the user.
    ''' </summary>
    Function Answering(result As DialogResult, action As Action) As List(Of String)
        Return Answering(Sub(f) f.DialogResult = result, action)
    End Function

    ''' <summary>Runs the action; each modal form it opens is handed once to respond.</summary>
    Function Answering(respond As Action(Of Form), action As Action) As List(Of String)
        Dim said As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' A dialog form that was closed may be shown again (file dialogs are).
                               seen.RemoveWhere(Function(x) Not x.Visible)
                               ' Only the newest modal form is answered: a box shown while another form loads
                               ' comes first.
                               Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not TypeOf x Is frmSplash)
                               If f IsNot Nothing AndAlso seen.Add(f) Then
                                   said.Add(String.Join(" ", AllText(f).Concat(StringFields(f))))
                                   respond(f)
                               End If
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return said
    End Function

    ''' <summary>Raises a control's event as the user's action would: OnClick, OnLeave, OnValidated...</summary>
    Sub Raise(c As Control, name As String)
        c.GetType().GetMethod("On" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Raises Validating as leaving the box does; Validated follows unless it was cancelled.</summary>
    Sub Validate(c As Control)
        Dim e As New ComponentModel.CancelEventArgs
        c.GetType().GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
        If Not e.Cancel Then Raise(c, "Validated")
    End Sub

    ''' <summary>Types text into a number box and leaves it, as the user does.</summary>
    Sub Type(box As FloatBox, text As String)
        box.Text = text
        Raise(box, "Leave")
        Validate(box)
    End Sub

    ''' <summary>Types a path into Mono's file dialog and presses its Open button.</summary>
    Sub ChooseFile(dialog As Form, path As String)
        Dim box As Control = Descendants(dialog).First(Function(c) TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
        box.Text = path
        DirectCast(dialog.AcceptButton, Button).PerformClick()
        ' A path first takes the dialog to its folder; a later press opens the file.
        For i As Integer = 1 To 20
            If Not dialog.Visible Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            DirectCast(dialog.AcceptButton, Button).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Picks a folder in Mono's folder browser and presses OK. Its tree did not select a folder
    ''' under /tmp when given the path, so the path is put where a click in the tree puts it.
    ''' </summary>
    Sub ChooseFolder(dialog As Form, path As String)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim browser As Object = dialog.GetType().GetField("owner", flags).GetValue(dialog)
        GetType(FolderBrowserDialog).GetField("selectedPath", flags).SetValue(browser, path)
        DirectCast(dialog.AcceptButton, Button).PerformClick()
    End Sub

    Private Iterator Function Descendants(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each d As Control In Descendants(child)
                Yield d
            Next
        Next
    End Function

    ''' <summary>Mono's message box keeps its text in a field, not in a label.</summary>
    Private Function StringFields(f As Form) As IEnumerable(Of String)
        Return f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f))).Where(Function(v) v <> "")
    End Function

    Private Iterator Function AllText(c As Control) As IEnumerable(Of String)
        For Each child As Control In c.Controls
            If child.Text <> "" Then Yield child.Text
            For Each s As String In AllText(child)
                Yield s
            Next
        Next
    End Function
End Module

''' <summary>
''' The tests that use the main window share it; when they are done, it is left with no unsaved
''' record, so its closing prompt does not wait for an answer as the test run ends.
''' </summary>
<CollectionDefinition("Main window")>
Public Class MainWindowCollection
    Implements ICollectionFixture(Of MainWindowCollection.Fixture)

    Public Class Fixture
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
            If MainWindow.DatabasePath IsNot Nothing Then MainWindow.Loaded().mnuFileNew.PerformClick()
        End Sub
    End Class
End Class
