Imports System.IO
Imports Xunit

''' <summary>
''' File > Import version 1 / version 2 database, run through frmDbImport as the user runs it, on
''' small old databases made here from SQL text (the version 1 "Access" files are SQLite files read
''' through the OleDb stand-in).
''' </summary>
<Collection("Main window")>
Public Class ImportTests

    ''' <summary>
    ''' SQL for the version 1 reference database, written below as phyconst.mdb. Amino adds
    ''' Hydroxyproline, which the test then finds in AminoTable. The two conjugates differ only in
    ''' the last column, covalent 1 for Heme and 0 for Detergent, and the log is expected to mention
    ''' "non-covalent". Extinction rows use three-letter names, and TYR at 280 nm must end up stored
    ''' once as 'Tyrosine'. NaCl's density series matches the shipped NaCl, so it must not become a
    ''' second solute. MgCl2 has a density series and no viscosity series.
    ''' </summary>
    Private Const Version1Reference As String =
        "CREATE TABLE Amino (ID INTEGER PRIMARY KEY, name TEXT, namethree TEXT, nameone TEXT, Mr REAL, vbar REAL, Hiph7 REAL, Hiph4 REAL, extinction REAL, charge INTEGER, pKa REAL);" &
        "INSERT INTO Amino VALUES (1, 'Alanine', 'ALA', 'A', 71.08, 0.74, 1.5, 1.5, 0, 0, 0), (2, 'Hydroxyproline', 'HYP', 'O', 113.11, 0.68, 3, 3, 0, 0, 0);" &
        "CREATE TABLE conjugates (ID INTEGER PRIMARY KEY, name TEXT, Mr REAL, vbar REAL, Hiph7 REAL, Hiph4 REAL, extinction REAL, charge INTEGER, pKa REAL, carbo INTEGER, covalent INTEGER);" &
        "INSERT INTO conjugates VALUES (1, 'Heme', 616.5, 0.75, 0, 0, 0, 0, 0, 0, 1), (2, 'Detergent', 500, 0.9, 0, 0, 0, 0, 0, 0, 0);" &
        "CREATE TABLE denature (ID INTEGER PRIMARY KEY, name TEXT, rhomin REAL, v3 REAL, g3 REAL, Md REAL, carbo INTEGER);" &
        "CREATE TABLE extinction (ID INTEGER PRIMARY KEY, name TEXT, nm REAL, ext REAL);" &
        "INSERT INTO extinction VALUES (1, 'HYP', 240, 10), (2, 'HYP', 280, 20), (3, 'TYR', 280, 1490);" &
        "CREATE TABLE rhoseries (ID INTEGER PRIMARY KEY, name TEXT, a REAL, b REAL, c REAL, d REAL, e REAL, f REAL, Cmax REAL, ErrorMax REAL);" &
        "INSERT INTO rhoseries VALUES (1, 'MgCl2', 0.99823, 0.0767, 0, 0, 0, 0, 2, 0.001), (2, 'NaCl', 0.9982, 0, 4.0, -0.6, 0, 0, 5, 0.001);" &
        "CREATE TABLE viscseries (ID INTEGER PRIMARY KEY, name TEXT, a REAL, b REAL, c REAL, d REAL, e REAL, Cmax REAL, ErrorMax REAL);"

    ''' <summary>
    ''' SQL for the version 1 user database, written below as sednterp.mdb. 'Old collagen' has ALA 5
    ''' and HYP 3, which become two composition rows, plus one Heme. Its buffer holds 0.1 MgCl2. The
    ''' single Experiment row has both asigma and asstar set, so the split dialog divides it into a
    ''' velocity run and an equilibrium run. 'Result of no run' has an empty ExperimentName and must
    ''' arrive linked to neither run. Nothing here creates the Imported column that the later reruns
    ''' reset.
    ''' </summary>
    Private Const Version1User As String =
        "CREATE TABLE Sample (ID INTEGER PRIMARY KEY, NAME TEXT, avbarin INTEGER, vbarin REAL, Texact REAL, Mr REAL, aMr INTEGER, aDelta1in INTEGER, Delta1c REAL, aDelta1c INTEGER, Delta1in REAL, NMer INTEGER, pKaamino REAL, pKacarboxyl REAL, AASequence TEXT, sk REAL, ask INTEGER, aaoverbin INTEGER, aoverbin REAL);" &
        "INSERT INTO Sample VALUES (1, 'Old collagen', 1, 0.71, 20, 14000, 1, 1, 0.3, 0, 0.3, 1, 8, 3.67, '', 0.009, 1, 0, 0);" &
        "CREATE TABLE AminoAcidCompositions (ID INTEGER PRIMARY KEY, SampleName TEXT, Entry INTEGER, Name3 TEXT, moles REAL);" &
        "INSERT INTO AminoAcidCompositions VALUES (1, 'Old collagen', 1, 'ALA', 5), (2, 'Old collagen', 2, 'HYP', 3);" &
        "CREATE TABLE ConjugateCompositions (ID INTEGER PRIMARY KEY, SampleName TEXT, Entry INTEGER, ConjugateName TEXT, moles REAL);" &
        "INSERT INTO ConjugateCompositions VALUES (1, 'Old collagen', 1, 'Heme', 1);" &
        "CREATE TABLE Buffer (ID INTEGER PRIMARY KEY, NAME TEXT, aexact INTEGER, aheavy INTEGER, arhoin INTEGER, avisin INTEGER, percent0 REAL, percent1 REAL, percent2 REAL, pH REAL, rhoin REAL, rhoinT REAL, Texact REAL, visin REAL, visinT REAL);" &
        "INSERT INTO Buffer VALUES (1, 'Old MgCl2 buffer', 0, 0, 1, 1, 0, 0, 0, 7.5, 1.006, 20, 20, 0.0102, 20);" &
        "CREATE TABLE BufferCompositions (ID INTEGER PRIMARY KEY, BufferName TEXT, Entry INTEGER, ComponentName TEXT, molarity REAL);" &
        "INSERT INTO BufferCompositions VALUES (1, 'Old MgCl2 buffer', 1, 'MgCl2', 0.1);" &
        "CREATE TABLE Experiment (ID INTEGER PRIMARY KEY, name TEXT, date DATETIME, samplename TEXT, buffername TEXT, arpm INTEGER, asigma INTEGER, asstar INTEGER, asstart INTEGER, avbar INTEGER, arho INTEGER, avis INTEGER, rho REAL, rpm REAL, sigma REAL, sstar REAL, sstart REAL, Tc REAL, vbar REAL, vis REAL, mgml REAL);" &
        "INSERT INTO Experiment VALUES (1, 'Both runs', '1995-03-01 00:00:00', 'Old collagen', 'Old MgCl2 buffer', 1, 1, 1, 0, 0, 0, 0, 1.006, 20000, 1.5, 2.5, 20, 20, 0.71, 0.0102, 1.0);" &
        "CREATE TABLE Results (ID INTEGER PRIMARY KEY, NAME TEXT, samplename TEXT, buffername TEXT, ExperimentName TEXT, R REAL, aR INTEGER, Ro REAL, Rp REAL, Fo REAL, Fp REAL, s20w REAL, shapechoice INTEGER);" &
        "INSERT INTO Results VALUES (1, 'Old result', 'Old collagen', 'Old MgCl2 buffer', 'Both runs', 0, 0, 1.6e-7, 1.7e-7, 3e-8, 3.2e-8, 2.6, 0), (2, 'Result of no run', 'Old collagen', 'Old MgCl2 buffer', '', 0, 0, 1.6e-7, 1.7e-7, 3e-8, 3.2e-8, 0, 0);"

    ''' <summary>
    ''' SQL for the single-file version 2 database. Sample 7 stores its sequence as 'ALAGLY' with
    ''' code size 3, and the test expects it back as 'AG'. Buffer 3 holds 0.15 M of component 5,
    ''' CaCl2, which has only a viscosity series. Experiment 9 carries the values that feed the
    ''' expected s20,w: sstar 1.9, Tc 20, vbar 0.72, rho 1.008, vis 0.0103 and mgml 0.5. The
    ''' defaults temperature of 5 must reach both the equilibrium and the diffusion default
    ''' temperatures.
    ''' </summary>
    Private Const Version2 As String =
        "CREATE TABLE Amino (id INTEGER PRIMARY KEY, name TEXT, namethree TEXT, nameone TEXT, Mr REAL, vbar REAL, Hiph7 REAL, Hiph4 REAL, extinction REAL, charge INTEGER, pKa REAL, active INTEGER);" &
        "INSERT INTO Amino VALUES (1, 'Alanine', 'ALA', 'A', 71.08, 0.74, 1.5, 1.5, 0, 0, 0, 1), (2, 'Glycine', 'GLY', 'G', 57.05, 0.64, 1, 1, 0, 0, 0, 1);" &
        "CREATE TABLE conjugates (id INTEGER PRIMARY KEY, name TEXT, Mr REAL, vbar REAL, Hiph7 REAL, Hiph4 REAL, extinction REAL, charge INTEGER, pKa REAL, carbo INTEGER, covalent INTEGER, active INTEGER);" &
        "CREATE TABLE denature (id INTEGER PRIMARY KEY, name TEXT, rhomin REAL, v3 REAL, g3 REAL, Md REAL, carbo INTEGER, active INTEGER);" &
        "CREATE TABLE extinction (id INTEGER PRIMARY KEY, name TEXT, nm REAL, ext REAL, active INTEGER);" &
        "INSERT INTO extinction VALUES (1, 'PHE', 257, 200, 1);" &
        "CREATE TABLE rhoseries (id INTEGER PRIMARY KEY, name TEXT, a REAL, b REAL, c REAL, d REAL, e REAL, f REAL, Cmax REAL, ErrorMax REAL);" &
        "CREATE TABLE viscseries (id INTEGER PRIMARY KEY, name TEXT, a REAL, b REAL, c REAL, d REAL, e REAL, Cmax REAL, ErrorMax REAL);" &
        "INSERT INTO viscseries VALUES (1, 'CaCl2', 1.0, 0.02, 0, 0, 0, 2, 0.001);" &
        "CREATE TABLE Sample (id INTEGER PRIMARY KEY, NAME TEXT, vbardirectentry REAL, calcvbar REAL, vbarstandard REAL, vbarstandardT REAL, calcHydration REAL, pH REAL, calcMr REAL, UseDenaturant INTEGER, NMer INTEGER, pKaamino REAL, pKacarboxl REAL, aminoSequence TEXT, aminoSequenceCodeSize INTEGER, sk REAL, active INTEGER);" &
        "INSERT INTO Sample VALUES (7, 'Old peptide', NULL, 0.72, NULL, NULL, 0, 7, 12800, NULL, 1, 8, 3.67, 'ALAGLY', 3, 0.009, 1);" &
        "CREATE TABLE aminoComposition (id INTEGER PRIMARY KEY, sampleid INTEGER, aminoid INTEGER, count REAL, active INTEGER);" &
        "INSERT INTO aminoComposition VALUES (1, 7, 1, 1, 1), (2, 7, 2, 1, 1);" &
        "CREATE TABLE conjugateComposition (id INTEGER PRIMARY KEY, sampleid INTEGER, conjugateid INTEGER, count REAL, active INTEGER);" &
        "CREATE TABLE Buffer (id INTEGER PRIMARY KEY, NAME TEXT, Densitystandard REAL, DensitystandardT REAL, DensityDirectEntry REAL, ComputeDensity REAL, Viscositystandard REAL, ViscositystandardT REAL, ViscosityDirectEntry REAL, ComputeViscosity REAL, pH REAL, isHeavyWater INTEGER, D2O REAL, H2O18 REAL, D2O18 REAL, active INTEGER);" &
        "INSERT INTO Buffer VALUES (3, 'Old CaCl2 buffer', 1.008, 20, NULL, NULL, 0.0103, 20, NULL, NULL, 7.4, 0, 0, 0, 0, 1);" &
        "CREATE TABLE BufferComponent (id INTEGER PRIMARY KEY, name TEXT, active INTEGER);" &
        "INSERT INTO BufferComponent VALUES (5, 'CaCl2', 1);" &
        "CREATE TABLE BufferComposition (id INTEGER PRIMARY KEY, bufferid INTEGER, componentid INTEGER, concentration REAL, units TEXT, active INTEGER);" &
        "INSERT INTO BufferComposition VALUES (1, 3, 5, 0.15, 'M', 1);" &
        "CREATE TABLE Experiment (id INTEGER PRIMARY KEY, name TEXT, modified DATETIME, sample_id INTEGER, buffer_id INTEGER, calculatedBy TEXT, Mb REAL, Mp REAL, mgml REAL, rho REAL, rpm REAL, sigma REAL, sstar REAL, sstarT REAL, Tc REAL, vbar REAL, vis REAL, active INTEGER);" &
        "INSERT INTO Experiment VALUES (9, 'Old pair', '2005-06-01 10:00:00', 7, 3, 'qtFromSigma', 3500, 12800, 0.5, 1.008, 25000, 2.1, 1.9, 20, 20, 0.72, 0.0103, 1);" &
        "CREATE TABLE Results (id INTEGER PRIMARY KEY, NAME TEXT, sample_id INTEGER, experiment_id INTEGER, method TEXT, Ro REAL, Rp REAL, Fo REAL, Fp REAL, FFo REAL, shape TEXT, options TEXT, options_value REAL, delta1t REAL, delta1v REAL, active INTEGER);" &
        "INSERT INTO Results VALUES (1, 'Old v2 result', 7, 9, 'qtTeller', 1.5e-7, 1.6e-7, 2.8e-8, 3e-8, 1.2, 'qtShapeProlate', 'qtHydrateNothing', 0, 0, 0, 1);" &
        "CREATE TABLE defaults (id INTEGER PRIMARY KEY, VBar REAL, density REAL, viscosity REAL, temperature REAL, pH REAL, sk REAL);" &
        "INSERT INTO defaults VALUES (1, 0.73, 1.0, 0.0101, 5, 7.2, 0.008);"

    ''' <summary>
    ''' Reads a count, an id or a single value from the current database as a Double. An SQL truth
    ''' expression comes back as 1 or 0.
    ''' </summary>
    Private Shared Function Number(sql As String) As Double
        Return CDbl(Scalar(sql))
    End Function

    ''' <summary>
    ''' Opens the import dialog from the menu, picks the source with the dialog's own browse button,
    ''' sets the options and presses Start; every box the import shows is answered as a user would.
    ''' Returns the log and the texts of the boxes.
    ''' </summary>
    Private Shared Function RunImport(menu As ToolStripMenuItem, source As String, iniPath As String, setOptions As Action(Of frmDbImport), Optional boxAnswer As DialogResult = DialogResult.No) As Tuple(Of String, List(Of String))
        ' Filled only after Start returns, so it stays empty if the dialog never gets that far.
        Dim log As String = ""
        ' Gathers the text of every box raised during the three steps below, in the order they
        ' were shown.
        Dim said As New List(Of String)
        ' Tells each form that pops up during the import apart by its kind, and the order of the
        ' checks matters. The split dialog is tested first and the message-box case comes last.
        ' The TextBox test would otherwise also catch any other form that holds a text box.
        Dim answer As Action(Of Form) =
            Sub(f)
                If TypeOf f Is frmExperimentSplit Then
                    Dim split As frmExperimentSplit = DirectCast(f, frmExperimentSplit)
                    ' These names, the old name plus " (velocity)" or " (equilibrium)", are the
                    ' ones the tests later look up in VelocExperiment and EquilExperiment.
                    split.txtNewVelExptName.Text = split.txtOldName.Text & " (velocity)"
                    split.txtNewEqExptName.Text = split.txtOldName.Text & " (equilibrium)"
                    split.cmdOK.PerformClick()
                ElseIf f.Text = "Browse For Folder" Then
                    ' The version 1 import browses for a folder, so the picker is given the test
                    ' folder that holds both old files.
                    ChooseFolder(f, source)
                ElseIf f.GetType().FullName.Contains("CommonDialog") Then
                    ' A file dialog gets the ini path when one is passed. Otherwise it gets the
                    ' source, which is the .db file for version 2.
                    ChooseFile(f, If(iniPath = "", source, iniPath))
                ElseIf f.Controls.OfType(Of TextBox).Any() Then ' the molar mass asked for a new solute
                    ' The molar mass entered for a solute the import adds. The form's AcceptButton
                    ' must be a Button, or the cast throws.
                    f.Controls.OfType(Of TextBox).First().Text = "95.21"
                    DirectCast(f.AcceptButton, Button).PerformClick()
                Else
                    ' The tests pass Yes only for the third version 2 run, where stored halves of
                    ' old experiments are to be matched.
                    f.DialogResult = boxAnswer ' message boxes; No unless a test asks otherwise ("Is the solute a liquid?" No)
                End If
            End Sub
        ' Assumes the menu's first form is frmDbImport. Any other form would make the cast throw.
        Answering(Sub(f)
                      Dim import As frmDbImport = DirectCast(f, frmDbImport)
                      ' Each step runs inside its own Answering call, so boxes raised by that step
                      ' are answered and recorded before the next step starts. The options are set
                      ' before the source is chosen, and the source is chosen before Start.
                      said.AddRange(Answering(answer, Sub() setOptions(import)))
                      said.AddRange(Answering(answer, Sub() import.cmdGetFolder.PerformClick()))
                      said.AddRange(Answering(answer, Sub() import.cmdStart.PerformClick()))
                      ' Read before Done closes the dialog.
                      log = import.rtbLog.Text
                      import.cmdDone.PerformClick()
                  End Sub, Sub() menu.PerformClick())
        ' Item1 is the import log and Item2 holds the box texts. The tests check both.
        Return Tuple.Create(log, said)
    End Function

    ''' <summary>
    ''' Runs a version 1 import three times in one session: a first full import, a rerun that skips
    ''' what is stored, and a rerun on a copied experiment row.
    ''' </summary>
    <Fact>
    Public Sub Version1DatabaseIsImportedAndASecondRunSkipsIt()
        Dim main As frmMain = Fresh()
        ' A new folder for each run, made unique by a Guid. The import then finds only this test's
        ' phyconst.mdb and sednterp.mdb.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "sednterp1-" & Guid.NewGuid().ToString("N"))).FullName
        TestDatabase.Execute(Path.Combine(folder, "phyconst.mdb"), Version1Reference)
        TestDatabase.Execute(Path.Combine(folder, "sednterp.mdb"), Version1User)
        Dim ini As String = Path.Combine(folder, "sednterp.ini")
        ' Lines are separated by vbLf. The default t=4 is what EquilibriumTemperature is later
        ' expected to equal.
        File.WriteAllText(ini, "[default]" & vbLf & "vbar=0.72" & vbLf & "t=4" & vbLf & "sk=0.01" & vbLf & "[options]" & vbLf & "TellerMethod=True" & vbLf & "formscalingpercent=100" & vbLf)
        ' Snapshot of the defaults row, taken because chkMoveDefaults overwrites it. Finally puts
        ' it back even when an assertion fails.
        Dim defaults As Object() = DefaultsTable.Rows(0).ItemArray
        Try
            Dim run = RunImport(main.mnuImportV1Database, folder, ini, Sub(import) import.chkMoveDefaults.Checked = True)
            ' On failure, the message carries the whole log and every box text.
            Assert.True(run.Item1.Contains("Import completed!"), run.Item1 & String.Join("|", run.Item2))
            Assert.Contains("Hydroxyproline", String.Join(" ", AminoTable.Rows.Cast(Of DataRow).Select(Function(r) r("name"))))
            Assert.Contains("non-covalent", run.Item1)
            ' The new solute got an id, and the old buffer's composition points at it.
            Dim soluteId As Double = Number("SELECT id FROM Solutes WHERE name = 'MgCl2'")
            ' Exactly one composition row, the old buffer's 0.1 MgCl2, points at the new solute's
            ' id.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM BufferComposition WHERE SoluteID = " & soluteId))
            ' The old NaCl series is the shipped solute's, not a second NaCl.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM Solutes WHERE name = 'NaCl'"))
            ' One row each for ALA and HYP.
            Assert.Equal(2.0, Number("SELECT COUNT(*) FROM PeptideComposition p JOIN Samples s ON p.SampleID = s.id WHERE s.name = 'Old collagen'"))
            ' The old experiment holding both results became two experiments, named in the split dialog.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM VelocExperiment WHERE name = 'Both runs (velocity)'"))
            ' A non-null veloc_expt_id shows that the equilibrium half is linked back to its
            ' velocity half.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM EquilExperiment WHERE name = 'Both runs (equilibrium)' AND veloc_expt_id IS NOT NULL"))
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM Results r JOIN VelocExperiment v ON r.veloc_expt_id = v.id WHERE r.name = 'Old result'"))
            ' Equals 1 only when both links are null.
            Assert.Equal(1.0, Number("SELECT veloc_expt_id IS NULL AND equil_expt_id IS NULL FROM Results WHERE name = 'Result of no run'"))
            Assert.Equal(4.0, Number("SELECT EquilibriumTemperature FROM Defaults"))
            ' The main window's sample list is refilled without a restart. EndsWith allows for
            ' text in front of the name.
            Assert.Contains(main.cmbSampleName.Items.Cast(Of Object), Function(o) o.ToString().EndsWith("Old collagen"))
            ' The imported run loads in the same session, with the new solute in its buffer.
            Dim runId As Long = CLng(Number("SELECT id FROM VelocExperiment WHERE name = 'Both runs (velocity)'"))
            ' Selecting the imported run in the combo loads it, and OK answers any box raised
            ' while loading.
            Answering(DialogResult.OK, Sub() main.cmbVelExpName.SelectedIndex = Array.IndexOf(VelExpListIds, runId))
            Assert.Equal("Old MgCl2 buffer", CurrentBuffer.BufferName)
            ' Single also proves the imported solute is listed only once.
            Assert.Single(main.grdSolutesAvailable.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = "MgCl2")
            ' The solute list stays in name order, as its search needs.
            main.txtSearch.Text = "Mg"
            ' Typing "Mg" moves the current cell to the first match, which works only while rows
            ' stay sorted by name.
            Assert.Equal("MgCl2", main.grdSolutesAvailable.CurrentCell.Value)

            ' Count taken before the rerun, so the rerun must leave it unchanged.
            Dim samples As Double = Number("SELECT COUNT(*) FROM Samples")
            ' With chkIgnore set, the rerun skips the sample already imported and reports it in
            ' the log.
            Dim again = RunImport(main.mnuImportV1Database, folder, ini, Sub(import) import.chkIgnore.Checked = True)
            Assert.Contains("Sample 'Old collagen' has already been imported and therefore will be skipped.", again.Item1)
            Assert.Equal(samples, Number("SELECT COUNT(*) FROM Samples"))
            ' The old tyrosine spectrum is stored under the name the program looks up, once.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM Extinction WHERE nm = 280 AND name IN ('Tyrosine', 'TYR')"))
            ' Together with the previous count, this shows that no 'TYR' row at 280 nm was added
            ' next to 'Tyrosine'.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM Extinction WHERE nm = 280 AND name = 'Tyrosine'"))

            ' Two old pairs, each with one half stored here under its name and date: the new half is
            ' linked to its own pair's stored half.
            Scalar("UPDATE VelocExperiment SET name = 'Other run (velocity)' WHERE name = 'Both runs (velocity)'")
            ' Reloads the program's tables after the rename done straight in SQL.
            ReadDatabaseAgain()
            ' Resets Imported in the old file and copies its experiment row as ID 2, 'Other run'.
            ' For 'Both runs', only the equilibrium half is still stored, so a new velocity half
            ' is made. For 'Other run', only the velocity half matches a stored row, so a new
            ' equilibrium half is made.
            TestDatabase.Execute(Path.Combine(folder, "sednterp.mdb"), "UPDATE Experiment SET Imported = 0; CREATE TEMP TABLE t AS SELECT * FROM Experiment; UPDATE t SET ID = 2, name = 'Other run'; INSERT INTO Experiment SELECT * FROM t;")
            RunImport(main.mnuImportV1Database, folder, ini, Sub(import) import.chkIgnore.Checked = True)
            Assert.Equal(Number("SELECT id FROM EquilExperiment WHERE name = 'Both runs (equilibrium)'"), Number("SELECT equil_expt_id FROM VelocExperiment WHERE name = 'Both runs (velocity)'"))
            Assert.Equal(Number("SELECT id FROM VelocExperiment WHERE name = 'Other run (velocity)'"), Number("SELECT veloc_expt_id FROM EquilExperiment WHERE name = 'Other run (equilibrium)'"))
        Finally
            ' Runs even when an assertion failed, so later tests see the original defaults.
            RestoreDefaults(defaults)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a version 2 import three times: without experiments, then with them and without
    ''' buffers, then on two old pairs with the old defaults removed.
    ''' </summary>
    <Fact>
    Public Sub Version2DatabaseIsImportedAndASecondRunSkipsIt()
        Dim main As frmMain = Fresh()
        ' A version 2 source is one file, so iniPath is left empty and the file dialog receives
        ' this path.
        Dim source As String = Path.Combine(Path.GetTempPath(), "sednterp2-" & Guid.NewGuid().ToString("N") & ".db")
        TestDatabase.Execute(source, Version2)
        Dim defaults As Object() = DefaultsTable.Rows(0).ItemArray
        Try
            ' First without the experiments: the result's s20,w then comes from the old experiment
            ' row, corrected with that experiment's concentration (mgml) and the sample's ks.
            Dim run = RunImport(main.mnuImportV2Database, source, "", Sub(import)
                                                                          ' Moves the old defaults and leaves the experiments
                                                                          ' out, so the result's s20,w has to come from the
                                                                          ' old experiment row.
                                                                          import.chkMoveDefaults.Checked = True
                                                                          import.chkImportExperiments.Checked = False
                                                                      End Sub)
            Assert.True(run.Item1.Contains("Import completed!"), run.Item1 & String.Join("|", run.Item2))
            ' A box warns that experiments left out cannot be linked and that the log notes each
            ' such link.
            Assert.Contains(run.Item2, Function(text) text.Contains("the import log notes each link that cannot be made"))
            ' The new solute got an id, and the old buffer's composition points at it.
            Dim soluteId As Double = Number("SELECT id FROM Solutes WHERE name = 'CaCl2'")
            ' Joins on the buffer name, so the match is the old buffer's row and not just any row
            ' using CaCl2.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM BufferComposition b JOIN Buffers f ON b.BufferID = f.id WHERE f.name = 'Old CaCl2 buffer' AND b.SoluteID = " & soluteId))
            Assert.Equal(2.0, Number("SELECT COUNT(*) FROM PeptideComposition p JOIN Samples s ON p.SampleID = s.id WHERE s.name = 'Old peptide'"))
            ' Three-letter codes of size 3 become one-letter codes, so ALA GLY gives "AG".
            Assert.Equal("AG", CStr(SampleTable.Select("name = 'Old peptide'")(0)("AminoSequence")))
            ' Tc is 20, so vbar needs no temperature step. 1.9 x 0.28129 x 1.02838 / 0.27424 gives
            ' about 2.0042, and dividing by 1 + 0.5 x 0.009 = 1.0045 gives about 1.9952.
            Assert.Equal(1.9 * (1 - 0.72 * 0.9982126161705054) * 0.0103 / ((1 - 0.72 * 1.008) * 0.010015672646030016) / (1 + 0.5 * 0.009), Number("SELECT S20w FROM Results WHERE name = 'Old v2 result'"), 6)
            ' The single old temperature of 5 fills both default temperatures.
            Assert.Equal(5.0, Number("SELECT EquilibriumTemperature FROM Defaults"))
            Assert.Equal(5.0, Number("SELECT DiffusionTemperature FROM Defaults"))
            Assert.Contains(main.cmbBufferName.Items.Cast(Of Object), Function(o) o.ToString().EndsWith("Old CaCl2 buffer"))
            ' PHE at 257 nm is stored under the full name 'Phenylalanine'.
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM Extinction WHERE nm = 257 AND name = 'Phenylalanine'"))

            ' Again with the experiments, the old buffer having been renamed here: what was imported
            ' is skipped, the old experiment holding both results becomes two, named in the split
            ' dialog, linked to the sample and, as the log says, not to the buffer.
            Scalar("UPDATE Buffers SET name = 'Renamed CaCl2 buffer' WHERE name = 'Old CaCl2 buffer'")
            ' Reloads the program's tables after the buffer rename, so the old buffer name no
            ' longer matches any stored buffer.
            ReadDatabaseAgain()
            ' The count must stay the same, because the rerun skips the result already imported.
            Dim results As Double = Number("SELECT COUNT(*) FROM Results")
            Dim again = RunImport(main.mnuImportV2Database, source, "", Sub(import)
                                                                            ' Buffers are left out, so the experiments can only
                                                                            ' be linked to buffers already stored, and none is
                                                                            ' stored under the old name.
                                                                            import.chkMoveDefaults.Checked = False
                                                                            import.chkImportBuffers.Checked = False
                                                                            import.chkImportExperiments.Checked = True
                                                                        End Sub)
            Assert.Contains("Sample 'Old peptide' has already been imported", again.Item1)
            ' This failed lookup is why both new experiments keep Buffer_ID null.
            Assert.Contains("Unable to locate buffer in current database corresponding to old buffer name 'Old CaCl2 buffer'", again.Item1)
            ' The result already imported is not added again.
            Assert.Equal(results, Number("SELECT COUNT(*) FROM Results"))
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM VelocExperiment WHERE name = 'Old pair (velocity)' AND Sample_ID IS NOT NULL AND Buffer_ID IS NULL"))
            Assert.Equal(1.0, Number("SELECT COUNT(*) FROM EquilExperiment WHERE name = 'Old pair (equilibrium)' AND Sample_ID IS NOT NULL AND Buffer_ID IS NULL"))

            ' A third run on two old pairs, each with one half matching a stored experiment (answered
            ' Yes): the new half is linked to its own pair's stored half. An empty old defaults table
            ' then ends the import with its error message, after the committed sample step.
            Scalar("UPDATE VelocExperiment SET name = 'Other pair (velocity)' WHERE name = 'Old pair (velocity)'")
            ' Reloads after renaming the stored velocity half of 'Old pair'.
            ReadDatabaseAgain()
            ' Copies experiment 9 as id 10, 'Other pair', and deletes the only defaults row. With
            ' chkMoveDefaults on, that empty table is what ends the run.
            TestDatabase.Execute(source, "UPDATE Experiment SET Imported = 0; CREATE TEMP TABLE t AS SELECT * FROM Experiment; UPDATE t SET id = 10, name = 'Other pair'; INSERT INTO Experiment SELECT * FROM t; DELETE FROM defaults;")
            ' Yes answers each question about matching a stored experiment.
            Dim third = RunImport(main.mnuImportV2Database, source, "", Sub(import)
                                                                            import.chkMoveDefaults.Checked = True
                                                                        End Sub, DialogResult.Yes)
            ' The abort comes after the experiments are linked. The next two checks see both
            ' links.
            Assert.Contains("Aborting further database import due to error...", third.Item1)
            ' 'Old pair (equilibrium)' was stored, so the new 'Old pair (velocity)' points at it.
            Assert.Equal(Number("SELECT id FROM EquilExperiment WHERE name = 'Old pair (equilibrium)'"), Number("SELECT equil_expt_id FROM VelocExperiment WHERE name = 'Old pair (velocity)'"))
            ' 'Other pair (velocity)' was stored under the renamed name, so the new 'Other pair
            ' (equilibrium)' points at it.
            Assert.Equal(Number("SELECT id FROM VelocExperiment WHERE name = 'Other pair (velocity)'"), Number("SELECT veloc_expt_id FROM EquilExperiment WHERE name = 'Other pair (equilibrium)'"))
        Finally
            ' Puts back the defaults that the first and third runs moved in.
            RestoreDefaults(defaults)
        End Try
    End Sub

    ''' <summary>
    ''' An empty folder lacks phyconst.mdb, so the import must refuse it with a box.
    ''' </summary>
    <Fact>
    Public Sub FolderWithoutTheOldDatabaseIsRefused()
        Dim main As frmMain = Fresh()
        ' A fresh, empty folder, made unique by a Guid.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "empty-" & Guid.NewGuid().ToString("N"))).FullName
        Dim run = RunImport(main.mnuImportV1Database, folder, "", Sub(import)
                                                                   End Sub)
        ' The box names the missing file and the full folder path. On failure, the message lists
        ' every box text.
        Assert.True(run.Item2.Any(Function(text) text.Contains("Did not find the file phyconst.mdb in the folder " & folder)), String.Join("|", run.Item2))
    End Sub

    ''' <summary>
    ''' Quit must close the import dialog without logging or importing anything.
    ''' </summary>
    <Fact>
    Public Sub QuitReturnsToTheMainWindowWithoutImporting()
        Dim main As frmMain = Fresh()
        ' closed is set by the FormClosing handler. closedByQuit records its value right after
        ' Quit, before any fallback close.
        Dim closed, closedByQuit As Boolean, log As String = Nothing
        Answering(Sub(f)
                      Dim import As frmDbImport = DirectCast(f, frmDbImport)
                      AddHandler import.FormClosing, Sub() closed = True
                      ' Clicked before anything is chosen or started, so the log has nothing in it
                      ' yet.
                      import.cmdQuit.PerformClick()
                      closedByQuit = closed
                      log = import.rtbLog.Text
                      ' Closes the dialog if Quit did not, so Answering can return and the
                      ' assertion below can report the failure.
                      If Not closed Then import.Close()
                  End Sub, Sub() main.mnuImportV1Database.PerformClick())
        Assert.True(closedByQuit)
        ' An empty log shows that no import step ran.
        Assert.Equal("", log)
    End Sub

End Class
