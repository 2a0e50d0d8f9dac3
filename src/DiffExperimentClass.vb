' Holds one diffusion experiment and converts among its measured coefficient Dstar (at temperature
' T and buffer viscosity), the 20 C water value D20w, D20w divided by (1 + kD*c), and the Stokes
' radius. Each quantity carries a state that the Calc methods set, and several methods act only
' for a given state, so call order matters: CalcRstokesFromD20w needs D20w first, and
' CalcDstarFromRstokes needs Rstokes in state expUser. ExperimentType decides which of Dstar or
' Rstokes keeps expUser. CalcMWfromSandD combines D20w with sedimentation and sample values from
' globals.
Option Explicit On
Friend Class DiffExperimentClass
    Private mdblViscosity As Double
    Private mdblDstar As Double
    ''' <summary>
    ''' Dstar and Rstokes states use CVelocityExperiment.expSState; expUser is the state the
    ''' Rstokes-based methods require.
    ''' </summary>
    Private menumDstarState As CVelocityExperiment.expSState
    Private mdblD20w As Double
    Private menumD020wState As CVelocityExperiment.expD020wState
    Private mdblRstokes As Double
    Private menumRstokesState As CVelocityExperiment.expSState
    Private mdblConcentration As Double
    Private mdblkD As Double
    Private mdblT As Double
    Private mdblMWfromSandD As Double
    Private menumkDstate As CSample.sampKDState
    Private mvarExpDate As Date
    Private mstrExpName As String

    Public SampleID As Integer
    Public BufferID As Integer

    Public ID As Integer
    Public D_DilutionSeriesID As Integer
    Public EquilibriumExptID As Integer
    Public VelocityExptID As Integer
    Public IsDirty As Boolean

    Private menumMWfromSDstate As MWfromSDstate

    ''' <summary>
    ''' kDstate starts at sampDefault, which turns every kD correction in this class off until it is
    ''' changed.
    ''' </summary>
    Public Sub New()
        menumkDstate = CSample.sampKDState.sampDefault
        mdblkD = DefaultkD
        mdblT = DefaultDiffTemp
        mdblViscosity = DefaultVisc
    End Sub
    Public Property ExperimentName() As String
        Get
            Return mstrExpName
        End Get
        Set(ByVal value As String)
            mstrExpName = value
        End Set
    End Property
    Public Property ExpDate() As Date
        Get
            Return mvarExpDate
        End Get
        Set(ByVal value As Date)
            mvarExpDate = value
        End Set
    End Property
    Public Property MWfromSandDstate() As MWfromSDstate
        Get
            Return Me.menumMWfromSDstate
        End Get
        Set(ByVal Value As MWfromSDstate)
            menumMWfromSDstate = Value
        End Set
    End Property
    Public Enum MWfromSDstate
        expUnknown = 0
        expCalculated = 1
    End Enum

    Public Property MWfromSandD() As Double
        Get
            Return mdblMWfromSandD
        End Get
        Set(ByVal Value As Double)
            mdblMWfromSandD = Value
        End Set
    End Property
    Public Property Temperature() As Double
        Get
            Return mdblT
        End Get
        Set(ByVal Valu As Double)
            mdblT = Valu
        End Set
    End Property
    Public Enum expDiffExpType
        expMeasuredD = 0
        expMeasuredRadius = 1
    End Enum
    Private menumExpType As expDiffExpType
    Public Property ExperimentType() As expDiffExpType
        Get
            Return menumExpType
        End Get
        Set(ByVal value As expDiffExpType)
            menumExpType = value
            ' Switching type demotes the other quantity's expUser state to expUnknown, so after
            ' choosing measured D the Rstokes-based methods zero their results.
            Select Case value
                Case expDiffExpType.expMeasuredD
                    If menumRstokesState = CVelocityExperiment.expSState.expUser Then menumRstokesState = CVelocityExperiment.expSState.expUnknown
                Case Else
                    If menumDstarState = CVelocityExperiment.expSState.expUser Then menumDstarState = CVelocityExperiment.expSState.expUnknown
            End Select

        End Set
    End Property
    ''' <summary>
    ''' Separate from menumD020wState: CalcD20w and the Rstokes methods set this one (own enum),
    ''' while the kD-corrected methods set the CVelocityExperiment.expD020wState field.
    ''' </summary>
    Private menumD20wState As expD20wState
    Public Enum expD20wState
        expCalculated = -1
        expUnknown = 0
        expFromDstar = 1
    End Enum
    Public Property D020wState() As CVelocityExperiment.expD020wState
        Get
            Return menumD020wState
        End Get
        Set(ByVal value As CVelocityExperiment.expD020wState)
            menumD020wState = value
        End Set
    End Property
    Public Property DstarState() As CVelocityExperiment.expSState
        Get
            Return menumDstarState
        End Get
        Set(ByVal value As CVelocityExperiment.expSState)
            menumDstarState = value
        End Set
    End Property
    Public Property kD() As Double
        Get
            Return mdblkD
        End Get
        Set(ByVal value As Double)
            mdblkD = value
        End Set
    End Property
    Public Property kDstate() As CSample.sampKDState
        Get
            Return menumkDstate
        End Get
        Set(ByVal Valu As CSample.sampKDState)
            menumkDstate = Valu
        End Set
    End Property
    Public Property D20w() As Double
        Get
            Return mdblD20w
        End Get
        Set(ByVal value As Double)
            mdblD20w = value
        End Set
    End Property

    Public Property Concentration() As Double
        Get
            Return mdblConcentration
        End Get
        Set(ByVal Valu As Double)
            mdblConcentration = Valu
        End Set
    End Property

    Public Property Rstokes() As Double
        Get
            Return mdblRstokes
        End Get
        Set(ByVal value As Double)
            mdblRstokes = value
        End Set
    End Property
    Public Property RstokesState() As CVelocityExperiment.expSState
        Get
            Return menumRstokesState
        End Get
        Set(ByVal Valu As CVelocityExperiment.expSState)
            menumRstokesState = Valu
        End Set
    End Property
    Public Property Viscosity() As Double
        Get
            Return mdblViscosity
        End Get
        Set(ByVal value As Double)
            mdblViscosity = value
        End Set
    End Property

    Public Property Dstar() As Double
        Get
            Return mdblDstar
        End Get
        Set(ByVal value As Double)
            mdblDstar = value
        End Set
    End Property

    Public Property D20wState() As expD20wState
        Get
            Return menumD20wState
        End Get
        Set(ByVal value As expD20wState)
            menumD20wState = value
        End Set
    End Property

    Public Sub CalcD20w()
        ' Corrects Dstar by the viscosity ratio and absolute-temperature ratio; e.g. when T +
        ' DegKelvin is 293.15 and Viscosity equals Vis20Water, D20w equals Dstar, and a buffer
        ' twice as viscous doubles it. A zero result leaves the state as it was.
        mdblD20w = mdblDstar * mdblViscosity * 293.15 / (Vis20Water * (mdblT + DegKelvin))
        If mdblD20w > 0 Then menumD20wState = expD20wState.expFromDstar
    End Sub
    ''' <summary>
    ''' Overwrites the D20w from CalcD20w. The kD division runs only for positive concentration and
    ''' a kDstate other than sampDefault, e.g. kD 0.01 and c 5 divide by 1.05; expFromKD is set
    ''' whenever the result is positive, even with no division.
    ''' </summary>
    Public Sub CalcD020w()
        CalcD20w()
        If mdblConcentration > 0.0 And Me.menumkDstate <> CSample.sampKDState.sampDefault Then mdblD20w /= (1 + mdblkD * mdblConcentration)
        If mdblD20w > 0 Then menumD020wState = CVelocityExperiment.expD020wState.expFromKD
    End Sub
    Public Sub CalcRstokesFromD20w()
        ' Any known D20wState qualifies, whether from Dstar or calculated from Rstokes; D20w must
        ' be nonzero here.
        If menumD20wState <> expD20wState.expUnknown Then
            ' Rstokes is inversely proportional to D20w. An unknown D20wState zeroes it instead.
            mdblRstokes = 4.0473725435E-14 / (18.84955592153876 * mdblD20w * Vis20Water)
            menumRstokesState = CVelocityExperiment.expSState.expCalculated
        Else
            mdblRstokes = 0
            menumRstokesState = CVelocityExperiment.expSState.expUnknown
        End If
    End Sub
    Public Sub CalcDstarFromRstokes()
        If Me.RstokesState = CVelocityExperiment.expSState.expUser Then
            ' Unlike the D20w path, this uses the experiment's own temperature and viscosity.
            mdblDstar = 1.380649E-16 * (mdblT + DegKelvin) / (18.84955592153876 * mdblRstokes * mdblViscosity)
            ' When D20w was last kD-corrected, multiplying by (1 + kD*c) gives the value at
            ' concentration c, the reverse of the division in CalcD020w.
            If menumD020wState = CVelocityExperiment.expD020wState.expFromKD And mdblConcentration > 0.0 And Me.menumkDstate <> CSample.sampKDState.sampDefault Then
                mdblDstar *= 1 + mdblkD * mdblConcentration
            End If
            menumDstarState = CVelocityExperiment.expSState.expCalculated
        Else
            mdblDstar = 0
            menumDstarState = CVelocityExperiment.expSState.expUnknown
        End If
    End Sub
    Public Sub CalcD20wFromRstokes()
        If Me.RstokesState = CVelocityExperiment.expSState.expUser Then
            ' Same constant and factor as CalcRstokesFromD20w, so the two invert each other: a
            ' given Rstokes yields the D20w that maps back to it. Temperature and buffer viscosity
            ' do not enter.
            mdblD20w = 4.0473725435E-14 / (18.84955592153876 * mdblRstokes * Vis20Water)
            menumD20wState = expD20wState.expCalculated
        Else
            mdblD20w = 0
            menumD20wState = expD20wState.expUnknown

        End If
    End Sub
    ''' <summary>
    ''' Unlike CalcD020w, this sets expFromKD even when D20w was zeroed for lack of an expUser
    ''' Rstokes.
    ''' </summary>
    Public Sub CalcD020wFromRstokes()
        CalcD20wFromRstokes()
        If mdblConcentration > 0.0 And Me.menumkDstate <> CSample.sampKDState.sampDefault Then mdblD20w /= (1 + mdblkD * mdblConcentration)
        menumD020wState = CVelocityExperiment.expD020wState.expFromKD
    End Sub
    ''' <summary>
    ''' Reads S20w from the global CurrentVelExp and VBar20 from CurrentSample, so both must be set
    ''' first; only D20w is checked, and a non-positive D20w gives 0 with state expUnknown.
    ''' </summary>
    Public Sub CalcMWfromSandD()
        If mdblD20w > 0 Then
            mdblMWfromSandD = CurrentVelExp.S20w * R * 0.0029315 / (mdblD20w * (1.0 - _
            CurrentSample.VBar20 * Rho20Water))
            menumMWfromSDstate = MWfromSDstate.expCalculated
        Else
            mdblMWfromSandD = 0
            menumMWfromSDstate = MWfromSDstate.expUnknown
        End If
    End Sub
End Class
