Imports System.Data.Common
Imports System.Data.SqlClient
''' <summary>
''' Reads the schema of a SQL Server database into ctes.proyectoActual.
''' </summary>
Public Class dbUtilSql2005
    Inherits dbUtilServidor

    ''' <summary>
    ''' An open connection to servidor,puerto, or Nothing once the failure is logged to padre's rt1.
    ''' </summary>
    Public Function buscarConexion(ByVal tipoBd As Integer, ByVal database As String, ByVal usuario As String, ByVal clave As String, ByVal servidor As String, ByVal puerto As String) As SqlConnection
        ' The connection is only built inside abrir's try, so a bad server or catalog is logged
        ' and gives Nothing.
        Return abrir(Function()
                         Dim datos As New SqlConnectionStringBuilder
                         ' SQL Server takes the port after a comma in the data source; for
                         ' example, server "db1" with port "1433" gives "db1,1433".
                         datos.DataSource = servidor & "," & puerto
                         datos.InitialCatalog = database
                         ' With a user ID and password and no integrated security set, the login
                         ' uses SQL Server authentication.
                         datos.UserID = usuario
                         datos.Password = clave
                         Return New SqlConnection(datos.ConnectionString)
                     End Function, database, servidor)
    End Function

    Protected Overrides ReadOnly Property sqlTablas() As String
        Get
            ' The filter is on TABLE_CATALOG, the database name. Tables from every schema come
            ' back under their bare names, so two schemas with the same table name give two tables
            ' of that name.
            Return "SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_CATALOG = @p0 AND TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME"
        End Get
    End Property

    Protected Overrides ReadOnly Property sqlCampos() As String
        Get
            ' IsIdentity comes back as 1 or 0. The description is the MS_Description extended
            ' property, cast from its variant type to nvarchar, and the LEFT JOIN gives NULL when
            ' a column has none. The EXISTS test yields 1 only for columns in a PRIMARY KEY
            ' constraint. The columns are matched by table name alone, so every schema that has a
            ' table of that name adds its columns.
            Return "SELECT c.COLUMN_NAME, c.DATA_TYPE, c.CHARACTER_MAXIMUM_LENGTH, CASE c.IS_NULLABLE WHEN 'YES' THEN 1 ELSE 0 END, c.COLUMN_DEFAULT, " & _
                   "COLUMNPROPERTY(OBJECT_ID(c.TABLE_SCHEMA + '.' + c.TABLE_NAME), c.COLUMN_NAME, 'IsIdentity'), c.NUMERIC_SCALE, CAST(ep.value AS nvarchar(4000)), " & _
                   "CASE WHEN EXISTS (SELECT 1 FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS tc JOIN INFORMATION_SCHEMA.KEY_COLUMN_USAGE k " & _
                   "ON k.CONSTRAINT_SCHEMA = tc.CONSTRAINT_SCHEMA AND k.CONSTRAINT_NAME = tc.CONSTRAINT_NAME WHERE tc.CONSTRAINT_TYPE = 'PRIMARY KEY' " & _
                   "AND k.TABLE_SCHEMA = c.TABLE_SCHEMA AND k.TABLE_NAME = c.TABLE_NAME AND k.COLUMN_NAME = c.COLUMN_NAME) THEN 1 ELSE 0 END " & _
                   "FROM INFORMATION_SCHEMA.COLUMNS c LEFT JOIN sys.extended_properties ep ON ep.name = 'MS_Description' " & _
                   "AND ep.major_id = OBJECT_ID(c.TABLE_SCHEMA + '.' + c.TABLE_NAME) AND ep.minor_id = COLUMNPROPERTY(OBJECT_ID(c.TABLE_SCHEMA + '.' + c.TABLE_NAME), c.COLUMN_NAME, 'ColumnId') " & _
                   "WHERE c.TABLE_CATALOG = @p0 AND c.TABLE_NAME = @p1 ORDER BY c.ORDINAL_POSITION"
        End Get
    End Property

    ''' <summary>
    ''' Replaces the project's foreign keys with one for each column pair of each foreign key of the
    ''' database, with its cascade flags, as dbUtilAccess.getForeignKeysForProyect does.
    ''' </summary>
    Public Function getForeignKeys(ByVal cnn As DbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        ' Each referencing column is paired with the referenced key column at the same
        ' ORDINAL_POSITION, so a foreign key on two columns gives two rows; UNIQUE_CONSTRAINT_NAME
        ' names the referenced key.
        Dim sql As String = "SELECT rc.CONSTRAINT_NAME, rc.UNIQUE_CONSTRAINT_NAME, pk.TABLE_NAME, pk.COLUMN_NAME, fk.TABLE_NAME, fk.COLUMN_NAME, rc.UPDATE_RULE, rc.DELETE_RULE " & _
            "FROM INFORMATION_SCHEMA.REFERENTIAL_CONSTRAINTS rc " & _
            "JOIN INFORMATION_SCHEMA.KEY_COLUMN_USAGE fk ON fk.CONSTRAINT_SCHEMA = rc.CONSTRAINT_SCHEMA AND fk.CONSTRAINT_NAME = rc.CONSTRAINT_NAME " & _
            "JOIN INFORMATION_SCHEMA.KEY_COLUMN_USAGE pk ON pk.CONSTRAINT_SCHEMA = rc.UNIQUE_CONSTRAINT_SCHEMA AND pk.CONSTRAINT_NAME = rc.UNIQUE_CONSTRAINT_NAME " & _
            "AND pk.ORDINAL_POSITION = fk.ORDINAL_POSITION WHERE rc.CONSTRAINT_CATALOG = @p0"
        ' The list is cleared before the query runs, so a query that throws leaves the project
        ' with no foreign keys at all, not the old ones.
        ctes.proyectoActual.foreignKeys.Clear()
        Using lector As DbDataReader = consulta(cnn, sql, database).ExecuteReader()
            While lector.Read()
                ' The arguments are the constraint name, the referenced key, the parent table and
                ' column, the child table and column, and then two flags that are True when
                ' UPDATE_RULE or DELETE_RULE contains CASCADE.
                Dim fkv As New briraren.foreignKey(lector.GetString(0), lector.GetString(1), lector.GetString(2), lector.GetString(3), _
                    lector.GetString(4), lector.GetString(5), lector.GetString(6).IndexOf("CASCADE") <> -1, lector.GetString(7).IndexOf("CASCADE") <> -1)
                ctes.proyectoActual.foreignKeys.Add(fkv)
                If mostrarLog Then
                    log("Encontrada clave foranea " & fkv.nombre & " en la tabla " & fkv.tablaPadre)
                End If
            End While
        End Using
        ' The method always returns True when it gets here; a failure throws out of it instead.
        Return True
    End Function
End Class
