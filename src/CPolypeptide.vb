''' <summary>
''' Extends CComponents with chain-end terms for a polypeptide. For each of NChains chains it adds
''' terminal titrating charge and terminal water mass, and, when the flags are set, TerminiiVolume,
''' Covolume and TerminiiRefraction, on top of the base Moles-weighted sums. The collection is
''' expected to hold AminoAcid objects, which the counting methods read through NameThree. The Calc
''' methods here are Overloads rather than overrides, so they run only through a CPolypeptide-typed
''' reference; a CComponents-typed reference gets the base results without the chain-end terms.
''' </summary>
Friend Class CPolypeptide
    Inherits CComponents


    Private mdblpKAmino As Double
    Private mdblpKCarboxy As Double
    Private mblnTitrateAmino As Boolean
    Private mblnTitrateCarboxy As Boolean
    Private mvarSequence As String
    Private mblnSequenceLoaded As Boolean

    Public NChains As Integer
    Public AddCovolume As Boolean
    Public AddTerminii As Boolean

    ''' <summary>
    ''' The base constructor runs first and creates mCol. Both termini titrate by default, with pKa
    ''' values of 7.35 and 3.9. AddCovolumeByDefault and AddTerminiiVolumeByDefault can switch the
    ''' volume terms on for each new instance.
    ''' </summary>
    Public Sub New()
        mdblpKAmino = 7.35
        mdblpKCarboxy = 3.9
        mblnTitrateAmino = True
        mblnTitrateCarboxy = True
        NChains = 1
        AddCovolume = False
        AddTerminii = False
        If AddCovolumeByDefault = True Then AddCovolume = True
        If AddTerminiiVolumeByDefault = True Then AddTerminii = True
    End Sub

    Public Property TitrateAmino() As Boolean
        Get
            TitrateAmino = mblnTitrateAmino
        End Get
        Set(ByVal Value As Boolean)
            mblnTitrateAmino = Value
        End Set
    End Property

    Public Property TitrateCarboxy() As Boolean
        Get
            TitrateCarboxy = mblnTitrateCarboxy
        End Get
        Set(ByVal Value As Boolean)
            mblnTitrateCarboxy = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds one carboxy group and one amino group per chain to the base charge. Example at pH 7
    ''' with one chain: −(1 − 1/(1+10^3.1)) ≈ −0.999 plus 1/(1+10^−0.35) ≈ 0.691 gives a net of
    ''' about −0.308 before the side groups are counted.
    ''' </summary>
    Overloads Function CalcCharge(Optional ByVal fpH As Double = 7) As Double
        Dim fChainCharge As Double
        If mblnTitrateCarboxy = True Then
            fChainCharge = -(1 - 1 / (1 + 10 ^ (fpH - mdblpKCarboxy)))
            CalcCharge = CalcCharge + NChains * fChainCharge
        End If
        If mblnTitrateAmino = True Then
            fChainCharge = 1 / (1 + 10 ^ (fpH - mdblpKAmino))
            CalcCharge = CalcCharge + NChains * fChainCharge
        End If
        CalcCharge = CalcCharge + MyBase.CalcCharge(fpH)
    End Function

    Overloads Function CalcMW() As Double
        Dim fMWH2OTerminii As Double
        ' One 18.0153 per chain is added only when some amino acid is present, so an empty chain
        ' reports the base MW of 0.
        If CountAA() > 0 Then fMWH2OTerminii = NChains * 18.0153
        CalcMW = fMWH2OTerminii + MyBase.CalcMW()
    End Function

    ''' <summary>
    ''' Rebuilds total volume from the base mean: base CalcVbar × base CalcMW gives back the sum of
    ''' Moles × MW × Vbar. The terminal volume is added to that before dividing by the mass
    ''' including terminal water. Covolume adds volume but no mass, and it is added once rather than
    ''' per chain.
    ''' </summary>
    Overloads Function CalcVbar() As Double
        Dim Protein_MW As Double, fMWTerminii As Double, fVbarTerminii As Double
        If AddTerminii = True Then
            fMWTerminii = NChains * 18.0153
            fVbarTerminii = NChains * TerminiiVolume
        End If
        If AddCovolume Then
            fVbarTerminii = fVbarTerminii + Covolume
        End If

        Protein_MW = MyBase.CalcMW()
        fMWTerminii = fMWTerminii + Protein_MW
        fVbarTerminii = fVbarTerminii + (MyBase.CalcVbar() * Protein_MW)
        CalcVbar = fVbarTerminii / fMWTerminii
    End Function

    ''' <summary>
    ''' Same recombination as CalcVbar, using TerminiiRefraction per chain and no covolume term.
    ''' </summary>
    Overloads Function CalcRefractivity() As Double
        Dim Protein_MW As Double, fMWTerminii As Double, fRefractivityTerminii As Double
        If AddTerminii Then
            fMWTerminii = NChains * 18.0153
            fRefractivityTerminii = NChains * TerminiiRefraction
        End If
        Protein_MW = MyBase.CalcMW()
        fMWTerminii = fMWTerminii + Protein_MW
        fRefractivityTerminii = fRefractivityTerminii + (MyBase.CalcRefractivity() * Protein_MW)
        CalcRefractivity = fRefractivityTerminii / fMWTerminii
    End Function

    Function CountAromatics() As Long
        Dim a As AminoAcid, s As String
        ' Every element must be an AminoAcid, because any other object in mCol fails the cast. HIS
        ' is counted along with TYR, PHE and TRP. The Long result rounds the running total at each
        ' step.
        For Each a In mCol
            s = UCase$(a.NameThree)
            If s = "TYR" Or s = "PHE" Or s = "TRP" Or s = "HIS" Then
                CountAromatics = CountAromatics + a.Moles
            End If
        Next a
    End Function

    Function CountAA() As Long
        Dim a As AminoAcid, s As String
        For Each a In mCol
            s = UCase$(a.NameThree)
            ' Only the code CY2, compared in upper case, counts double.
            If s = "CY2" Then
                CountAA = CountAA + (2 * a.Moles)  'count cystine as two cysteines
            Else
                CountAA = CountAA + a.Moles  'count both cysteine and homocysteine as one
            End If
        Next a
    End Function

    Public Property SequenceLoaded() As Boolean
        Get
            SequenceLoaded = mblnSequenceLoaded
        End Get
        Set(ByVal Value As Boolean)
            mblnSequenceLoaded = Value
        End Set
    End Property

    Public Property Sequence() As String
        Get
            Sequence = mvarSequence
        End Get
        Set(ByVal Value As String)
            mvarSequence = Value
            ' An empty value leaves SequenceLoaded as it was; only a non-empty value sets it.
            If Len(mvarSequence) > 0 Then mblnSequenceLoaded = True
        End Set
    End Property

    Public Property pKaCarboxy() As Double
        Get
            pKaCarboxy = mdblpKCarboxy
        End Get
        Set(ByVal Value As Double)
            mdblpKCarboxy = Value
        End Set
    End Property

    Public Property pKaAmino() As Double
        Get
            pKaAmino = mdblpKAmino
        End Get
        Set(ByVal Value As Double)
            mdblpKAmino = Value
        End Set
    End Property

    Public Property AminoAcids() As Collection
        Get
            AminoAcids = mCol
        End Get
        Set(ByVal Value As Collection)
            ' Replaces the collection that every base Calc method and the enumerator read, and
            ' uses the new Collection as given.
            mCol = Value
        End Set
    End Property

    ''' <summary>
    ''' Same key rule as CComponents.Add, but accepts an AminoAcid.
    ''' </summary>
    Overloads Sub Add(ByRef comp As AminoAcid)
        If Len(comp.ComponentName) = 0 Then
            'don't give key
            mCol.Add(comp)
        Else
            If mCol.Contains(comp.ComponentName) Then    'if component already exists, update the existing component
                Dim comp2 As AminoAcid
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

    ''' <summary>
    ''' Shadows the base indexer so that it returns AminoAcid. Integer indexes stay 1-based.
    ''' </summary>
    Default Public Shadows ReadOnly Property Item(ByVal vntIndexKey As Object) As AminoAcid
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as an Object
            'Syntax: foo = x.Item(xyz) or foo = x.Item(5)
            Item = mCol(vntIndexKey)
        End Get
    End Property

End Class
