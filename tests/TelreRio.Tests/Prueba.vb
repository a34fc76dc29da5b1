' Las pruebas corren de a una: un diálogo modal abierto deshabilita las demás ventanas.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Prueba

    Public ReadOnly Muestra As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample")

    ' Abre la ventana principal y carga con su botón los archivos de la carpeta, como si se la
    ' hubiera elegido con "Buscar carpeta ...".
    Function Cargar(ByVal carpeta As String) As TelreRio.Migrador
        Dim f As New TelreRio.Migrador()
        f.Show()
        f.txtCarpeta.Text = carpeta
        f.btnCargarInfo.Enabled = True
        f.btnCargarInfo.PerformClick()
        Return f
    End Function

End Module
