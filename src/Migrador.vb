Imports System.Data.Common

Public Class Migrador

#Region " Atributos "

    'Variables de control para conexion a db
    Private myConnection As DbConnection
    Private myProvider As DbProviderFactory
    Private myTransaction As DbTransaction
    Private myCommand As DbCommand
    Private myCommandSQL As DbCommand
    Private myCommandODBC As DbCommand

#End Region

#Region " Metodos "
    Private Sub Migrador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " - Version: " & My.Application.Info.Version.ToString()
        ' Works on a clone so the current culture object is not changed in place. Only this
        ' thread's culture is replaced below.
        Dim myCultureInfo As System.Globalization.CultureInfo = CType _
            (System.Globalization.CultureInfo.CurrentCulture.Clone(), System.Globalization.CultureInfo)
        Dim myInv As System.Globalization.CultureInfo = New _
            System.Globalization.CultureInfo( _
            System.Globalization.CultureInfo.CurrentCulture.ToString(), False)
        ' Numbers use '.' for decimals and ',' for groups, whatever the regional settings are. For
        ' example, 1234.5 formatted with "N" gives "1,234.50".
        With myInv.NumberFormat
            .NumberDecimalSeparator = "."
            .NumberGroupSeparator = ","
            .NumberDecimalDigits = 2
            .CurrencyDecimalDigits = 2
            .CurrencyDecimalSeparator = "."
            .CurrencyGroupSeparator = ","
        End With

        myCultureInfo.NumberFormat = myInv.NumberFormat
        myCultureInfo.DateTimeFormat.DateSeparator = "/"
        ' Short dates become day first, so 5 March 2024 prints as 05/03/2024.
        myCultureInfo.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        myCultureInfo.DateTimeFormat.ShortTimePattern = "HH:mm:ss"
        System.Threading.Thread.CurrentThread.CurrentCulture = myCultureInfo
        SplashScreen1.Show()
        SplashScreen1.Refresh()
        SplashScreen1.Close()
    End Sub

    Private Sub btnMigrarDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMigrarDatos.Click
        Try

            ' Only the entity on the selected tab is migrated. Any other tab does nothing.
            If tbcPrincipal.SelectedTab Is tbpRubros Then
                MigrarRubros()
            ElseIf tbcPrincipal.SelectedTab Is tbpProductos Then
                MigrarProductos()
            ElseIf tbcPrincipal.SelectedTab Is tbpLocalidades Then
                MigrarLocalidades()
            ElseIf tbcPrincipal.SelectedTab Is tbpZonas Then
                MigrarZonas()
            ElseIf tbcPrincipal.SelectedTab Is tbpClientes Then
                MigrarClientes()
            ElseIf tbcPrincipal.SelectedTab Is tbpProveedores Then
                MigrarProveedores()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub btnBuscarCarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarCarpeta.Click
        Try
            If fbdCarpeta.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not String.IsNullOrEmpty(fbdCarpeta.SelectedPath) Then
                    txtCarpeta.Text = fbdCarpeta.SelectedPath
                    ' Loading is allowed only once a folder has been chosen. Cancelling later
                    ' clears the path but leaves the button enabled, which is why the load checks
                    ' for an empty path.
                    Me.btnCargarInfo.Enabled = True
                Else
                    txtCarpeta.Text = String.Empty
                End If
            Else
                txtCarpeta.Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub


    Private Sub btnCargarInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCargarInfo.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'Valida que se encuentre el path
            If String.IsNullOrEmpty(txtCarpeta.Text) Then
                ' Exit Sub inside Try still runs Finally, so the wait cursor is restored.
                Exit Sub
            End If

            'con los archivos dentro de la carpeta se genera el motor de datos para enlazar
            'todas las relaciones

            ' The earlier tables are dropped first, so loading again shows only this folder's rows.
            Me.DSMigrador.Tables.Clear()
            Me.DSMigrador.Merge(New DBF(txtCarpeta.Text).GetInfo("LINEAS"))
            ' Each call reads one file from the folder.
            Me.DSMigrador.Merge(New DBF(txtCarpeta.Text).GetInfo("ARTICU"))
            Me.DSMigrador.Merge(New DBF(txtCarpeta.Text).GetInfo("CODPOS"))
            Me.DSMigrador.Merge(New DBF(txtCarpeta.Text).GetInfo("ZONAS"))
            Me.DSMigrador.Merge(New DBF(txtCarpeta.Text).GetInfo("CLIENTES"))
            Me.DSMigrador.Merge(New DBF(txtCarpeta.Text).GetInfo("PROVEE"))

            'llena las grillas
            dgvRubros.DataSource = Me.DSMigrador.Tables("LINEAS")
            ' Each grid is bound to the merged table. The Migrar methods pass this DataSource on,
            ' so they depend on a load having run.
            dgvProductos.DataSource = Me.DSMigrador.Tables("ARTICU")
            dgvLocalidades.DataSource = Me.DSMigrador.Tables("CODPOS")
            dgvZonas.DataSource = Me.DSMigrador.Tables("ZONAS")
            dgvClientes.DataSource = Me.DSMigrador.Tables("CLIENTES")
            dgvProveedores.DataSource = DSMigrador.Tables("PROVEE")

            'llena los pie de labels
            tssRubros.Text = (dgvRubros.RowCount - 1).ToString & " Registros"
            tssRegistrosProductos.Text = (dgvProductos.RowCount - 1).ToString & " Registros"
            tssRegistrosLocalidades.Text = (dgvLocalidades.RowCount - 1).ToString & " Registros"
            tssZonas.Text = (dgvZonas.RowCount - 1).ToString & " Registros"
            tssRegistrosClientes.Text = (dgvClientes.RowCount - 1).ToString & " Registros"
            tssRegistrosProveedores.Text = (dgvProveedores.RowCount - 1).ToString & " Registros"

            ' Migration is enabled only after every file has loaded without an exception.
            btnMigrarDatos.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Ejecuta sentencia sql o, procedimiento almacenado. 
    ''' </summary>
    ''' <param name="sp">Comando a ejecutar </param>
    ''' <param name="type">Tipo de comando</param>
    Public Sub Execute(ByVal sp As String, ByVal type As System.Data.CommandType)
        Try
            'Si la conexion se encuentra cerrada
            If (Me.myConnection.State <> ConnectionState.Open) Then
                'Abrimos conexion.
                Me.myConnection.Open()
            End If
            'Creamos el comando, si no está ya el que tiene los parámetros cargados
            If myCommand Is Nothing Then myCommand = myProvider.CreateCommand

            'Pasamos variables al command
            myCommand.Connection = Me.myConnection

            'Asignamos una transaccion si existe
            If Not (Me.myTransaction Is Nothing) Then
                ' When a transaction is active, every command must be enlisted in it or the
                ' provider rejects it.
                myCommand.Transaction = Me.myTransaction
            End If
            myCommand.CommandType = type
            myCommand.CommandText = sp


            myCommand.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            ' The next command starts without these parameters.
            myCommand = Nothing
        End Try

    End Sub

    Public Sub LoadParameter(ByVal name As String, ByVal direction As System.Data.ParameterDirection, ByVal type As System.Data.DbType, ByVal value As Object)
        Dim parametro As DbParameter
        parametro = myProvider.CreateParameter

        parametro.ParameterName = name
        parametro.Direction = direction
        parametro.DbType = type
        ' Nothing is sent as DBNull, so a null value reaches the database as NULL.
        If value Is Nothing Then

            value = DBNull.Value
        End If
        parametro.Value = value

        ' The parameter goes onto the command that the next Execute runs, created here when there is
        ' none yet.
        If myCommand Is Nothing Then myCommand = myProvider.CreateCommand
        myCommand.Parameters.Add(parametro)

    End Sub

    Public Function GetDataTable(ByVal query As String) As DataTable
        Try
            'Si la conexion se encuentra cerrada
            If (Me.myConnection.State <> ConnectionState.Open) Then
                'Abrimos conexion.
                Me.myConnection.Open()
            End If

            'Creamos el adaptador
            Dim da As DbDataAdapter = myProvider.CreateDataAdapter

            'Creamos el comando
            myCommand = myProvider.CreateCommand

            'Creamos un dataset
            Dim ds As New DataSet

            'Pasamos variables al command
            myCommand.Connection = Me.myConnection
            'Asignamos una transaccion si existe
            If Not (Me.myTransaction Is Nothing) Then
                myCommand.Transaction = Me.myTransaction
            End If

            myCommand.CommandText = query
            da.SelectCommand = myCommand
            da.Fill(ds)
            ' The query must return at least one result set, or indexing Tables(0) throws.
            Return ds.Tables(0)

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed after every query, even one run under myTransaction.
            ' Execute, by contrast, leaves it open.
            Me.myConnection.Close()
        End Try
    End Function

    Public Sub MigrarMarcas()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
    End Sub
    ''' <summary>
    ''' Obtiene la cadena de conexion para la base destino
    ''' </summary>
    Private Function GetCadenaFinal() As String
        ' The builder quotes a value that holds a ';' or a '=', so each text box stays one keyword's value.
        Return (New SqlClient.SqlConnectionStringBuilder With {.DataSource = txtServidor.Text, .InitialCatalog = txtBaseFinal.Text, _
                      .IntegratedSecurity = False, .UserID = txtUsuario.Text, .Password = txtClave.Text}).ConnectionString

    End Function
    ''' <summary>
    ''' Migra los rubros en una nueva base
    ''' </summary>
    Public Sub MigrarRubros()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
        sql.MigrarRubros(dgvRubros.DataSource)
    End Sub

    Public Sub MigrarZonas()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
        sql.MigrarZonas(dgvZonas.DataSource)
    End Sub
    ''' <summary>
    ''' Migra los rubros como categorias
    ''' </summary>
    Public Sub MigrarCategorias()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
        sql.MigrarCategorias(dgvRubros.DataSource)

    End Sub
    ''' <summary>
    ''' Obtiene un rubro en base a un código de rubro anterior
    ''' </summary>
    ''' <param name="codigoRubro">Codigo de rubro a buscar </param>
    Private Function GetIdRubro(ByVal codigoRubro As String) As Integer
        Dim dt As DataTable
        ' Single quotes are doubled so the code stays inside the literal, and Nothing is searched
        ' as an empty code.
        dt = GetDataTable(String.Format("SELECT idRubro FROM Rubros WHERE IdRubroAnterior = '{0}'", If(codigoRubro, "").Replace("'", "''")))

        If Not dt.Rows.Count = 0 Then
            Return Integer.Parse(dt.Rows(0)("idRubro").ToString)
        End If
        ' When no rubro matches, 1 is returned instead of failing, so callers cannot tell a miss
        ' from a real id of 1.
        Return 1
    End Function
    ''' <summary>
    ''' Migra los productos
    ''' </summary>
    Public Sub MigrarProductos()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
        ' The three radio buttons share one container, so at most one is checked. When both flags
        ' are false, the full products-and-prices option is the one selected.
        sql.MigrarProductos(dgvProductos.DataSource, rdbSoloProductosNuevosPrecios.Checked, Me.rbtProductosStock.Checked)
    End Sub

    Public Sub MigrarProductosProveedores()

    End Sub

    Public Sub MigrarLocalidades()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
        sql.MigrarLocalidades(dgvLocalidades.DataSource)

    End Sub


    Public Sub MigrarEmpleados()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)

    End Sub

    Public Sub MigrarClientes()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
        sql.MigrarCliente(dgvClientes.DataSource)

    End Sub
    Public Sub MigrarProveedores()
        Dim sql As New SQLDestino(GetCadenaFinal(), pgb, Me)
        sql.MigrarProveedores(dgvProveedores.DataSource)
    End Sub
#End Region

End Class
