''' <summary>
''' Stores one mixture component's constants (Vbar, MW, charge, pKa, hydration, refractivity,
''' extinction) together with an amount in Moles, which CComponents multiplies into each value when
''' it forms weighted sums. The properties are plain getters and setters with no validation or
''' derived state, so the values are only as consistent as the caller makes them. GetSpectrum is the
''' only behaviour: it hands the component's name and the caller's array to ReturnExtinctionByName.
''' </summary>
Public Class CComponent

    Private mdblVbar As Double
    Private mdblMW As Double
    Private mvarComponentName As String
    Private mdblCharge As Double
    Private mdblHydration As Double
    ''' <summary>
    ''' Read in place of Hydration when CComponents.CalcHydration is called with UsepH4 True.
    ''' </summary>
    Private mdblHydration_pH4 As Double
    ''' <summary>
    ''' Zero makes CalcCharge ignore the component. A negative value marks a fixed charge. A
    ''' positive value marks a titrating group whose sign comes from Charge.
    ''' </summary>
    Private mdblpKa As Double
    Private mdblRefractivity As Double
    ''' <summary>
    ''' Gates GetSpectrum in CComponents.CalcExtinctions. Components with False are left out of the
    ''' summed spectrum but still count in CalcExtinction280.
    ''' </summary>
    Private mblnSpectrumExists As Boolean
    ''' <summary>
    ''' Amount multiplier used by every CComponents sum. Zero removes the component from the sums
    ''' without removing it from the collection. CComponents.Add overwrites only this value when a
    ''' name repeats.
    ''' </summary>
    Private mdblMoles As Double
    Private mintCovalent As Integer
    ''' <summary>
    ''' Any non-zero value makes CountCarbo include this component's Moles.
    ''' </summary>
    Private mintCarbo As Integer
    Private mdblExtinction As Double

    Public Property Extinction() As Double
        Get
            Extinction = mdblExtinction
        End Get
        Set(ByVal Value As Double)
            mdblExtinction = Value
        End Set
    End Property
    Public Property Covalent() As Integer
        Get
            Covalent = mintCovalent
        End Get
        Set(ByVal Value As Integer)
            mintCovalent = Value
        End Set
    End Property

    Public Property Carbo() As Integer
        Get
            Carbo = mintCarbo
        End Get
        Set(ByVal Value As Integer)
            mintCarbo = Value
        End Set
    End Property

    Public Property Moles() As Double
        Get
            Moles = mdblMoles
        End Get
        Set(ByVal Value As Double)
            mdblMoles = Value
        End Set
    End Property

    Public Property SpectrumExists() As Boolean
        Get
            SpectrumExists = mblnSpectrumExists
        End Get
        Set(ByVal Value As Boolean)
            mblnSpectrumExists = Value
        End Set
    End Property

    Public Property Refractivity() As Double
        Get
            Refractivity = mdblRefractivity
        End Get
        Set(ByVal Value As Double)
            mdblRefractivity = Value
        End Set
    End Property

    Public Property pKa() As Double
        Get
            pKa = mdblpKa
        End Get
        Set(ByVal Value As Double)
            mdblpKa = Value
        End Set
    End Property

    Public Property Hydration_pH4() As Double
        Get
            Hydration_pH4 = mdblHydration_pH4
        End Get
        Set(ByVal Value As Double)
            mdblHydration_pH4 = Value
        End Set
    End Property

    Public Property Hydration() As Double
        Get
            Hydration = mdblHydration
        End Get
        Set(ByVal Value As Double)
            mdblHydration = Value
        End Set
    End Property

    Public Property Charge() As Double
        Get
            Charge = mdblCharge
        End Get
        Set(ByVal Value As Double)
            mdblCharge = Value
        End Set
    End Property

    Public Property ComponentName() As String
        Get
            ComponentName = mvarComponentName
        End Get
        Set(ByVal Value As String)
            mvarComponentName = Value
        End Set
    End Property

    Public Property MW() As Double
        Get
            MW = mdblMW
        End Get
        Set(ByVal Value As Double)
            mdblMW = Value
        End Set
    End Property

    Public Property Vbar() As Double
        Get
            Vbar = mdblVbar
        End Get
        Set(ByVal Value As Double)
            mdblVbar = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes ComponentName and the caller's array by reference to ReturnExtinctionByName.
    ''' CComponents.CalcExtinctions then reads the array as rows of (wavelength, extinction) with
    ''' ascending wavelengths. It reads rows 0 and 1, so the array needs at least two rows.
    ''' </summary>
    Public Sub GetSpectrum(ByRef fExtinct As Double(,))
        Call ReturnExtinctionByName(ComponentName, fExtinct)
    End Sub

End Class
