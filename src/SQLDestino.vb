Imports System.Data.Common

''' <summary>
''' Pasa las tablas leídas de los archivos .DBF a la base SIGA. Cada fila se graba con sus valores
''' como parámetros, y una fila cuyo código anterior ya está en su tabla no se inserta otra vez.
''' </summary>
Public Class SQLDestino

    Private _datos As DataAccess
    Private _pgb As ProgressBar

    ''' <param name="cadena">Cadena de conexión a la base destino</param>
    ''' <param name="pgb">Barra que avanza un paso por fila</param>
    ''' <param name="formulario">Formulario que pide la migración</param>
    Public Sub New(ByVal cadena As String, ByVal pgb As ProgressBar, ByVal formulario As Migrador)
        _datos = New DataAccess(cadena)
        _pgb = pgb
    End Sub

    Public Sub MigrarRubros(ByVal dt As DataTable)
        Migrar(dt, "INSERT INTO Rubros (IdRubroAnterior, Descripcion) SELECT @rubro, @titulo " & _
               "WHERE NOT EXISTS (SELECT 1 FROM Rubros WHERE IdRubroAnterior = @rubro)", "rubro", "titulo")
    End Sub

    Public Sub MigrarCategorias(ByVal dt As DataTable)
        Migrar(dt, "INSERT INTO Categorias (IdCategoriaAnterior, Descripcion) SELECT @rubro, @titulo " & _
               "WHERE NOT EXISTS (SELECT 1 FROM Categorias WHERE IdCategoriaAnterior = @rubro)", "rubro", "titulo")
    End Sub

    Public Sub MigrarZonas(ByVal dt As DataTable)
        Migrar(dt, "INSERT INTO Zonas (IdZonaAnterior, Descripcion) SELECT @zona, @nombre " & _
               "WHERE NOT EXISTS (SELECT 1 FROM Zonas WHERE IdZonaAnterior = @zona)", "zona", "nombre")
    End Sub

    Public Sub MigrarLocalidades(ByVal dt As DataTable)
        Migrar(dt, "INSERT INTO Localidades (CodigoPostal, Descripcion) SELECT @postal, @nombre " & _
               "WHERE NOT EXISTS (SELECT 1 FROM Localidades WHERE CodigoPostal = @postal)", "postal", "nombre")
    End Sub

    ''' <summary>
    ''' Sin banderas se insertan los productos nuevos y se actualizan todos los datos de los
    ''' existentes. El rubro es el que tiene ese código anterior, o 1 si no hay ninguno.
    ''' </summary>
    ''' <param name="soloNuevosPrecios">Inserta los nuevos y de los existentes solo cambia el precio</param>
    ''' <param name="soloStock">Solo cambia el stock de los existentes; no inserta</param>
    Public Sub MigrarProductos(ByVal dt As DataTable, ByVal soloNuevosPrecios As Boolean, ByVal soloStock As Boolean)
        Const idRubro As String = "COALESCE((SELECT idRubro FROM Rubros WHERE IdRubroAnterior = @rubro), 1)"
        Const insertar As String = "; INSERT INTO Productos (IdProductoAnterior, Descripcion, idRubro, Costo, Precio, Stock) " & _
            "SELECT @codigo, @nombre, " & idRubro & ", @costo, @precio, @stock " & _
            "WHERE NOT EXISTS (SELECT 1 FROM Productos WHERE IdProductoAnterior = @codigo)"
        If soloStock Then
            Migrar(dt, "UPDATE Productos SET Stock = @stock WHERE IdProductoAnterior = @codigo", "codigo", "stock")
        ElseIf soloNuevosPrecios Then
            Migrar(dt, "UPDATE Productos SET Precio = @precio WHERE IdProductoAnterior = @codigo" & insertar, _
                   "codigo", "nombre", "rubro", "costo", "precio", "stock")
        Else
            Migrar(dt, "UPDATE Productos SET Descripcion = @nombre, idRubro = " & idRubro & ", Costo = @costo, " & _
                   "Precio = @precio, Stock = @stock WHERE IdProductoAnterior = @codigo" & insertar, _
                   "codigo", "nombre", "rubro", "costo", "precio", "stock")
        End If
    End Sub

    Public Sub MigrarCliente(ByVal dt As DataTable)
        Migrar(dt, "INSERT INTO Clientes (IdClienteAnterior, RazonSocial, Direccion, idLocalidad, Cuit, Telefono, LimiteCredito, Saldo) " & _
               "SELECT @cuenta, @nombre, @direccion, (SELECT idLocalidad FROM Localidades WHERE CodigoPostal = @postal), " & _
               "@cuit, @telefono, @credito, @saldo WHERE NOT EXISTS (SELECT 1 FROM Clientes WHERE IdClienteAnterior = @cuenta)", _
               "cuenta", "nombre", "direccion", "postal", "cuit", "telefono", "credito", "saldo")
    End Sub

    Public Sub MigrarProveedores(ByVal dt As DataTable)
        Migrar(dt, "INSERT INTO Proveedores (IdProveedorAnterior, RazonSocial, Direccion, idLocalidad, Cuit, Telefono) " & _
               "SELECT @cuenta, @nombre, @direccion, (SELECT idLocalidad FROM Localidades WHERE CodigoPostal = @postal), " & _
               "@cuit, @telefono WHERE NOT EXISTS (SELECT 1 FROM Proveedores WHERE IdProveedorAnterior = @cuenta)", _
               "cuenta", "nombre", "direccion", "postal", "cuit", "telefono")
    End Sub

    ''' <summary>
    ''' Ejecuta la sentencia una vez por fila, con cada campo nombrado como parámetro @campo: los
    ''' textos recortados, los números como decimales.
    ''' </summary>
    Private Sub Migrar(ByVal dt As DataTable, ByVal sql As String, ByVal ParamArray campos() As String)
        _pgb.Minimum = 0
        _pgb.Maximum = dt.Rows.Count
        _pgb.Value = 0
        Dim cmd As DbCommand = _datos.Command
        cmd.Connection = _datos.Connection
        cmd.CommandText = sql
        For Each row As DataRow In dt.Rows
            cmd.Parameters.Clear()
            For Each campo As String In campos
                If dt.Columns(campo).DataType Is GetType(String) Then
                    _datos.LoadParameter("@" & campo, ParameterDirection.Input, DbType.String, row(campo).ToString().Trim())
                Else
                    _datos.LoadParameter("@" & campo, ParameterDirection.Input, DbType.Decimal, row(campo))
                End If
            Next
            _datos.ExecuteNonQuery(cmd)
            _pgb.Value += 1
            _pgb.Refresh()
        Next
    End Sub

End Class
