' Stand-in for the outside library Crisis.Geometry, which cannot be had: only what SiteEffects calls.
Namespace Crisis.Geometry
    ''' <summary>A point in the plane.</summary>
    Public Structure PointType
        Public x As Double
        Public y As Double
    End Structure
End Namespace
