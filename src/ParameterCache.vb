Imports System.Data.Common

''' <summary>
''' Guarda los parámetros descubiertos por cadena de conexión y texto de comando, y entrega copias,
''' porque un parámetro solo puede pertenecer a la colección de un comando.
''' </summary>
Public NotInheritable Class ParameterCache

    Private Shared _cache As Hashtable = Hashtable.Synchronized(New Hashtable())

    ''' <summary>
    ''' Devuelve una copia del juego guardado, o Nothing si todavía no se descubrió.
    ''' </summary>
    Public Shared Function GetCachedParameters(ByVal connstr As String, ByVal cmdtext As String) As DbParameter()
        Dim cached As DbParameter() = CType(_cache(connstr & ":" & cmdtext), DbParameter())
        If cached Is Nothing Then Return Nothing
        Return CloneParameters(cached)
    End Function

    Public Shared WriteOnly Property CachedParameterSet(ByVal connstr As String, ByVal cmdtext As String) As DbParameter()
        Set(ByVal value As DbParameter())
            _cache(connstr & ":" & cmdtext) = value
        End Set
    End Property

    Public Shared Function CloneParameters(ByVal parameters As DbParameter()) As DbParameter()
        Dim clones(parameters.Length - 1) As DbParameter
        For i As Integer = 0 To parameters.Length - 1
            clones(i) = CType(CType(parameters(i), ICloneable).Clone(), DbParameter)
        Next
        Return clones
    End Function

End Class
