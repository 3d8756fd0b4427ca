Imports System.Data.OleDb
''' <summary>
''' Reads the tables of a database over OLE DB for the dsn dialog and serializacion.
''' </summary>
Public Class dbStructure

    ''' <summary>
    ''' Opens the connection when it is closed and returns one schema row for each table; column 2
    ''' holds the table name.
    ''' </summary>
    Public Shared Function GetTables(ByVal conn As OleDbConnection) As DataTable
        If conn.State <> ConnectionState.Open Then
            conn.Open()
        End If
        Return conn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
    End Function

End Class
