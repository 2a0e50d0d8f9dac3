''' <summary>
''' Keeps a Collection of CComponent objects, keyed by ComponentName when that is non-empty, and
''' derives whole-mixture properties as sums weighted by each component's Moles. Molar mass, Vbar,
''' refractivity and hydration are normalised by the total Moles × MW. Charge is summed per group
''' with pH titration. Extinction spectra are resampled onto one shared wavelength grid and added
''' together. mCol is Friend and is created in New, so derived classes such as CPolypeptide fill and
''' enumerate the same collection that these Calc methods read.
''' </summary>
Friend Class CComponents
    Implements IEnumerable

    Friend mCol As Collection

    Function CalcExtinction280() As Double
        Dim comp As CComponent

        For Each comp In mCol
            ' Uses Extinction from every component, whether or not it has a spectrum. An empty
            ' collection returns 0.
            CalcExtinction280 = CalcExtinction280 + comp.Extinction * comp.Moles
        Next comp
    End Function

    ''' <summary>
    ''' Builds fExtinctions as rows of (wavelength, summed Moles-weighted extinction) on a grid that
    ''' covers only the range shared by all spectra. Example: spectra of 240–320 at step 2 and
    ''' 250–300 at step 1 give a grid from 250 to 300 at step 2, which is 26 rows.
    ''' </summary>
    Sub CalcExtinctions(ByRef fExtinctions As Double(,))
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim fLambda As Double
        Dim fExt As Double, minLambda As Double, maxLambda As Double = 10000, minInc As Double, npts As Integer
        Dim NComps As Integer, fExtArray(,,) As Double, fRange(,) As Double
        Dim mintNInc() As Double, comp As CComponent
        i = 0
        For Each comp In mCol
            If comp.SpectrumExists = True Then
                NComps = NComps + 1
                comp.GetSpectrum(fRange)
                ' minLambda starts at 0 and maxLambda at 10000, so these keep the latest start and
                ' the earliest end. minInc keeps the largest first step, and npts keeps the
                ' largest upper bound so that every spectrum fits in fExtArray.
                If fRange(0, 0) > minLambda Then minLambda = fRange(0, 0)
                If fRange(UBound(fRange), 0) < maxLambda Then maxLambda = fRange(UBound(fRange), 0)
                If fRange(1, 0) - fRange(0, 0) > minInc Then minInc = fRange(1, 0) - fRange(0, 0)
                If UBound(fRange) > npts Then npts = UBound(fRange)
            End If
        Next comp
        ' Rows past the end of a shorter spectrum stay 0 after ReDim. The search below treats a
        ' zero wavelength as the end of that spectrum.
        ReDim fExtArray(npts, 1, NComps - 1)
        ReDim mintNInc(NComps)
        For Each comp In mCol
            If comp.SpectrumExists = True Then
                comp.GetSpectrum(fRange)
                ' The step comes from the first two rows and is later used as the interpolation
                ' divisor, so each spectrum must be evenly spaced.
                mintNInc(i) = fRange(1, 0) - fRange(0, 0)
                For j = 0 To UBound(fRange)
                    ' Each copied extinction is already multiplied by Moles, which makes the grid
                    ' sum mole-weighted.
                    fExtArray(j, 0, i) = fRange(j, 0) : fExtArray(j, 1, i) = fRange(j, 1) * comp.Moles
                Next
                i = i + 1
            End If
        Next comp
        ' With no spectra the grid has no rows and the loops below do nothing. Otherwise Int
        ' truncates, so a range that the step does not divide evenly ends below maxLambda.
        If NComps = 0 Then npts = 0 Else npts = Int((maxLambda - minLambda) / minInc) + 1
        ReDim fExtinctions(0 To npts - 1, 0 To 1)
        For j = 0 To npts - 1 : fExtinctions(j, 0) = minLambda + j * minInc : Next

        For j = 0 To npts - 1
            For m = 0 To NComps - 1
                i = 0
                fLambda = fExtinctions(j, 0)
                ' Scans from row 1 up to the first wavelength at or above fLambda, or up to the
                ' zero padding. If it stops at the padding, the next line steps back to the last
                ' real row.
                Do
                    i = i + 1
                Loop Until (fExtArray(i, 0, m) >= fLambda Or fExtArray(i, 0, m) = 0)
                If fExtArray(i, 0, m) = 0 Then i = i - 1
                If Math.Abs(fExtArray(i, 0, m) - fLambda) < 0.0001 Then
                    fExtinctions(j, 1) = fExtinctions(j, 1) + fExtArray(i, 1, m)
                Else
                    ' Linear interpolation from the row below. Example: rows 240→1.0 and 242→2.0
                    ' with step 2 and fLambda 241 give 1.0 + 1.0 × 1/2 = 1.5.
                    fExt = fExtArray(i - 1, 1, m) + (fExtArray(i, 1, m) - fExtArray(i - 1, 1, m)) * (fLambda - fExtArray(i - 1, 0, m)) / mintNInc(m)
                    fExtinctions(j, 1) = fExtinctions(j, 1) + fExt
                End If
            Next m
        Next
    End Sub

    ''' <summary>
    ''' Skips components with pKa 0. A negative pKa adds Charge × Moles unchanged. A positive pKa
    ''' uses only the sign of Charge. Example at pH 7: a basic group with pKa 10 gives 1/(1+10^-3) ≈
    ''' +0.999 per mole, and an acidic group with pKa 4 gives −(1 − 1/1001) ≈ −0.999.
    ''' </summary>
    Function CalcCharge(Optional ByVal fpH As Double = 7) As Double
        Dim comp As CComponent, fCharge As Double
        For Each comp In mCol
            If comp.pKa <> 0 Then
                If comp.pKa < 0 Then    ' Non-titrating charged group
                    CalcCharge = CalcCharge + comp.Charge * comp.Moles
                Else                    ' Titrating charged group
                    If comp.Charge > 0 Then
                        fCharge = 1 / (1 + 10 ^ (fpH - comp.pKa))
                    Else
                        fCharge = -(1 - 1 / (1 + 10 ^ (fpH - comp.pKa)))
                    End If
                    CalcCharge = CalcCharge + fCharge * comp.Moles
                End If
            End If
        Next comp
    End Function

    Function CalcHydration(Optional ByVal UsepH4 As Boolean = False) As Double
        Dim comp As CComponent
        Dim molw As Double, SumHydrodyn As Double
        For Each comp In mCol
            molw = molw + comp.Moles * comp.MW
            If UsepH4 = True Then ' for protein determinations where folded at pH 4
                SumHydrodyn = SumHydrodyn + comp.Moles * comp.Hydration_pH4
            Else
                SumHydrodyn = SumHydrodyn + comp.Moles * comp.Hydration
            End If
        Next comp
        ' Hydration is weighted by Moles, scaled by 18 and divided by the total Moles × MW. An
        ' empty collection, or all-zero Moles or MW, makes molw 0, so the result is NaN or
        ' infinite.
        CalcHydration = SumHydrodyn * 18 / molw
    End Function

    Function CalcRefractivity() As Double
        Dim comp As CComponent, totalMW As Double, SumRefractivity As Double
        For Each comp In mCol
            totalMW = totalMW + comp.Moles * comp.MW
            SumRefractivity = SumRefractivity + comp.Moles * comp.Refractivity
        Next comp
        ' Refractivity is weighted by Moles only, not by MW, before it is divided by the total
        ' mass.
        CalcRefractivity = SumRefractivity / totalMW
    End Function

    Function CalcVbar() As Double
        Dim comp As CComponent, totalMW As Double, SumVbar As Double
        For Each comp In mCol
            totalMW = totalMW + comp.Moles * comp.MW
            SumVbar = SumVbar + comp.Moles * comp.MW * comp.Vbar
        Next comp
        ' MW-weighted mean. Example: 1 mole of MW 100 at Vbar 0.70 and 1 mole of MW 300 at Vbar
        ' 0.75 give (70 + 225) / 400 = 0.7375.
        CalcVbar = SumVbar / totalMW
    End Function

    Function CalcMW() As Double
        Dim comp As CComponent
        For Each comp In mCol
            CalcMW = CalcMW + comp.Moles * comp.MW
        Next comp
    End Function

    Function CountCarbo() As Long
        Dim comp As CComponent
        For Each comp In mCol
            ' Adding Moles into a Long result rounds the running total to a whole number on each
            ' assignment.
            If comp.Carbo <> 0 Then CountCarbo = CountCarbo + comp.Moles
        Next comp
    End Function

    ''' <summary>
    ''' An empty name adds the component without a key, so such entries can repeat. For a name
    ''' already used as a key, only Moles is copied onto the stored object, and the passed object
    ''' with its other values is dropped.
    ''' </summary>
    Sub Add(ByRef comp As CComponent)
        If Len(comp.ComponentName) = 0 Then
            'don't give key
            mCol.Add(comp)
        Else
            If mCol.Contains(comp.ComponentName) Then    'if component already exists, update the existing component
                Dim comp2 As CComponent
                For Each comp2 In mCol
                    If comp2.ComponentName = comp.ComponentName Then
                        comp2.Moles = comp.Moles       'overwrite existing entry
                        Exit For
                    End If
                Next
            Else
                'key supplied
                mCol.Add(comp, comp.ComponentName)
            End If
        End If

    End Sub

    Sub Clear()
        mCol.Clear()
    End Sub

    ''' <summary>
    ''' Integer indexes are 1-based, as in Collection. A string index looks the component up by
    ''' ComponentName.
    ''' </summary>
    Default Public Overridable ReadOnly Property Item(ByVal vntIndexKey As Object) As CComponent
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as an Object
            'Syntax: foo = x.Item(xyz) or foo = x.Item(5)
            Item = mCol(vntIndexKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mCol.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        'this property allows you to enumerate
        'this collection with the For...Each syntax
        GetEnumerator = mCol.GetEnumerator
    End Function

    Sub Remove(ByRef vntIndexKey As Object)
        'used when removing an element from the collection
        'vntIndexKey contains either the Index or Key, which is why
        'it is declared as an Object
        'Syntax: x.Remove(xyz)
        mCol.Remove(vntIndexKey)
    End Sub

    Private Sub Class_Initialize()
        'creates the collection when this class is created
        mCol = New Collection
    End Sub

    ''' <summary>
    ''' The collection must exist before any Add or Calc call, and derived constructors rely on this
    ''' running first.
    ''' </summary>
    Sub New()
        Call Class_Initialize()
    End Sub

    Private Sub Class_Terminate()
        'destroys collection when this class is terminated
        mCol.Clear()
        mCol = Nothing
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate()
    End Sub

End Class
