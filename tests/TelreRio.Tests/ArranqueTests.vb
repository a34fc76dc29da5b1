Public Class ArranqueTests

    <Fact>
    Public Sub LaVentanaPrincipalAbreConLaVersionEnElTitulo()
        Dim f As TelreRio.Migrador = TelreRio.My.MyProject.Forms.Migrador
        f.Show()
        Assert.Contains("Distribuidora 5M- Migrador de Datos - Version: ", f.Text)
        Assert.NotNull(f.Icon)
        f.Close()
    End Sub

    <Fact>
    Public Sub BuscarCarpetaPoneLaCarpetaElegidaYCancelarLaVacia()
        Dim f As New TelreRio.Migrador()
        f.Show()
        Dim carpeta As String = System.IO.Path.GetTempPath()
        f.fbdCarpeta.SelectedPath = carpeta
        Responder(f, DialogResult.OK)
        Assert.Equal(carpeta, f.txtCarpeta.Text)
        Assert.True(f.btnCargarInfo.Enabled)
        Responder(f, DialogResult.Cancel)
        Assert.Equal("", f.txtCarpeta.Text)
        f.Close()
    End Sub

    ' Pulsa "Buscar carpeta ..." y cierra con esa respuesta el diálogo que se abre encima.
    Private Sub Responder(ByVal f As TelreRio.Migrador, ByVal respuesta As DialogResult)
        Dim t As New Timer() With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               If d IsNot f Then d.DialogResult = respuesta
                           End Sub
        t.Start()
        f.btnBuscarCarpeta.PerformClick()
        t.Dispose()
    End Sub

End Class
