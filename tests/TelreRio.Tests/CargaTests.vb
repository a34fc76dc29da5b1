''' <summary>
''' Loads the sample folder through Cargar and checks the record count in each of the six status
''' strips and a rubro cell. Loading a second time must not add rows. An empty folder loads nothing
''' and leaves the migrate button disabled.
''' </summary>
Public Class CargaTests

    <Fact>
    Public Sub CargarInformacionLlenaLasSeisGrillasUnaSolaVezAunqueSeCargueOtraVez()
        Dim f As TelreRio.Migrador = Cargar(Muestra)
        For vez As Integer = 1 To 2
            Assert.Equal("3 Registros", f.stsEstadoRubros.Items("tssRubros").Text)
            Assert.Equal("4 Registros", f.stsEstadoProductos.Items("tssRegistrosProductos").Text)
            Assert.Equal("3 Registros", f.stsEstadoLocalidades.Items("tssRegistrosLocalidades").Text)
            Assert.Equal("2 Registros", f.StatusStrip1.Items("tssZonas").Text)
            Assert.Equal("3 Registros", f.stsEstadoClientes.Items("tssRegistrosClientes").Text)
            Assert.Equal("2 Registros", f.stsEstadoProveedores.Items("tssRegistrosProveedores").Text)
            Assert.Equal("LIMPIEZA", f.dgvRubros.Rows(2).Cells("titulo").Value)
            Assert.True(f.btnMigrarDatos.Enabled)
            ' Pressing load again at the end of the first pass makes the second pass check that
            ' the counts stay the same rather than doubling.
            f.btnCargarInfo.PerformClick()
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub SinCarpetaNoCargaNada()
        Dim f As TelreRio.Migrador = Cargar("")
        Assert.False(f.btnMigrarDatos.Enabled)
        Assert.Equal("0 Registros", f.stsEstadoRubros.Items("tssRubros").Text)
        f.Close()
    End Sub

End Class
