Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the images in Res.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Res

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Pilot_Reasons.Res", GetType(Res).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property InvoiceSearch() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InvoiceSearch"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SignOut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SignOut"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Notes() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Notes"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
