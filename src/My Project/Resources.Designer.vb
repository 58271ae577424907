Namespace My.Resources

    '''<summary>
    '''  ボタン画像を読み出す、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _return() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("return"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ff() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ff"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fw() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fw"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pause() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pause"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
