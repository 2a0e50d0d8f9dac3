Friend Module Globals_Renamed
    '================ Variables and Constants ===========================================
    Public ESCFlag As Boolean 'esc key pressed
    Public MainForm As Form
    Public TheProgram As String = "SEDNTERP"
    Public TheProgramExeName As String = "SEDNTERP"
    Public TheProgramVersion As String = ""
    Public TheProgramDate As String = ""
    Public RevisionLevel As Single = 3.0
    Public LowestOkRevisionLevel As Single = 3.0
    Public gintFormSize As Integer = 100

    ''' <summary>
    ''' Keeps the first dot and drops the later ones, so "3.1.4" becomes "3.14" and then 3.14. Text
    ''' with no dot is converted whole. CSng parses with the current culture's number format, where
    ''' the decimal separator may not be a dot.
    ''' </summary>
    Friend Function ReturnProgVersionAsSingle() As Single
        Dim v As Integer, p As Integer, V0 As Integer
        Dim strVersion As String = ""
        'joins the parts of the version after the first '.' into one decimal number
        'v is index of the first '.'
        v = InStr(TheProgramVersion, ".")
        strVersion = Left(TheProgramVersion, v)
        V0 = v + 1
        p = V0
        'p is index of the start of the next part
        Do While InStr(V0, TheProgramVersion, ".") > 0
            V0 = InStr(V0, TheProgramVersion, ".") 'V0 = index of the next '.'
            strVersion = strVersion & Mid(TheProgramVersion, p, V0 - p)
            p = V0 + 1
            V0 = p
        Loop
        strVersion = strVersion & Right(TheProgramVersion, Len(TheProgramVersion) - V0 + 1)
        ReturnProgVersionAsSingle = CSng(strVersion)
    End Function

    Public Const Rho20Water As Double = 0.9982126161705054   'density of water at 20°C in g/mL
    Public Const Rho20D2O As Double = 1.1053649180123852   'density of D2O at 20°C in g/mL
    Public Const Rho20D2O18 As Double = 1.2162236585763406   ' Density at 5 atom percent

    Public Const Rho20H2O18 As Double = 1.1106591106735197   ' Density at 5 atom percent

    Public Const Vis20Water As Double = 0.010015672646030016 'Viscosity of water at 20°C in poise
    Public Const RI20Water As Double = 1.333358508806104    'Index of Refraction of Water at 20°C
    Public Const RI25Water As Double = 1.3328677071118626    'Index of Refraction of Water at 25°C

    Public Const AirRI20Correction As Double = 0.0002819570382566
    ''' <summary>
    ''' This equals RI20Water minus AirRI20Correction: 1.333358508806104 - 0.0002819570382566 =
    ''' 1.3330765517678474.
    ''' </summary>
    Public Const RI20WaterVsAir As Double = 1.3330765517678473    'Index of Refraction of Water at 20°C relative to Air. corrected by the Refractive Index of Air = 0.00028195
    Public Const MWWater As Double = 18.0153               'Molar Mass of Water
    Public Const VBarTeller As Double = 0.7654
    Public Const R As Double = 8.314461815324E+12
    Public Const NA As Double = 6.02214076E+23
    Public Const RGas As Double = 83144626.1815324 'gas constant in erg/(mol K)
    Public Const DegKelvin As Double = 273.15 'add to a temperature in degrees C to get K
    Public Const BPConst As Double = 900 '(60/2)^2: omega^2 = (pi*RPM)^2/BPConst in rad^2/s^2
    Public Const Boltzmann As Double = 1.380649E-23
    Public Const PI As Double = 3.1415926536
    Public Const s20wk As Double = 0.009
    Public Const NL As String = vbNewLine
    Public Const SCI4 As String = "0.0000E+##"
    Public Const SCI3 As String = "0.000E+##"
    Public Const SNUM5 As String = "##0.00000"
    Public Const SNUM4 As String = "##0.0000"
    Public Const SNUM3 As String = "##0.000"
    Public Const SNUM2 As String = "##0.00"
    ''' <summary>
    ''' The % sign multiplies the value by 100, so 0.1234 is shown as 12.34%.
    ''' </summary>
    Public Const PER As String = "#0.0##%"

End Module
