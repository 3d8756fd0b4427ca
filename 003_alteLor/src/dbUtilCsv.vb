' Reads the structure of delimited text files through the Jet OLE DB text driver and loads it into
' the shared project object ctes.proyectoActual. The caller opens a connection with
' buscarConexion, fills the project's table list with getTables, then calls getFields, which adds
' column metadata to each table, marks key columns through GetKeys and builds comma-joined name
' lists. getForeignKeysForProyect replaces the project's foreign key list. Progress and errors are
' appended to the rt1 box of the form in padre. The Boolean methods return False whenever an
' exception ends them early, because the result is assigned only after their loops finish.
Imports System.Data.Common

Public Class dbUtilCsv
    ''' <summary>
    ''' Owner form used only for logging; every log line casts it to newDb, so it must hold a newDb
    ''' instance.
    ''' </summary>
    Public padre As Form

    ''' <summary>
    ''' Lookup from lowercase SQL type names to DbType values, built once per instance.
    ''' </summary>
    Dim types As Hashtable = New Hashtable

    ''' <summary>
    ''' Each name is added once; Hashtable.Add throws on a duplicate key, so adding an existing name
    ''' here would make construction fail.
    ''' </summary>
    Public Sub New()
        types.Add("bigint", DbType.Int64)
        types.Add("tinyint", DbType.Byte)
        types.Add("smallint", DbType.Int16)
        types.Add("mediumint", DbType.Int32)
        types.Add("int", DbType.Int32)
        types.Add("datetime", DbType.DateTime)
        types.Add("date", DbType.DateTime)
        types.Add("timestamp", DbType.DateTime)
        types.Add("time", DbType.Object)
        types.Add("year", DbType.Int32)
        types.Add("char", DbType.String)
        types.Add("varchar", DbType.String)
        types.Add("nvarchar", DbType.String)
        types.Add("binary", DbType.String)
        types.Add("varbinary", DbType.String)
        types.Add("blob", DbType.Binary)
        types.Add("text", DbType.String)

    End Sub

    ''' <summary>
    ''' Returns an open OleDbConnection, or Nothing on failure, so callers must check the result
    ''' before using it.
    ''' </summary>
    Public Function buscarConexion(ByVal tipoBd As Integer, ByVal directorio As String, ByVal usuario As String, ByVal clave As String, ByVal servidor As String, ByVal puerto As String) As DbConnection
        Dim cnxStr As String = ""
        Try
            Dim cx As OleDb.OleDbConnection = New OleDb.OleDbConnection()
            ' The text driver treats the Data Source folder as the database and each delimited
            ' file in it as a table; HDR=Yes takes column names from each file's first row.
            cnxStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & directorio & ";Extended Properties=""text;HDR=Yes;FMT=Delimited"""
            cx.ConnectionString = cnxStr
            cx.Open()
            Return cx
        Catch ex As Exception
            ' Writes the failure, plus the inner exception when present, to the log before
            ' returning Nothing.
            CType(padre, newDb).rt1.Text &= "Conexion fallida a archivo " & directorio & vbNewLine
            CType(padre, newDb).rt1.Text &= "Error " & ex.Message.ToString() & vbNewLine
            If ex.InnerException IsNot Nothing Then
                CType(padre, newDb).rt1.Text &= "Error " & ex.InnerException.ToString() & vbNewLine
            End If
            CType(padre, newDb).rt1.Focus()
            ' Moving the caret to the end before ScrollToCaret keeps the newest log line visible;
            ' the text is never empty here because a line was just appended.
            CType(padre, newDb).rt1.SelectionStart = CType(padre, newDb).rt1.Text.Length - 1
            CType(padre, newDb).rt1.ScrollToCaret()
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds ctes.proyectoActual.tablas from the connection's table schema, unselected; if a row
    ''' fails, the tables added before it stay in the list and the result is False.
    ''' </summary>
    Public Function getTables(ByRef conexion As System.Data.OleDb.OleDbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        Try
            ' The constant is just the collection name "Tables"; four Nothing restrictions mean no
            ' filtering, and column 2 of each row is the table name.
            Dim dt As DataTable = conexion.GetSchema(SqlClient.SqlClientMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, Nothing})
            ' Clearing first keeps repeated calls from duplicating tables.
            With ctes.proyectoActual.tablas
                .Clear()
            End With
            Try
                Dim tablax As briraren.tabla

                For x = 0 To dt.Rows.Count - 1
                    tablax = New briraren.tabla()
                    tablax.nombre = dt.Rows(x).ItemArray(2).ToString()
                    tablax.seleccionado = False
                    ctes.proyectoActual.tablas.Add(tablax)
                    If mostrarLog Then
                        CType(padre, newDb).rt1.Text &= "Añadida tabla " & tablax.nombre & vbNewLine
                        CType(padre, newDb).rt1.Focus()
                        CType(padre, newDb).rt1.SelectionStart = CType(padre, newDb).rt1.Text.Length - 1
                        CType(padre, newDb).rt1.ScrollToCaret()
                    End If
                Next
                getTables = True
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Marks fields of tablax as keys by matching each primary-key schema row (column 3 holds the
    ''' column name) against every field; tablax.campos must already be filled, and isKey is only
    ''' ever set, never reset.
    ''' </summary>
    Public Function GetKeys(ByVal conn As OleDb.OleDbConnection, ByVal tablax As briraren.tabla) As Boolean
        Try
            Dim dt3 As DataTable = conn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Primary_Keys, New Object() {Nothing, Nothing, tablax.nombre})
            For aa As Integer = 0 To dt3.Rows.Count - 1


                For Each cmp As briraren.campo In tablax.campos
                    If cmp.nombre = dt3.Rows(aa).Item(3).ToString Then
                        cmp.isKey = True
                        Try
                            ' Logging sits in its own Try so a log failure does not stop the
                            ' marking of the remaining fields.
                            CType(padre, newDb).rt1.Text &= "Encontrado campo clave " & cmp.nombre & " en la tabla " & tablax.nombre & vbNewLine
                            CType(padre, newDb).rt1.Focus()
                            CType(padre, newDb).rt1.SelectionStart = CType(padre, newDb).rt1.Text.Length - 1
                            CType(padre, newDb).rt1.ScrollToCaret()
                        Catch ex As Exception
                        End Try
                    End If
                Next
            Next
            GetKeys = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Must run after getTables, since it walks the project's existing tables and appends to their
    ''' campos without clearing them.
    ''' </summary>
    Public Function getFields(ByRef conexion As System.Data.OleDb.OleDbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        Try
            If conexion.State <> ConnectionState.Open Then
                conexion.Open()
            End If

            For Each tablax As briraren.tabla In ctes.proyectoActual.tablas
                ' Restrictions are catalog, schema, table, column; only the table name filters the
                ' rows.
                Dim schemaTable As DataTable = conexion.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, tablax.nombre, Nothing})
                For x As Integer = 0 To schemaTable.Rows.Count - 1
                    Dim campox As New briraren.campo
                    campox.nombre = schemaTable.Rows(x)("COLUMN_NAME").ToString()
                    Try
                        ' DATA_TYPE is compared as text against numeric codes, e.g. a value of 3
                        ' becomes "3" and maps to entero; any unlisted code, or a failed read,
                        ' leaves the field as cadena.
                        Select Case schemaTable.Rows(x)("DATA_TYPE").ToString()
                            Case "129", "130"
                                campox.tipo = briraren.dataTypes.dataType.cadena
                            Case "3"
                                campox.tipo = briraren.dataTypes.dataType.entero
                            Case "4"
                                campox.tipo = briraren.dataTypes.dataType.decimalx
                            Case "5"
                                campox.tipo = briraren.dataTypes.dataType.doble
                            Case "135", "7"
                                campox.tipo = briraren.dataTypes.dataType.fecha
                            Case "11"
                                campox.tipo = briraren.dataTypes.dataType.booleano
                            Case Else
                                campox.tipo = briraren.dataTypes.dataType.cadena
                        End Select
                    Catch ex As Exception
                    End Try

                    Try
                        ' Each attribute is read in its own Try, so a column missing from the
                        ' schema table or an unconvertible value only leaves that property at its
                        ' default and the field is still added.
                        campox.lenght = sf.Entero(schemaTable.Rows(x)("CHARACTER_MAXIMUM_LENGTH"))
                    Catch ex As Exception
                    End Try

                    Try
                        campox.descripcion = sf.Cadena(schemaTable.Rows(x)("DESCRIPTION"))
                    Catch ex As Exception
                    End Try

                    Try
                        campox.admiteNulos = sf.Bool(schemaTable.Rows(x)("IS_NULLABLE"))
                    Catch ex As Exception
                    End Try

                    Try
                        campox.DefaultValue = sf.Cadena(schemaTable.Rows(x)("COLUMN_DEFAULT"))
                    Catch ex As Exception
                    End Try

                    Try
                        campox.autoGenerado = sf.Bool(schemaTable.Rows(x)("ISIDENTITY"))
                    Catch ex As Exception
                    End Try

                    Try
                        campox.decimals = sf.Entero(schemaTable.Rows(x)("NUMERIC_SCALE"))
                    Catch ex As Exception
                    End Try
                    tablax.campos.Add(campox)

                    Try
                        CType(padre, newDb).rt1.Text &= "Encontrado campo " & campox.nombre & " en la tabla " & tablax.nombre & vbNewLine
                        CType(padre, newDb).rt1.Focus()
                        CType(padre, newDb).rt1.SelectionStart = CType(padre, newDb).rt1.Text.Length - 1
                        CType(padre, newDb).rt1.ScrollToCaret()
                    Catch ex As Exception
                    End Try

                Next
            Next
            ' True is set only when every table was processed; the key and list steps below run
            ' either way and are not inside a Try.
            getFields = True
        Catch ex As Exception
        End Try
        ' Keys can only be matched now that all fields exist.
        For Each tablita As briraren.tabla In ctes.proyectoActual.tablas
            GetKeys(conexion, tablita)
        Next
        ' These lists are reused for every table and cleared at the end of each pass, so each
        ' table's strings hold only its own fields.
        Dim nombres As New ArrayList
        Dim nombresSinClave As ArrayList = New ArrayList()
        Dim nombresClave As New ArrayList
        Dim parametrosClave As New ArrayList
        For Each tabla1 As briraren.tabla In ctes.proyectoActual.tablas
            For Each campito As briraren.campo In tabla1.campos
                nombres.Add(campito.nombre)
                If campito.isKey Then
                    nombresClave.Add(campito.nombre)
                    ' Builds a parameter fragment from the template type name and the field name
                    ' with an x suffix and trailing space, e.g. key id gives "<type> idx ".
                    parametrosClave.Add(briraren.dataTypes.dataTypeInTemplateCS(campito.tipo) & " " & campito.nombre & "x ")
                Else
                    nombresSinClave.Add(campito.nombre)
                End If
            Next
            ' Example: fields id (key) and nombre give "id,nombre", then "nombre", "id" and the
            ' joined parameter fragment; a table with no fields gets empty strings.
            tabla1.listaTodosLosCampos = String.Join(",", nombres.ToArray(GetType(String)))
            tabla1.listaTodosLosCamposSinCamposClave = String.Join(",", nombresSinClave.ToArray(GetType(String)))
            tabla1.listaSoloCamposClave = String.Join(",", nombresClave.ToArray(GetType(String)))
            tabla1.listaParametroCamposClave = String.Join(",", parametrosClave.ToArray(GetType(String)))
            nombres.Clear()
            nombresSinClave.Clear()
            nombresClave.Clear()
            parametrosClave.Clear()
        Next
    End Function

    ''' <summary>
    ''' Replaces the project's foreign key list with one briraren.foreignKey per row of the
    ''' Foreign_Keys schema, logging each one.
    ''' </summary>
    Public Function getForeignKeysForProyect(ByVal conn As OleDb.OleDbConnection) As Boolean
        Try
            ctes.proyectoActual.foreignKeys.Clear()

            ' Three Nothing restrictions return the foreign keys of every table.
            Dim dt3 As DataTable = conn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Foreign_Keys, New Object() {Nothing, Nothing, Nothing})

            For ssa As Integer = 0 To dt3.Rows.Count - 1

                Dim fkName As String = ""
                Dim pkName As String = ""
                Dim pkTable As String = ""
                Dim pkColumnName As String = ""
                Dim fkTable As String = ""
                Dim fkColumnName As String = ""
                Dim onUpdate As Boolean = False
                Dim onDelete As Boolean = False

                fkName = dt3.Rows(ssa).Item("FK_NAME").ToString()
                pkName = dt3.Rows(ssa).Item("PK_NAME").ToString()
                pkTable = dt3.Rows(ssa).Item("PK_TABLE_NAME").ToString()
                pkColumnName = dt3.Rows(ssa).Item("PK_COLUMN_NAME").ToString()
                fkTable = dt3.Rows(ssa).Item("FK_TABLE_NAME").ToString()
                fkColumnName = dt3.Rows(ssa).Item("FK_COLUMN_NAME").ToString()

                ' Any rule text containing CASCADE sets the flag; any other rule leaves it False.
                If dt3.Rows(ssa).Item("UPDATE_RULE").ToString().IndexOf("CASCADE") <> (-1) Then
                    onUpdate = True
                End If
                If dt3.Rows(ssa).Item("DELETE_RULE").ToString().IndexOf("CASCADE") <> (-1) Then
                    onDelete = True
                End If

                Select Case ctes.proyectoActual.tipoBd
                    Case "0"
                    Case Else
                End Select
                Dim foreignkx As New briraren.foreignKey(fkName, pkName, pkTable, pkColumnName, fkTable, fkColumnName, onUpdate, onDelete)
                ctes.proyectoActual.foreignKeys.Add(foreignkx)
                Try
                    CType(padre, newDb).rt1.Text &= "Encontrada clave foranea " & foreignkx.nombre & " en la tabla " & foreignkx.tablaPadre & vbNewLine
                    CType(padre, newDb).rt1.Focus()
                    CType(padre, newDb).rt1.SelectionStart = CType(padre, newDb).rt1.Text.Length - 1
                    CType(padre, newDb).rt1.ScrollToCaret()
                Catch ex As Exception
                End Try
                foreignkx = Nothing
            Next
            getForeignKeysForProyect = True
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Appends each database name (column 0) to ctes.proyectoActual.tablas as an unselected tabla
    ''' without clearing the list first; being Shared, it does not log, and with no declared type it
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function getDatabases(ByRef con As DbConnection)
        Try
            Dim dt As DataTable = con.GetSchema(SqlClient.SqlClientMetaDataCollectionNames.Databases)

            Try
                Dim tablax As briraren.tabla
                For x = 0 To dt.Rows.Count - 1
                    tablax = New briraren.tabla()
                    tablax.nombre = dt.Rows(x).ItemArray(0).ToString()
                    tablax.seleccionado = False
                    ctes.proyectoActual.tablas.Add(tablax)
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Function




End Class
