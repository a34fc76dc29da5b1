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

    ' Pulsa el botón y cierra con esa respuesta el diálogo que se abra encima, si se abre alguno
    ' (también un mensaje de error, que si no esperaría para siempre). Dice si se abrió.
    Function Pulsar(ByVal f As Form, ByVal boton As Button, Optional ByVal respuesta As DialogResult = DialogResult.OK) As Boolean
        Dim abierto As Boolean = False
        Dim t As New Timer() With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               If d IsNot f Then d.DialogResult = respuesta : abierto = True
                           End Sub
        t.Start()
        boton.PerformClick()
        t.Dispose()
        Return abierto
    End Function

    ' Arranca el servidor sustituto con una base SIGA nueva y pone sus datos en la ventana.
    Sub Destino(ByVal f As TelreRio.Migrador)
        Dim carpeta As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
        Dim puerto As Integer = SqlServer.Servidor.Iniciar(0, "migra", "secreto", carpeta, System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SIGA.sql"))
        f.txtServidor.Text = "127.0.0.1," & puerto
        f.txtUsuario.Text = "migra"
        f.txtClave.Text = "secreto"
    End Sub

    ' Las filas que la consulta da en la base destino de la ventana, cada una con sus valores
    ' separados por "|".
    Function Filas(ByVal f As TelreRio.Migrador, ByVal sql As String) As String()
        Dim dt As New DataTable()
        Using da As New SqlClient.SqlDataAdapter(sql, "Data Source=" & f.txtServidor.Text & ";Initial Catalog=SIGA;User Id=migra;Password=secreto")
            da.Fill(dt)
        End Using
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToArray()
    End Function

End Module
