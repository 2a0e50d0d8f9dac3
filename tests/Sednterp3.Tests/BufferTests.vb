''' <summary>The Buffer tab and its composition panel, through the main form's own handlers.</summary>
<Collection("Main window")>
Public Class BufferTests

    ''' <summary>A new form with the buffer composition panel open.</summary>
    Private Shared Function OpenComposition() As frmMain
        Dim main As frmMain = MainWindow.Loaded()
        ' A tab control raises its change events only when the index really changes, so going to
        ' tab 0 first makes the switch to tab 1 a real change, whatever tab an earlier test left
        ' selected.
        main.tabMain.SelectedIndex = 0
        main.mnuFileNew.PerformClick()
        main.tabMain.SelectedIndex = 1
        MainWindow.Raise(main.chkRhoFromComp, "Click")
        Return main
    End Function

    ''' <summary>Finds the solute by typing its name, adds it and types its concentration.</summary>
    Private Shared Function AddSolute(main As frmMain, name As String, concentration As String) As Integer
        main.txtSearch.Text = name
        main.cmdAddSolute.PerformClick()
        ' The new solute is taken to be the grid's last row, and its index is what
        ' SetConcentration and SetUnits need.
        Dim row As Integer = main.grdSolutesAdded.Rows.Count - 1
        SetConcentration(main, row, concentration)
        Return row
    End Function

    Private Shared Sub SetConcentration(main As frmMain, row As Integer, concentration As String)
        main.grdSolutesAdded.CurrentCell = main.grdSolutesAdded.Rows(row).Cells(1)
        main.grdSolutesAdded.BeginEdit(True)
        ' The text goes through the editing control, as typing does, and the cell's value is
        ' committed only at EndEdit.
        main.grdSolutesAdded.EditingControl.Text = concentration
        main.grdSolutesAdded.EndEdit()
    End Sub

    ''' <summary>Picks a unit in the row's units list, as the user does.</summary>
    Private Shared Sub SetUnits(main As frmMain, row As Integer, units As String)
        main.grdSolutesAdded.CurrentCell = main.grdSolutesAdded.Rows(row).Cells(2)
        main.grdSolutesAdded.BeginEdit(True)
        Dim combo As ComboBox = DirectCast(main.grdSolutesAdded.EditingControl, ComboBox)
        ' If units is not in the list, IndexOf gives -1 and the combo ends with nothing selected.
        combo.SelectedIndex = combo.Items.IndexOf(units)
        ' WinForms raises SelectionChangeCommitted only for a pick made by the user, not for
        ' SelectedIndex set in code, so it is raised here by hand.
        MainWindow.Raise(combo, "SelectionChangeCommitted")
        main.grdSolutesAdded.EndEdit()
    End Sub

    ''' <summary>
    ''' The density rise over the solvent at molarity m, from a solute's series coefficients c and d
    ''' scaled by 0.01 and 0.001. For NaCl at 0.15 M this is 4.0566 x 0.01 x 0.15 - 0.606 x 0.001 x
    ''' 0.0225 = 0.0060849 - 0.0000136 = 0.0060713 g/mL.
    ''' </summary>
    Private Shared Function Rho(m As Double, c As Double, d As Double) As Double
        Return c * 0.01 * m + d * 0.001 * m * m
    End Function

    <Fact>
    Public Sub SodiumChlorideDensityViscosityAndIndexAt20C()
        Dim main As frmMain = OpenComposition()
        AddSolute(main, "NaCl", "0.15")
        Dim water As New CBuffer
        ' Shipped NaCl series (src/sednterp3.sql) at 0.15 M, added to water at 20 C.
        Assert.Equal(water.RhoTwater(20) + Rho(0.15, 4.0566, -0.606), CDbl(main.lblDensity.Text), 5)
        ' Water's viscosity at 20 C plus the NaCl series' square-root, linear and squared terms,
        ' all weighted by Vis20Water; 0.0225 is 0.15 squared.
        Dim visc As Double = water.ViscTWater(20) + Vis20Water * (6.2 * 0.001 * Math.Sqrt(0.15) + 7.93 * 0.01 * 0.15 + 11.6 * 0.001 * 0.0225)
        ' The label shows the viscosity times 100, so the computed value is scaled before
        ' comparing.
        Assert.Equal(100 * visc, CDbl(main.lblViscosity.Text), 4)
        Assert.Equal(1.333358508806104 + 0.958 * 0.01 * 0.15 - 0.12 * 0.001 * 0.0225, CDbl(main.lblRefractive.Text), 5)
        ' OK makes them the buffer's 20 C values.
        main.chkUseViscosity.Checked = True
        main.cmdBufferOk.PerformClick()
        Assert.Equal(CBuffer.bufRhoState.bufComposition, CurrentBuffer.RhoState)
        Assert.Equal(CDbl(main.lblDensity.Text), main.txtRho.Value, 5)
        ' Visc20 keeps the unscaled value, not the label's hundredfold one.
        Assert.Equal(visc, CurrentBuffer.Visc20, 7)
    End Sub

    <Fact>
    Public Sub UnitsConvertToMolarity()
        Dim main As frmMain = OpenComposition()
        Dim row As Integer = AddSolute(main, "NaCl", "8.7665")
        SetUnits(main, row, "mg/mL")
        ' 8.7665 mg/mL of NaCl (58.443 g/mol) is 0.15 M.
        Assert.Equal(8.7665 / 58.443, WorkingBuffer.Solutes(1).Molarity, 9)
        SetUnits(main, row, "molal")
        ' The units are switched before the new number is typed, so 1 is read as molal.
        SetConcentration(main, row, "1")
        ' 1 mol per kg of water: molarity = 1000 rho / (1000 + m MW), solved with the density.
        Dim m As Double = WorkingBuffer.Solutes(1).Molarity
        Dim density As Double = 0.9982 + Rho(m, 4.0566, -0.606)
        ' Density depends on the molarity it helps to give, so the stored molarity must satisfy
        ' the equation with the density recomputed from it. With these figures that comes to about
        ' 0.980 M, where the density is about 1.0374.
        Assert.Equal(1000 * density / (1000 + 58.443), m, 3)
    End Sub

    <Fact>
    Public Sub GlycerolByVolumeWithAndWithoutMolarMass()
        Dim main As frmMain = OpenComposition()
        Dim row As Integer = AddSolute(main, "Glycerol", "10")
        ' Ten mL per 100 mL is 100 mL of glycerol per litre: 100 x 1.2613 = 126.13 g, and 126.13 /
        ' 92.094 = 1.3696 M.
        SetUnits(main, row, "% by vol")
        ' 10 mL of glycerol (1.2613 g/mL, 92.094 g/mol) per 100 mL.
        Assert.Equal(100 * 1.2613 / 92.094, WorkingBuffer.Solutes(1).Molarity, 4)
        ' A solute with a liquid density but no molar mass offers only molar and % by vol.
        main.cmdBufferCancel.PerformClick()
        main = OpenComposition()
        Dim glycerol As DataRow = SolutesTable.Select("Name = 'Glycerol'")(0)
        ' SolutesTable is shared by the tests, so the molar mass is cleared only inside the Try
        ' and put back in the Finally, even when an assertion fails.
        glycerol("SoluteMW") = DBNull.Value
        Try
            row = AddSolute(main, "Glycerol", "10")
            SetUnits(main, row, "% by vol")
            Assert.Equal(CSolute.bufConcentrationUnits.concPercentByVolume, WorkingBuffer.Solutes(1).ConcentrationUnits)
        Finally
            glycerol("SoluteMW") = 92.094
        End Try
    End Sub

    <Fact>
    Public Sub ConcentrationAboveCmaxIsFlagged()
        Dim main As frmMain = OpenComposition()
        Dim row As Integer = AddSolute(main, "Sucrose", "1.5")
        ' The sucrose viscosity series holds to 1.0 M.
        Assert.Equal("Unchecked", main.grdSolutesAdded.Rows(row).Cells(5).Value)
        ' 1.5 M is past that range: the viscosity label turns yellow and column 5 of the row is
        ' unchecked, while column 4 stays checked.
        Assert.Equal(Drawing.Color.Yellow, main.lblViscosity.BackColor)
        Assert.Equal("Checked", main.grdSolutesAdded.Rows(row).Cells(4).Value)
    End Sub

    <Fact>
    Public Sub HeavyWaterAndItsHundredPercentCheck()
        Dim main As frmMain = OpenComposition()
        main.chkHeavy.Checked = True
        MainWindow.Type(main.txtD2O, "50")
        ' At 50 % D2O the expected density is the mean of the H2O and D2O densities at 20 C.
        Dim expected As Double = 0.5 * WorkingBuffer.RhoTwater(20) + 0.5 * WorkingBuffer.RhoTD2O(20)
        Assert.Equal(expected, CDbl(main.lblDensity.Text), 5)
        Assert.Equal(50.0, main.txtH2O.Value, 6)
        ' Answering dismisses each dialog with OK and returns the texts shown. 50 % D2O plus 60 %
        ' D2O18 makes 110 %, which is refused, so the D2O18 fraction stays zero.
        Dim said As List(Of String) = MainWindow.Answering(DialogResult.OK, Sub() MainWindow.Type(main.txtD2O18, "60"))
        Assert.Contains(said, Function(s) s.Contains("cannot exceed 100%"))
        Assert.Equal(0.0, WorkingBuffer.FractionD2O18)
        ' Heavy water is turned off and the panel cancelled, so later tests don't start from this
        ' state.
        main.chkHeavy.Checked = False
        main.cmdBufferCancel.PerformClick()
    End Sub

    <Fact>
    Public Sub StandardDensityAtItsTemperatureAndSolventTemperature()
        Dim main As frmMain = MainWindow.Loaded()
        main.mnuFileNew.PerformClick()
        main.tabMain.SelectedIndex = 1
        MainWindow.EnterStandard(main.chkRhoStandard, 1.005, 25)
        Assert.Equal(CBuffer.bufRhoState.bufStandard, CurrentBuffer.RhoState)
        ' The value at 25 C goes to 20 C with the solvent's density ratio.
        Dim rho20 As Double = 1.005 * CurrentBuffer.RhoTwater(20) / CurrentBuffer.RhoTwater(25)
        Assert.Equal(rho20, CurrentBuffer.Rho20, 6)
        MainWindow.Type(main.txtSolventTemperature, "4")
        ' With the solvent at 4 C, the shown density is the 20 C value scaled by water's density
        ' ratio between 4 and 20 C.
        Assert.Equal(rho20 * CurrentBuffer.RhoTwater(4) / CurrentBuffer.RhoTwater(20), main.txtRho.Value, 5)
    End Sub

    <Fact>
    Public Sub StoredBufferFillsTheTabAndItsComposition()
        Dim main As frmMain = OpenComposition()
        ' A new buffer has the defaults' pH.
        Assert.Equal(DefaultpH, main.txtNewBufpH.Value)
        AddSolute(main, "NaCl", "0.15")
        ' pH 8 is typed before OK, so it goes into the saved buffer.
        MainWindow.Type(main.txtNewBufpH, "8")
        main.cmdBufferOk.PerformClick()
        CurrentBuffer.BufferName = "Saline"
        Dim id As Long = SaveBufferRecord(CurrentBuffer)
        ' The list is refilled after saving so that BufferListIds holds the new record's id.
        FillBufferList()
        main.mnuFileNew.PerformClick()
        ' pH 7 is typed into the fresh file, so that reading 8 later proves the value came from
        ' the stored buffer.
        MainWindow.Type(main.txtNewBufpH, "7")
        MainWindow.Answering(DialogResult.OK, Sub() main.cmbBufferName.SelectedIndex = Array.IndexOf(BufferListIds, id))
        Assert.Equal("Saline", CurrentBuffer.BufferName)
        Assert.Equal(1, main.grdSolutesAdded.Rows.Count)
        Assert.Equal("NaCl", main.grdSolutesAdded.Rows(0).Cells(0).Value)
        ' This is RhoTwater(20) + Rho(0.15, ...), written as the series on 0.9982 plus water's
        ' offset from 0.9982.
        Assert.Equal(0.9982 + Rho(0.15, 4.0566, -0.606) + (CurrentBuffer.RhoTwater(20) - 0.9982), main.txtRho.Value, 5)
        ' The panel shows the loaded buffer's pH, and its retyped concentration is recomputed.
        MainWindow.Raise(main.chkRhoFromComp, "Click")
        Assert.Equal(8.0, main.txtNewBufpH.Value)
        ' An empty list means retyping the concentration raised no dialog.
        Assert.Empty(MainWindow.Answering(DialogResult.OK, Sub() SetConcentration(main, 0, "0.3")))
        Assert.Equal(0.9982 + Rho(0.3, 4.0566, -0.606) + (CurrentBuffer.RhoTwater(20) - 0.9982), CDbl(main.lblDensity.Text), 4)
    End Sub

    <Fact>
    Public Sub BufferAppliedToTheExperimentsAtTheirTemperatures()
        Dim main As frmMain = OpenComposition()
        AddSolute(main, "NaCl", "0.15")
        main.chkUseViscosity.Checked = True
        main.cmdBufferOk.PerformClick()
        ' The temperatures are set before the apply boxes are clicked, because the buffer's values
        ' are carried to each experiment at its own temperature.
        CurrentVelExp.Temperature = 25
        CurrentDiffExp.Temperature = 4
        MainWindow.Raise(main.chkApplyBufToVel, "Click")
        MainWindow.Raise(main.chkApplyBufToDiff, "Click")
        ' The buffer's 20 C values scaled with water's density and viscosity to each temperature.
        Assert.Equal(CurrentBuffer.Rho20 * CurrentBuffer.RhoTwater(25) / CurrentBuffer.RhoTwater(20), CurrentVelExp.Rho, 8)
        Assert.Equal(CurrentBuffer.Visc20 * CurrentBuffer.ViscTWater(25) / CurrentBuffer.ViscTWater(20), CurrentVelExp.Viscosity, 9)
        Assert.Equal(CurrentBuffer.Visc20 * CurrentBuffer.ViscTWater(4) / CurrentBuffer.ViscTWater(20), CurrentDiffExp.Viscosity, 9)
        Assert.True(main.chkApplyBufToVel.Checked)
    End Sub

    <Fact>
    Public Sub PercentByWeightIsSolvedWithTheDensity()
        Dim main As frmMain = OpenComposition()
        Dim row As Integer = AddSolute(main, "Sucrose", "20")
        SetUnits(main, row, "% by wt")
        ' 20 g per 100 g of solution: molarity = 10 x 20 x rho / MW, with rho at that molarity.
        Dim m As Double = WorkingBuffer.Solutes(1).Molarity
        ' With sucrose's series, m comes out near 0.632 M, where the density is about 1.0811, and
        ' 200 x 1.0811 / 342.3 = 0.632 closes the loop.
        Dim density As Double = 0.9982 + Rho(m, 13.2359, -1.9985)
        Assert.Equal(10 * 20 * density / 342.3, m, 3)
        ' The CRC tables give 1.0810 g/mL for 20 % sucrose at 20 C.
        Assert.Equal(1.081, density, 3)
    End Sub

    <Fact>
    Public Sub ViscosityAndRefractiveIndexTypedDefaultAndAtAWavelength()
        Dim main As frmMain = MainWindow.Fresh()
        main.tabMain.SelectedIndex = 1
        MainWindow.Raise(main.chkViscExact, "Click")
        MainWindow.Type(main.txtVisc, "1.1")
        Assert.Equal(CBuffer.bufRhoState.bufExact, CurrentBuffer.ViscosityState)
        ' The typed 1.1 is kept as 0.011, a hundredth, the inverse of the label's times-100
        ' display.
        Assert.Equal(0.011, CurrentBuffer.ViscosityIn, 9)
        MainWindow.Raise(main.chkViscDefault, "Click")
        Assert.Equal(DefaultVisc, CurrentBuffer.ViscosityIn)
        ' The index follows the wavelength asked for, and dn/dc takes the same wavelength.
        MainWindow.Type(main.txtLambda, "632.8")
        Assert.Equal(CurrentBuffer.CalculateRIAtT(CurrentBuffer.RI20, main.txtSolventTemperature.Value, 632.8), main.txtRefractiveIndex.Value, 8)
        ' The index is computed at the solvent temperature and 632.8 nm, and it comes out below
        ' DefaultRI.
        Assert.True(main.txtRefractiveIndex.Value < DefaultRI)
        Assert.Equal(632.8, main.txtDndcLambda.Value)
        MainWindow.Type(main.txtpH, "8.5")
        Assert.Equal(8.5, CurrentBuffer.pH)
    End Sub

    <Fact>
    Public Sub RemovedSoluteNoLongerCounts()
        Dim main As frmMain = OpenComposition()
        AddSolute(main, "NaCl", "0.15")
        AddSolute(main, "Glycerol", "1")
        ' CurrentCell picks the row that Remove acts on; row 1 is the glycerol row.
        main.grdSolutesAdded.CurrentCell = main.grdSolutesAdded.Rows(1).Cells(0)
        main.cmdRemoveSolute.PerformClick()
        Assert.Equal(1, WorkingBuffer.Solutes.Count)
        ' Only NaCl is left, so the density is back to NaCl's rise over water.
        Assert.Equal(WorkingBuffer.RhoTwater(20) + Rho(0.15, 4.0566, -0.606), CDbl(main.lblDensity.Text), 5)
    End Sub
End Class
