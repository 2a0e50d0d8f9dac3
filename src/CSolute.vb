''' <summary>
''' Describes one buffer solute by name, molar mass, concentration and molarity, and holds three
''' coefficient sets from which it computes the solute's contribution to refractive index, viscosity
''' and density. Each Calc method checks its Is...Data flag, evaluates a polynomial in Molarity, and
''' reports through ByRef arguments whether Molarity exceeds that set's MaxC. The calculations read
''' only Molarity, so a caller working with Concentration and ConcentrationUnits must set Molarity
''' before calling them.
''' </summary>
Friend Class CSolute

    Private mvarDensityData As CSoluteData
    Private mvarViscosityData As CSoluteData
    Private mvarRefractionData As CSoluteData
    ''' <summary>
    ''' Each flag decides whether the matching Calc method evaluates its coefficients at all. New
    ''' creates all three CSoluteData objects, so these flags, rather than Nothing checks, mark data
    ''' as available.
    ''' </summary>
    Private mblnIsDensityData As Boolean
    Private mblnIsViscosityData As Boolean
    Private mblnIsRefractionData As Boolean
    Private mstrName As String
    Private mdblMolarity As Double
    Private mdblMW As Double
    Private mdblLiquidDensity As Double
    Private mdblConcentration As Double
    Private menumConcUnits As bufConcentrationUnits

    Public Enum bufConcentrationUnits
        concMolar
        concMgPerMl
        concGPerMl
        concMolal
        concPercentByWeight
        concPercentByVolume
    End Enum


    Public Property MW() As Double
        Get
            MW = mdblMW
        End Get
        Set(ByVal Value As Double)
            mdblMW = Value
        End Set
    End Property

    Public Property LiquidDensity() As Double
        Get
            LiquidDensity = mdblLiquidDensity
        End Get
        Set(ByVal Value As Double)
            mdblLiquidDensity = Value
        End Set
    End Property

    Public Property Concentration() As Double
        Get
            Concentration = mdblConcentration
        End Get
        Set(ByVal Value As Double)
            mdblConcentration = Value
        End Set
    End Property

    Public Property ConcentrationUnits() As bufConcentrationUnits
        Get
            ConcentrationUnits = menumConcUnits
        End Get
        Set(ByVal Value As bufConcentrationUnits)
            menumConcUnits = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Name = mstrName
        End Get
        Set(ByVal Value As String)
            mstrName = Value
        End Set
    End Property

    Public Property Molarity() As Double
        Get
            Molarity = mdblMolarity
        End Get
        Set(ByVal Value As Double)
            mdblMolarity = Value
        End Set
    End Property

    Public Property IsRefractionData() As Boolean
        Get
            IsRefractionData = mblnIsRefractionData
        End Get
        Set(ByVal Value As Boolean)
            mblnIsRefractionData = Value
        End Set
    End Property

    Public Property IsViscosityData() As Boolean
        Get
            IsViscosityData = mblnIsViscosityData
        End Get
        Set(ByVal Value As Boolean)
            mblnIsViscosityData = Value
        End Set
    End Property

    Public Property IsDensityData() As Boolean
        Get
            IsDensityData = mblnIsDensityData
        End Get
        Set(ByVal Value As Boolean)
            mblnIsDensityData = Value
        End Set
    End Property

    Public Property RefractionData() As CSoluteData
        Get
            RefractionData = mvarRefractionData
        End Get
        Set(ByVal Value As CSoluteData)
            mvarRefractionData = Value
        End Set
    End Property

    Public Property ViscosityData() As CSoluteData
        Get
            ViscosityData = mvarViscosityData
        End Get
        Set(ByVal Value As CSoluteData)
            mvarViscosityData = Value
        End Set
    End Property


    Public Property DensityData() As CSoluteData
        Get
            ' Creates the object on first read if a caller had set it to Nothing, so DensityData
            ' never returns Nothing. The refraction and viscosity getters have no such guard.
            If mvarDensityData Is Nothing Then mvarDensityData = New CSoluteData
            DensityData = mvarDensityData
        End Get
        Set(ByVal Value As CSoluteData)
            mvarDensityData = Value
        End Set
    End Property


    ''' <summary>
    ''' With no refraction data the result is 0, bOutOfRange is True and fMaxC keeps the caller's
    ''' value, so the flag alone does not tell missing data apart from excess molarity.
    ''' </summary>
    Public Function CalcRefractionIncrement(ByRef bOutOfRange As Boolean, ByRef fMaxC As Double) As Double
        'Returns the refraction increment relative to that of water (n-1.333)
        If mblnIsRefractionData = False Then
            bOutOfRange = True
        Else
            ' Polynomial in molarity M: a − 1.333 + b·10⁻³·√M + c·10⁻²·M + d·10⁻³·M² + e·10⁻⁴·M³ +
            ' f·10⁻⁶·M⁴. Example: a = 1.340, c = 1, other coefficients 0 and M = 0.5 give 0.007 +
            ' 0.005 = 0.012. A negative Molarity makes the square root NaN.
            CalcRefractionIncrement = mvarRefractionData.a - 1.333 + (mvarRefractionData.b * 0.001 * Math.Sqrt(mdblMolarity)) + _
                        (mvarRefractionData.c * 0.01 * mdblMolarity) + (mvarRefractionData.d * 0.001 * mdblMolarity * mdblMolarity) + _
                        (mvarRefractionData.e * 0.0001 * mdblMolarity * mdblMolarity * mdblMolarity) + (mvarRefractionData.f * 0.000001 * mdblMolarity * mdblMolarity * mdblMolarity * mdblMolarity)
            fMaxC = mvarRefractionData.MaxC
            ' The value is still returned when out of range, since the flag only warns. With MaxC
            ' left at 0, any positive molarity is flagged.
            If mdblMolarity > fMaxC Then
                bOutOfRange = True
            Else
                bOutOfRange = False
            End If
        End If
    End Function

    Public Function CalcViscosityIncrement(ByRef bOutOfRange As Boolean, ByRef fMaxC As Double) As Double
        'Returns the viscosity increment relative to that of water
        If mblnIsViscosityData = False Then
            bOutOfRange = True
        Else
            ' Same form without the f term, with 1 subtracted from a instead of 1.333, and the
            ' whole sum scaled by Vis20Water.
            CalcViscosityIncrement = Vis20Water * (mvarViscosityData.a - 1 + (mvarViscosityData.b * 0.001 * Math.Sqrt(mdblMolarity)) + _
                    (mvarViscosityData.c * 0.01 * mdblMolarity) + (mvarViscosityData.d * 0.001 * mdblMolarity * mdblMolarity) + _
                    (mvarViscosityData.e * 0.0001 * mdblMolarity * mdblMolarity * mdblMolarity))
            fMaxC = mvarViscosityData.MaxC
            If mdblMolarity > fMaxC Then
                bOutOfRange = True
            Else
                bOutOfRange = False
            End If
        End If
    End Function

    Public Function CalcDensityIncrement(ByRef blnOutOfRange As Boolean, ByRef fMaxC As Double) As Double
        If mblnIsDensityData = False Then
            blnOutOfRange = True
        Else
            ' Same six-term form as the refraction polynomial, with 0.9982 subtracted from a in
            ' place of 1.333.
            CalcDensityIncrement = mvarDensityData.a - 0.9982 + (mvarDensityData.b * 0.001 * Math.Sqrt(mdblMolarity)) + _
                        (mvarDensityData.c * 0.01 * mdblMolarity) + (mvarDensityData.d * 0.001 * mdblMolarity * mdblMolarity) + _
                        (mvarDensityData.e * 0.0001 * mdblMolarity * mdblMolarity * mdblMolarity) + (mvarDensityData.f * 0.000001 * mdblMolarity * mdblMolarity * mdblMolarity * mdblMolarity)
            fMaxC = mvarDensityData.MaxC
            If mdblMolarity > fMaxC Then
                blnOutOfRange = True
            Else
                blnOutOfRange = False
            End If
        End If
    End Function

    Private Sub Class_Terminate()
        mvarDensityData = Nothing
        mvarViscosityData = Nothing
        mvarRefractionData = Nothing
    End Sub

    ''' <summary>
    ''' All three coefficient sets start as new objects with zero coefficients, and the units
    ''' default to concMolar.
    ''' </summary>
    Sub New()
        menumConcUnits = bufConcentrationUnits.concMolar
        mvarDensityData = New CSoluteData
        mvarViscosityData = New CSoluteData
        mvarRefractionData = New CSoluteData
        menumConcUnits = bufConcentrationUnits.concMolar
    End Sub

End Class
