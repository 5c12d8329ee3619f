' Stand-in for the outside library WELTEZO.SiteEffects, which cannot be had: only what SiteEffects calls.
'
' The binary FT file (.ft), all little-endian:
'   header: Int32 n, Int32 NumNiveles, Int32 NumPeriodos,
'           NumNiveles Doubles (the acceleration levels), NumPeriodos Doubles (the periods);
'   then one record a grid node, in the order they are added, each of n * NumNiveles * NumPeriodos
'   Singles: for k = 1..n, for each level, the factors of every period (the period varies fastest).
Namespace WELTEZO.SiteEffects
    ''' <summary>One point's amplification factors, by k (1..n), level and period, all one-based.</summary>
    Public Class FTSitioSismo
        Friend Valores(,,) As Single

        Public Sub New(ByVal n As Int32, ByVal aceleraciones() As Double, ByVal periodos() As Double)
            ReDim Valores(n - 1, aceleraciones.Length - 1, periodos.Length - 1)
        End Sub

        Public ReadOnly Property NumNiveles As Int32
            Get
                Return Valores.GetLength(1)
            End Get
        End Property

        Public ReadOnly Property NumPeriodos As Int32
            Get
                Return Valores.GetLength(2)
            End Get
        End Property

        Public Sub SetFTValue(ByVal k As Int32, ByVal nivel As Int32, ByVal periodo As Int32, ByVal valor As Double)
            Valores(k - 1, nivel - 1, periodo - 1) = CSng(valor)
        End Sub

        ''' <summary>Sets every factor of the record to zero.</summary>
        Public Sub HazNula()
            Array.Clear(Valores, 0, Valores.Length)
        End Sub
    End Class

    ''' <summary>Writes the binary FT file laid out at the top of this file.</summary>
    Public Class MallaEfectosSitioSismo
        Private Escritor As BinaryWriter

        ''' <summary>Creates name &amp; ".ft" and writes its header.</summary>
        Public Sub OpenCreate(ByVal name As String, ByVal n As Int32, ByVal aceleraciones() As Double, ByVal periodos() As Double)
            Escritor = New BinaryWriter(File.Create(name & ".ft"))
            Escritor.Write(n) : Escritor.Write(aceleraciones.Length) : Escritor.Write(periodos.Length)
            For Each a As Double In aceleraciones
                Escritor.Write(a)
            Next
            For Each t As Double In periodos
                Escritor.Write(t)
            Next
        End Sub

        Public Sub AddEfectosPunto(ByVal ft As FTSitioSismo)
            For Each v As Single In ft.Valores
                Escritor.Write(v)
            Next
        End Sub

        Public Sub Close()
            Escritor.Close()
        End Sub
    End Class
End Namespace
