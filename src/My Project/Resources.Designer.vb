Namespace My.Resources

    ' The program's own resources: the RTF template and the pictures (Resources.resx).
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ValviNex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property autocert1() As String
            Get
                Return ResourceManager.GetString("autocert1")
            End Get
        End Property

        Friend ReadOnly Property facsimile1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("facsimile1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo64() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo64"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property modifica1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("modifica1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property font1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("font1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property importa1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("importa1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property importa2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("importa2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ingrandisci1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ingrandisci1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property riduci1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("riduci1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property esportapdf1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("esportapdf1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property esporta1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("esporta1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stampa1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stampa1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chiudi1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chiudi1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nuovo1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nuovo1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property archivio1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("archivio1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property esci1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("esci1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property elimina1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("elimina1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property configura1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("configura1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property aggiorna1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("aggiorna1"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
