' Holds the measured and derived values of one velocity experiment (sedimentation, diffusion,
' molecular weight, buoyant mass, Stokes radius), each paired with a state enum recording where
' the value came from. The constructor seeds the buffer, vbar and concentration-coefficient
' defaults, and the Calc methods turn raw Sstar and Dstar into 20-degree water values and
' zero-concentration values. After CalcS020w or CalcD020w the S20w and D20w fields hold the
' extrapolated numbers, which CalcD20wFromS20wAndM, CalcMWfromSandD and CalcMbFromSandD then read.
' CalcD20wFromS20wAndM may copy molecular weight from the shared CurrentSample object.
Imports System.Data.SqlClient
Imports LarcomAndYoung.Windows.Forms.ReSize

Friend Class CVelocityExperiment
    Private mdblTemperature As Double
    Private mdblRho As Double
    Private mdblViscosity As Double
    Private mdblMb As Double
    ''' <summary>
    ''' Backs Sstar; the value at experimental temperature and buffer that CalcS20w corrects.
    ''' </summary>
    Private mdblS As Double
    ''' <summary>
    ''' Overwritten in place by CalcS020w, so after that call it holds the zero-concentration value
    ''' while S20wState still reads expFromSstar.
    ''' </summary>
    Private mdblS20w As Double
    Private mdblConcentration As Double
    Private mdblMW As Double
    ''' <summary>
    ''' Backs Dstar; written by the user or by CalcDfromSandM.
    ''' </summary>
    Private mdblD As Double
    ''' <summary>
    ''' Like mdblS20w, CalcD020w divides this in place, and S020w- or D020w-based logic elsewhere
    ''' reads it as the extrapolated value.
    ''' </summary>
    Private mdblD20w As Double
    Private mdblRStokes As Double
    Private mvarExpDate As Date
    Private mdblVbar As Double
    Private mdblKs As Double
    Private mdblKD As Double
    Private menumKsState As CSample.sampKsState
    Private menumKdState As CSample.sampKDState
    Private mstrExpName As String
    Public ID As Integer
    Public SampleID As Integer
    Public BufferID As Integer
    Public DiffusionExptID As Integer
    Public EquilibriumExptID As Integer
    Public s_DilutionSeriesID As Integer
    Public D_DilutionSeriesID As Integer
    Public IsDirty As Boolean
    Private menumS20wState As expS20wState
    Private menumD20wState As expD20wState
    Private menumVelExpType As expVelExpType
    Private menumDState As expSState
    Private menumSState As expSState
    Private menumS020wState As expS020wState
    Private menumD020wState As expD020wState
    Private menumRStokesState As expSState
    Private menumMbState As expSState
    Private menumMWState As CSample.sampMWState

    ''' <summary>
    ''' States not set here keep the enum's zero value, which is expUnknown in every exp enum, and
    ''' ExperimentType starts as expSonly.
    ''' </summary>
    Public Sub New()

        menumKdState = CSample.sampKDState.sampDefault
        mdblKD = DefaultkD
        menumKsState = CSample.sampKsState.sampDefault
        mdblKs = DefaultkS
        menumMWState = CSample.sampMWState.sampUnknown
        mdblVbar = DefaultVBar
        mdblTemperature = DefaultVelTemp
        mdblViscosity = DefaultVisc
        mdblRho = DefaultRho

    End Sub

    Public Enum expVelExpType
        expSonly
        expSandM
        expSandD
    End Enum
    ''' <summary>
    ''' expCalculated is -1 so that expUnknown lands on 0, the default of a freshly created field.
    ''' </summary>
    Public Enum expS20wState
        expCalculated = -1
        expUnknown
        expFromSstar
    End Enum
    Public Enum expD20wState
        expCalculated = -1
        expUnknown
        expFromDstar
    End Enum
    Public Enum expSState
        expCalculated = -1
        expUnknown
        expUser
    End Enum
    Public Enum expS020wState
        expCalculated = -1
        expUnknown
        expUser
        expFromKs
        expFromFit
    End Enum
    Public Enum expD020wState
        expCalculated = -1
        expUnknown
        expUser
        expFromKD
        expFromFit
    End Enum

    Public Property ExperimentName As String
        Get
            Return mstrExpName
        End Get
        Set(value As String)
            mstrExpName = value
        End Set
    End Property
    ''' <summary>
    ''' Changing the type only downgrades states that the new type cannot supply; the stored numbers
    ''' stay as they were.
    ''' </summary>
    Public Property ExperimentType As expVelExpType
        Get
            Return menumVelExpType
        End Get
        Set(value As expVelExpType)
            menumVelExpType = value
            Select Case value
                Case expVelExpType.expSonly
                    ' With s only, neither a user-entered D nor an exact molecular weight is kept
                    ' as known.
                    If menumDState = expSState.expUser Then menumDState = expSState.expUnknown
                    If menumMWState = CSample.sampMWState.sampExact Then menumMWState = CSample.sampMWState.sampUnknown
                Case expVelExpType.expSandM
                    If menumDState = expSState.expUser Then menumDState = expSState.expUnknown
                Case expVelExpType.expSandD
                    ' An s-and-D experiment derives molecular weight from s over D, so an exact MW
                    ' state is dropped to unknown.
                    If menumMWState = CSample.sampMWState.sampExact Then menumMWState = CSample.sampMWState.sampUnknown
            End Select
        End Set
    End Property
    Public Property Ks As Double
        Get
            Return mdblKs
        End Get
        Set(value As Double)
            mdblKs = value
        End Set
    End Property
    Public Property KsState As CSample.sampKsState
        Get
            Return menumKsState
        End Get
        Set(value As CSample.sampKsState)
            menumKsState = value
        End Set
    End Property
    Public Property KD As Double
        Get
            Return mdblKD
        End Get
        Set(value As Double)
            mdblKD = value
        End Set
    End Property
    Public Property KDState As CSample.sampKDState
        Get
            Return menumKdState
        End Get
        Set(value As CSample.sampKDState)
            menumKdState = value
        End Set
    End Property
    Public Property S020wState As expS020wState
        Get
            Return menumS020wState
        End Get
        Set(value As expS020wState)
            menumS020wState = value
        End Set
    End Property
    Public Property S20wState As expS20wState
        Get
            Return menumS20wState
        End Get
        Set(value As expS20wState)
            menumS20wState = value
        End Set
    End Property
    Public Property D20wState As expD20wState
        Get
            Return menumD20wState
        End Get
        Set(value As expD20wState)
            menumD20wState = value
        End Set
    End Property
    Public Property D020wState As expD020wState
        Get
            Return menumD020wState
        End Get
        Set(value As expD020wState)
            menumD020wState = value
        End Set
    End Property
    Public Property Vbar As Double
        Get
            Return mdblVbar
        End Get
        Set(value As Double)
            mdblVbar = value
        End Set
    End Property
    Public Property MWState As CSample.sampMWState
        Get
            Return menumMWState
        End Get
        Set(value As CSample.sampMWState)
            menumMWState = value
        End Set
    End Property
    Public Property MbState As expSState
        Get
            Return menumMbState
        End Get
        Set(value As expSState)
            menumMbState = value
        End Set
    End Property
    Public Property RStokesState As expSState
        Get
            Return menumRStokesState
        End Get
        Set(value As expSState)
            menumRStokesState = value
        End Set
    End Property
    Public Property SState As expSState 'is SState determined through s20w calculation, or is it user defined?
        Get
            Return menumSState
        End Get
        Set(value As expSState)
            menumSState = value
        End Set
    End Property
    Public Property DState As expSState 'Is DState determined through calculation, or is it user defined?
        Get
            Return menumDState
        End Get
        Set(value As expSState)
            menumDState = value
        End Set
    End Property
    Public Property ExpDate As Date
        Get
            Return mvarExpDate
        End Get
        Set(value As Date)
            mvarExpDate = value
        End Set
    End Property
    Public Property RStokes As Double
        Get
            Return mdblRStokes
        End Get
        Set(value As Double)
            mdblRStokes = value
        End Set
    End Property
    Public Property Dstar As Double
        Get
            Return mdblD
        End Get
        Set(value As Double)
            mdblD = value
        End Set
    End Property
    Public Property D20w As Double
        Get
            Return mdblD20w
        End Get
        Set(value As Double)
            mdblD20w = value
        End Set
    End Property
    Public Property MW As Double
        Get
            Return mdblMW
        End Get
        Set(value As Double)
            mdblMW = value
        End Set
    End Property
    Public Property Concentration As Double
        Get
            Return mdblConcentration
        End Get
        Set(value As Double)
            mdblConcentration = value
        End Set
    End Property
    Public Property Sstar As Double
        Get
            Return mdblS
        End Get
        Set(value As Double)
            mdblS = value
        End Set
    End Property
    Public Property S20w As Double
        Get
            Return mdblS20w
        End Get
        Set(value As Double)
            mdblS20w = value
        End Set
    End Property
    Public Property Mb As Double
        Get
            Return mdblMb
        End Get
        Set(value As Double)
            mdblMb = value
        End Set
    End Property
    Public Property Viscosity As Double
        Get
            Return mdblViscosity
        End Get
        Set(value As Double)
            mdblViscosity = value
        End Set
    End Property
    Public Property Rho As Double
        Get
            Return mdblRho
        End Get
        Set(value As Double)
            mdblRho = value
        End Set
    End Property
    Public Property Temperature As Double
        Get
            Return mdblTemperature
        End Get
        Set(value As Double)
            mdblTemperature = value
        End Set
    End Property

#Region "Calculations"
    ''' <summary>
    ''' Multiplies Sstar by the viscosity ratio and the ratio of buoyancy terms. The 20-degree term
    ''' uses vbar raised by 0.000425 per degree the experiment ran below 20, while the experimental
    ''' term uses the unadjusted vbar with the buffer density.
    ''' </summary>
    Public Sub CalcS20w()
        'Member of CVelocityExperiment
        'Calculate S20w from Sstar
        mdblS20w = mdblS * (1 - (mdblVbar + 0.000425 * (20 - mdblTemperature)) * Rho20Water) * mdblViscosity / ((1 - mdblVbar * mdblRho) * Vis20Water)
        ' A zero result leaves the previous S20w state unchanged rather than marking it.
        If mdblS20w <> 0 Then menumS20wState = expS20wState.expFromSstar
    End Sub
    ''' <summary>
    ''' Calls CalcS20w first, so callers need not; any S20w value set by hand is recomputed from
    ''' Sstar. For example, S20w 4.0 with Ks 0.01 and concentration 5 gives a divisor of 0.95 and a
    ''' stored value of about 4.21. With concentration 0 the divisor is 1, and the value is
    ''' unchanged but still flagged expFromKs.
    ''' </summary>
    Public Sub CalcS020w()
        CalcS20w()
        'Member of CVelocityExperiment
        'calculates S020w from S20w
        If menumKsState <> CSample.sampKsState.sampUnknown Then
            mdblS20w /= (1 - mdblKs * mdblConcentration)
            If mdblS20w <> 0 Then menumS020wState = expS020wState.expFromKs
        End If
    End Sub
    ''' <summary>
    ''' Scales Dstar by the viscosity ratio and by 293.15 over the experiment's absolute
    ''' temperature.
    ''' </summary>
    Public Sub CalcD20w()
        'Element of CVelocityExperiment
        'Calculates D20w from Dstar
        mdblD20w = mdblD * mdblViscosity * 293.15 / (Vis20Water * (mdblTemperature + DegKelvin))
        If mdblD20w <> 0 Then menumD20wState = expD20wState.expFromDstar
    End Sub
    ''' <summary>
    ''' Unlike CalcS020w this needs a positive concentration, so at zero concentration D20w stays as
    ''' computed and the D020w state is not touched. For example, D20w 6.0 with KD 0.02 and
    ''' concentration 5 divides by 1.1, giving about 5.45.
    ''' </summary>
    Public Sub CalcD020w()
        CalcD20w()
        'Member of CVelocityExperiment
        'calculate D020w from D20w
        If mdblConcentration > 0 And menumKdState <> CSample.sampKDState.sampUnknown Then
            mdblD20w /= (1 + mdblKD * mdblConcentration)
            If mdblD20w <> 0 Then menumD020wState = expD020wState.expFromKD
        End If
    End Sub
    ''' <summary>
    ''' Uses the raw Sstar, experimental temperature and buffer density rather than the 20-degree
    ''' values, and marks D as calculated whatever the result.
    ''' </summary>
    Public Sub CalcDfromSandM()
        'Element of CVelocityExperiment
        'calculates D from S and M
        mdblD = mdblS * 8314461815324.0 * (mdblTemperature + DegKelvin) / (mdblMW * (1 - mdblVbar * mdblRho)) 'in units of 10^-13 cm^2/s
        menumDState = expSState.expCalculated
    End Sub
    ''' <summary>
    ''' Needs a molecular weight. If this experiment has none, it takes a known, positive one from
    ''' CurrentSample along with its state. Otherwise it zeroes D20w, marks D unknown and stops.
    ''' </summary>
    Public Sub CalcD20wFromS20wAndM()
        'Element of CVelocityExperiment
        'calculates D20w from S20w and M
        If menumMWState = CSample.sampMWState.sampUnknown Or mdblMW = 0 Then
            If CurrentSample.MWState <> CSample.sampMWState.sampUnknown And CurrentSample.MW > 0 Then
                MW = CurrentSample.MW
                MWState = CurrentSample.MWState
            Else
                menumDState = expSState.expUnknown
                mdblD20w = 0
                Exit Sub
            End If
        End If
        ' Applies the same vbar temperature adjustment and 20-degree water density that CalcS20w
        ' uses, so S20w must already be computed for the result to mean anything.
        mdblD20w = 0.00001 * mdblS20w * 8314461815324.0 * 293.15 / (mdblMW * (1 - (mdblVbar + 0.000425 * (20 - mdblTemperature)) * Rho20Water))
        ' When S20w is a zero-concentration value, the D20w just computed is one too, so the D020w
        ' state is set. Otherwise it is only a D20w, and any D020w claim is cleared.
        If menumS020wState = expS020wState.expFromKs Or menumS020wState = expS020wState.expUser Or menumS020wState = expS020wState.expFromFit Then
            menumD020wState = expD020wState.expCalculated
        Else
            menumD020wState = expD020wState.expUnknown
            menumD20wState = expD20wState.expCalculated
        End If

    End Sub
    Public Sub CalcMWfromSandD()
        'calculates M from S and D
        'Calcualting from S and D may be a source of error because they are
        'determined from different types of boundaries.
        '5/5/05 if D20w is available, this calculation uses S20w and D20w
        If mdblS = 0 Or mdblD = 0 Or menumSState = expSState.expUnknown Or menumDState = expSState.expUnknown Then
            menumMWState = CSample.sampMWState.sampUnknown
        ElseIf menumS020wState <> expS020wState.expUnknown And menumD020wState <> expD020wState.expUnknown Then
            mdblMW = 0.00001 * mdblS20w * 8314461815324.0 * 293.15 / (mdblD20w * (1 - (mdblVbar + 0.000425 * (20 - mdblTemperature)) * Rho20Water)) 'S20w in 10^-13 sec, D20w in 10^-13 cm^2/sec
            menumMWState = CSample.sampMWState.sampSoverDVel
        Else
            ' Falls back to experimental conditions: raw s over raw D with the actual absolute
            ' temperature and buffer density. This branch gives the same state as the 20-degree
            ' branch, so callers cannot tell which one ran.
            mdblMW = 0.00001 * mdblS * 8314461815324.0 * (mdblTemperature + DegKelvin) / (mdblD * (1 - mdblVbar * mdblRho))
            menumMWState = CSample.sampMWState.sampSoverDVel
        End If
    End Sub
    ''' <summary>
    ''' Follows CalcMWfromSandD step for step, but leaves out the (1 - vbar·rho) divisor. With vbar
    ''' 0.73 and rho 1.0, Mb comes out at 0.27 times the MW the other method would give.
    ''' </summary>
    Public Sub CalcMbFromSandD()
        'Element of CVelocityExperiment
        'calculates Mb from S and D
        'Calcualting from S and D may be a source of error because they are
        'determined from different types of boundaries.
        '5/5/05 if D20w is available, this calculation uses S20w and D20w
        If mdblS = 0 Or mdblD = 0 Or menumSState = expSState.expUnknown Or menumDState = expSState.expUnknown Then
            ' As with MW, the previous Mb number is kept and only its state becomes unknown.
            menumMbState = expSState.expUnknown
        ElseIf menumS020wState <> expS020wState.expUnknown And menumD020wState <> expD020wState.expUnknown Then
            mdblMb = 0.00001 * mdblS20w * 8314461815324.0 * 293.15 / mdblD20w 'S20w in 10^-13 sec, D20w in 10^-13 cm^2/sec
            menumMbState = expSState.expCalculated
        Else
            mdblMb = 0.00001 * mdblS * 8314461815324.0 * (mdblTemperature + DegKelvin) / mdblD
            menumMbState = expSState.expCalculated
        End If
    End Sub

#End Region


End Class
