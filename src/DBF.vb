' Reads dBASE tables from one folder into ADO.NET DataTables through the Jet OLE DB provider. The
' constructor builds the connection string from the folder, and every reader method then follows
' the same steps: open a fresh connection, set a SELECT on the shared command field, fill a new
' DataTable and give it a name the caller can use. The methods that read a fixed table also
' resolve that table's 8.3 short file name through the kernel32 wrapper at the end of the class.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text

Public Class DBF
    Private _carpeta As String
    Private _cadenaConexion1 As String
    Private _cadenaConexion2 As String
    ''' <summary>
    ''' Replaced on every query, so it only ever holds the command of the last call, whose
    ''' connection is already disposed.
    ''' </summary>
    Private _oleDBCommand As OleDbCommand

    ''' <summary>
    ''' Win32 import that writes the short form of a path into the buffer and returns its length, or
    ''' 0 on failure.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetShortPathName")>
    Private Shared Function GetShortPathName(ByVal lpszLongPath As String, ByVal lpszShortPath As StringBuilder, ByVal cchBuffer As Integer) As Integer
    End Function

    Public Sub New(ByVal carpeta As String)
        _carpeta = carpeta
        ' Jet's dBASE driver treats the folder as the database, and each .DBF file in it as a
        ' table named by its file name without the extension.
        _cadenaConexion1 = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties='dBASE 5.0';Data Source=" + carpeta
    End Sub

    Public Function GetInfo(ByVal nombreArchivo As String) As DataTable
        ' Fill opens the closed connection and closes it itself, and the Using block disposes it
        ' once the table has been returned.
        Using connection As New OleDbConnection(_cadenaConexion1)
            _oleDBCommand = connection.CreateCommand()
            _oleDBCommand.CommandText = String.Format("SELECT * FROM [{0}] ", nombreArchivo)
            Dim adapter As New OleDbDataAdapter(_oleDBCommand)
            Dim dataTable As New DataTable
            adapter.Fill(dataTable)
            ' The table is named after the requested file, so callers can look it up by that name.
            dataTable.TableName = nombreArchivo
            Return dataTable
        End Using
    End Function

    Public Function GetClientes(ByVal nombreArchivo As String) As DataTable
        ' Clientes
        Using connection As New OleDbConnection(_cadenaConexion1)
            _oleDBCommand = connection.CreateCommand()
            ' The table name is bracketed after FROM but bare in the ON clause, so it must also
            ' work as a plain identifier. Rows are kept only where the city id matches a row in
            ' the Ciudad table in the same folder.
            _oleDBCommand.CommandText = String.Format("SELECT * FROM [{0}] INNER JOIN Ciudad ON Ciudad.ciu_idCiudad = {0}.ciu_idCiudad ", nombreArchivo)
            Dim adapter As New OleDbDataAdapter(_oleDBCommand)
            Dim dataTable As New DataTable
            adapter.Fill(dataTable)
            dataTable.TableName = "Clientes"
            Return dataTable
        End Using
    End Function

    Public Function GetProveedores(ByVal nombreArchivo As String) As DataTable
        ' Proveedores
        Using connection As New OleDbConnection(_cadenaConexion1)
            _oleDBCommand = connection.CreateCommand()
            ' Unlike clients, suppliers keep their city id in prv_idCiudad.
            _oleDBCommand.CommandText = String.Format("SELECT * FROM [{0}]  INNER JOIN Ciudad ON Ciudad.ciu_idCiudad = {0}.prv_idCiudad ", nombreArchivo)
            Dim adapter As New OleDbDataAdapter(_oleDBCommand)
            Dim dataTable As New DataTable
            adapter.Fill(dataTable)
            dataTable.TableName = "Proveedores"
            Return dataTable
        End Using
    End Function

    ''' <summary>
    ''' Reads the fixed table lista_nombre from the folder and names the result ListaPrecios.
    ''' </summary>
    Public Function GetListaPrecios() As DataTable
        ' ListaPrecios
        Dim nombreArchivoCorto As String = GetShortPathName(System.IO.Path.Combine(_carpeta, "lista_nombre.DBF"))
        Dim nombreArchivo As String = System.IO.Path.GetFileName(nombreArchivoCorto)
        Using connection As New OleDbConnection(_cadenaConexion1)
            _oleDBCommand = connection.CreateCommand()
            _oleDBCommand.CommandText = String.Format("SELECT * FROM lista_nombre")
            Dim adapter As New OleDbDataAdapter(_oleDBCommand)
            Dim dataTable As New DataTable
            adapter.Fill(dataTable)
            dataTable.TableName = "ListaPrecios"
            Return dataTable
        End Using
    End Function

    Public Function GetTiposClientes() As DataTable
        ' TiposClientes
        Dim nombreArchivoCorto As String = GetShortPathName(System.IO.Path.Combine(_carpeta, "rubrocomercial.DBF"))
        Dim nombreArchivo As String = System.IO.Path.GetFileName(nombreArchivoCorto)
        Using connection As New OleDbConnection(_cadenaConexion1)
            _oleDBCommand = connection.CreateCommand()
            _oleDBCommand.CommandText = String.Format("SELECT * FROM rubrocomercial")
            Dim adapter As New OleDbDataAdapter(_oleDBCommand)
            Dim dataTable As New DataTable
            adapter.Fill(dataTable)
            dataTable.TableName = "TiposClientes"
            Return dataTable
        End Using
    End Function

    ''' <summary>
    ''' Same steps as GetListaPrecios, reading stock_caracter under a different result name.
    ''' </summary>
    Public Function GetProductosMarcasRubros() As DataTable
        ' ProductosMarcasRubros
        Dim nombreArchivoCorto As String = GetShortPathName(System.IO.Path.Combine(_carpeta, "stock_caracter.DBF"))
        Dim nombreArchivo As String = System.IO.Path.GetFileName(nombreArchivoCorto)
        Using connection As New OleDbConnection(_cadenaConexion1)
            _oleDBCommand = connection.CreateCommand()
            _oleDBCommand.CommandText = String.Format("SELECT * FROM stock_caracter")
            Dim adapter As New OleDbDataAdapter(_oleDBCommand)
            Dim dataTable As New DataTable
            adapter.Fill(dataTable)
            dataTable.TableName = "ProductosMarcasRubros"
            Return dataTable
        End Using
    End Function

    ''' <summary>
    ''' Same steps again, reading AR006 as Transportes.
    ''' </summary>
    Public Function GetTransportes() As DataTable
        ' Transportes
        Dim nombreArchivoCorto As String = GetShortPathName(System.IO.Path.Combine(_carpeta, "AR006.DBF"))
        Dim nombreArchivo As String = System.IO.Path.GetFileName(nombreArchivoCorto)
        Using connection As New OleDbConnection(_cadenaConexion1)
            _oleDBCommand = connection.CreateCommand()
            _oleDBCommand.CommandText = String.Format("SELECT * FROM AR006")
            Dim adapter As New OleDbDataAdapter(_oleDBCommand)
            Dim dataTable As New DataTable
            adapter.Fill(dataTable)
            dataTable.TableName = "Transportes"
            Return dataTable
        End Using
    End Function

    ''' <summary>
    ''' Overload resolution by argument count picks the kernel32 import inside this wrapper. The
    ''' buffer is fixed at 260 characters, and if the call fails or needs more room the builder
    ''' stays empty, so the result is an empty string.
    ''' </summary>
    Private Function GetShortPathName(ByVal fullName As String) As String
        Dim sb As New StringBuilder(260)

        GetShortPathName(fullName, sb, 260)

        Return sb.ToString()
    End Function


End Class
