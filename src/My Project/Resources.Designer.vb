Namespace My.Resources

    'The pictures of My Project/Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private ReadOnly ResourceManager As New Global.System.Resources.ResourceManager("BigType.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property question() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("question"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property question2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("question2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Title() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Title"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
