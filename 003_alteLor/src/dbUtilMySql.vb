Imports MySql.Data.MySqlClient
''' <summary>
''' Reads the schema of a MySQL or MariaDB database into ctes.proyectoActual.
''' </summary>
Public Class dbUtilMySql
    Inherits dbUtilServidor

    ''' <summary>
    ''' An open connection, or Nothing once the failure is logged to padre's rt1.
    ''' </summary>
    Public Function buscarConexion(ByVal tipoBd As Integer, ByVal database As String, ByVal usuario As String, ByVal clave As String, ByVal servidor As String, ByVal puerto As String) As MySqlConnection
        ' The connection is built inside the lambda, so a bad port or server fails inside abrir,
        ' which logs it and returns Nothing instead of throwing here.
        Return abrir(Function()
                         Dim datos As New MySqlConnectionStringBuilder
                         datos.Server = servidor
                         ' CUInt turns port text such as "3306" into the unsigned number the
                         ' builder needs; empty, non-numeric or negative text throws, and abrir
                         ' catches it.
                         datos.Port = CUInt(puerto)
                         datos.Database = database
                         datos.UserID = usuario
                         datos.Password = clave
                         Return New MySqlConnection(datos.ConnectionString)
                     End Function, database, servidor)
    End Function

    Protected Overrides ReadOnly Property sqlTablas() As String
        Get
            ' @p0 is the database name, matched against TABLE_SCHEMA; the BASE TABLE filter leaves
            ' views out.
            Return "SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = @p0 AND TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME"
        End Get
    End Property

    Protected Overrides ReadOnly Property sqlCampos() As String
        Get
            ' LEAST caps the length at 2147483647 so that the huge maximums of long text columns
            ' still fit in an Integer; the comparisons give 1 or 0 for the Boolean columns.
            Return "SELECT COLUMN_NAME, DATA_TYPE, LEAST(CHARACTER_MAXIMUM_LENGTH, 2147483647), IS_NULLABLE = 'YES', COLUMN_DEFAULT, " & _
                   "EXTRA LIKE '%auto_increment%', NUMERIC_SCALE, COLUMN_COMMENT, COLUMN_KEY = 'PRI' " & _
                   "FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = @p0 AND TABLE_NAME = @p1 ORDER BY ORDINAL_POSITION"
        End Get
    End Property
End Class
