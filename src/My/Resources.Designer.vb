Namespace My.Resources

    ''' <summary>
    ''' The images that Main.Designer.vb reads, from My/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SiteEffects.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property delReg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delReg"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddMax() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddMax"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cerrarwin() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cerrarwin"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _001() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_001"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cap16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cap16"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
