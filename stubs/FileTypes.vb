' Stand-in for the outside library WELTEZO.FileTypes, which cannot be had: only what SiteEffects calls.
Imports Crisis.Geometry

Namespace WELTEZO.FileTypes
    Public Class Enumeraciones
        Public Enum TipoVariable
            WELTEZOTs
        End Enum
    End Class

    Public Enum TipoInterpolacion
        Vecino
    End Enum

    ''' <summary>
    ''' A grid of Z values over a rectangle, kept as a Surfer 6 binary grid: "DSBB", Int16 Nx, Int16 Ny,
    ''' Double Xlo, Xhi, Ylo, Yhi, Zlo, Zhi, then Ny rows from Ylo upward, each of Nx Singles from Xlo
    ''' to Xhi. Node indices are one-based: i = 1..Nx, j = 1..Ny.
    ''' </summary>
    Public Class ModGRN
        Public Const HeaderLength As Int32 = 56
        Private Z(,) As Single
        Friend Zlo As Double, Zhi As Double

        Public ReadOnly Property Nx As Int32
        Public ReadOnly Property Ny As Int32
        Public ReadOnly Property Xlo As Double
        Public ReadOnly Property Xhi As Double
        Public ReadOnly Property Ylo As Double
        Public ReadOnly Property Yhi As Double

        Public ReadOnly Property Ancho As Double
            Get
                Return Xhi - Xlo
            End Get
        End Property

        Public ReadOnly Property Alto As Double
            Get
                Return Yhi - Ylo
            End Get
        End Property

        ''' <summary>An empty grid, for ReadGRNFromFile. Every grid holds Ts values here, so tipo is not kept.</summary>
        Public Sub New(ByVal tipo As Enumeraciones.TipoVariable)
        End Sub

        Public Sub New(ByVal tipo As Enumeraciones.TipoVariable, ByVal Nx As Int32, ByVal Ny As Int32, ByVal Xlo As Double, ByVal Xhi As Double,
                       ByVal Ylo As Double, ByVal Yhi As Double, ByVal Zlo As Double, ByVal Zhi As Double)
            _Nx = Nx : _Ny = Ny
            _Xlo = Xlo : _Xhi = Xhi : _Ylo = Ylo : _Yhi = Yhi
            Me.Zlo = Zlo : Me.Zhi = Zhi
            ReDim Z(Nx - 1, Ny - 1)
        End Sub

        Public Sub ReadGRNFromFile(ByVal path As String)
            Using r As New BinaryReader(File.OpenRead(path))
                If New String(r.ReadChars(4)) <> "DSBB" Then Throw New InvalidDataException(path & " is not a Surfer 6 binary grid")
                _Nx = r.ReadInt16() : _Ny = r.ReadInt16()
                _Xlo = r.ReadDouble() : _Xhi = r.ReadDouble() : _Ylo = r.ReadDouble() : _Yhi = r.ReadDouble()
                Zlo = r.ReadDouble() : Zhi = r.ReadDouble()
                ReDim Z(Nx - 1, Ny - 1)
                For j As Int32 = 0 To Ny - 1
                    For i As Int32 = 0 To Nx - 1
                        Z(i, j) = r.ReadSingle()
                    Next
                Next
            End Using
        End Sub

        Public Sub WriteGRNToFile(ByVal path As String)
            Using w As New BinaryWriter(File.Create(path))
                w.Write("DSBB".ToCharArray())
                w.Write(CShort(Nx)) : w.Write(CShort(Ny))
                w.Write(Xlo) : w.Write(Xhi) : w.Write(Ylo) : w.Write(Yhi) : w.Write(Zlo) : w.Write(Zhi)
                For j As Int32 = 0 To Ny - 1
                    For i As Int32 = 0 To Nx - 1
                        w.Write(Z(i, j))
                    Next
                Next
            End Using
        End Sub

        Public Function GetZ(ByVal i As Int32, ByVal j As Int32) As Double
            Return Z(i - 1, j - 1)
        End Function

        Public Sub SetZValue(ByVal i As Int32, ByVal j As Int32, ByVal value As Double)
            Z(i - 1, j - 1) = CSng(value)
        End Sub

        Public Function GetCoordinates(ByVal i As Int32, ByVal j As Int32) As PointType
            Return New PointType With {.x = Xlo + (i - 1) * Ancho / (Nx - 1), .y = Ylo + (j - 1) * Alto / (Ny - 1)}
        End Function

        ''' <summary>
        ''' Edges count as inside, with a millionth of a cell to spare, so that the coordinates of
        ''' the last node, rounded off in GetCoordinates, still fall inside.
        ''' </summary>
        Public Function InsideGrid(ByVal p As PointType) As Boolean
            Dim ex As Double = 0.000001 * Ancho / (Nx - 1), ey As Double = 0.000001 * Alto / (Ny - 1)
            Return p.x >= Xlo - ex AndAlso p.x <= Xhi + ex AndAlso p.y >= Ylo - ey AndAlso p.y <= Yhi + ey
        End Function

        ''' <summary>The one-based indices of the node nearest p, as X = i and Y = j.</summary>
        Public Function SacaIndices(ByVal p As PointType, ByVal tipo As TipoInterpolacion) As Point
            Dim i As Int32 = CInt(Math.Round((p.x - Xlo) / Ancho * (Nx - 1))) + 1
            Dim j As Int32 = CInt(Math.Round((p.y - Ylo) / Alto * (Ny - 1))) + 1
            Return New Point(Math.Min(Math.Max(i, 1), Nx), Math.Min(Math.Max(j, 1), Ny))
        End Function
    End Class
End Namespace
