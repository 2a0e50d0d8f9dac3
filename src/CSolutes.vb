Friend Class CSolutes
    Implements IEnumerable

    '''''<summary>
    '''''local variable to hold collection
    '''''</summary>
    Private mCol As Collection

    Public Sub Clear()
        'remove all members from the collection
        mCol.Clear()

    End Sub
    '''''<summary>
    '''''Creates a new CSolute object and sets its variables in the Solutes Collection
    '''''</summary>
    '''''<remarks>The Factory for the CSolute object</remarks>
    Public Function Add(ByRef DensityData As CSoluteData, ByRef ViscosityData As CSoluteData, ByRef RefractionData As CSoluteData, _
            IsDensityData As Boolean, IsViscosityData As Boolean, IsRefractionData As Boolean, Molarity As Single, _
            MW As Double, LiquidDensity As Double, Concentration As Double, _
            ConcentrationUnits As CSolute.bufConcentrationUnits, Optional sKey As String = "") As CSolute
        'create a new object
        Dim objNewMember As CSolute
        objNewMember = New CSolute

        'set the properties passed into the method
        If IsReference(DensityData) Then
            objNewMember.DensityData = DensityData
        Else
            objNewMember.DensityData = DensityData
        End If
        If IsReference(ViscosityData) Then
            objNewMember.ViscosityData = ViscosityData
        Else
            objNewMember.ViscosityData = ViscosityData
        End If
        If IsReference(RefractionData) Then
            objNewMember.RefractionData = RefractionData
        Else
            objNewMember.RefractionData = RefractionData
        End If
        objNewMember.IsDensityData = IsDensityData
        objNewMember.IsViscosityData = IsViscosityData
        objNewMember.IsRefractionData = IsRefractionData
        objNewMember.Molarity = Molarity
        objNewMember.MW = MW
        objNewMember.LiquidDensity = LiquidDensity
        objNewMember.Concentration = Concentration
        objNewMember.ConcentrationUnits = ConcentrationUnits

        ' An empty key adds the solute without a key. A key that is already in the collection
        ' makes Collection.Add throw an ArgumentException, unlike the merging overload below.
        If Len(sKey) = 0 Then
            mCol.Add(objNewMember)
        Else
            mCol.Add(objNewMember, sKey)
        End If

        'return the object created
        Add = objNewMember
    End Function

    ''' <summary>
    ''' A named solute that is already present is not stored again. Only Molarity, Concentration and
    ''' ConcentrationUnits are copied onto the existing entry, and its other data stay as they were.
    ''' An unnamed solute is added without a key, so unnamed entries can repeat.
    ''' </summary>
    Public Sub Add(ByRef comp As CSolute)
        Dim oSol As CSolute
        If Len(comp.Name) = 0 Then
            mCol.Add(comp)
        Else
            ' Contains checks keys, so this finds only solutes that were added with their name as
            ' the key.
            If mCol.Contains(comp.Name) Then
                For Each oSol In mCol
                    If oSol.Name = comp.Name Then
                        oSol.Molarity = comp.Molarity
                        oSol.Concentration = comp.Concentration
                        oSol.ConcentrationUnits = comp.ConcentrationUnits
                        Exit For
                    End If
                Next oSol
            Else
                mCol.Add(comp, comp.Name)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Numeric indexes are 1-based, as in the Visual Basic Collection.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Object) As CSolute
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mCol.Item(vntIndexKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mCol.Count
        End Get
    End Property
    '''''<summary>
    '''''returns a new enumerator
    '''''</summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
        'this property allows you to enumerate
        'this collection with the For...Each syntax
        GetEnumerator = mCol.GetEnumerator
    End Function

    ''' <summary>
    ''' A numeric index above Count is ignored. An index below 1, or an unknown key, is passed on to
    ''' Collection.Remove, which throws.
    ''' </summary>
    Public Sub Remove(ByRef vntIndexKey As Object)
        'used when removing an element from the collection
        'vntIndexKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)

        If IsNumeric(vntIndexKey) AndAlso vntIndexKey > mCol.Count Then
            Exit Sub
        End If
        mCol.Remove(vntIndexKey)
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mCol = New Collection
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'empties the collection when this class is terminated
        mCol.Clear()
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

End Class
