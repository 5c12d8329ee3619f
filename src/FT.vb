''' <summary>
''' Plain holder for a two-dimensional Double array, a file name, an index and Ts.
''' </summary>
Public Class FT
    Public b(,) As Double
    Public archivo As String
    Public acelIndex As Integer = 0
    Public Ts As Double
End Class
