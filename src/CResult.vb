Imports System.Math

Friend Class CResult

#Region "Enumerations"
    Enum rsltDelta1State
        rsltUnknown = 0
        rsltDefault
        rsltExact
        rsltComposition
        rsltProlate
        rsltOblate
        rsltRod
        rsltDisk
    End Enum
    Enum rsltRState
        ''' <summary>
        ''' Values start at -2 so that rsltUnknown is 0 (Teller -2, Vbar -1, Unknown 0, User 1); a
        ''' zero stored for this enum reads back as Unknown.
        ''' </summary>
        rsltTeller = -2
        rsltVbar
        rsltUnknown
        rsltUser
    End Enum
    Enum rsltShapeChoice
        ''' <summary>
        ''' rsltProlate is 0, so an instance whose shape choice was never set reports Prolate.
        ''' </summary>
        rsltProlate
        rsltOblate
        rsltRod
        rsltDisk
    End Enum
    Enum rsltfState
        rsltFrom_S
        rsltFrom_Diffusion
        rsltFrom_D_from_Vel
    End Enum
#End Region

#Region "Variables, properties, and functions"
    'Primary SedNTerp inputs -  most of these stored in database tables:
    Private mdbls20w As Double 'velocity diffusion 20,w corrected sedimentation coefficient
    Private mdblD20w As Double 'velocity diffusion 20,w corrected autocorrelation diffusion coefficient
    Public ID As Integer
    Public SampleID As Integer 'to link with the Samples table
    Public DiffusionExptID As Integer 'to link with the ExperimentalData table
    Public EquilibriumExptID As Integer 'to link with the ExperimentalData table
    Public VelocityExptID As Integer 'to link with the ExperimentalData table
    Public ResultsName As String
    Public IsDirty As Boolean
    'following stored in Results_Inputs table:
    Private menumShapeChoice As rsltShapeChoice
    Private menumDelta1State As rsltDelta1State 'define how Delta1 was entered into this results instance
    Private menumRState As rsltRState 'variable that specifies how R is computed
    Private mdblDelta1In As Double
    Private mdblAoverBIn As Double
    Private mdblfState As rsltfState

    'following stored in the Results_Outputs table:
    Private mdblRin As Double
    Private mdblRo As Double
    Private mdblRp As Double
    Private mdblfo As Double
    Private mdblfp As Double
    Private mdblDelta1 As Double
    Private mdblF As Double
    Public Sub New()
        ' The starting radius method follows the global UseTellerMethod flag; it can be changed
        ' later through RState.
        If UseTellerMethod Then
            menumRState = rsltRState.rsltTeller
        Else
            menumRState = rsltRState.rsltVbar
        End If
        menumDelta1State = rsltDelta1State.rsltDefault
        mdblAoverBIn = 2
    End Sub
    ''' <summary>
    ''' Returns whatever radius was last stored; Rp and Ro are only filled by CalcRp, CalcRo or
    ''' their setters.
    ''' </summary>
    Public Function ReturnR() As Double
        Select Case RState
            Case Is = rsltRState.rsltTeller
                Return mdblRp
            Case Is = rsltRState.rsltVbar
                Return mdblRo
            Case Is = rsltRState.rsltUser
                Return mdblRin
            Case Is = rsltRState.rsltUnknown
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Calls CalcFp or CalcFo, which overwrite the stored fp or fo from the current radius.
    ''' </summary>
    Public Function ReturnFo() As Double
        Select Case RState
            Case Is = rsltRState.rsltTeller
                Return CalcFp()
            Case Is = rsltRState.rsltVbar
                Return CalcFo()
            Case Is = rsltRState.rsltUser
                ' 18.8495... is 6π, so this is the Stokes form f = 6π·η·R. Unlike the other
                ' branches it does not store the result in fo.
                Return 18.84955592153876 * mdblRin * Vis20Water
            Case Is = rsltRState.rsltUnknown
                Return 0
        End Select
    End Function
    Public Function ReturnSmax(MW As Double, vbar As Double) As Double
        Select Case RState
            Case Is = rsltRState.rsltTeller
                Return MW * (1 - vbar * Rho20Water) / (NA * CalcFp())
            Case Is = rsltRState.rsltVbar
                Return MW * (1 - vbar * Rho20Water) / (NA * CalcFo())
            Case Is = rsltRState.rsltUser
                ' 1.1351...E+25 is Avogadro's number times 6π, so this is the same formula as the
                ' branches above with Rin as the radius.
                Return MW * (1 - vbar * Rho20Water) / (1.135146790229979E+25 * mdblRin * Vis20Water)
            Case Is = rsltRState.rsltUnknown
                Return 0
        End Select
    End Function
    Public Function ReturnDmax() As Double
        If ReturnR() > 0 Then
            ' 0.18879... equals 6π times the viscosity factor used in ReturnFo, so this is
            ' kT/(6π·η·R). A radius of 0 or less gives 0 instead of dividing by zero.
            Return 4.0473725435E-14 / (0.18879098163316885 * ReturnR())
        Else
            Return 0
        End If
    End Function
    Public Property Delta1State As rsltDelta1State
        Get
            Return menumDelta1State
        End Get
        Set(value As rsltDelta1State)
            menumDelta1State = value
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
    Public Property fState As rsltfState
        Get
            Return mdblfState
        End Get
        Set(value As rsltfState)
            mdblfState = value
        End Set
    End Property
    Public Property f As Double
        Get
            Return mdblF
        End Get
        Set(value As Double)
            mdblF = value
        End Set
    End Property
    Public Property RState As rsltRState
        Get
            Return menumRState
        End Get
        Set(value As rsltRState)
            menumRState = value
        End Set
    End Property
    Public Property ShapeChoice As rsltShapeChoice
        Get
            Return menumShapeChoice
        End Get
        Set(value As rsltShapeChoice)
            menumShapeChoice = value
        End Set
    End Property
    Public Property fp As Double
        Get
            Return mdblfp
        End Get
        Set(value As Double)
            mdblfp = value
        End Set
    End Property
    Public Property fo As Double
        Get
            Return mdblfo
        End Get
        Set(value As Double)
            mdblfo = value
        End Set
    End Property
    Public Property Rp As Double
        Get
            Return mdblRp
        End Get
        Set(value As Double)
            mdblRp = value
        End Set
    End Property
    Public Property Ro As Double
        Get
            Return mdblRo
        End Get
        Set(value As Double)
            mdblRo = value
        End Set
    End Property
    Public Property Rin As Double
        Get
            Return mdblRin
        End Get
        Set(value As Double)
            mdblRin = value
        End Set
    End Property
    Public Property s20w As Double
        Get
            Return mdbls20w
        End Get
        Set(value As Double)
            mdbls20w = value
        End Set
    End Property
    Public Property Delta1In As Double
        Get
            Return mdblDelta1In
        End Get
        Set(value As Double)
            mdblDelta1In = value
        End Set
    End Property
    Public Property Delta1 As Double
        Get
            Return mdblDelta1
        End Get
        Set(value As Double)
            mdblDelta1 = value
        End Set
    End Property
    Public Property AoverBIn As Double
        Get
            Return mdblAoverBIn
        End Get
        Set(value As Double)
            mdblAoverBIn = value
        End Set
    End Property
    'Functions that will interact with class variables, others that do generalized computations that don't depend on the state of the class variables:
    Public Function CalcFo()
        mdblfo = 18.84955592153876 * mdblRo * Vis20Water
        Return mdblfo
    End Function

    Public Function CalcFp()
        mdblfp = 18.84955592153876 * mdblRp * Vis20Water
        Return mdblfp
    End Function
    Public Function CalcRp(MW As Double) As Double
        mdblRp = 6.72E-09 * MW ^ (1 / 3) : Return mdblRp
    End Function
    Public Function CalcRo(MW As Double, vbar As Double) As Double
        ' Radius of an anhydrous sphere whose volume is MW·vbar/N_A.
        mdblRo = ((3 * MW * vbar) / (4 * Pi * NA)) ^ (1 / 3) : Return mdblRo
    End Function
    Public Function CalcFfromS20w(S20w, MW, vbar) As Double
        If S20w > 0 Then
            ' Svedberg relation f = M(1 − vbar·ρ)/(N_A·s). A coefficient of 0 or less stores and
            ' returns 0 instead of dividing by it.
            mdblF = (MW * (1 - vbar * Rho20Water)) / (S20w * NA)
        Else
            mdblF = 0
        End If
        Return mdblF
    End Function
    Public Function CalcFfromD20w(D20w) As Double
        If D20w > 0 Then
            ' Einstein relation f = kT/D, with the same numerator as ReturnDmax; D of 0 or less
            ' gives 0.
            mdblF = 4.0473725435000005E-14 / D20w
        Else
            mdblF = 0
        End If
        Return mdblF
    End Function
    Public Function CalcFhydOverFo(delta1 As Double, vbar As Double) As Double
        ' Ratio of hydrated to anhydrous sphere radius; with delta1 = 0 it is exactly 1.
        CalcFhydOverFo = ((vbar + delta1 / DefaultRhoBound) / vbar) ^ (1 / 3)
    End Function
    'ellipse determinants and dimensions:
    Public Function CalcDelta1FromOblateRatio(aoverb As Double, foverfo As Double, vbar As Double) As Double
        Dim delta As Double, BellInt As Double
        Dim valid As Double
        'NOTE: per Harding (in Macromolecular Hydrodynamics) aoverb should be defined as a/b (greater than 1), so caller should call this with aoverb as a/b, not b/a (between 0 and 1); i.e., use alpha = a/b, not beta = b/a as in one of Teller's relations
        If aoverb = 1 Then
            BellInt = 1
        Else
            BellInt = (aoverb ^ 2 - 1) ^ 0.5 / (aoverb ^ (2 / 3) * Atan((aoverb ^ 2 - 1) ^ 0.5))
        End If
        ' Solves (f/fo) = P·((vbar + δ/ρ)/vbar)^(1/3) for δ, i.e. removes the shape factor P and
        ' attributes the rest of f/fo to hydration.
        valid = ((foverfo / BellInt) ^ 3 - 1) * vbar * DefaultRhoBound
        If valid >= 0 Then
            delta = valid
            Return delta
        Else
            delta = 0

            MsgBox("Warning, the current oblate ellipsoid a/b ratio implies hydration < 0", vbOKOnly + vbInformation, TheProgram)
            Return delta
        End If
    End Function
    Public Function CalcDelta1FromProlateRatio(aoverb As Double, foverfo As Double, vbar As Double) As Double
        Dim delta As Double, BellInt As Double
        Dim valid As Double
        Dim InverseAoverB As Double = 1 / aoverb
        ' At a/b = 1 the general expression is 0/0 (sqrt(0) over ln(1)), so the sphere value 1 is
        ' used.
        If InverseAoverB = 1 Then
            BellInt = 1
        Else
            BellInt = (1 - InverseAoverB ^ 2) ^ 0.5 / (InverseAoverB ^ (2 / 3) * Log((1 + (1 - InverseAoverB ^ 2) ^ 0.5) / InverseAoverB))
        End If
        valid = ((foverfo / BellInt) ^ 3 - 1) * vbar * DefaultRhoBound
        If valid >= 0 Then
            delta = valid
            Return delta
        Else
            delta = 0

            MsgBox("Warning, the current prolate ellipsoid a/b ratio implies hydration < 0", vbOKOnly + vbInformation, TheProgram)
            Return delta
        End If
    End Function
    Public Function CalcDelta1FromRodRatio(LoverD As Double, foverfo As Double, vbar As Double) As Double
        Dim delta As Double, BellInt As Double
        Dim valid As Double
        Dim lnLoverD As Double
        lnLoverD = Log(LoverD)
        BellInt = 1.0304 + 0.0193 * lnLoverD + 0.06229 * lnLoverD * lnLoverD + 0.00476 * lnLoverD * lnLoverD * lnLoverD + 0.00166 * lnLoverD ^ 4 + 2.66E-06 * lnLoverD ^ 7
        valid = ((foverfo / BellInt) ^ 3 - 1) * vbar * DefaultRhoBound
        If valid >= 0 Then
            delta = valid
            Return delta
        Else
            delta = 0

            MsgBox("Warning, the current rod length/diameter ratio implies hydration < 0", vbOKOnly + vbInformation, TheProgram)
            Return delta
        End If
    End Function
    Public Function CalcDelta1FromDiskRatio(DoverH As Double, foverfo As Double, vbar As Double) As Double
        Dim delta As Double, BellInt As Double
        Dim valid As Double
        Dim lnInverseDoverH As Double
        lnInverseDoverH = -Log(DoverH)
        BellInt = 1.0304 + 0.0193 * lnInverseDoverH + 0.06229 * lnInverseDoverH * lnInverseDoverH + 0.00476 * lnInverseDoverH * lnInverseDoverH * lnInverseDoverH + 0.00166 * lnInverseDoverH ^ 4 + 2.66E-06 * lnInverseDoverH ^ 7
        valid = ((foverfo / BellInt) ^ 3 - 1) * vbar * DefaultRhoBound
        If valid >= 0 Then
            delta = valid
            Return delta
        Else
            delta = 0

            MsgBox("Warning, the current disk diameter/height ratio implies hydration < 0", vbOKOnly + vbInformation, TheProgram)
            Return delta
        End If
    End Function
    ''' <summary>
    ''' Returns the max delta1, associated with the interparticle contact-limited f/fo
    ''' </summary>
    ''' <param name="FoverFo"></param>
    ''' <param name="vbar"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalcDelta1Max(FoverFo As Double, vbar As Double) As Double
        ' Same as the shape-specific versions with the shape factor set to 1: all excess friction
        ' is taken as hydration.
        CalcDelta1Max = (FoverFo ^ 3 - 1) * vbar * DefaultRhoBound
    End Function
    Public Function CalcAoverBProlate(P As Double) As Double
        Dim T As Double
        T = P - 1
        If T > 0 Then
            ' T = P - 1 must be positive; e.g. P = 1.1 gives T = 0.1 and a/b ≈ 2.82.
            CalcAoverBProlate = (1 + 2.939184 * T ^ (1 / 2) + 8.072775 * T + 8.55676 * T ^ 2) - (0.505951 * T ^ 3) + (0.0361508 * (T ^ 4))
        Else
            CalcAoverBProlate = 0

            MsgBox("The f/fo ratio is < 1, so the axial ratio cannot be calculated", vbOKOnly + vbInformation, TheProgram)
        End If
    End Function
    Public Function CalcAoverBOblate(P As Double) As Double
        Dim T As Double

        T = P - 1

        If T > 0 Then

            CalcAoverBOblate = 1 + 3.009376 * (T ^ (1 / 2)) + 8.413897 * T + 13.34978 * T ^ 2 + 3.18903 * T ^ 3 + 0.106307 * T ^ 4

        Else
            CalcAoverBOblate = 0
            MsgBox("The f/fo ratio is < 1, so the axial ratio cannot be calculated", vbOKOnly + vbInformation, TheProgram)
        End If

    End Function
    Public Function CalcRodLoverD(P As Double) As Double
        'Use a bisection method to get the ratio from the Roots function
        If P <= 1.0304 Then
            MsgBox("The current Perrin function is at or below the minimum of 1.0304 for a cylinder with length/diameter = 1. Therefore L/d will be set as 1.", vbOKOnly + vbInformation, TheProgram)
            Return 1
        ElseIf P > 3.768682 Then
            MsgBox("The current Perrin function is above the maximum of 3.76868 for a cylinder with length/diameter <= 100. Therefore L/d will be set as 100.", vbOKOnly + vbInformation, TheProgram)
            Return 100
        Else
            ' Set before Roots, which reads it through CylinderFunc. Bounds check: at L/d = 100,
            ' ln = 4.605 and the polynomial is 3.7685, matching the upper cut-off.
            mdblPtarget = P
            ' The function name is passed as the ByRef root, so Roots writes its answer straight
            ' into the return value.
            Roots(CalcRodLoverD, 1, 100, 0.00001)
            'NOTE: This function is monotonic from its min at L/d = 1 (value = 1.0304) to its max at L/d = 100 (value = 3.76868), so root should exist between these two bounds.
            If CalcRodLoverD < 1 Or CalcRodLoverD > 100 Then
                MsgBox("The cylinder length/diameter ratio is outside the valid range of 1 to 100", vbOKOnly + vbInformation, TheProgram)
            End If
            Return CalcRodLoverD
        End If
    End Function
    Public Function CalcDiskDoverH(P As Double) As Double
        'Use a bisection method to get the ratio from the Roots function
        If P <= 1.028888 Then
            MsgBox("The current Perrin function is at or below the minimum of 1.028888 for a disk with diameter/height = 1.1697. Therefore D/h will be set as 1.1697.", vbOKOnly + vbInformation, TheProgram)
            Return 1.1697
        ElseIf P > 2.42744 Then
            MsgBox("The current Perrin function is above the maximum of 2.42744 for a disk with diameter/height <= 100. Therefore D/h will be set as 100.", vbOKOnly + vbInformation, TheProgram)
            Return 100
        Else
            mdblPtarget = P
            ' The disk polynomial uses -ln(D/h) = ln(h/D), so the cylinder polynomial is searched
            ' over h/D in 0.01 to 1 and inverted: a root of 0.02 gives D/h = 50. At h/D = 0.01 the
            ' polynomial is 2.4274, the upper cut-off.
            Roots(CalcDiskDoverH, 0.01, 1, 0.00001)
            CalcDiskDoverH = 1 / (CalcDiskDoverH)
            If CalcDiskDoverH < 1 Or CalcDiskDoverH > 100 Then
                MsgBox("The disk diameter/height ratio is outside the valid range of 1 to 100", vbOKOnly + vbInformation, TheProgram)
            End If
            Return CalcDiskDoverH
        End If
    End Function
    'Note this could also depend on specified length of either the semiminor or semimajor axis; here the length of the semimajor axis is given.
    Public Sub ComputeProlateDimensions(ByRef A As Double, ByRef B As Double, ByRef volw As Double, ByRef volp As Double, aoverb As Double, delta1 As Double, MW As Double, vbar As Double)
        ' MW·vbar/N_A is a volume in cm³; 10^21 converts cm³ to nm³ (1 cm = 10^7 nm).
        volp = (MW * vbar * 10 ^ 21) / NA ' nm^3
        volw = (MW * delta1 * 10 ^ 21) / (NA * DefaultRhoBound) ' nm^3
        ' For a prolate ellipsoid V = 4/3·π·a·b² with b = a/p, so a³ = 3·V·p²/(4π).
        A = ((volw + volp) * aoverb * aoverb * 3 / (4 * Pi)) ^ (1 / 3)
        B = A / aoverb
    End Sub
    Public Sub ComputeOblateDimensions(ByRef A As Double, ByRef B As Double, ByRef volw As Double, ByRef volp As Double, aoverb As Double, delta1 As Double, MW As Double, vbar As Double)
        volp = (MW * vbar * 10 ^ 21) / NA ' nm^3
        volw = (MW * delta1 * 10 ^ 21) / (NA * DefaultRhoBound) ' nm^3
        ' For an oblate ellipsoid V = 4/3·π·a²·b with b = a/p, so a³ = 3·V·p/(4π).
        A = ((volw + volp) * aoverb * 3 / (4 * Pi)) ^ (1 / 3)
        B = A / aoverb
    End Sub
    Public Sub ComputeCylinderDimensions(ByRef L As Double, ByRef d As Double, volw As Double, volp As Double, LoverD As Double)
        Dim Volume(1) As Double
        Try
            Volume(1) = volp + volw 'nm^3
            ' V = π·d²·L/4 with L = p·d gives d³ = 4V/(πp).
            d = (4 * Volume(1) / (Pi * LoverD)) ^ (1 / 3) 'nm
            L = d * LoverD 'nm
        Catch
            ' Any exception leaves L and d as they were on entry, so the caller sees unchanged
            ' values after the message.
            MsgBox("Error: " & Err.Description + " during cylinder shape model size computations", vbOKOnly + vbInformation, TheProgram)
            Exit Sub
        End Try
    End Sub
    Public Sub UsrFun(ByRef guess() As Double, ByRef alpha1(,) As Double, ByRef beta() As Double, molvolume As Double, fricco As Double)
        ' guess(0) is L and guess(1) is d. This residual is zero when L·d² = 4V/π, i.e. the
        ' cylinder volume π·d²·L/4 equals molvolume.
        beta(0) = (-guess(0) * (guess(1) ^ 2)) + ((4 * molvolume) / Math.PI)
        ' 0.0943954908... is half of the 0.18879... divisor in ReturnDmax, so this term is 3π
        ' times the viscosity factor times L, balanced against fricco times the end-correction
        ' series in ln(L/d).
        beta(1) = (-0.09439549081658442 * guess(0)) + (fricco * (Log(guess(0) / guess(1)) + 0.312 + (0.561 * guess(1) / guess(0)) + 0.1 * ((guess(1) / guess(0)) ^ 2)))
        ' alpha holds the negated Jacobian of beta (e.g. ∂beta(0)/∂L = -d², stored as +d²), so
        ' solving alpha·δ = beta gives a step that MNewton adds to guess.
        alpha1(0, 0) = guess(1) * guess(1)
        alpha1(0, 1) = (2 * guess(0) * guess(1))
        alpha1(1, 0) = 0.09439549081689111 - (fricco * ((1 / guess(0)) - ((0.561 * guess(1)) / (guess(0) ^ 2)) - ((0.2 * (guess(1) ^ 2)) / (guess(0) ^ 3))))
        alpha1(1, 1) = -fricco * ((-1 / guess(1)) + (0.561 / guess(0)) + ((0.2 * guess(1)) / (guess(0) ^ 2)))
    End Sub
    'My own versions of the Numerical Recipes matrix and root-finding routines:
    Private Sub LUBacksub(ByVal A(,) As Double, ByVal N As Integer, ByVal np As Integer, ByVal indx() As Integer, ByVal B() As Double)
        Dim i As Integer, ii As Integer = -1, ip As Integer
        Dim j As Integer, sum As Object
        For i = 0 To N - 1
            ip = indx(i)
            sum = B(ip)
            B(ip) = B(i)
            If ii <> -1 Then
                For j = ii To i - 1
                    sum = sum - A(i, j) * B(j)
                Next
            ElseIf sum <> 0 Then
                ii = i
            End If
            B(i) = sum
        Next
        For i = N - 1 To 0 Step -1
            sum = B(i)
            If i < N Then
                For j = i + 1 To N - 1
                    sum = sum - A(i, j) * B(j)
                Next
            End If
            B(i) = sum / A(i, i)
        Next

    End Sub
    Private Sub LUDecomp(ByRef A(,) As Double, ByVal N As Integer, ByRef np As Integer, ByRef indx() As Integer, ByRef d As Integer)
        Dim i As Integer, imax As Integer, j As Integer, k As Integer

        Dim dum As Double, scl(np - 1) As Double, sum As Double, big As Double
        ' d becomes +1 or -1 and flips on each row swap, giving the sign of the determinant.
        d = 1 'i.e., no row interchanges (changes sign of the determinant)
        For i = 0 To N - 1
            big = 0
            For j = 0 To N - 1
                If Math.Abs(A(i, j)) > big Then big = Math.Abs(A(i, j))
            Next
            If big = 0 Then
                MsgBox("Singular matrix in LUDecomp routine in Results class, aborting...", vbQuestion, TheProgram)
                ESCFlag = True
                Exit Sub
            End If
            ' Scaling by each row's largest entry makes pivot choice depend on relative, not
            ' absolute, size (implicit partial pivoting).
            scl(i) = 1 / big 'save scaling for each row
        Next

        For j = 0 To N - 1
            For i = 0 To j - 1
                sum = A(i, j)
                If i > 0 Then
                    For k = 0 To i - 1
                        sum = sum - A(i, k) * A(k, j)
                    Next
                    A(i, j) = sum
                End If
            Next
            big = 0
            For i = j To N - 1
                sum = A(i, j)
                If j > 0 Then
                    For k = 0 To j - 1
                        sum = sum - A(i, k) * A(k, j)
                    Next
                    A(i, j) = sum
                End If
                dum = scl(i) * Math.Abs(sum)
                If dum > big Then
                    imax = i : big = dum
                End If
            Next
            If j <> imax Then 'do we need to interchange rows?
                For k = 0 To N - 1
                    dum = A(imax, k)
                    A(imax, k) = A(j, k)
                    A(j, k) = dum
                Next
                d = -d
                scl(imax) = scl(j)
            End If
            indx(j) = imax
            If j <> N - 1 Then ' now divide by the pivot element unless last element is zero
                ' A zero pivot is replaced by 1e-37, so the division below never divides by zero;
                ' the result is then only as good as that tiny pivot allows.
                If A(j, j) = 0 Then A(j, j) = 1.0E-37
                dum = 1 / A(j, j)
                For i = j + 1 To N - 1
                    A(i, j) = A(i, j) * dum
                Next
            End If
        Next
        If A(N - 1, N - 1) = 0 Then A(N - 1, N - 1) = 1.0E-37
    End Sub
    ''' <summary>
    ''' My own version of the Numerical Recipes Newton root routine for a system of multiple non-linear equations
    ''' </summary>
    ''' <param name="ntrial">The trials allowed by Mnewt</param>
    ''' <param name="guess">The vector that holds the results</param>
    ''' <param name="molvol">Molecular volume, passed into UsrFun Sub</param>
    ''' <param name="fricco">a constant passed into UsrFun</param>
    ''' <param name="N">number of equations</param>
    ''' <param name="tolx">a small tolerance val, convergence vector based</param>
    ''' <param name="tolf">a small tolerance val, convergence function based</param>
    ''' <remarks></remarks>
    Private Sub MNewton(ntrial As Integer, ByRef guess() As Double, molvol As Double, fricco As Double, N As Integer, tolx As Double, tolf As Double)
        Dim j As Integer, k As Integer, kk As Integer
        Dim indx(N - 1) As Integer, errf As Double
        Dim errx As Double, d As Integer
        Dim alpha(N - 1, N - 1) As Double, beta(N - 1) As Double
        For k = 0 To ntrial - 1
            ' UsrFun must run before LUDecomp in every trial, because LUDecomp overwrites alpha in
            ' place with its LU factors.
            UsrFun(guess, alpha, beta, molvol, fricco)
            ' errf is measured while beta still holds the residuals; after LUBacksub the same
            ' array holds the Newton step instead.
            errf = 0
            For kk = 0 To N - 1
                errf = errf + Math.Abs(beta(kk))
            Next
            If errf < tolf Then Exit For
            LUDecomp(alpha, N, N, indx, d)
            ' Arrays are reference types, so although B is passed ByVal, LUBacksub writes the
            ' solution into this beta array.
            LUBacksub(alpha, N, N, indx, beta)
            errx = 0
            For j = 0 To N - 1
                errx = errx + Math.Abs(beta(j))
                guess(j) = guess(j) + beta(j)
            Next
            If errx < tolx Then Exit For
        Next
        ' A For loop that runs to the end leaves k equal to ntrial, while Exit For leaves it
        ' smaller, so this only fires when no tolerance was met.
        If k = ntrial Then MsgBox("Newton's roots routine exceeded the maximum allowed iterations", vbOKOnly + vbInformation, TheProgram)
    End Sub
    ''' <summary>
    ''' This is an adaptation and translation into VB.NET of an Excel spreadsheet for Perrin f-funcs
    ''' Note that this was adapted from the Perrin 1934 f/fo formula for which Perrin function has a very 
    ''' non-linear shape vs. f/fo; thus some of the expected relationship gymnastics might not hold up here.
    ''' </summary>
    ''' <param name="root"></param>
    ''' <param name="X1"></param>
    ''' <param name="X2"></param>
    ''' <param name="tol"></param>
    ''' <remarks>This routine finds the root of CylinderFunc, which is offset by the class variable mdblPtarget</remarks>
    Private Sub Roots(ByRef root As Double, X1 As Double, X2 As Double, tol As Double)
        Const NMAX As Integer = 100
        Const EPS As Double = 0.00000003
        'this uses Brent's method
        Dim a As Double, b As Double, c As Double
        Dim fa As Double, fb As Double, fc As Double
        Dim d As Double 'oscurs at first LL, then becomes LL
        Dim e As Double 'oscurs at second LL, then becomes L-D
        Dim tmptst As Double, prev As Double, p As Double, q As Double, r As Double
        Dim s As Double, tol1 As Double, xm As Double
        Dim iter As Integer
        a = X1 : b = X2 ' LL bound defined in calling sub, HL is max integration limit
        fa = CylinderFunc(a)
        fb = CylinderFunc(b)
        c = b
        fc = fb
        For iter = 1 To NMAX
            If (fb * fc > 0) Then
                c = a ' strate the root between b and c
                fc = fa
                e = b - a
                d = e
            End If
            If (Math.Abs(fc) < Math.Abs(fb)) Then
                a = b
                b = c
                c = a
                fa = fb
                fb = fc
                fc = fa
            End If ' now rename 'a' the largest of the 3 values
            ' tol1 mixes a relative part (2·EPS·|b|) and an absolute part (tol/2); steps smaller
            ' than tol1 are forced up to tol1 toward the root.
            tol1 = (2 * EPS * Math.Abs(b) + 0.5 * tol)
            xm = 0.5 * (c - b)
            If ((Math.Abs(xm) <= tol1) Or (fb = 0)) Then
                root = b
                Exit Sub
            End If
            If ((Math.Abs(e) >= tol1) And (Math.Abs(fa) > Math.Abs(fb))) Then
                s = fb / fa ' attempting inverse quadratic interpolation
                If (a = c) Then
                    p = 2 * xm * s
                    q = 1 - s
                Else
                    q = fa / fc
                    r = fb / fc
                    p = s * (2 * xm * q * (q - r) - (b - a) * (r - 1))
                    q = (q - 1) * (r - 1) * (s - 1)
                End If
                If (p > 0) Then q = -q 'check whether in bounds
                p = Math.Abs(p)
                tmptst = 3 * xm * q - Math.Abs(tol1 * q)
                prev = Math.Abs(e * q)
                If (prev < tmptst) Then tmptst = prev
                If (2 * p < tmptst) Then
                    e = d
                    d = p / q ' good interpolation
                Else
                    d = xm 'interpolation failed, use bisection
                    e = d
                End If
            Else
                d = xm 'bounds decreasing too slowly, use bisection
                e = d
            End If 'done with bisection
            a = b
            fa = fb
            If (Math.Abs(d) > tol1) Then
                b = b + d
            Else
                b = b + Math.Abs(tol1) * Math.Sign(xm)
            End If
            fb = CylinderFunc(b)
        Next
        ' After NMAX iterations the last estimate is still returned, so callers get a value even
        ' when it did not converge.
        MsgBox("Error: ROOT exceeding maximum iterations.")
        root = b
    End Sub
    Private Function CylinderFunc(LoverD As Double) As Double
        Dim X As Double

        X = Log(LoverD)
        CylinderFunc = 1.0304 + 0.0193 * X + 0.06229 * X * X + 0.00476 * X * X * X + 0.00166 * X ^ 4 + 2.66E-06 * X ^ 7

        ' Subtracting the target turns "polynomial equals P" into a root search; this polynomial
        ' must stay identical to the ones in CalcDelta1FromRodRatio and CalcDelta1FromDiskRatio.
        CylinderFunc -= mdblPtarget
    End Function
    Private mdblPtarget As Double

#End Region
End Class
