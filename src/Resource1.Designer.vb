Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The cursors of the waveform window's Hand and Draw/Line tools, as .cur file bytes.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resource1

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ARBWaveform.Resource1", GetType(Resource1).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property hmove() As Byte()
            Get
                Return CType(ResourceManager.GetObject("hmove"), Byte())
            End Get
        End Property

        Friend ReadOnly Property pencil() As Byte()
            Get
                Return CType(ResourceManager.GetObject("pencil"), Byte())
            End Get
        End Property
    End Module
End Namespace
