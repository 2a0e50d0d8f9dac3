' Turns rows of the module's in-memory lookup tables into the component, solute and spectrum
' objects that the rest of the program works with. Each builder reads one row by position. It
' converts the cells to numbers and puts 0 in place of most DBNull values. The solute builder also
' treats a missing maximum concentration as 1000, and resets Moles so each object starts with no
' amount. ReturnSoluteByName finds a name's position in SoluteNames and passes it on to
' ReturnSoluteByIndex, so SoluteNames must list names in the same order as SolutesTable rows. The
' tables and views are shared module state and must be filled before any of these functions runs.
Imports System.Data
Imports System.Data.SQLite

Partial Module Database_module

#Region "Defined Input Views"

#End Region

    ''' <summary>
    ''' Builds an AminoAcid from the entry at position index of Amino3LetterCodeView. Name, Mr, Vbar
    ''' and HasSpectrum are converted without a DBNull check, so those columns must hold values.
    ''' Every other optional numeric column falls back to 0.
    ''' </summary>
    Public Function ReturnAminoComponent(index As Long) As AminoAcid

        Dim amin As New AminoAcid

        amin.ComponentName = CStr(Amino3LetterCodeView(index)("Name"))
        ' A missing three-letter code becomes an empty string, while a missing one-letter code
        ' becomes Nothing, the default for that field's type.
        If IsDBNull(Amino3LetterCodeView(index)("NameThree")) Then
            amin.NameThree = ""
        Else
            amin.NameThree = CStr(Amino3LetterCodeView(index)("NameThree"))
        End If
        If IsDBNull(Amino3LetterCodeView(index)("NameOne")) Then
            amin.NameOne = Nothing
        Else
            ' CChar keeps only the first character of the stored text, so "Ala" would yield "A".
            amin.NameOne = CChar(Amino3LetterCodeView(index)("NameOne"))
        End If
        amin.MW = CDbl(Amino3LetterCodeView(index)("Mr"))
        amin.Vbar = CDbl(Amino3LetterCodeView(index)("Vbar"))
        ' Any positive value counts as having a stored spectrum, and zero or below counts as none.
        amin.SpectrumExists = Amino3LetterCodeView(index)("HasSpectrum") > 0
        ' Column HipH7 feeds the plain Hydration field, and HipH4 feeds the separate pH 4 field.
        If IsDBNull(Amino3LetterCodeView(index)("HipH7")) Then
            amin.Hydration = 0
        Else
            amin.Hydration = CDbl(Amino3LetterCodeView(index)("HipH7"))
        End If
        If IsDBNull(Amino3LetterCodeView(index)("HipH4")) Then
            amin.Hydration_pH4 = 0
        Else
            amin.Hydration_pH4 = CDbl(Amino3LetterCodeView(index)("HipH4"))
        End If
        If IsDBNull(Amino3LetterCodeView(index)("Extinction280")) Then
            amin.Extinction = 0
        Else
            amin.Extinction = CDbl(Amino3LetterCodeView(index)("Extinction280"))
        End If
        If IsDBNull(Amino3LetterCodeView(index)("Charge")) Then
            amin.Charge = 0
        Else
            amin.Charge = CDbl(Amino3LetterCodeView(index)("Charge"))
        End If
        If IsDBNull(Amino3LetterCodeView(index)("pKa")) Then
            amin.pKa = 0
        Else
            amin.pKa = CDbl(Amino3LetterCodeView(index)("pKa"))
        End If
        If IsDBNull(Amino3LetterCodeView(index)("Refractivity")) Then
            amin.Refractivity = 0
        Else
            amin.Refractivity = CDbl(Amino3LetterCodeView(index)("Refractivity"))
        End If
        ' Amino acids take no carbohydrate count from the view, so Carbo is fixed at 0, unlike
        ' conjugates, which read it from the table.
        amin.Carbo = 0

        ' Moles starts at 0 so the caller receives an entry with no amount yet assigned.
        amin.Moles = 0
        Return amin
    End Function

    ''' <summary>
    ''' Builds a CComponent from row position index of ConjugatesTable, using the same null-to-zero
    ''' rule as the amino acid builder. Name and HasSpectrum are read without a DBNull check.
    ''' </summary>
    Public Function ReturnConjugateComponent(index As Long) As CComponent
        Dim returnvalue As New CComponent

        If IsDBNull(ConjugatesTable.Rows(index)("vbar")) Then
            returnvalue.Vbar = 0
        Else
            returnvalue.Vbar = CDbl(ConjugatesTable.Rows(index)("vbar"))
        End If
        If IsDBNull(ConjugatesTable.Rows(index)("Mr")) Then
            returnvalue.MW = 0
        Else
            returnvalue.MW = CDbl(ConjugatesTable.Rows(index)("Mr"))
        End If

        returnvalue.ComponentName = CType(ConjugatesTable.Rows(index)("Name"), String)

        If IsDBNull(ConjugatesTable.Rows(index)("Charge")) Then
            returnvalue.Charge = 0
        Else
            returnvalue.Charge = CDbl(ConjugatesTable.Rows(index)("Charge"))
        End If
        If IsDBNull(ConjugatesTable.Rows(index)("HipH7")) Then
            returnvalue.Hydration = 0
        Else
            returnvalue.Hydration = CDbl(ConjugatesTable.Rows(index)("HipH7"))
        End If
        If IsDBNull(ConjugatesTable.Rows(index)("HipH4")) Then
            returnvalue.Hydration_pH4 = 0
        Else
            returnvalue.Hydration_pH4 = CDbl(ConjugatesTable.Rows(index)("HipH4"))
        End If
        If IsDBNull(ConjugatesTable.Rows(index)("pKa")) Then
            returnvalue.pKa = 0
        Else
            returnvalue.pKa = CDbl(ConjugatesTable.Rows(index)("pKa"))
        End If
        If IsDBNull(ConjugatesTable.Rows(index)("Refractivity")) Then
            returnvalue.Refractivity = 0
        Else
            returnvalue.Refractivity = CDbl(ConjugatesTable.Rows(index)("Refractivity"))
        End If
        If IsDBNull(ConjugatesTable.Rows(index)("Extinction280")) Then
            returnvalue.Extinction = 0
        Else
            returnvalue.Extinction = CDbl(ConjugatesTable.Rows(index)("Extinction280"))
        End If
        If IsDBNull(ConjugatesTable.Rows(index)("Carbo")) Then
            returnvalue.Carbo = 0
        Else
            ' CInt rounds a fractional count to the nearest integer, with halves going to the even
            ' value, so 2.5 becomes 2 and 3.5 becomes 4.
            returnvalue.Carbo = CInt(ConjugatesTable.Rows(index)("Carbo"))
        End If
        returnvalue.SpectrumExists = ConjugatesTable.Rows(index)("HasSpectrum") > 0
        returnvalue.Moles = 0
        Return returnvalue
    End Function

    ''' <summary>
    ''' The function name doubles as the result variable. It builds a CSolute from SolutesTable row
    ''' index and attaches up to three optional concentration series: density, viscosity and
    ''' refraction.
    ''' </summary>
    Public Function ReturnSoluteByIndex(index As Long) As CSolute

        ReturnSoluteByIndex = New CSolute

        ReturnSoluteByIndex.Name = CStr(SolutesTable.Rows(index)("name"))
        ' MW and LiquidDensity go through their text form into NUMINPUT2.CvDbl, so a DBNull cell
        ' reaches it as an empty string.
        ReturnSoluteByIndex.MW = NUMINPUT2.CvDbl(SolutesTable.Rows(index)("SoluteMW").ToString)
        ReturnSoluteByIndex.LiquidDensity = NUMINPUT2.CvDbl(SolutesTable.Rows(index)("SoluteLiquidDensity").ToString)
        ' A null series ID clears the flag and leaves DensityData unfilled. Otherwise the series
        ' row is located by primary key.
        If IsDBNull(SolutesTable.Rows(index)("SoluteRhoID")) Then
            ReturnSoluteByIndex.IsDensityData = False
        Else
            Dim currentrow As DataRow
            ' The key is read by column position 2 while the null test uses the name SoluteRhoID,
            ' so column 2 must be that ID. RhoSeriesTable needs a primary key and a matching row,
            ' because Rows.Find returns Nothing when no row matches.
            currentrow = RhoSeriesTable.Rows.Find(SolutesTable.Rows(index)(2))
            ReturnSoluteByIndex.DensityData.SoluteName = CType(currentrow("name"), String)
            If IsDBNull(currentrow("a")) Then
                ReturnSoluteByIndex.DensityData.a = 0
            Else
                ReturnSoluteByIndex.DensityData.a = CDbl(currentrow("a"))
            End If
            If IsDBNull(currentrow("b")) Then
                ReturnSoluteByIndex.DensityData.b = 0
            Else
                ReturnSoluteByIndex.DensityData.b = CDbl(currentrow("b"))
            End If
            If IsDBNull(currentrow("c")) Then
                ReturnSoluteByIndex.DensityData.c = 0
            Else
                ReturnSoluteByIndex.DensityData.c = CDbl(currentrow("c"))
            End If
            If IsDBNull(currentrow("d")) Then
                ReturnSoluteByIndex.DensityData.d = 0
            Else
                ReturnSoluteByIndex.DensityData.d = CDbl(currentrow("d"))
            End If
            If IsDBNull(currentrow("e")) Then
                ReturnSoluteByIndex.DensityData.e = 0
            Else
                ReturnSoluteByIndex.DensityData.e = CDbl(currentrow("e"))
            End If
            If IsDBNull(currentrow("f")) Then
                ReturnSoluteByIndex.DensityData.f = 0
            Else
                ReturnSoluteByIndex.DensityData.f = CDbl(currentrow("f"))
            End If
            ' A missing cmax becomes 1000 rather than 0, unlike the coefficients. A missing
            ' errormax becomes 0.
            If IsDBNull(currentrow("cmax")) Then
                ReturnSoluteByIndex.DensityData.MaxC = 1000
            Else
                ReturnSoluteByIndex.DensityData.MaxC = CDbl(currentrow("cmax"))
            End If
            If IsDBNull(currentrow("errormax")) Then
                ReturnSoluteByIndex.DensityData.MaxError = 0
            Else
                ReturnSoluteByIndex.DensityData.MaxError = CDbl(currentrow("errormax"))
            End If
            ' Source is cast without a null check, so every referenced series row must carry a
            ' source.
            ReturnSoluteByIndex.DensityData.Source = CType(currentrow("source"), String)
            ' The flag is set only after every density field has been filled.
            ReturnSoluteByIndex.IsDensityData = True
        End If
        If IsDBNull(SolutesTable.Rows(index)("SoluteViscID")) Then
            ReturnSoluteByIndex.IsViscosityData = False
        Else
            Dim currentrow As DataRow
            ' Column position 3 must be SoluteViscID for this lookup to match the null test above.
            currentrow = ViscSeriesTable.Rows.Find(SolutesTable.Rows(index)(3))
            ReturnSoluteByIndex.ViscosityData.SoluteName = CType(currentrow("name"), String)
            If IsDBNull(currentrow("a")) Then
                ReturnSoluteByIndex.ViscosityData.a = 0
            Else
                ReturnSoluteByIndex.ViscosityData.a = CDbl(currentrow("a"))
            End If
            If IsDBNull(currentrow("b")) Then
                ReturnSoluteByIndex.ViscosityData.b = 0
            Else
                ReturnSoluteByIndex.ViscosityData.b = CDbl(currentrow("b"))
            End If
            If IsDBNull(currentrow("c")) Then
                ReturnSoluteByIndex.ViscosityData.c = 0
            Else
                ReturnSoluteByIndex.ViscosityData.c = CDbl(currentrow("c"))
            End If
            If IsDBNull(currentrow("d")) Then
                ReturnSoluteByIndex.ViscosityData.d = 0
            Else
                ReturnSoluteByIndex.ViscosityData.d = CDbl(currentrow("d"))
            End If
            If IsDBNull(currentrow("e")) Then
                ReturnSoluteByIndex.ViscosityData.e = 0
            Else
                ReturnSoluteByIndex.ViscosityData.e = CDbl(currentrow("e"))
            End If
            ' The viscosity series never reads an f coefficient from the table and always holds 0
            ' there.
            ReturnSoluteByIndex.ViscosityData.f = 0
            If IsDBNull(currentrow("cmax")) Then
                ReturnSoluteByIndex.ViscosityData.MaxC = 1000
            Else
                ReturnSoluteByIndex.ViscosityData.MaxC = CDbl(currentrow("cmax"))
            End If
            If IsDBNull(currentrow("errormax")) Then
                ReturnSoluteByIndex.ViscosityData.MaxError = 0
            Else
                ReturnSoluteByIndex.ViscosityData.MaxError = CDbl(currentrow("errormax"))
            End If
            ' As for density, source must be present in the viscosity row.
            ReturnSoluteByIndex.ViscosityData.Source = CType(currentrow("source"), String)
            ReturnSoluteByIndex.IsViscosityData = True
        End If
        If IsDBNull(SolutesTable.Rows(index)("SoluteRefrIndexID")) Then
            ReturnSoluteByIndex.IsRefractionData = False
        Else
            Dim currentrow As DataRow
            ' Column position 4 must be SoluteRefrIndexID, and the ID must exist in RISeriesTable.
            currentrow = RISeriesTable.Rows.Find(SolutesTable.Rows(index)(4))
            ReturnSoluteByIndex.RefractionData.SoluteName = CType(currentrow("name"), String)
            If IsDBNull(currentrow("a")) Then
                ReturnSoluteByIndex.RefractionData.a = 0
            Else
                ReturnSoluteByIndex.RefractionData.a = CDbl(currentrow("a"))
            End If
            If IsDBNull(currentrow("b")) Then
                ReturnSoluteByIndex.RefractionData.b = 0
            Else
                ReturnSoluteByIndex.RefractionData.b = CDbl(currentrow("b"))
            End If
            If IsDBNull(currentrow("c")) Then
                ReturnSoluteByIndex.RefractionData.c = 0
            Else
                ReturnSoluteByIndex.RefractionData.c = CDbl(currentrow("c"))
            End If
            If IsDBNull(currentrow("d")) Then
                ReturnSoluteByIndex.RefractionData.d = 0
            Else
                ReturnSoluteByIndex.RefractionData.d = CDbl(currentrow("d"))
            End If
            If IsDBNull(currentrow("e")) Then
                ReturnSoluteByIndex.RefractionData.e = 0
            Else
                ReturnSoluteByIndex.RefractionData.e = CDbl(currentrow("e"))
            End If
            If IsDBNull(currentrow("f")) Then
                ReturnSoluteByIndex.RefractionData.f = 0
            Else
                ReturnSoluteByIndex.RefractionData.f = CDbl(currentrow("f"))
            End If
            If IsDBNull(currentrow("cmax")) Then
                ReturnSoluteByIndex.RefractionData.MaxC = 1000
            Else
                ReturnSoluteByIndex.RefractionData.MaxC = CDbl(currentrow("cmax"))
            End If
            ' The refraction series uses the same defaults as density: coefficients and errormax
            ' fall back to 0, and cmax to 1000.
            If IsDBNull(currentrow("errormax")) Then
                ReturnSoluteByIndex.RefractionData.MaxError = 0
            Else
                ReturnSoluteByIndex.RefractionData.MaxError = CDbl(currentrow("errormax"))
            End If
            ReturnSoluteByIndex.RefractionData.Source = CType(currentrow("source"), String)
            ReturnSoluteByIndex.IsRefractionData = True
        End If
        ' Series whose ID is null keep their IsXxxData flag False, and callers should check these
        ' flags before using the series objects.
        Return ReturnSoluteByIndex

    End Function

    ''' <summary>
    ''' Linear search that returns the first solute whose SoluteNames entry equals Name. It returns
    ''' Nothing when there is no match, so callers must test the result.
    ''' </summary>
    Public Function ReturnSoluteByName(Name As String) As CSolute
        Dim i As Integer
        For i = 0 To UBound(SoluteNames)
            If SoluteNames(i) = Name Then Return ReturnSoluteByIndex(i)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills data with every ExtinctionTable row for the compound, using two passes. The first pass
    ''' counts the matches, and the second writes wavelength (nm) into column 0 and extinction into
    ''' column 1, in table order.
    ''' </summary>
    Public Sub ReturnExtinctionByName(name As String, ByRef data(,) As Double)
        Dim i, k, N As Integer
        N = 0
        For i = 0 To ExtinctionTable.Rows.Count - 1
            If ExtinctionTable.Rows(i)("name").ToString = name Then N += 1
        Next
        ' With no match, the user sees a message and data is left exactly as passed in.
        If N = 0 Then
            MsgBox("No extinction data found for compound '" & name & "'!")
        Else
            ' ReDim without Preserve discards the old contents. With three matching rows, data
            ' becomes 3 by 2 and k runs 0, 1, 2.
            ReDim data(N - 1, 1)
            For i = 0 To ExtinctionTable.Rows.Count - 1
                If ExtinctionTable.Rows(i)("name").ToString = name Then
                    data(k, 0) = CDbl(ExtinctionTable.Rows(i)("nm"))
                    data(k, 1) = CDbl(ExtinctionTable.Rows(i)("Extinction"))
                    ' k starts at 0 by default and advances only on matching rows, so it ends
                    ' equal to N.
                    k += 1
                End If
            Next
        End If
    End Sub

End Module
