REM Module Database_module
Imports System.Data.SQLite


Partial Module Database_module

#Region "Diffusion Expt DB Table Routines"
#Region "Diffusion Table (DiffExpTable) declaration"
#End Region

    ''' <summary>
    ''' Adds one DiffExperiment row and returns its new id; it returns 0 when the in-memory load or
    ''' the database write fails. The id is the highest stored id plus one, so a highest id of 41
    ''' gives 42, which is also written back to expt.ID. Each failure path reloads the cached table
    ''' so the rejected row does not stay in memory.
    ''' </summary>
    Friend Function SaveDiffExptRecord(ByVal expt As DiffExperimentClass) As Long
        Dim row As DataRow = DiffExpTable.NewRow
        Dim SaveDiffExpt(24) As Object
        Dim id As Long

        ' The id sequence data is refreshed before GetHighestID is read, so the new id is based on
        ' current values and not on an older cached copy.
        FillIdSequenceTable()
        id = GetHighestID("DiffExperiment") + 1
        ' The array is in column order, slot 0 to slot 24. LoadDataRow maps values by position, so
        ' a new column or a change in column order must be matched here and in
        ' UpdateDiffExptRecord.
        SaveDiffExpt(0) = id
        SaveDiffExpt(1) = expt.ExperimentName
        SaveDiffExpt(2) = expt.ExpDate
        SaveDiffExpt(3) = expt.ExperimentType
        SaveDiffExpt(4) = expt.Temperature
        SaveDiffExpt(5) = expt.Concentration
        SaveDiffExpt(6) = expt.Dstar
        SaveDiffExpt(7) = expt.DstarState
        SaveDiffExpt(8) = expt.D20w
        SaveDiffExpt(9) = expt.D20wState
        SaveDiffExpt(10) = expt.D020wState
        SaveDiffExpt(11) = expt.Rstokes
        SaveDiffExpt(12) = expt.RstokesState
        SaveDiffExpt(13) = expt.kD
        SaveDiffExpt(14) = expt.kDstate
        SaveDiffExpt(15) = expt.MWfromSandD
        SaveDiffExpt(16) = expt.MWfromSandDstate
        SaveDiffExpt(17) = expt.Viscosity
        ' Linked-record ids of zero or less mean that nothing is linked, so these slots are left
        ' as Nothing instead of holding an id.
        If expt.SampleID > 0 Then SaveDiffExpt(18) = expt.SampleID Else SaveDiffExpt(18) = Nothing
        If expt.BufferID > 0 Then SaveDiffExpt(19) = expt.BufferID Else SaveDiffExpt(19) = Nothing
        If expt.EquilibriumExptID > 0 Then SaveDiffExpt(20) = expt.EquilibriumExptID Else SaveDiffExpt(20) = Nothing
        If expt.VelocityExptID > 0 Then SaveDiffExpt(21) = expt.VelocityExptID Else SaveDiffExpt(21) = Nothing
        If expt.D_DilutionSeriesID > 0 Then SaveDiffExpt(22) = expt.D_DilutionSeriesID Else SaveDiffExpt(22) = Nothing
        ' Slot 23 always stores 1 for a new record, and slot 24 stores the current time as its
        ' modification stamp.
        SaveDiffExpt(23) = 1
        SaveDiffExpt(24) = Now()
        Try
            ' BeginLoadData turns off notifications and constraint checks while the row loads.
            ' EndLoadData turns them back on, so a constraint violation can be raised there and is
            ' then handled by the Catch below.
            DiffExpTable.BeginLoadData()
            ' With Upsert, an id that is not yet in the table adds a new row, and an id that
            ' already exists would update that row in place.
            row = DiffExpTable.LoadDataRow(SaveDiffExpt, System.Data.LoadOption.Upsert)
            DiffExpTable.EndLoadData()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during Diffusion Experiment record write routine.", 0 + 48, TheProgram)
            FillDiffExptTable()
            Exit Function
        End Try
        ' WriteTableUpdates returns False when the pending changes cannot be saved. Only the first
        ' row error, if there is one, is shown to the user.
        If WriteTableUpdates(DiffExpTable, "DiffExperiment") = False Then
            Dim errs() As DataRow
            errs = DiffExpTable.GetErrors
            If UBound(errs) > -1 Then MsgBox("Error: " & errs(0).RowError & " during Diffusion Experiment record write routine.", 0 + 48, TheProgram)
            FillDiffExptTable()
            Exit Function
        End If
        ' CInt narrows the Long id, so an id outside the Integer range would raise an
        ' OverflowException at this point.
        expt.ID = CInt(id)
        SaveDiffExptRecord = id
        FillDiffExptTable()
    End Function

    ''' <summary>
    ''' Overwrites every column except the id (column 0) on the cached row that matches expt.ID,
    ''' then saves and reloads. The id must already be in DiffExpTable, because Rows.Find needs the
    ''' table's primary key and returns Nothing for an id it does not find.
    ''' </summary>
    Friend Sub UpdateDiffExptRecord(ByVal expt As DiffExperimentClass)
        Dim row As DataRow = DiffExpTable.Rows.Find(expt.ID)
        Dim i As Integer = DiffExpTable.Rows.IndexOf(row)
        row.Item(1) = expt.ExperimentName
        row.Item(2) = expt.ExpDate
        row.Item(3) = expt.ExperimentType
        row.Item(4) = expt.Temperature
        row.Item(5) = expt.Concentration
        row.Item(6) = expt.Dstar
        row.Item(7) = expt.DstarState
        row.Item(8) = expt.D20w
        row.Item(9) = expt.D20wState
        row.Item(10) = expt.D020wState
        row.Item(11) = expt.Rstokes
        row.Item(12) = expt.RstokesState
        row.Item(13) = expt.kD
        row.Item(14) = expt.kDstate
        row.Item(15) = expt.MWfromSandD
        row.Item(16) = expt.MWfromSandDstate
        row.Item(17) = expt.Viscosity
        ' Linked-record ids of zero or less are stored as DBNull.Value here, to match the Nothing
        ' that SaveDiffExptRecord writes for the same case.
        If expt.SampleID > 0 Then row.Item(18) = expt.SampleID Else row.Item(18) = DBNull.Value
        If expt.BufferID > 0 Then row.Item(19) = expt.BufferID Else row.Item(19) = DBNull.Value
        If expt.EquilibriumExptID > 0 Then row.Item(20) = expt.EquilibriumExptID Else row.Item(20) = DBNull.Value
        If expt.VelocityExptID > 0 Then row.Item(21) = expt.VelocityExptID Else row.Item(21) = DBNull.Value
        If expt.D_DilutionSeriesID > 0 Then row.Item(22) = expt.D_DilutionSeriesID Else row.Item(22) = DBNull.Value
        row.Item(23) = 1
        row.Item(24) = Now()
        ' The cache is reloaded only after a successful write. After a failure, the edited row
        ' stays in memory with its changes pending.
        If WriteTableUpdates(DiffExpTable, "DiffExperiment") = False Then Exit Sub
        FillDiffExptTable()
    End Sub


#End Region
#Region "Result Table (ResultTable) declaration"

#End Region
    ''' <summary>
    ''' Works like SaveDiffExptRecord, but for the Results table with 23 columns. It returns the new
    ''' id, which is the highest id plus one, and returns 0 on any failure, reloading the table
    ''' before it returns.
    ''' </summary>
    Friend Function SaveResultRecord(ByVal rslt As CResult) As Long
        Dim row As DataRow = ResultTable.NewRow
        Dim SaveResult(22) As Object
        Dim id As Long

        FillIdSequenceTable()
        id = GetHighestID("Results") + 1
        SaveResult(0) = id
        SaveResult(1) = rslt.ResultsName
        SaveResult(2) = rslt.Rin
        SaveResult(3) = rslt.Ro
        SaveResult(4) = rslt.Rp
        SaveResult(5) = rslt.RState
        SaveResult(6) = rslt.fo
        SaveResult(7) = rslt.fp
        SaveResult(8) = rslt.f
        SaveResult(9) = rslt.fState
        SaveResult(10) = rslt.s20w
        SaveResult(11) = rslt.D20w
        SaveResult(12) = rslt.Delta1
        SaveResult(13) = rslt.Delta1In
        SaveResult(14) = rslt.Delta1State
        SaveResult(15) = rslt.ShapeChoice
        SaveResult(16) = rslt.AoverBIn
        ' Linked sample and experiment ids of zero or less are left as Nothing, which means no
        ' link.
        If rslt.SampleID > 0 Then SaveResult(17) = rslt.SampleID Else SaveResult(17) = Nothing
        If rslt.VelocityExptID > 0 Then SaveResult(18) = rslt.VelocityExptID Else SaveResult(18) = Nothing
        If rslt.EquilibriumExptID > 0 Then SaveResult(19) = rslt.EquilibriumExptID Else SaveResult(19) = Nothing
        If rslt.DiffusionExptID > 0 Then SaveResult(20) = rslt.DiffusionExptID Else SaveResult(20) = Nothing
        ' Slots 21 and 22 hold the Active flag, set to 1, and the modification time, in the same
        ' layout as the other record tables.
        SaveResult(21) = 1
        SaveResult(22) = Now()
        Try
            ResultTable.BeginLoadData()
            row = ResultTable.LoadDataRow(SaveResult, System.Data.LoadOption.Upsert)
            ResultTable.EndLoadData()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during Result record write routine.", 0 + 48, TheProgram)
            FillResultTable()
            Exit Function
        End Try
        If WriteTableUpdates(ResultTable, "Results") = False Then
            Dim errs() As DataRow
            errs = ResultTable.GetErrors
            If UBound(errs) > -1 Then MsgBox("Error: " & errs(0).RowError & " during Equilibrium Experiment record write routine.", 0 + 48, TheProgram)
            FillResultTable()
            Exit Function
        End If
        rslt.ID = CInt(id)
        SaveResultRecord = id
        FillResultTable()
    End Function

    ''' <summary>
    ''' Copies every field of rslt except its id onto the cached Results row found by primary key.
    ''' The id must already be present in ResultTable.
    ''' </summary>
    Friend Sub UpdateResultRecord(ByVal rslt As CResult)
        Dim row As DataRow = ResultTable.Rows.Find(rslt.ID)
        Dim i As Integer = ResultTable.Rows.IndexOf(row)
        row.Item(1) = rslt.ResultsName
        row.Item(2) = rslt.Rin
        row.Item(3) = rslt.Ro
        row.Item(4) = rslt.Rp
        row.Item(5) = rslt.RState
        row.Item(6) = rslt.fo
        row.Item(7) = rslt.fp
        row.Item(8) = rslt.f
        row.Item(9) = rslt.fState
        row.Item(10) = rslt.s20w
        row.Item(11) = rslt.D20w
        row.Item(12) = rslt.Delta1
        row.Item(13) = rslt.Delta1In
        row.Item(14) = rslt.Delta1State
        row.Item(15) = rslt.ShapeChoice
        row.Item(16) = rslt.AoverBIn
        ' Links of zero or less become DBNull.Value, which matches the unlinked case in
        ' SaveResultRecord.
        If rslt.SampleID > 0 Then row.Item(17) = rslt.SampleID Else row.Item(17) = DBNull.Value
        If rslt.VelocityExptID > 0 Then row.Item(18) = rslt.VelocityExptID Else row.Item(18) = DBNull.Value
        If rslt.EquilibriumExptID > 0 Then row.Item(19) = rslt.EquilibriumExptID Else row.Item(19) = DBNull.Value
        If rslt.DiffusionExptID > 0 Then row.Item(20) = rslt.DiffusionExptID Else row.Item(20) = DBNull.Value
        row.Item(21) = 1
        row.Item(22) = Now()
        If WriteTableUpdates(ResultTable, "Results") = False Then Exit Sub
        FillResultTable()
    End Sub


    ''' <summary>
    ''' Saves a dilution series in two stages: first the header row in DilutionSeries, then one
    ''' DilutionValues row for each point. It returns the new series id, or 0 if either stage fails.
    ''' Concentrations and Values must each hold at least TotalPoints entries. Uncertainties must
    ''' too, unless EqualUncertainties is True.
    ''' </summary>
    Friend Function SaveDilutionRecord(ByVal dilut As DilutionSeriesClass) As Long
        Dim row As DataRow = DilutionSeriesTable.NewRow
        Dim SaveDilutionSer(13) As Object
        Dim id As Long
        Dim i As Int32

        FillIdSequenceTable()
        id = GetHighestID("DilutionSeries") + 1
        SaveDilutionSer(0) = id
        SaveDilutionSer(1) = dilut.Name
        SaveDilutionSer(2) = dilut.IsDiffusion
        SaveDilutionSer(3) = dilut.InvertValues
        SaveDilutionSer(4) = dilut.EqualUncertainties
        SaveDilutionSer(5) = dilut.ValuesAre20w
        SaveDilutionSer(6) = dilut.TotalPoints
        SaveDilutionSer(7) = dilut.Intercept
        SaveDilutionSer(8) = dilut.SigmaIntercept
        SaveDilutionSer(9) = dilut.Slope
        SaveDilutionSer(10) = dilut.SigmaSlope
        SaveDilutionSer(11) = dilut.RMSD
        SaveDilutionSer(12) = 1
        SaveDilutionSer(13) = Now()
        Try
            DilutionSeriesTable.BeginLoadData()
            ' With Upsert, a header id that is not yet in the table is added as a new row.
            row = DilutionSeriesTable.LoadDataRow(SaveDilutionSer, System.Data.LoadOption.Upsert)
            DilutionSeriesTable.EndLoadData()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description & " during Dilution Series record write routine.", 0 + 48, TheProgram)
            FillDilutionTables()
            Exit Function
        End Try
        ' The point rows are written only after the header write succeeds, so each point's
        ' SeriesId refers to a series that is already stored.
        If WriteTableUpdates(DilutionSeriesTable, "DilutionSeries") = False Then
            Dim errs() As DataRow
            errs = DilutionSeriesTable.GetErrors
            If UBound(errs) > -1 Then MsgBox("Error: " & errs(0).RowError & " during Dilution Series record write routine.", 0 + 48, TheProgram)
            FillDilutionTables()
            Exit Function
        Else
            Dim valid As Long
            ' Point ids follow on from the highest DilutionValues id. With a highest id of 100 and
            ' 3 points, the new rows get ids 101, 102 and 103, and each gets SeriesId equal to the
            ' new series id.
            valid = GetHighestID("DilutionValues")
            For i = 0 To dilut.TotalPoints - 1
                Dim row2 As DataRow = (DilutionValuesTable.NewRow)
                valid += 1
                row2("id") = valid
                row2("SeriesId") = id
                row2("Concentration") = dilut.Concentrations(i)
                row2("Value") = dilut.Values(i)
                ' When all points share the same uncertainty, no value is kept for each point, so
                ' the column is set to DBNull.
                If dilut.EqualUncertainties = True Then
                    row2("Uncertainty") = DBNull.Value
                Else
                    row2("Uncertainty") = dilut.Uncertainties(i)
                End If
                row2("Active") = 1
                row2("Modified") = Now()
                DilutionValuesTable.Rows.Add(row2)
            Next
            ' If the point rows fail to save, the header row that was just written is removed
            ' again, so that a series is not left stored with no points.
            If WriteTableUpdates(DilutionValuesTable, "DilutionValues") = False Then
                Dim errs() As DataRow
                errs = DilutionValuesTable.GetErrors
                If UBound(errs) > -1 Then MsgBox("Error: " & errs(0).RowError & " during dilution data point records writing routine.", 0 + 48, TheProgram)
                For i = 0 To DilutionSeriesTable.Rows.Count - 1
                    ' Rows whose id is DBNull are skipped in the search, so the id comparison on
                    ' the next line only runs against actual values.
                    If IsDBNull(DilutionSeriesTable.Rows(i).ItemArray(0)) Then GoTo Notid
                    If DilutionSeriesTable.Rows(i).ItemArray(0) = id Then Exit For
Notid:
                Next i
                ' Deleting the row only marks it. The next WriteTableUpdates call is what removes
                ' it from the database, and then both cached tables are reloaded.
                If DilutionSeriesTable.Rows(i).ItemArray(0) = id Then DilutionSeriesTable.Rows(i).Delete()
                i = WriteTableUpdates(DilutionSeriesTable, "DilutionSeries")
                FillDilutionTables()
                Exit Function
            End If
        End If

        ' The id is assigned only when both the header and all the point rows have been saved.
        dilut.ID = id
        SaveDilutionRecord = id
        FillDilutionTables()
    End Function

    ''' <summary>
    ''' Saves the header fields and then brings the stored points into line with dilut's arrays.
    ''' Dilut.ID must already exist in DilutionSeriesTable. If the header write fails, the points
    ''' are not touched.
    ''' </summary>
    Friend Sub UpdateDilutionRecord(ByVal dilut As DilutionSeriesClass)
        Dim row As DataRow = DilutionSeriesTable.Rows.Find(dilut.ID)
        Dim i As Integer = DilutionSeriesTable.Rows.IndexOf(row)
        row.Item(1) = dilut.Name
        row.Item(2) = dilut.IsDiffusion
        row.Item(3) = dilut.InvertValues
        row.Item(4) = dilut.EqualUncertainties
        row.Item(5) = dilut.ValuesAre20w
        row.Item(6) = dilut.TotalPoints
        row.Item(7) = dilut.Intercept
        row.Item(8) = dilut.SigmaIntercept
        row.Item(9) = dilut.Slope
        row.Item(10) = dilut.SigmaSlope
        row.Item(11) = dilut.RMSD
        row.Item(12) = 1
        row.Item(13) = Now()
        If WriteTableUpdates(DilutionSeriesTable, "DilutionSeries") = False Then Exit Sub
        ' The tables are reloaded before the existing points are selected, so the Select below
        ' works on data that has just been read.
        FillDilutionTables()
        ' With zero points or fewer, the method stops after the header update and leaves the
        ' stored point rows as they are.
        If dilut.TotalPoints <= 0 Then Exit Sub
        Dim row2() As DataRow
        Dim row3 As DataRow = DilutionValuesTable.NewRow
        ' The existing points of this series are sorted by ascending concentration. Each one is
        ' paired by position with the same index in dilut's arrays, and the old concentration does
        ' not have to match the new one.
        row2 = DilutionValuesTable.Select("SeriesId = " & dilut.ID.ToString, " Concentration ASC")
        FillIdSequenceTable()
        Dim valid As Long
        ' The new point ids start after the current highest DilutionValues id. They are only used
        ' when the number of points has gone up.
        valid = GetHighestID("DilutionValues")
        ' When there are at least as many stored rows as new points, the first TotalPoints rows
        ' are overwritten. For example, with 5 rows stored and 3 points now, rows 0 to 2 get the
        ' new values and rows 3 and 4 are deleted.
        If row2.Length >= dilut.TotalPoints Then
            For i = 0 To dilut.TotalPoints - 1
                ' Items are set by position: 1 is the series, 2 the concentration, 3 the value, 4
                ' the uncertainty, 5 the active flag and 6 the modification time.
                row2(i).Item(1) = dilut.ID
                row2(i).Item(2) = dilut.Concentrations(i)
                row2(i).Item(3) = dilut.Values(i)
                If dilut.EqualUncertainties = True Then
                    row2(i).Item(4) = DBNull.Value
                Else
                    row2(i).Item(4) = dilut.Uncertainties(i)
                End If
                row2(i).Item(5) = 1
                row2(i).Item(6) = Now()
            Next
            ' remove extra rows if the number of dilution points was reduced from that previously stored
            If row2.Length > dilut.TotalPoints Then
                For i = dilut.TotalPoints To row2.Length - 1
                    row2(i).Delete()
                Next
            End If
        Else
            ' When there are fewer stored rows than points, every stored row is overwritten and
            ' the remaining points are added as new rows. For example, with 2 rows stored and 4
            ' points now, rows 0 and 1 are updated, and points 2 and 3 become new rows with ids
            ' highest+1 and highest+2.
            For i = 0 To row2.Length - 1
                row2(i).Item(1) = dilut.ID
                row2(i).Item(2) = dilut.Concentrations(i)
                row2(i).Item(3) = dilut.Values(i)
                If dilut.EqualUncertainties = True Then
                    row2(i).Item(4) = DBNull.Value
                Else
                    row2(i).Item(4) = dilut.Uncertainties(i)
                End If
                row2(i).Item(5) = 1
                row2(i).Item(6) = Now()
            Next
            ' add new rows as needed in case the number of points increased
            For i = row2.Length To dilut.TotalPoints - 1
                Dim row4 As DataRow = DilutionValuesTable.NewRow
                valid += 1
                row4(0) = valid
                row4(1) = dilut.ID
                row4(2) = dilut.Concentrations(i)
                row4(3) = dilut.Values(i)
                If dilut.EqualUncertainties = True Then
                    row4(4) = DBNull.Value
                Else
                    row4(4) = dilut.Uncertainties(i)
                End If
                row4(5) = 1
                row4(6) = Now()
                DilutionValuesTable.Rows.Add(row4)
            Next
        End If
        ' This one write sends the updated, deleted and added point rows together, and the reload
        ' that follows picks up the saved state.
        WriteTableUpdates(DilutionValuesTable, "DilutionValues")
        FillDilutionTables()
    End Sub

    ''' <summary>
    ''' Fills a DilutionSeriesClass from the cached tables. An id of 0 returns at once and leaves
    ''' dilut as it is. Any other id must be present in DilutionSeriesTable, because the row index
    ''' found by the search is used directly.
    ''' </summary>
    Public Sub LoadDilutionByID(ByVal id As Long, Optional ByRef dilut As DilutionSeriesClass = Nothing)
        If id = 0 Then Exit Sub
        Dim i As Integer
        For i = 0 To DilutionSeriesTable.Rows.Count - 1
            If DilutionSeriesTable.Rows(i).Item("id") = id Then Exit For
        Next

        Dim WasNothing As Boolean
        ' When no object is passed in, a new one is created. The flag lets the method publish that
        ' new object as the current dilution at the end.
        If dilut Is Nothing Then
            dilut = New DilutionSeriesClass
            WasNothing = True
        End If
        dilut.ID = id
        dilut.Name = DilutionSeriesTable.Rows(i).Item("Name")
        ' Null columns get fixed defaults: IsDiffusion False, InvertValues True,
        ' EqualUncertainties True, ValuesAre20w False, and 0 for the count and for every fit
        ' number.
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("IsDiffusion")) Then
            dilut.IsDiffusion = False
        Else
            dilut.IsDiffusion = DilutionSeriesTable.Rows(i).Item("IsDiffusion")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("InvertValues")) Then
            dilut.InvertValues = True
        Else
            dilut.InvertValues = DilutionSeriesTable.Rows(i).Item("InvertValues")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("EqualUncertainties")) Then
            dilut.EqualUncertainties = True
        Else
            dilut.EqualUncertainties = DilutionSeriesTable.Rows(i).Item("EqualUncertainties")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("ValuesAre20w")) Then
            dilut.ValuesAre20w = False
        Else
            dilut.ValuesAre20w = DilutionSeriesTable.Rows(i).Item("ValuesAre20w")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("TotalPoints")) Then
            dilut.TotalPoints = 0
        Else
            dilut.TotalPoints = DilutionSeriesTable.Rows(i).Item("TotalPoints")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("Intercept")) Then
            dilut.Intercept = 0
        Else
            dilut.Intercept = DilutionSeriesTable.Rows(i).Item("Intercept")
        End If
        ' The stored column names InterceptSigma and SlopeSigma correspond to the SigmaIntercept
        ' and SigmaSlope properties.
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("InterceptSigma")) Then
            dilut.SigmaIntercept = 0
        Else
            dilut.SigmaIntercept = DilutionSeriesTable.Rows(i).Item("InterceptSigma")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("Slope")) Then
            dilut.Slope = 0
        Else
            dilut.Slope = DilutionSeriesTable.Rows(i).Item("Slope")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("SlopeSigma")) Then
            dilut.SigmaSlope = 0
        Else
            dilut.SigmaSlope = DilutionSeriesTable.Rows(i).Item("SlopeSigma")
        End If
        If IsDBNull(DilutionSeriesTable.Rows(i).Item("RMSD")) Then
            dilut.RMSD = 0
        Else
            dilut.RMSD = DilutionSeriesTable.Rows(i).Item("RMSD")
        End If

        Dim row() As DataRow
        ' The points are returned sorted by ascending concentration. This is the same order
        ' UpdateDilutionRecord uses when it pairs stored rows with array indexes.
        row = DilutionValuesTable.Select("SeriesId = " & dilut.ID.ToString, " Concentration ASC")
        ' The arrays are sized by the number of rows found, not by TotalPoints. With no rows,
        ' ReDim to -1 gives empty arrays.
        ReDim dilut.Concentrations(row.Length - 1)
        ReDim dilut.Values(row.Length - 1)
        ' When the uncertainties are equal, no array is allocated for them, and
        ' dilut.Uncertainties is left as Nothing.
        If dilut.EqualUncertainties Then
            dilut.Uncertainties = Nothing
        Else
            ReDim dilut.Uncertainties(row.Length - 1)
        End If

        'Fill the dilutions arrays.  Note that we're assuming that they are already in order
        For i = 0 To row.Length - 1
            dilut.Concentrations(i) = row(i).Item(2)
            dilut.Values(i) = row(i).Item(3)
            If dilut.EqualUncertainties = False Then
                dilut.Uncertainties(i) = row(i).Item(4)
            End If
        Next
        ' The object now matches what is stored, so it is marked as not dirty.
        dilut.IsDirty = False
        ' Only a newly created object becomes CurrentDDilution or CurrentSDilution, depending on
        ' IsDiffusion. An object passed in by the caller is filled in place and is not made
        ' current.
        If WasNothing Then
            If dilut.IsDiffusion Then
                CurrentDDilution = dilut
            Else
                CurrentSDilution = dilut
            End If
        End If
        ' If the stored header says 6 points and only 5 rows are found, the user is warned, and
        ' TotalPoints is set to 5 so that the count agrees with the array lengths.
        If row.Length <> dilut.TotalPoints Then
            MsgBox("Warning, the number of data points (concentrations) found in the database (" &
                   row.Length.ToString & ") does not match the expected number (" & dilut.TotalPoints.ToString &
                   "), so the retrieved fit results (slope and intercept) may not be valid.",
                   MsgBoxStyle.Information, TheProgram)
            dilut.TotalPoints = row.Length
        End If
    End Sub

End Module
