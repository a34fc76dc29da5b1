''' <summary>
''' Runs the migrations against a new SIGA database that Destino starts for each window, after
''' Cargar has loaded the sample folder, and reads the target tables back through Filas as
''' pipe-joined rows. Migrar selects a tab and presses the migrate button, so the tab that is
''' selected decides what gets migrated. Tests migrate Localidades before Clientes and Proveedores,
''' and Rubros before Productos, so the postal-code and previous-code lookups have rows to match.
''' The last tests use DataAccess directly to check its configured connection and its transaction
''' handling.
''' </summary>
Public Class MigracionTests

    ' Elige la pestaña y pulsa "Migrar datos"; no debe abrirse ningún mensaje de error.
    Private Sub Migrar(ByVal f As TelreRio.Migrador, ByVal pestaña As TabPage)
        f.tbcPrincipal.SelectedTab = pestaña
        ' Pulsar answers any dialog that opens and reports whether one did, so an error message
        ' box fails the test instead of blocking it.
        Assert.False(Pulsar(f, f.btnMigrarDatos))
    End Sub

    ''' <summary>
    ''' Destino uses a fresh random folder on each call, so every test starts from an empty database
    ''' and no test sees another test's rows.
    ''' </summary>
    Private Function Nueva() As TelreRio.Migrador
        Dim f As TelreRio.Migrador = Cargar(Muestra)
        Destino(f)
        Return f
    End Function

    <Fact>
    Public Sub MigrarDatosEnRubrosPasaLasLineasARubros()
        Dim f As TelreRio.Migrador = Nueva()
        Migrar(f, f.tbpRubros)
        Assert.Equal({"1|01|ALMACEN", "2|02|BEBIDAS", "3|03|LIMPIEZA"}, Filas(f, "SELECT * FROM Rubros ORDER BY idRubro"))
        ' The progress bar ends full, at the three rows taken from the sample.
        Assert.Equal(3, f.pgb.Maximum)
        Assert.Equal(3, f.pgb.Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub UnaClaveEquivocadaLlegaComoError()
        Dim f As TelreRio.Migrador = Nueva()
        f.txtClave.Text = "otra"
        ' MigrarRubros is called directly, without the button, so the failed login with the
        ' changed password comes out as an exception the test can catch.
        Dim ex As SqlClient.SqlException = Assert.Throws(Of SqlClient.SqlException)(Sub() f.MigrarRubros())
        Assert.Equal(18456, ex.Number)
        f.Close()
    End Sub

    <Fact>
    Public Sub MigrarCategoriasPasaLasLineasACategorias()
        Dim f As TelreRio.Migrador = Nueva()
        ' Categorias is migrated by a direct call and gets the same three lines as Rubros.
        f.MigrarCategorias()
        Assert.Equal({"1|01|ALMACEN", "2|02|BEBIDAS", "3|03|LIMPIEZA"}, Filas(f, "SELECT * FROM Categorias ORDER BY idCategoria"))
        f.Close()
    End Sub

    <Fact>
    Public Sub MigrarDatosEnLocalidadesYZonas()
        Dim f As TelreRio.Migrador = Nueva()
        Migrar(f, f.tbpLocalidades)
        Migrar(f, f.tbpZonas)
        ' Each row reads id|previous code|description, and the ids follow the order of the file.
        Assert.Equal({"1|5000|CÓRDOBA", "2|5800|RÍO CUARTO", "3|5900|VILLA MARÍA"}, Filas(f, "SELECT * FROM Localidades ORDER BY idLocalidad"))
        Assert.Equal({"1|N|NORTE", "2|S|SUR"}, Filas(f, "SELECT * FROM Zonas ORDER BY idZona"))
        f.Close()
    End Sub

    ' La localidad es la de ese código postal, o ninguna.
    <Fact>
    Public Sub MigrarDatosEnClientesYProveedoresBuscaLaLocalidadPorCodigoPostal()
        Dim f As TelreRio.Migrador = Nueva()
        Migrar(f, f.tbpLocalidades)
        Migrar(f, f.tbpClientes)
        Migrar(f, f.tbpProveedores)
        ' KIOSCO LA ESQUINA's postal code matches no migrated locality, so its locality column is
        ' empty, while the other two clients map to localities 2 and 1; money columns come back
        ' with two decimals because Filas formats them in the invariant culture.
        Assert.Equal({"1|C0001|ALMACEN DON JOSE|SAN MARTIN 123|2|20123456789|0358-4620000|50000.00|1250.75",
                      "2|C0002|KIOSCO LA ESQUINA|BELGRANO 45||27234567890||10000.00|0.00",
                      "3|C0004|SUPERMERCADO EL SOL|AV. COLON 900|1|30345678901|0351-4230000|150000.00|32000.50"},
                     Filas(f, "SELECT * FROM Clientes ORDER BY idCliente"))
        ' The second supplier also has no matching postal code, so its locality stays empty.
        Assert.Equal({"1|P001|DISTRIBUIDORA CENTRO|RUTA 9 KM 5|1|30111222333|0351-4900000",
                      "2|P002|BEBIDAS DEL SUR SA|ESTRADA 300||30444555666|011-45550000"},
                     Filas(f, "SELECT * FROM Proveedores ORDER BY idProveedor"))
        f.Close()
    End Sub

    ' El rubro es el de ese código anterior, o 1 si no hay ninguno (A004 tiene el rubro 09).
    <Fact>
    Public Sub MigrarDatosEnProductosTomaElRubroPorSuCodigoAnterior()
        Dim f As TelreRio.Migrador = Nueva()
        Migrar(f, f.tbpRubros)
        Migrar(f, f.tbpProductos)
        ' Rubros 01, 02 and 03 map to ids 1, 2 and 3; A004's rubro 09 matches none of them, so it
        ' gets 1.
        Assert.Equal({"A001|YERBA MATE 1KG|1|350.00|520.50|40.00", "A002|AGUA MINERAL 2L|2|80.00|130.00|120.00",
                      "A003|LAVANDINA 1L|3|60.00|95.25|35.00", "A004|PILAS AA X4|1|200.00|310.00|12.00"},
                     Filas(f, "SELECT IdProductoAnterior, Descripcion, idRubro, Costo, Precio, Stock FROM Productos ORDER BY idProducto"))
        f.Close()
    End Sub

    ' Sobre una base que ya tiene los productos, A001 cambia de nombre, rubro, costo, precio y
    ' stock en el archivo, y aparece A005.
    <Theory>
    <InlineData("rdbProductosPrecios", "A001|YERBA 500G|2|360.00|600.00|55.00", True)>
    <InlineData("rdbSoloProductosNuevosPrecios", "A001|YERBA MATE 1KG|1|350.00|600.00|40.00", True)>
    <InlineData("rbtProductosStock", "A001|YERBA MATE 1KG|1|350.00|520.50|55.00", False)>
    Public Sub CadaModoDeProductosCambiaLoQueDice(ByVal modo As String, ByVal a001 As String, ByVal insertaNuevos As Boolean)
        Dim f As TelreRio.Migrador = Nueva()
        Migrar(f, f.tbpRubros)
        Migrar(f, f.tbpProductos)
        ' The grid's DataTable is edited in place, so the next migration reads the changed A001
        ' and the new A005 without reloading the files.
        Dim articulos As DataTable = CType(f.dgvProductos.DataSource, DataTable)
        articulos.Rows(0).ItemArray = {"A001", "YERBA 500G", "02", 360D, 600D, 55D}
        articulos.Rows.Add("A005", "SODA 1L", "02", 20D, 35D, 10D)
        ' The mode is found by control name on the Productos tab, so each InlineData name must
        ' match a radio button's name exactly.
        CType(f.tbpProductos.Controls(modo), RadioButton).Checked = True
        Migrar(f, f.tbpProductos)
        Dim productos As String() = Filas(f, "SELECT IdProductoAnterior, Descripcion, idRubro, Costo, Precio, Stock FROM Productos ORDER BY idProducto")
        ' Full-update mode rewrites every field of A001, the new-products-and-prices mode changes
        ' only its price to 600.00, and the stock mode changes only its stock to 55.00.
        Assert.Equal(a001, productos(0))
        ' A002 was not edited, so it comes out the same in every mode.
        Assert.Equal("A002|AGUA MINERAL 2L|2|80.00|130.00|120.00", productos(1))
        ' The two modes flagged to insert add A005 as a fifth row; the stock mode leaves four.
        Assert.Equal(If(insertaNuevos, 5, 4), productos.Length)
        If insertaNuevos Then Assert.Equal("A005|SODA 1L|2|20.00|35.00|10.00", productos(4))
        f.Close()
    End Sub

    <Fact>
    Public Sub UnaSegundaCorridaNoInsertaNadaOtraVez()
        Dim f As TelreRio.Migrador = Nueva()
        Dim cuentas As String() = Nothing
        For vez As Integer = 1 To 2
            ' Every tab is migrated on each pass, in tab order.
            For Each pestaña As TabPage In f.tbcPrincipal.TabPages
                Migrar(f, pestaña)
            Next
            f.MigrarCategorias()
            ' A single row holding seven counts; comparing the second pass with the first shows
            ' that a re-run inserts nothing.
            Dim ahora As String() = Filas(f, "SELECT (SELECT COUNT(*) FROM Rubros), (SELECT COUNT(*) FROM Categorias), (SELECT COUNT(*) FROM Productos), " &
                                          "(SELECT COUNT(*) FROM Localidades), (SELECT COUNT(*) FROM Zonas), (SELECT COUNT(*) FROM Clientes), (SELECT COUNT(*) FROM Proveedores)")
            If vez = 2 Then Assert.Equal(cuentas, ahora)
            cuentas = ahora
        Next
        ' That is 3 rubros, 3 categories, 4 products, 3 localities, 2 zones, 3 clients and 2
        ' suppliers, the sample's full content.
        Assert.Equal("3|3|4|3|2|3|2", cuentas(0))
        f.Close()
    End Sub

    ' DataAccess, por el que pasa toda la migración, toma sin cadena la configurada.
    <Fact>
    Public Sub DataAccessSinCadenaTomaLaConfigurada()
        Assert.Equal(Configuration.ConfigurationManager.ConnectionStrings("CadenaConexion").ConnectionString,
                     New TelreRio.DataAccess().Connection.ConnectionString)
    End Sub

    ' Una transacción de DataAccess sigue abierta entre sentencias hasta confirmarla o deshacerla,
    ' y lo que viene después corre fuera de ella.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub UnaTransaccionDeDataAccessSeConfirmaOSeDeshace(ByVal confirmar As Boolean)
        Dim f As New TelreRio.Migrador()
        Destino(f)
        ' This uses the same connection string as Filas, so both reach the same database.
        Dim datos As New TelreRio.DataAccess("Data Source=" & f.txtServidor.Text & ";Initial Catalog=SIGA;User Id=migra;Password=secreto")
        datos.OpenConection()
        datos.BeginTransaction()
        datos.Execute("INSERT INTO Zonas (IdZonaAnterior, Descripcion) VALUES ('N', 'NORTE')", CommandType.Text)
        ' The COUNT runs through the same DataAccess, inside the open transaction, so it already
        ' sees the uncommitted N row.
        Assert.Equal(1, CInt(datos.GetDataSet("SELECT COUNT(*) FROM Zonas").Tables(0).Rows(0)(0)))
        If confirmar Then datos.CommitTransaction() Else datos.RollbakTransaction()
        ' This insert comes after the commit or rollback, so S stays in both cases.
        datos.ExecuteNonQuery("INSERT INTO Zonas (IdZonaAnterior, Descripcion) VALUES ('S', 'SUR')", CommandType.Text)
        ' Filas opens its own connection, so N shows up only when the transaction was committed.
        Assert.Equal(If(confirmar, {"N", "S"}, {"S"}), Filas(f, "SELECT IdZonaAnterior FROM Zonas ORDER BY idZona"))
    End Sub

End Class
