' Stand-in for the outside library Crisis.Graph2, which cannot be had: only what SiteEffects calls.
Imports WELTEZO.FileTypes
Imports Crisis.Geometry

Namespace Crisis.Graph2
    ''' <summary>A colour scale from blue (low) through green and yellow to red (high).</summary>
    Public Class ColorStructure
        Private Colores() As Color

        Public Shared Function DefaultStructure(ByVal alpha As Int32) As ColorStructure
            Dim cs As New ColorStructure
            cs.Colores = {Color.FromArgb(alpha, Color.Blue), Color.FromArgb(alpha, Color.Cyan), Color.FromArgb(alpha, Color.Lime),
                          Color.FromArgb(alpha, Color.Yellow), Color.FromArgb(alpha, Color.Red)}
            Return cs
        End Function

        ''' <summary>The colour at t along the scale, t from 0 to 1.</summary>
        Friend Function ColorAt(ByVal t As Double) As Color
            Dim s As Double = Math.Min(Math.Max(t, 0), 1) * (Colores.Length - 1)
            Dim k As Int32 = Math.Min(CInt(Math.Floor(s)), Colores.Length - 2)
            Dim f As Double = s - k
            Dim a As Color = Colores(k), b As Color = Colores(k + 1)
            Return Color.FromArgb(CInt(a.A + (CInt(b.A) - a.A) * f), CInt(a.R + (CInt(b.R) - a.R) * f),
                                  CInt(a.G + (CInt(b.G) - a.G) * f), CInt(a.B + (CInt(b.B) - a.B) * f))
        End Function
    End Class

    ''' <summary>A bitmap BM that shows the world window Xlo..Xhi by Ylo..Yhi, Y upward.</summary>
    Public Class GraficaWELTEZO
        Public BM As Bitmap
        Private Xlo As Double, Xhi As Double, Ylo As Double, Yhi As Double

        Public Sub New()
        End Sub

        Public Sub New(ByVal xlo As Double, ByVal xhi As Double, ByVal ylo As Double, ByVal yhi As Double,
                       ByVal width As Int32, ByVal height As Int32, ByVal fondo As Color, ByVal fuente As Font)
            Me.Xlo = xlo : Me.Xhi = xhi : Me.Ylo = ylo : Me.Yhi = yhi
            BM = New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(BM)
                g.Clear(fondo)
            End Using
        End Sub

        ''' <summary>
        ''' Paints every pixel with the colour of the Z of the grid node nearest it, Zlo at the low
        ''' end of the scale and Zhi at the high end. The last argument is not used here.
        ''' </summary>
        Public Sub DibujaGRN(ByVal malla As ModGRN, ByVal colores As ColorStructure, ByVal opcion As Int32)
            Dim rango As Double = malla.Zhi - malla.Zlo
            For px As Int32 = 0 To BM.Width - 1
                For py As Int32 = 0 To BM.Height - 1
                    Dim p As New PointType With {.x = Xlo + (px + 0.5) / BM.Width * (Xhi - Xlo), .y = Yhi - (py + 0.5) / BM.Height * (Yhi - Ylo)}
                    Dim ij As Point = malla.SacaIndices(p, TipoInterpolacion.Vecino)
                    Dim t As Double = If(rango > 0, (malla.GetZ(ij.X, ij.Y) - malla.Zlo) / rango, 0)
                    BM.SetPixel(px, py, colores.ColorAt(t))
                Next
            Next
        End Sub

        ''' <summary>Has the picture box repaint, so that its Paint handler copies BM in.</summary>
        Public Sub DibujaAPictureBox(ByVal pb As PictureBox)
            pb.Refresh()
        End Sub
    End Class
End Namespace
