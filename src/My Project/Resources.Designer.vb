Namespace My.Resources

    'Acceso a las imágenes de Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TelreRio.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property data_into() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("data_into"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_view() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_view"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table_sql_run() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("table_sql_run"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
