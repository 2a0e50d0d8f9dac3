''' <summary>
''' Holds one set of fitted coefficients, a to f, for a solute property, together with MaxC, the
''' molarity above which CSolute flags a result as out of range. It has no behaviour beyond storing
''' values.
''' </summary>
Class CSoluteData
    Private mstrSoluteName As String
    Private mstrSource As String
    ''' <summary>
    ''' Constant term. CSolute subtracts a fixed reference from it, so a is the property's value at
    ''' zero molarity.
    ''' </summary>
    Private mvara As Double
    ''' <summary>
    ''' CSolute scales b by 10⁻³ and multiplies it by the square root of molarity. It scales c by
    ''' 10⁻² and multiplies it by molarity.
    ''' </summary>
    Private mvarb As Double
    Private mvarc As Double
    ''' <summary>
    ''' d, e and f multiply M², M³ and M⁴ after scaling by 10⁻³, 10⁻⁴ and 10⁻⁶. The viscosity
    ''' formula ignores f.
    ''' </summary>
    Private mvard As Double
    Private mvare As Double
    Private mvarf As Double
    ''' <summary>
    ''' Compared with CSolute's Molarity. Zero means any positive molarity is flagged as out of
    ''' range.
    ''' </summary>
    Private mvarMaxC As Double
    Private mvarMaxError As Double

    Public Property MaxError() As Double
        Get
            MaxError = mvarMaxError
        End Get
        Set(ByVal Value As Double)
            mvarMaxError = Value
        End Set
    End Property

    Public Property MaxC() As Double
        Get
            MaxC = mvarMaxC
        End Get
        Set(ByVal Value As Double)
            mvarMaxC = Value
        End Set
    End Property

    Public Property f() As Double
        Get
            f = mvarf
        End Get
        Set(ByVal Value As Double)
            mvarf = Value
        End Set
    End Property

    Public Property e() As Double
        Get
            e = mvare
        End Get
        Set(ByVal Value As Double)
            mvare = Value
        End Set
    End Property

    Public Property d() As Double
        Get
            d = mvard
        End Get
        Set(ByVal Value As Double)
            mvard = Value
        End Set
    End Property

    Public Property c() As Double
        Get
            c = mvarc
        End Get
        Set(ByVal Value As Double)
            mvarc = Value
        End Set
    End Property

    Public Property b() As Double
        Get
            b = mvarb
        End Get
        Set(ByVal Value As Double)
            mvarb = Value
        End Set
    End Property

    Public Property a() As Double
        Get
            a = mvara
        End Get
        Set(ByVal Value As Double)
            mvara = Value
        End Set
    End Property

    Public Property Source() As String
        Get
            Source = mstrSource
        End Get
        Set(ByVal Value As String)
            mstrSource = Value
        End Set
    End Property

    Public Property SoluteName() As String
        Get
            SoluteName = mstrSoluteName
        End Get
        Set(ByVal Value As String)
            mstrSoluteName = Value
        End Set
    End Property

End Class
