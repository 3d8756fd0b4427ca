' Contract for database access: build a DbConnection from an engine code and credentials, then
' read tables, fields, foreign keys and the database list through it. Connections are passed
' ByRef, so an implementation may replace the caller's connection object.
Imports briraren
Public Interface dbUtil
    Function buscarConexion(ByVal tipoBd As Integer, ByVal directorio As String, ByVal usuario As String, ByVal clave As String, ByVal servidor As String, ByVal puerto As String) As System.Data.Common.DbConnection
    Function getTables(ByRef con As System.Data.Common.DbConnection) As Boolean
    Function getTables(ByRef con As System.Data.Common.DbConnection, ByVal database As String) As Boolean
    Function getFields(ByRef conexion As System.Data.Common.DbConnection, ByVal database As String) As Boolean
    Function getForeignKeys(ByRef conexion As System.Data.Common.DbConnection, ByVal database As String) As Boolean
    Function getDatabases(ByRef con As System.Data.Common.DbConnection) As Object
End Interface
