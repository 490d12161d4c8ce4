Namespace My.Resources

    'Imagens do projeto, lidas de My/Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SMSSender.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function Imagem(ByVal sNome As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(sNome), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property atualizar() As Global.System.Drawing.Bitmap
            Get
                Return Imagem("atualizar")
            End Get
        End Property

        Friend ReadOnly Property comments() As Global.System.Drawing.Bitmap
            Get
                Return Imagem("comments")
            End Get
        End Property

        Friend ReadOnly Property fundo2() As Global.System.Drawing.Bitmap
            Get
                Return Imagem("fundo2")
            End Get
        End Property

        Friend ReadOnly Property logo_pequena() As Global.System.Drawing.Bitmap
            Get
                Return Imagem("logo_pequena")
            End Get
        End Property

        Friend ReadOnly Property lupa() As Global.System.Drawing.Bitmap
            Get
                Return Imagem("lupa")
            End Get
        End Property
    End Module
End Namespace
