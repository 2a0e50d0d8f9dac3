''' <summary>
''' Stores a dilution series of concentrations and measured values, with optional uncertainties, and
''' fits a weighted straight line to it. PerformFit regresses either the values or their reciprocals
''' (InvertValues) on concentration, filling Slope, Intercept, their sigmas, RMSD and MeanValue;
''' SetForDiffusion and SetForSedimentation pick the mode, sedimentation inverting. The arrays and
''' TotalPoints must be filled before fitting, since only the first TotalPoints entries are read.
''' </summary>
Public Class DilutionSeriesClass
    Public Slope As Double
    Public Intercept As Double
    Public SigmaSlope As Double
    Public SigmaIntercept As Double
    Public RMSD As Double
    Public MeanValue As Double
    Public IsDiffusion As Boolean = False
    Public EqualUncertainties As Boolean = True
    Public InvertValues As Boolean = True
    Public ValuesAre20w As Boolean = False
    Public TotalPoints As Integer
    Public Concentrations() As Double
    Public Values() As Double
    Public Uncertainties() As Double
    Public ID As Long
    Public Name As String
    Public IsDirty As Boolean
    Public Sub SetForDiffusion()
        Me.InvertValues = False
        Me.IsDiffusion = True
    End Sub
    Public Sub SetForSedimentation()
        '''' default case
        Me.InvertValues = True
        Me.IsDiffusion = False
    End Sub

    Public Sub Clear()
        '''' Zero out all arrays and set to default values 
        ReDim Me.Concentrations(0)
        ReDim Me.Values(0)
        ReDim Me.Uncertainties(0)
        Me.TotalPoints = 0
        Me.Slope = 0.0
        Me.Intercept = 0.0
        Me.SigmaIntercept = 0.0
        Me.SigmaSlope = 0.0
    End Sub

    Public Sub PerformFit()
        Dim fitIntercept As Double
        Dim fitSlope As Double
        Dim fitSigmaIntercept As Double
        Dim fitSigmaSlope As Double

        Dim I As Integer
        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim D As Double
        Dim E As Double
        Dim f As Double
        Dim g As Double
        Dim SigY As Double
        Dim D1 As Double
        Dim YM As Double
        Dim NN As Double
        ' g is each point's variance; when inverting, equal uncertainties give 1/value^4 and given
        ' ones (uncertainty/value^2)^2, the propagated variance of 1/value.
        For I = 0 To Me.TotalPoints - 1
            E = Me.Concentrations(I)
            If Me.InvertValues Then
                f = 1 / Me.Values(I)
                If Me.EqualUncertainties Then
                    g = 1.0 / (Me.Values(I) ^ 4)
                Else

                    g = (Me.Uncertainties(I) / Me.Values(I) ^ 2) ^ 2
                End If
            Else
                '''' for sedimentation and also for diffusion data plotted as  w1/D versus C
                f = Me.Values(I)
                If Me.EqualUncertainties Then
                    g = 1.0
                Else
                    g = Me.Uncertainties(I) ^ 2
                End If
            End If
            A += E / g
            B += f / g
            C += E * f / g
            D += E * E / g
            D1 += 1 / g
            YM += f

        Next
        ' Solves the normal equations; e.g. unweighted points (0,1), (1,3), (2,5) give NN = 6,
        ' intercept 1 and slope 2.
        NN = D1 * D - A * A
        fitIntercept = (D * B - A * C) / NN
        fitSlope = (D1 * C - A * B) / NN
        fitSigmaIntercept = Math.Sqrt(D / NN)
        fitSigmaSlope = Math.Sqrt(D1 / NN)
        For I = 0 To Me.TotalPoints - 1
            If InvertValues Then
                SigY += ((1 / Values(I)) - fitIntercept - fitSlope * Concentrations(I)) ^ 2

            Else
                SigY += (Values(I) - fitIntercept - fitSlope * Concentrations(I)) ^ 2
            End If
        Next
        ' g is reused as the residual variance with TotalPoints - 2 degrees of freedom, so at
        ' least three points are needed.
        g = SigY / (Me.TotalPoints - 2)
        fitSigmaIntercept *= Math.Sqrt((g * D1) / Me.TotalPoints)
        fitSigmaSlope *= Math.Sqrt((g * D1) / Me.TotalPoints)
        Me.Intercept = fitIntercept
        Me.Slope = fitSlope
        Me.SigmaIntercept = fitSigmaIntercept
        Me.SigmaSlope = fitSigmaSlope
        Me.RMSD = Math.Sqrt(SigY / Me.TotalPoints)
        Me.MeanValue = YM / Me.TotalPoints
    End Sub
    Friend Function CalcInverseRMSD() As Double
        Dim Sigy As Double
        Dim K As Integer
        For K = 0 To TotalPoints - 1
            ' Compares the raw values with the reciprocal of the fitted line, giving the residual
            ' of an inverted fit in the original units.
            Sigy += (Values(K) - 1 / (Intercept + Slope * Concentrations(K))) ^ 2
        Next
        Return Math.Sqrt(Sigy / TotalPoints)
    End Function
End Class
