''' <summary>
''' Checks the Migrador window at startup: once shown, its title carries the version text and it has
''' an icon. It also checks that the folder-browse button copies the folder chosen in the dialog
''' into the folder box and enables loading, with Pulsar answering that dialog.
''' </summary>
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
        Assert.True(Pulsar(f, f.btnBuscarCarpeta, DialogResult.OK))
        Assert.Equal(carpeta, f.txtCarpeta.Text)
        Assert.True(f.btnCargarInfo.Enabled)
        ' Cancelling empties the box instead of keeping the folder picked before.
        Assert.True(Pulsar(f, f.btnBuscarCarpeta, DialogResult.Cancel))
        Assert.Equal("", f.txtCarpeta.Text)
        f.Close()
    End Sub

End Class
