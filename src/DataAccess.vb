' Wraps ADO.NET access through the SqlClient provider factory, keeping one connection, an optional
' transaction and a current command as instance state that most methods share. The connection
' string comes from a configuration entry named by the caller (CadenaConexion by default), from a
' literal string, or from server, database, user and password parts. GetDataSet, GetDataTable and
' Execute run on the held connection and mostly close it afterwards unless a transaction is open.
' The ExecuteDataSet, ExecuteReader and ExecuteNonQuery families pick the held transaction, the
' held connection or a fresh connection, and for stored-procedure calls build parameters from a
' table's insert, update or delete shape, filled by position from the caller's values.
Imports System.Data.Common
Imports System.Configuration



Public Class DataAccess

#Region "Deklarationen"

    ''' <summary>
    ''' Plain holder for one parameter description, consumed by GetDataSet(query, par), which hands
    ''' each field to LoadParameter.
    ''' </summary>
    Public Class Params
        ' Variables
        Private _name As String
        Private _direction As System.Data.ParameterDirection
        Private _type As System.Data.DbType
        Private _value As Object

        ' Name
        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property

        ' Direction
        Public Property Direction() As System.Data.ParameterDirection
            Get
                Return _direction
            End Get
            Set(ByVal Value As System.Data.ParameterDirection)
                _direction = Value
            End Set
        End Property

        ' Type
        Public Property Type() As System.Data.DbType
            Get
                Return _type
            End Get
            Set(ByVal Value As System.Data.DbType)
                _type = Value
            End Set
        End Property

        ' Value
        Public Property Value() As Object
            Get
                Return _value
            End Get
            Set(ByVal Value As Object)
                _value = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The member names double as configuration keys: Cadenas.CadenaConexion.ToString yields
    ''' "CadenaConexion", the entry the parameterless constructor and OpenConection look up.
    ''' </summary>
    Public Enum Cadenas
        CadenaConexion
        CadenaSegura
    End Enum

    ''' <summary>
    ''' Command timeout in seconds. It is copied onto commands created by GetDataSet, GetDataTable,
    ''' Execute and the Command property, but not onto commands built by the ExecuteDataSet,
    ''' ExecuteReader or ExecuteNonQuery overloads, which keep the provider default.
    ''' </summary>
    Private _timeout As Integer = 600

    Private myConnectionSettings As ConnectionStringSettings
    Private myConnection As DbConnection
    Private myProvider As DbProviderFactory
    ''' <summary>
    ''' Non-Nothing only between BeginTransaction and CommitTransaction or RollbakTransaction;
    ''' several methods test it to decide whether to keep the connection open.
    ''' </summary>
    Private myTransaction As DbTransaction
    Private myCommand As DbCommand

    ''' <summary>
    ''' Any failure while building the connection is replaced by a generic exception, so callers
    ''' never see the original cause.
    ''' </summary>
    Public Sub New()
        Try
            CreateConnection()
        Catch ex As Exception
            Throw New Exception("Ocurrio un error en el acceso a la base de datos.  Por favor, intente otra vez.")
        End Try
    End Sub

    Public Sub New(ByVal cadena As String)
        Try
            CreateConnection(cadena)
        Catch ex As Exception
            Throw New Exception("Ocurrio un error en el acceso a la base de datos.  Por favor, intente otra vez.")
        End Try
    End Sub

    ''' <summary>
    ''' If any of the four parts is null or empty, nothing is built and myConnection stays Nothing;
    ''' a later OpenConection() then falls back to the CadenaConexion configuration entry.
    ''' </summary>
    Public Sub New(ByVal dataSource As String, ByVal baseDeDatos As String, ByVal usuario As String, ByVal pwd As String)
        Try
            If (Not String.IsNullOrEmpty(dataSource)) And (Not String.IsNullOrEmpty(baseDeDatos)) And (Not String.IsNullOrEmpty(usuario)) And (Not String.IsNullOrEmpty(pwd)) Then
                CrearCadena(dataSource, baseDeDatos, usuario, pwd)
            End If
        Catch ex As Exception
            Throw New Exception("Ocurrio un error en el acceso a la base de datos.  Por favor, intente otra vez.")
        End Try
    End Sub

#End Region

#Region "Creación de conexión y cadena de conexión"

    Private Sub CreateConnection()
        CreateConnection(Cadenas.CadenaConexion.ToString)
    End Sub

    ''' <summary>
    ''' The argument is first treated as a configuration entry name; only when no such entry exists
    ''' is it used as the connection string itself. In that case myConnectionSettings ends up
    ''' Nothing.
    ''' </summary>
    Private Sub CreateConnection(ByVal cadena As String)
        'Esta conexión devuelve la misma conexión construida en el webconfig
        myConnectionSettings = System.Configuration.ConfigurationManager.ConnectionStrings(cadena)

        'Crear la conexión
        myProvider = DbProviderFactories.GetFactory("System.Data.SqlClient")
        myConnection = myProvider.CreateConnection()

        'Conectar con la cadena configurada con ese nombre, o con la cadena misma si no hay ninguna
        myConnection.ConnectionString = If(myConnectionSettings Is Nothing, cadena, myConnectionSettings.ConnectionString)
    End Sub

    ''' <summary>
    ''' Builds a SqlClient connection string with SQL authentication from the four parts and
    ''' replaces any previously held connection object without closing it.
    ''' </summary>
    Private Sub CrearCadena(ByVal dataSource As String, ByVal baseDeDatos As String, ByVal usuario As String, ByVal pwd As String)
        ' Crear cadena de conexion
        myProvider = DbProviderFactories.GetFactory("System.Data.SqlClient")
        myConnection = myProvider.CreateConnection

        myConnection.ConnectionString = "Data Source=" & dataSource & ";Initial Catalog=" & baseDeDatos & ";Integrated Security=False;User Id=" & usuario & "; Password=" & pwd

    End Sub

#End Region

#Region "Apertura y Cierre de conexión"

    ''' <summary>
    ''' After CloseConection sets myConnection to Nothing, this rebuilds from the CadenaConexion
    ''' entry, not from whatever string or parts were used before.
    ''' </summary>
    Public Sub OpenConection()
        If myConnection Is Nothing Then
            CreateConnection()
        End If
        myConnection.Open()
    End Sub

    Public Sub OpenConection(ByVal cadenaConexion As String)
        CreateConnection(cadenaConexion)
        OpenConection()
    End Sub

    Public Sub OpenConection(ByVal dataSource As String, ByVal baseDeDatos As String, ByVal usuario As String, ByVal pwd As String)
        CrearCadena(dataSource, baseDeDatos, usuario, pwd)
        OpenConection()
    End Sub

    ''' <summary>
    ''' Disposes the connection and drops the reference, so later calls that use myConnection
    ''' directly, such as GetDataSet or BeginTransaction, need OpenConection again first.
    ''' </summary>
    Public Sub CloseConection()
        myConnection.Close()
        myConnection.Dispose()
        myConnection = Nothing
    End Sub

#End Region

#Region "Manejo de transacciones"

    ''' <summary>
    ''' The connection must already be open. Keeping myTransaction set is what stops GetDataSet and
    ''' Execute from closing the connection between statements of the same transaction.
    ''' </summary>
    Public Sub BeginTransaction()
        myTransaction = myConnection.BeginTransaction()
    End Sub

    ''' <summary>
    ''' Clearing the field returns the class to auto-close behaviour, so the next GetDataSet or
    ''' Execute closes the connection.
    ''' </summary>
    Public Sub CommitTransaction()
        myTransaction.Commit()
        myTransaction = Nothing
    End Sub

    Public Sub RollbakTransaction()
        myTransaction.Rollback()
        myTransaction = Nothing
    End Sub

#End Region

#Region "Sin Procedimientos"

    ''' <summary>
    ''' Closes the connection afterwards, even one opened earlier with OpenConection, unless a
    ''' transaction is under way on it. GetDataTable behaves differently.
    ''' </summary>
    Public Function GetDataSet(ByVal query As String) As DataSet
        Try
            ' Opens on demand. Because the Finally block closes whenever no transaction exists, a
            ' connection the caller opened beforehand is closed too.
            If myConnection.State <> ConnectionState.Open Then myConnection.Open()
            Dim adapter As DbDataAdapter = myProvider.CreateDataAdapter
            ' A new command replaces myCommand, so anything earlier attached to it through
            ' LoadParameter is not used here.
            myCommand = myProvider.CreateCommand

            myCommand.CommandTimeout = _timeout

            Dim ds As New DataSet

            myCommand.Connection = myConnection
            If Not myTransaction Is Nothing Then myCommand.Transaction = myTransaction
            myCommand.CommandText = query

            adapter.SelectCommand = myCommand
            adapter.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If myTransaction Is Nothing Then myConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Closes the connection only if this call opened it. For example, after OpenConection the flag
    ''' stays False and the connection remains open for later calls; from a closed state it opens,
    ''' fills and closes.
    ''' </summary>
    Public Function GetDataTable(ByVal query As String) As DataTable
        Dim cerrar As Boolean = False
        Try
            If myConnection.State <> ConnectionState.Open Then
                cerrar = True
                myConnection.Open()
            End If

            Dim adapter As DbDataAdapter = myProvider.CreateDataAdapter
            myCommand = myProvider.CreateCommand


            myCommand.CommandTimeout = _timeout

            ' The table is named "Datos", whatever the query selects from.
            Dim dt As New DataTable("Datos")

            myCommand.Connection = myConnection
            If Not myTransaction Is Nothing Then myCommand.Transaction = myTransaction
            myCommand.CommandText = query

            adapter.SelectCommand = myCommand
            adapter.Fill(dt)

            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            If cerrar Then myConnection.Close()
        End Try

    End Function

#End Region

#Region "Con Procedimientos"

    ''' <summary>
    ''' Runs query as a stored procedure with the given parameters; an empty array is rejected with
    ''' an exception, which also passes through the Finally close.
    ''' </summary>
    Public Function GetDataSet(ByVal query As String, ByVal par() As Params) As DataSet
        Try
            If par.Length > 0 Then
                If myConnection.State <> ConnectionState.Open Then myConnection.Open()
                Dim adapter As DbDataAdapter = myProvider.CreateDataAdapter
                myCommand = myProvider.CreateCommand

                myCommand.CommandTimeout = _timeout

                ' The command was just created, so the clear is a no-op here; the parameters then
                ' come only from par, added by LoadParameter onto this new myCommand.
                myCommand.Parameters.Clear()
                Dim ds As New DataSet
                For i As Integer = 0 To par.Length - 1
                    LoadParameter(par(i).Name, par(i).Direction, par(i).Type, par(i).Value)
                Next

                myCommand.Connection = myConnection
                If Not myTransaction Is Nothing Then myCommand.Transaction = myTransaction
                myCommand.CommandType = CommandType.StoredProcedure
                myCommand.CommandText = query

                adapter.SelectCommand = myCommand
                adapter.Fill(ds)

                Return ds
            Else
                Throw New Exception("Debe contener al menos un parametro")
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If myTransaction Is Nothing Then myConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' The connection is closed afterwards, unless a transaction is under way on it.
    ''' </summary>
    Public Sub Execute(ByVal sp As String, ByVal type As CommandType)
        Try
            If myConnection.State <> ConnectionState.Open Then myConnection.Open()
            myCommand = myProvider.CreateCommand

            myCommand.CommandTimeout = _timeout

            myCommand.Connection = myConnection
            If Not myTransaction Is Nothing Then myCommand.Transaction = myTransaction
            myCommand.CommandType = type
            myCommand.CommandText = sp
            myCommand.ExecuteNonQuery()

            Return
        Catch ex As Exception
            Throw ex
        Finally
            If myTransaction Is Nothing Then myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Appends to whatever command myCommand currently holds, so it must run after that command is
    ''' created. A Nothing value is stored as DBNull so the provider sends SQL NULL.
    ''' </summary>
    Public Sub LoadParameter(ByVal name As String, ByVal direction As ParameterDirection, ByVal type As DbType, ByVal value As Object)
        Dim par As DbParameter = myProvider.CreateParameter
        par.ParameterName = name
        par.Direction = direction
        par.DbType = type
        If value Is Nothing Then
            par.Value = DBNull.Value
        Else
            par.Value = value
        End If
        myCommand.Parameters.Add(par)
    End Sub

    ''' <summary>
    ''' Opens the command's connection only if it is closed and then closes it again, so a
    ''' connection opened by the caller stays open. Parameters are cleared in every case, success or
    ''' failure.
    ''' </summary>
    Public Function ExecuteDataSet(ByVal cmd As DbCommand) As DataSet
        Dim sda As DbDataAdapter = myProvider.CreateDataAdapter
        Dim cerrarconn As Boolean
        Try
            sda.SelectCommand = cmd
            If cmd.Connection.State <> ConnectionState.Open Then
                cmd.Connection.Open()
                cerrarconn = True
            End If
            Dim ds As New DataSet
            sda.Fill(ds)
            Return ds
        Finally
            If Not sda Is Nothing Then sda.Dispose()
            cmd.Parameters.Clear()
            If cerrarconn Then cmd.Connection.Close()
        End Try
    End Function

    Public Function ExecuteDataSet(ByVal connstr As String, ByVal cmdtext As String, ByVal cmdtype As CommandType) As DataSet
        ' Passes Nothing as the value list, so SetParameterValues returns without assigning
        ' anything and the discovered parameters keep their DBNull values.
        Return ExecuteDataSet(connstr, cmdtext, cmdtype, Nothing)
    End Function

    ''' <summary>
    ''' Returns an unopened connection and also resets myProvider to the SqlClient factory; the
    ''' caller owns closing and disposing it.
    ''' </summary>
    Public Function GetConnection(ByVal cadena As String) As DbConnection
        myProvider = DbProviderFactories.GetFactory("System.Data.SqlClient")

        Dim conn As DbConnection
        ' Create Connection
        conn = myProvider.CreateConnection()
        conn.ConnectionString = cadena
        Return conn
    End Function

    ''' <summary>
    ''' Opens the connection before delegating, so the command-level overload sees it open and
    ''' leaves it alone; this Finally then closes and disposes it.
    ''' </summary>
    Public Function ExecuteDataSet(ByVal connstr As String, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As DataSet
        Dim conn As DbConnection = GetConnection(connstr)
        Try
            conn.Open()
            Return ExecuteDataSet(conn, cmdtext, cmdtype, params)
        Finally
            conn.Close()
            conn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Only StoredProcedure commands get discovered parameters; for Text or TableDirect the params
    ''' values are ignored.
    ''' </summary>
    Public Function ExecuteDataSet(ByVal conn As IDbConnection, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As DataSet
        Dim cmd As IDbCommand = conn.CreateCommand
        cmd.CommandText = cmdtext
        cmd.CommandType = cmdtype
        If cmdtype = CommandType.StoredProcedure Then
            MakeParameters(cmd)
            SetParameterValues(cmd.Parameters, params)
        End If
        Return ExecuteDataSet(cmd)
    End Function

    Public Function ExecuteDataSet(ByVal trans As DbTransaction, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As DataSet
        Dim cmd As DbCommand = trans.Connection.CreateCommand
        cmd.Transaction = trans
        cmd.CommandText = cmdtext
        cmd.CommandType = cmdtype
        If cmdtype = CommandType.StoredProcedure Then
            MakeParameters(cmd)
            SetParameterValues(cmd.Parameters, params)
        End If
        cmd.Transaction = trans
        Return ExecuteDataSet(cmd)
    End Function

    ''' <summary>
    ''' When this call opens the connection, the reader is created with CloseConnection, so closing
    ''' the reader also closes the connection. An already open connection stays open after the
    ''' reader closes. The Finally clears parameters once the reader has been returned.
    ''' </summary>
    Public Function ExecuteReader(ByVal cmd As IDbCommand) As IDataReader
        Try
            If cmd.Connection.State <> ConnectionState.Open Then
                cmd.Connection.Open()
                Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Else
                Return cmd.ExecuteReader()
            End If
        Finally
            cmd.Parameters.Clear()
        End Try
    End Function

    ''' <summary>
    ''' The connection is not disposed here. Since it starts closed, the reader returned owns it and
    ''' closes it when the reader is closed.
    ''' </summary>
    Public Function ExecuteReader(ByVal connstr As String, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As DbDataReader
        Dim conn As IDbConnection = GetConnection(connstr)
        Return ExecuteReader(conn, cmdtext, cmdtype, params)
    End Function

    Public Function ExecuteReader(ByVal conn As IDbConnection, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As DbDataReader
        Dim cmd As IDbCommand = conn.CreateCommand()
        cmd.CommandText = cmdtext
        cmd.CommandType = cmdtype
        If cmdtype = CommandType.StoredProcedure Then
            MakeParameters(cmd)
            SetParameterValues(cmd.Parameters, params)
        End If
        Return ExecuteReader(cmd)
    End Function

    Public Function ExecuteReader(ByVal trans As DbTransaction, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As DbDataReader
        Dim cmd As IDbCommand = trans.Connection.CreateCommand()
        cmd.Transaction = trans
        cmd.CommandText = cmdtext
        cmd.CommandType = cmdtype
        If cmdtype = CommandType.StoredProcedure Then
            MakeParameters(cmd)
            SetParameterValues(cmd.Parameters, params)
        End If
        Return ExecuteReader(cmd)
    End Function

    Public Function ExecuteNonQuery(ByVal cmd As DbCommand) As Integer

        Dim cerrarConn As Boolean
        Try
            If cmd.Connection.State <> ConnectionState.Open Then
                cmd.Connection.Open()
                cerrarConn = True
            End If
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If cerrarConn Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The connection is left closed; the command-level overload opens and closes it, and this
    ''' Finally disposes it.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal connstr As String, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As Integer
        Dim conn As DbConnection = GetConnection(connstr)
        Try
            Return ExecuteNonQuery(conn, cmdtext, cmdtype, params)
        Finally
            conn.Dispose()
        End Try
    End Function

    Public Function ExecuteNonQuery(ByVal conn As IDbConnection, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As Integer

        Dim cmd As DbCommand = conn.CreateCommand()
        cmd.CommandText = cmdtext
        cmd.CommandType = cmdtype
        If cmdtype = CommandType.StoredProcedure Then
            MakeParameters(cmd)
            SetParameterValues(cmd.Parameters, params)
        End If

        ' Output values can only be read after execution, so GetParameterValues runs after the
        ' command and before the parameters are cleared.
        Dim res As Integer = ExecuteNonQuery(cmd)
        GetParameterValues(cmd.Parameters, params)
        cmd.Parameters.Clear()
        Return res
    End Function

    Public Function ExecuteNonQuery(ByVal trans As IDbTransaction, ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As Integer

        Dim cmd As DbCommand = trans.Connection.CreateCommand()
        cmd.Transaction = CType(trans, DbTransaction)
        cmd.CommandText = cmdtext
        cmd.CommandType = cmdtype

        If cmdtype = CommandType.StoredProcedure Then
            MakeParameters(cmd)
            SetParameterValues(cmd.Parameters, params)
        End If
        cmd.Transaction = CType(trans, DbTransaction)
        Dim res As Integer = ExecuteNonQuery(cmd)
        GetParameterValues(cmd.Parameters, params)
        cmd.Parameters.Clear()
        Return res
    End Function

    ''' <summary>
    ''' Nothing entries in the array are skipped rather than added.
    ''' </summary>
    Protected Overridable Sub AttachParameters(ByVal cmd As IDbCommand, ByVal params() As DbParameter)

        For Each p As DbParameter In params
            If Not p Is Nothing Then
                cmd.Parameters.Add(p)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Values are matched to parameters by position, skipping ReturnValue parameters. A DbParameter
    ''' among the values contributes its Value, and Nothing becomes DBNull. Filling stops when the
    ''' values run out.
    ''' </summary>
    Protected Overridable Sub SetParameterValues(ByVal params As DbParameterCollection, ByVal ParamArray values() As Object)

        If params Is Nothing Or values Is Nothing Then Exit Sub

        Dim index As Integer
        For Each p As DbParameter In params
            If index >= values.Length Then Exit For
            If Not p.Direction = ParameterDirection.ReturnValue Then
                If TypeOf (values(index)) Is DbParameter Then
                    Dim parvalue = CType(values(index), DbParameter)
                    If parvalue.Value Is Nothing Then
                        p.Value = DBNull.Value
                    Else
                        p.Value = parvalue.Value
                    End If
                Else
                    If values(index) Is Nothing Then
                        p.Value = DBNull.Value
                    Else
                        p.Value = values(index)
                    End If
                End If
                index += 1
            End If
        Next

        ' The bounds are fixed when the loop starts, so RemoveAt(index) runs Count - index times
        ' and each call removes the element that slid into that slot. Example: 5 parameters and 3
        ' values give index 3, two removals, and 3 parameters left.
        For p As Integer = index To params.Count - 1
            params.RemoveAt(index)
        Next
    End Sub

    ''' <summary>
    ''' Mirrors the indexing of SetParameterValues, so position n in values pairs with the n-th
    ''' non-ReturnValue parameter. Only Output and InputOutput parameters are copied back, and only
    ''' into values that are DbParameter objects; plain values cannot receive results. DBNull comes
    ''' back as Nothing.
    ''' </summary>
    Protected Overridable Sub GetParameterValues(ByVal params As DbParameterCollection, ByVal ParamArray values() As Object)

        If params Is Nothing Or values Is Nothing Then Exit Sub

        Dim index As Integer
        Dim par As DbParameter
        For Each p As DbParameter In params
            If Not p.Direction = ParameterDirection.ReturnValue Then
                If p.Direction = ParameterDirection.InputOutput Or p.Direction = ParameterDirection.Output Then
                    If TypeOf (values(index)) Is DbParameter Then
                        par = CType(values(index), DbParameter)
                        If p.Value Is DBNull.Value Then
                            par.Value = Nothing
                        Else
                            par.Value = p.Value
                        End If

                    End If
                End If
                index += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns a new adapter from the current provider with no commands attached.
    ''' </summary>
    Public Function GetDataAdapter() As DbDataAdapter
        Return myProvider.CreateDataAdapter
    End Function

    ''' <summary>
    ''' Discovery works on a copy of the command's connection: the ConnectionString of a connection
    ''' that has been opened no longer shows the password, and the copy still has it.
    ''' </summary>
    Protected Overridable Function DiscoverParameterSet(ByVal conn As DbConnection, ByVal cmdtext As String) As DbParameter()

        Dim comBuilder As DbCommandBuilder
        Dim comSelector As DbCommand
        Dim connAux As DbConnection = CType(conn, ICloneable).Clone()
        connAux.Open()
        Try
            Dim adaTemp As DbDataAdapter = myProvider.CreateDataAdapter

            adaTemp.SelectCommand = myProvider.CreateCommand
            adaTemp.SelectCommand.Connection = connAux
            ' cmdtext is read as table name and operation letter split at the first underscore.
            ' For example, "Clientes_U" gives table "Clientes" and tipo "U". Without an underscore
            ' IndexOf returns -1, and Substring throws before any query runs.
            Dim tabla As String = cmdtext.Substring(0, cmdtext.IndexOf("_"))
            Dim tipo As String = cmdtext.Substring(cmdtext.IndexOf("_") + 1, cmdtext.Length - cmdtext.IndexOf("_") - 1)
            ' The builder derives its insert, update and delete commands from the schema of this
            ' SELECT, so the table must exist on the cloned connection.
            adaTemp.SelectCommand.CommandText = "SELECT * FROM " & tabla


            comBuilder = myProvider.CreateCommandBuilder
            comBuilder.DataAdapter = adaTemp


            Select Case tipo
                Case "I"
                    ' The True argument makes the builder name parameters after the table's
                    ' columns instead of positional names.
                    adaTemp.InsertCommand = comBuilder.GetInsertCommand(True)
                    comSelector = adaTemp.InsertCommand
                Case "U"
                    adaTemp.UpdateCommand = comBuilder.GetUpdateCommand(True)
                    comSelector = adaTemp.UpdateCommand
                Case "D"
                    adaTemp.DeleteCommand = comBuilder.GetDeleteCommand(True)
                    comSelector = adaTemp.DeleteCommand
                ' Any suffix other than I, U or D, such as "Clientes_X", is treated as an insert.
                Case Else
                    adaTemp.InsertCommand = comBuilder.GetInsertCommand(True)
                    comSelector = adaTemp.InsertCommand
            End Select
        Finally
            connAux.Close()
        End Try

        ' The array upper bound is Count - 1, so the array holds exactly Count slots: 3 parameters
        ' give i = 2 and three elements, and none give i = -1 and an empty array.
        Dim i As Integer = comSelector.Parameters.Count - 1
        Dim discoveredParameters(i) As DbParameter
        comSelector.Parameters.CopyTo(discoveredParameters, 0)
        For Each p As DbParameter In discoveredParameters
            ' Values are reset to DBNull so a cached set never carries data from the builder into
            ' later calls.
            p.Value = DBNull.Value
        Next
        Return discoveredParameters

    End Function

    ''' <summary>
    ''' The cache key is the connection string plus command text. On a miss, the discovered set is
    ''' stored in the cache, and the command receives the array returned by
    ''' ParameterCache.CloneParameters rather than the stored array itself. On a hit, the array
    ''' returned by GetCachedParameters is attached as is.
    ''' </summary>
    Protected Sub MakeParameters(ByVal cmd As DbCommand)

        Dim commandParameters As DbParameter()
        commandParameters = ParameterCache.GetCachedParameters(cmd.Connection.ConnectionString, cmd.CommandText)

        If commandParameters Is Nothing Then
            commandParameters = DiscoverParameterSet(cmd.Connection, cmd.CommandText)
            ParameterCache.CachedParameterSet(cmd.Connection.ConnectionString, cmd.CommandText) = commandParameters
            commandParameters = ParameterCache.CloneParameters(commandParameters)
        End If
        AttachParameters(cmd, commandParameters)

    End Sub

    ''' <summary>
    ''' Routing order: an open transaction wins, then the held connection, and only when
    ''' myConnection is Nothing, for example after CloseConection, a fresh connection from the
    ''' configuration entry found by CreateConnection.
    ''' </summary>
    Public Function ExecuteDataSet(ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As DataSet
        If Not myTransaction Is Nothing Then
            Return ExecuteDataSet(myTransaction, cmdtext, cmdtype, params)
        ElseIf Not myConnection Is Nothing Then
            Return ExecuteDataSet(myConnection, cmdtext, cmdtype, params)
        Else
            Return ExecuteDataSet(myConnectionSettings.ConnectionString, cmdtext, cmdtype, params)
        End If
    End Function

    ''' <summary>
    ''' Same routing as ExecuteDataSet. On the fresh-connection branch the connection is closed when
    ''' the returned reader is closed.
    ''' </summary>
    Public Function ExecuteReader(ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As IDataReader
        If Not myTransaction Is Nothing Then
            Return ExecuteReader(myTransaction, cmdtext, cmdtype, params)
        ElseIf Not myConnection Is Nothing Then
            Return ExecuteReader(myConnection, cmdtext, cmdtype, params)
        Else
            Return ExecuteReader(myConnectionSettings.ConnectionString, cmdtext, cmdtype, params)
        End If
    End Function

    Public Function ExecuteNonQuery(ByVal cmdtext As String, ByVal cmdtype As CommandType, ByVal ParamArray params() As Object) As Integer
        If Not myTransaction Is Nothing Then
            Return ExecuteNonQuery(myTransaction, cmdtext, cmdtype, params)
        ElseIf Not myConnection Is Nothing Then
            Return ExecuteNonQuery(myConnection, cmdtext, cmdtype, params)
        Else
            Return ExecuteNonQuery(myConnectionSettings.ConnectionString, cmdtext, cmdtype, params)
        End If
    End Function

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Changing the timeout affects only commands created afterwards; an existing myCommand keeps
    ''' the value it was created with.
    ''' </summary>
    Public Property TimeOut() As Integer
        Get
            Return _timeout
        End Get
        Set(ByVal Value As Integer)
            _timeout = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates the default connection and a command on first use. The command is not bound to the
    ''' connection, and GetDataSet, GetDataTable and Execute replace it each time they run.
    ''' </summary>
    ReadOnly Property Command() As DbCommand
        Get
            If myConnection Is Nothing Then
                CreateConnection()
            End If
            If myCommand Is Nothing Then
                myCommand = myProvider.CreateCommand
                myCommand.CommandTimeout = _timeout
            End If
            Return myCommand
        End Get
    End Property

    ''' <summary>
    ''' Returns the live connection object, or Nothing after CloseConection or when the four-part
    ''' constructor skipped building it.
    ''' </summary>
    Public ReadOnly Property Connection() As DbConnection
        Get
            Return myConnection
        End Get
    End Property

    Public ReadOnly Property Transaction() As DbTransaction
        Get
            Return myTransaction
        End Get
    End Property

#End Region

End Class
