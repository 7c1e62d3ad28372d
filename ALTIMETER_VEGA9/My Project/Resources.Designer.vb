Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ALTIMETER_VEGA9.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BG1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BG1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EN1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EN1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property INT1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("INT1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
