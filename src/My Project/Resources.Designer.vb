Namespace My.Resources

    ''' <summary>
    ''' A strongly-typed resource class, for looking up localized strings, etc.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PELRITO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Help1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Help1"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
