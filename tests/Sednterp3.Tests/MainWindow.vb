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
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible AndAlso Not TypeOf f Is frmSplash AndAlso seen.Add(f) Then
                                       said.Add(String.Join(" ", AllText(f).Concat(StringFields(f))))
                                       respond(f)
                                   End If
                               Next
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
