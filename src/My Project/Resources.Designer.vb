Namespace My.Resources

    'Módulo de recursos fortemente tipado, escrito à mão a partir de Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PrineLor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Iniciar() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iniciar"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Carregamento() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Carregamento"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hypepainel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hypepainel"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
