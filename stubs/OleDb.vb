' Stand-in for OLE DB's Jet dBASE provider ("Microsoft.Jet.OLEDB.4.0"), a Windows component that
' Mono does not have. It is compiled into TelreRio only when the build is not on Windows, and holds
' only what DBF.GetInfo calls: it reads the table named in "SELECT * FROM [name]" from name.DBF
' (any case) in the connection string's Data Source folder.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Carpeta As String

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Carpeta = CStr(builder("Data Source"))
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand() With {.Connection = Me}
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommand
        Friend Connection As OleDbConnection
        Public Property CommandText As String
    End Class

    Public Class OleDbDataAdapter

        Private _command As OleDbCommand

        Public Sub New(ByVal command As OleDbCommand)
            _command = command
        End Sub

        ''' <summary>
        ''' Reads the dBASE III/IV/5 file: header, field descriptors and records, skipping deleted
        ''' ones. C is a String without trailing blanks, N and F Decimal, D DateTime, L Boolean;
        ''' blank numbers, dates and logicals are DBNull.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim m As Match = Regex.Match(_command.CommandText, "^\s*SELECT\s+\*\s+FROM\s+(?:\[([^\]]+)\]|(\w+))\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New InvalidOperationException("Only SELECT * FROM [table] is supported: " & _command.CommandText)
            Dim tabla As String = m.Groups(1).Value & m.Groups(2).Value
            Dim archivo As String = Nothing
            If Directory.Exists(_command.Connection.Carpeta) Then
                For Each f As String In Directory.GetFiles(_command.Connection.Carpeta)
                    If String.Equals(Path.GetFileName(f), tabla & ".DBF", StringComparison.OrdinalIgnoreCase) Then archivo = f
                Next
            End If
            If archivo Is Nothing Then
                Throw New InvalidOperationException(String.Format("Could not find the table '{0}': there is no {0}.DBF in '{1}'.", tabla, _command.Connection.Carpeta))
            End If

            Dim datos As Byte() = File.ReadAllBytes(archivo)
            Dim texto As Encoding = Encoding.GetEncoding(1252)
            Dim registros As Integer = BitConverter.ToInt32(datos, 4)
            Dim largoCabecera As Integer = BitConverter.ToUInt16(datos, 8)
            Dim largoRegistro As Integer = BitConverter.ToUInt16(datos, 10)
            Dim tipos As New List(Of Char), inicios As New List(Of Integer), largos As New List(Of Integer)
            Dim inicio As Integer = 1
            Dim pos As Integer = 32
            While pos + 32 <= largoCabecera AndAlso datos(pos) <> &HD
                Dim nombre As String = texto.GetString(datos, pos, 11).Split(ChrW(0))(0)
                Dim tipo As Char = Char.ToUpperInvariant(ChrW(datos(pos + 11)))
                Select Case tipo
                    Case "N"c, "F"c
                        dataTable.Columns.Add(nombre, GetType(Decimal))
                    Case "D"c
                        dataTable.Columns.Add(nombre, GetType(DateTime))
                    Case "L"c
                        dataTable.Columns.Add(nombre, GetType(Boolean))
                    Case Else
                        dataTable.Columns.Add(nombre, GetType(String))
                End Select
                tipos.Add(tipo)
                inicios.Add(inicio)
                largos.Add(datos(pos + 16))
                inicio += datos(pos + 16)
                pos += 32
            End While

            Dim leidos As Integer = 0
            For r As Integer = 0 To registros - 1
                Dim registro As Integer = largoCabecera + r * largoRegistro
                If registro + largoRegistro > datos.Length Then Exit For
                If datos(registro) = AscW("*"c) Then Continue For
                Dim fila As DataRow = dataTable.NewRow()
                For c As Integer = 0 To tipos.Count - 1
                    Dim valor As String = texto.GetString(datos, registro + inicios(c), largos(c)).TrimEnd(" "c, ChrW(0))
                    Dim v As String = valor.Trim()
                    Select Case tipos(c)
                        Case "N"c, "F"c
                            If v <> "" Then fila(c) = Decimal.Parse(v, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
                        Case "D"c
                            If v <> "" Then fila(c) = DateTime.ParseExact(v, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
                        Case "L"c
                            If v <> "" AndAlso "TtYyFfNn".Contains(v) Then fila(c) = "TtYy".Contains(v)
                        Case Else
                            fila(c) = valor
                    End Select
                Next
                dataTable.Rows.Add(fila)
                leidos += 1
            Next
            Return leidos
        End Function

    End Class

End Namespace
