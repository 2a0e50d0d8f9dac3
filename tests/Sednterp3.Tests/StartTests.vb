''' <summary>The program's start: the main form loads from the shipped database.</summary>
<Collection("Main window")>
Public Class StartTests
    <Fact>
    Public Sub MainWindowLoadsTheShippedDatabase()
        Dim main As frmMain = MainWindow.Loaded()
        ' The title must name the database file this test opened, so a form that loads from any
        ' other path fails here.
        Assert.Equal("SEDNTERP - " & MainWindow.DatabasePath, main.Text)
        ' These expected counts and values reflect the shipped database, so editing its data means
        ' updating them too.
        Assert.Equal(21, main.grdAmino.Rows.Count)
        Assert.Equal(4, main.grdConjugate.Rows.Count)
        Assert.Equal({"Glycerol", "Guanidine hydrochloride", "KCl", "NaCl", "Sucrose", "Urea"}, SoluteNames)
        Assert.Equal(0.73, DefaultVBar)
        Assert.Equal(675.0, DefaultDnDcWavelength)
        Assert.Equal(2, main.cmbDenaturants.Items.Count)
    End Sub
End Class
