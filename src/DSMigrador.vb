''' <summary>
''' Conjunto de datos donde se juntan las tablas leídas de los archivos .DBF.
''' </summary>
Public Class DSMigrador
    Inherits System.Data.DataSet

End Class
