Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("AlnoRo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property player_play_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("player_play_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property player_pause_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("player_pause_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property player_fwd_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("player_fwd_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property player_rew_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("player_rew_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property player_stop_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("player_stop_32"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
