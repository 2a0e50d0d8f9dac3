''' <summary>
''' Holds the settings and a single result value of an equilibrium experiment (Rho, Vbar, RPM,
''' temperature), and converts that value between sigma, buoyant mass and true molar mass.
''' EquilibriumUnits records the value's unit, EquilibriumDataState records whether it is known, and
''' RPMState records whether RPM is known. Every conversion reads the global CurrentEqExp instead of
''' this instance's own fields, so it uses this instance's values only when this instance is that
''' object. Each conversion checks the source unit and required inputs, shows a message box and
''' returns 0 on failure, and returns its result without storing it.
''' </summary>
Class EqExperimentClass

    'private variables for properties
    Private mdblRho As Double
    Private mdblVbar As Double
    Private mdblRPM As Double
    Private mdblTemp As Double
    Private mdblEquilibriumData As Double
    ''' <summary>
    ''' Names the unit that EquilibriumData is in. Each Calc method accepts only one unit as its
    ''' source.
    ''' </summary>
    Private menumEquilibriumUnits As expEquilUnits
    Private menumEquilibriumDataState As expEquilDataState
    Private menumRPMState As expEquilDataState
    Private mvarExpDate As Date
    Private mstrExpName As String

    'public variables for properties
    Public ID As Integer
    Public SampleID As Integer
    Public BufferID As Integer
    Public DiffusionExptID As Integer
    Public VelocityExptID As Integer
    Public IsDirty As Boolean

    'other public variables for class
    Public Enum expEquilUnits
        expSigma
        expBouyant
        expTrueMass
    End Enum
    Public Enum expEquilDataState
        expUnknown
        expKnown
    End Enum

    ''' <summary>
    ''' Rho, Vbar and temperature start from the program defaults, and the value is taken as a true
    ''' mass. Data and RPM both start unknown, so sigma conversions fail until RPMState and
    ''' EquilibriumDataState are set to expKnown.
    ''' </summary>
    Sub New()
        mdblRho = DefaultRho
        mdblVbar = DefaultVBar
        mdblTemp = DefaultEqTemp
        menumEquilibriumDataState = expEquilDataState.expUnknown
        menumEquilibriumUnits = expEquilUnits.expTrueMass
        menumRPMState = expEquilDataState.expUnknown
    End Sub

    Public Property Vbar() As Double
        Get
            Vbar = mdblVbar
        End Get
        Set(ByVal Value As Double)
            mdblVbar = Value
        End Set
    End Property

    Public Property Temperature() As Double
        Get
            Temperature = mdblTemp
        End Get
        Set(ByVal Value As Double)
            mdblTemp = Value
        End Set
    End Property

    Public Property EquilibriumDataState() As expEquilDataState
        Get
            EquilibriumDataState = menumEquilibriumDataState
        End Get
        Set(ByVal Value As expEquilDataState)
            menumEquilibriumDataState = Value
        End Set
    End Property

    Public Property RPMState() As expEquilDataState
        Get
            RPMState = menumRPMState
        End Get
        Set(ByVal Value As expEquilDataState)
            menumRPMState = Value
        End Set
    End Property

    Public Property Rho() As Double
        Get
            Rho = mdblRho
        End Get
        Set(ByVal Value As Double)
            mdblRho = Value
        End Set
    End Property

    Public Property EquilibriumData() As Double
        Get
            EquilibriumData = mdblEquilibriumData
        End Get
        Set(ByVal Value As Double)
            mdblEquilibriumData = Value
        End Set
    End Property

    Public Property EquilibriumUnits() As expEquilUnits
        Get
            EquilibriumUnits = menumEquilibriumUnits
        End Get
        Set(ByVal Value As expEquilUnits)
            menumEquilibriumUnits = Value
        End Set
    End Property

    Public Property RPM() As Double
        Get
            RPM = mdblRPM
        End Get
        Set(ByVal Value As Double)
            mdblRPM = Value
        End Set
    End Property

#Region "other properties"
    Public Property ExperimentName() As String
        Get
            ExperimentName = mstrExpName
        End Get
        Set(ByVal Value As String)
            mstrExpName = Value
        End Set
    End Property

    Public Property ExpDate() As Date
        Get
            ExpDate = mvarExpDate
        End Get
        Set(ByVal Value As Date)
            mvarExpDate = Value
        End Set
    End Property
#End Region

    Public Function CalcMwFromSigma() As Double
        ' RPM = 0 is refused, as is an unknown RPMState, because RPM is squared in the denominator
        ' below.
        If CurrentEqExp.EquilibriumUnits <> expEquilUnits.expSigma Or CurrentEqExp.RPMState = expEquilDataState.expUnknown Or CurrentEqExp.RPM = 0 Or _
            CurrentEqExp.EquilibriumDataState = expEquilDataState.expUnknown Then
            MsgBox("Error --- unable to convert sigma to molar mass", MsgBoxStyle.Exclamation, TheProgram)
            CalcMwFromSigma = 0
        Else
            ' Divides by (1 − Vbar × Rho) and by (RPM × Pi)². Temperature is offset by DegKelvin
            ' before being multiplied with RGas and BPConst. If Vbar × Rho equals 1, the division
            ' gives an infinite or NaN result, which is returned without a message.
            CalcMwFromSigma = CurrentEqExp.EquilibriumData * RGas * (CurrentEqExp.Temperature + DegKelvin) * BPConst / ((1 - CurrentEqExp.Vbar * CurrentEqExp.Rho) * ((CurrentEqExp.RPM * Pi) ^ 2))
        End If
    End Function

    Public Function CalcMbFromSigma() As Double
        If CurrentEqExp.EquilibriumUnits <> expEquilUnits.expSigma Or CurrentEqExp.RPMState = expEquilDataState.expUnknown Or CurrentEqExp.RPM = 0 Or _
            CurrentEqExp.EquilibriumDataState = expEquilDataState.expUnknown Then
            MsgBox("Error --- unable to convert sigma to buoyant mass", MsgBoxStyle.Exclamation, TheProgram)
            CalcMbFromSigma = 0
        Else
            ' Same as CalcMwFromSigma without the (1 − Vbar × Rho) factor, so buoyant mass does
            ' not depend on Vbar or Rho.
            CalcMbFromSigma = CurrentEqExp.EquilibriumData * RGas * (CurrentEqExp.Temperature + DegKelvin) * BPConst / ((CurrentEqExp.RPM * Pi) ^ 2)
        End If
    End Function

    Public Function CalcMwFromMb() As Double  'calculate molar mass from buoyant mass
        ' RPM is not checked, because this conversion has no rotation term.
        If CurrentEqExp.EquilibriumUnits <> expEquilUnits.expBouyant Or CurrentEqExp.EquilibriumDataState = expEquilDataState.expUnknown Then
            MsgBox("Error --- unable to convert buoyant mass to true mass", MsgBoxStyle.Exclamation, TheProgram)
            CalcMwFromMb = 0
        Else
            ' Example: Vbar 0.73 and Rho 1.0 give a factor of 0.27, so a buoyant mass of 13500
            ' becomes 50000.
            CalcMwFromMb = CurrentEqExp.EquilibriumData / (1 - CurrentEqExp.Vbar * CurrentEqExp.Rho)
        End If
    End Function

    Public Function CalcMbFromMw() As Double  'calculate buoyant mass from molar mass
        If CurrentEqExp.EquilibriumUnits <> expEquilUnits.expTrueMass Or CurrentEqExp.EquilibriumDataState = expEquilDataState.expUnknown Then
            MsgBox("Error --- unable to convert true mass to buoyant mass", MsgBoxStyle.Exclamation, TheProgram)
            CalcMbFromMw = 0
        Else
            ' Inverse of CalcMwFromMb: 50000 × 0.27 = 13500 with the same Vbar and Rho.
            CalcMbFromMw = CurrentEqExp.EquilibriumData * (1 - CurrentEqExp.Vbar * CurrentEqExp.Rho)
        End If
    End Function

    Public Function CalcSigmaFromMb() As Double
        If CurrentEqExp.EquilibriumUnits <> expEquilUnits.expBouyant Or CurrentEqExp.RPMState = expEquilDataState.expUnknown Or CurrentEqExp.RPM = 0 Or _
            CurrentEqExp.EquilibriumDataState = expEquilDataState.expUnknown Then
            MsgBox("Error --- unable to convert buoyant mass to sigma", MsgBoxStyle.Exclamation, TheProgram)
            CalcSigmaFromMb = 0
        Else
            ' Exact inverse of CalcMbFromSigma, taking the source value in buoyant-mass units.
            CalcSigmaFromMb = CurrentEqExp.EquilibriumData * (CurrentEqExp.RPM * Pi) ^ 2 / (RGas * (CurrentEqExp.Temperature + DegKelvin) * BPConst)
        End If
    End Function

    Public Function CalcSigmaFromMw() As Double
        If CurrentEqExp.EquilibriumUnits <> expEquilUnits.expTrueMass Or CurrentEqExp.RPMState = expEquilDataState.expUnknown Or CurrentEqExp.RPM = 0 Or _
            CurrentEqExp.EquilibriumDataState = expEquilDataState.expUnknown Then
            MsgBox("Error --- unable to convert true mass to sigma", MsgBoxStyle.Exclamation, TheProgram)
            CalcSigmaFromMw = 0
        Else
            ' Combines CalcMbFromMw and CalcSigmaFromMb in one step, so it needs the value in
            ' true-mass units and a known, non-zero RPM.
            CalcSigmaFromMw = CurrentEqExp.EquilibriumData * (1 - CurrentEqExp.Vbar * CurrentEqExp.Rho) * (CurrentEqExp.RPM * Pi) ^ 2 / (RGas * (CurrentEqExp.Temperature + DegKelvin) * BPConst)
        End If
    End Function

End Class
