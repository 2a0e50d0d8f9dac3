''' <summary>
''' Plain record of a denaturant's ID, name and numeric fields.
''' </summary>
Public Class DenaturantClass
    Public ID As Long
    Public Name As String
    Public RhoMin As Double
    Public v3 As Double
    Public g3 As Double
    Public Md As Double
    Public Carbo As Boolean
End Class
