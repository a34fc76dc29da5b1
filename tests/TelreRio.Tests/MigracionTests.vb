Public Class MigracionTests

    <Fact>
    Public Sub MigrarDatosEnRubrosPasaLasLineasARubros()
        Dim f As TelreRio.Migrador = Cargar(Muestra)
        Destino(f)
        f.tbcPrincipal.SelectedTab = f.tbpRubros
        Assert.False(Pulsar(f, f.btnMigrarDatos))
        Assert.Equal({"1|01|ALMACEN", "2|02|BEBIDAS", "3|03|LIMPIEZA"}, Filas(f, "SELECT * FROM Rubros ORDER BY idRubro"))
        Assert.Equal(3, f.pgb.Maximum)
        Assert.Equal(3, f.pgb.Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub UnaClaveEquivocadaLlegaComoError()
        Dim f As TelreRio.Migrador = Cargar(Muestra)
        Destino(f)
        f.txtClave.Text = "otra"
        Dim ex As SqlClient.SqlException = Assert.Throws(Of SqlClient.SqlException)(Sub() f.MigrarRubros())
        Assert.Equal(18456, ex.Number)
        f.Close()
    End Sub

End Class
