' Reads an Excel workbook's structure through the Jet OLE DB provider and loads it into the shared
' proyectoActual model, writing progress to the rt1 text box of the newDb form held in padre.
' Calls follow a fixed order. buscarConexion opens the connection. getTables fills
' proyectoActual.tablas with names. getFields adds each table's columns, then marks primary keys
' through GetKeys and builds comma-separated field lists per table. getForeignKeysForProyect fills
' proyectoActual.foreignKeys independently.
Imports System.Data.SqlClient
Public Class dbUtilExcel
    ''' <summary>
    ''' Every logging step casts this to newDb, so it must be set to a newDb form before any method
    ''' that writes to the log runs.
    ''' </summary>
    Public padre As Form
    ''' <summary>
    ''' Maps lowercase SQL type names to DbType values; filled once in the constructor, so adding a
    ''' duplicate key there would throw.
    ''' </summary>
    Private types As Hashtable

    Public Sub New()
        types = New Hashtable()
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
    ''' Only directorio reaches the connection string; it must be the path of the workbook file, and
    ''' the result is an already opened OleDbConnection or Nothing.
    ''' </summary>
    Public Function buscarConexion(ByVal tipoBd As Integer, ByVal directorio As String, _
                                   ByVal usuario As String, ByVal clave As String, _
                                   ByVal servidor As String, ByVal puerto As String) As Data.Common.DbConnection
        Dim conectionString As String = ""
        Try
            Dim c As New System.Data.OleDb.OleDbConnection
            ' HDR=Yes makes the provider read the first sheet row as column names, and IMEX=1 asks
            ' it to treat mixed-type columns as text.
            conectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + directorio + ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""
            c.ConnectionString = conectionString
            c.Open()
            Return c
        Catch ex As Exception
            ' On failure the error is appended to the log and Nothing is returned, so callers must
            ' check for Nothing before using the connection.
            CType(padre, newDb).rt1.Text += "Conexion fallida a hoja " + directorio + vbCrLf
            CType(padre, newDb).rt1.Text += "Error " + ex.Message.ToString() + vbCrLf
            If ex.InnerException IsNot Nothing Then
                CType(padre, newDb).rt1.Text += "Error " + ex.InnerException.ToString() + vbCrLf
            End If
            CType(padre, newDb).rt1.Focus()
            ' Putting the caret at the last character and scrolling to it keeps the newest log
            ' line visible; Text is never empty here because a line was just appended.
            CType(padre, newDb).rt1.SelectionStart = (CType(padre, newDb).rt1.Text.Length - 1)
            CType(padre, newDb).rt1.ScrollToCaret()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when every row was read; any exception is swallowed and the function keeps
    ''' its default of False.
    ''' </summary>
    Public Function getTables(ByRef conexion As Data.OleDb.OleDbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        Try
            ' With all four restrictions left empty, the Tables collection lists every table the
            ' provider exposes, and the third column of each row holds the table name.
            Dim dt As DataTable = conexion.GetSchema(SqlClientMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, Nothing})
            Dim i As Integer
            ' Clearing first means a second call replaces the table list rather than appending to
            ' it.
            proyectoActual.tablas.Clear()
            Try
                Dim tabla As briraren.tabla
                For i = 0 To dt.Rows.Count - 1
                    tabla = New briraren.tabla()
                    tabla.nombre = dt.Rows(i).ItemArray(2).ToString()
                    tabla.seleccionado = False
                    proyectoActual.tablas.Add(tabla)
                    If mostrarLog Then
                        CType(padre, newDb).rt1.Text += "Añadida tabla " + tabla.nombre + vbCrLf
                        CType(padre, newDb).rt1.Focus()
                        CType(padre, newDb).rt1.SelectionStart = (CType(padre, newDb).rt1.Text.Length - 1)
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
    ''' Must run after the table's campos list is filled, because it only flags fields that already
    ''' exist there; primary keys with no matching field name are ignored.
    ''' </summary>
    Public Function GetKeys(ByVal conn As System.Data.OleDb.OleDbConnection, ByVal tablax As briraren.tabla) As Boolean
        Dim DtSchema As DataTable
        Dim index As Integer
        Dim objRestrict As Object()
        Dim campox As briraren.campo
        Try

            objRestrict = New Object() {Nothing, Nothing, tablax.nombre}
            ' Restricting by table name alone returns one row per key column of that table, with
            ' the column name in the fourth item of each row.
            DtSchema = conn.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Primary_Keys, objRestrict)
            For index = 0 To DtSchema.Rows.Count - 1
                For Each campox In tablax.campos
                    ' For a table with fields id and nombre and one key row naming id, only id
                    ' gets isKey set, and one log line is written.
                    If campox.nombre = DtSchema.Rows(index).Item(3).ToString() Then
                        campox.isKey = True
                        Try
                            CType(padre, newDb).rt1.Text += "Encontrado campo clave " + campox.nombre + " en la tabla " + tablax.nombre + vbCrLf
                            CType(padre, newDb).rt1.Focus()
                            CType(padre, newDb).rt1.SelectionStart = (CType(padre, newDb).rt1.Text.Length - 1)
                            CType(padre, newDb).rt1.ScrollToCaret()
                        Catch ex As Exception
                        End Try
                    End If
                Next
            Next
            GetKeys = True
        Catch ex As Exception

        Finally
        End Try
    End Function


    ''' <summary>
    ''' Expects getTables to have filled proyectoActual.tablas. It returns True when all columns
    ''' were read, but the key lookup and list building below still run after a swallowed error.
    ''' </summary>
    Public Function getFields(ByRef conexion As Data.OleDb.OleDbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        Try
            Dim campox As briraren.campo
            Dim i As Integer
            Dim tabla As briraren.tabla
            If Not conexion.State = ConnectionState.Open Then
                conexion.Open()
            End If
            For Each tabla In proyectoActual.tablas
                ' The Columns rowset is filtered by table name only, so each row describes one
                ' column of the current table.
                Dim dt As DataTable = conexion.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, tabla.nombre, Nothing})
                For i = 0 To dt.Rows.Count - 1
                    campox = New briraren.campo()
                    campox.nombre = dt.Rows(i).Item("COLUMN_NAME").ToString()
                    Try
                        ' The numeric provider type code picks the model type; codes 129 and 130
                        ' and any code not listed here all map to cadena.
                        Select Case dt.Rows(i).Item("DATA_TYPE").ToString()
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
                    ' Each optional attribute is read in its own Try so that a missing column or
                    ' failed conversion leaves only that property at its default while the rest
                    ' are still filled.
                    Try
                        campox.lenght = sf.Entero(dt.Rows(i)("CHARACTER_MAXIMUM_LENGTH"))
                    Catch ex As Exception

                    End Try
                    Try
                        campox.descripcion = sf.Cadena(dt.Rows(i)("DESCRIPTION"))
                    Catch ex As Exception
                    End Try
                    Try
                        campox.admiteNulos = sf.Bool(dt.Rows(i)("IS_NULLABLE"))
                    Catch ex As Exception
                    End Try
                    Try
                        campox.DefaultValue = sf.Cadena(dt.Rows(i)("COLUMN_DEFAULT"))
                    Catch ex As Exception
                    End Try
                    Try
                        campox.autoGenerado = sf.Bool(dt.Rows(i)("ISIDENTITY"))
                    Catch ex As Exception
                    End Try
                    Try
                        campox.decimals = sf.Entero(dt.Rows(i)("NUMERIC_SCALE"))
                    Catch ex As Exception

                    End Try
                    ' The field is added even when some attributes above failed, so every column
                    ' in the rowset ends up in campos.
                    tabla.campos.Add(campox)
                    Try
                        CType(padre, newDb).rt1.Text += "Encontrado campo " + campox.nombre + " en la tabla " + tabla.nombre + vbCrLf
                        CType(padre, newDb).rt1.Focus()
                        CType(padre, newDb).rt1.SelectionStart = (CType(padre, newDb).rt1.Text.Length - 1)
                        CType(padre, newDb).rt1.ScrollToCaret()
                    Catch ex As Exception
                    End Try
                Next
            Next
            getFields = True
        Catch ex As Exception

        Finally
        End Try
        ' Keys are marked only after all fields exist, since GetKeys matches key rows against
        ' campos by name.
        For Each tabla As briraren.tabla In proyectoActual.tablas
            GetKeys(conexion, tabla)
        Next

        ' These four lists are reused for every table and cleared at the end of each pass, so no
        ' names leak from one table into the next.
        Dim todos, todos_menos_campos_clave As New ArrayList
        Dim solo_campos_clave, solo_definicion_campos_clave As New ArrayList
        For Each tabla As briraren.tabla In proyectoActual.tablas
            For Each campox As briraren.campo In tabla.campos
                todos.Add(campox.nombre)
                If campox.isKey Then
                    solo_campos_clave.Add(campox.nombre)
                    solo_definicion_campos_clave.Add(briraren.dataTypes.dataTypeInTemplateCS(campox.tipo) + " " + campox.nombre + "x ")
                Else
                    todos_menos_campos_clave.Add(campox.nombre)
                End If
            Next
            ' For fields id (key), nombre and fecha this gives "id,nombre,fecha", then
            ' "nombre,fecha", then "id", and for the parameter list the template type text of id
            ' followed by " idx ".
            tabla.listaTodosLosCampos = String.Join(",", CType(todos.ToArray(GetType(String)), String()))
            tabla.listaTodosLosCamposSinCamposClave = String.Join(",", CType(todos_menos_campos_clave.ToArray(GetType(String)), String()))
            tabla.listaSoloCamposClave = String.Join(",", CType(solo_campos_clave.ToArray(GetType(String)), String()))
            tabla.listaParametroCamposClave = String.Join(",", CType(solo_definicion_campos_clave.ToArray(GetType(String)), String()))
            todos.Clear()
            todos_menos_campos_clave.Clear()
            solo_campos_clave.Clear()
            solo_definicion_campos_clave.Clear()
        Next
    End Function
    ''' <summary>
    ''' Replaces proyectoActual.foreignKeys with one entry per row of the provider's foreign-key
    ''' rowset, across every table; returns True only if the whole loop finished.
    ''' </summary>
    Public Function getForeignKeysForProyect(ByVal conn As Data.OleDb.OleDbConnection) As Boolean

        Try
            proyectoActual.foreignKeys.Clear()
            ' Passing three empty restrictions requests foreign keys for every table in the
            ' workbook.
            Dim dt As DataTable = conn.GetOleDbSchemaTable(Data.OleDb.OleDbSchemaGuid.Foreign_Keys, New Object() {Nothing, Nothing, Nothing})

            For j As Integer = 0 To dt.Rows.Count - 1
                Dim tablaHijo, tablaReferencia, campoReferencia, constraintName, primaryKeyName, campoHijo As String
                Dim onUpdateCascade_, onDeleteCascade_ As Boolean
                onUpdateCascade_ = False
                onDeleteCascade_ = False
                constraintName = dt.Rows(j).Item("FK_NAME").ToString()
                primaryKeyName = dt.Rows(j).Item("PK_NAME").ToString()
                tablaReferencia = dt.Rows(j).Item("PK_TABLE_NAME").ToString()
                campoReferencia = dt.Rows(j).Item("PK_COLUMN_NAME").ToString()
                tablaHijo = dt.Rows(j).Item("FK_TABLE_NAME").ToString()
                campoHijo = dt.Rows(j).Item("FK_COLUMN_NAME").ToString()
                ' A cascade flag is set when the rule text contains CASCADE anywhere, so "CASCADE"
                ' gives True and "NO ACTION" gives False.
                If Not dt.Rows(j).Item("UPDATE_RULE").ToString.IndexOf("CASCADE") = -1 Then
                    onUpdateCascade_ = True
                End If
                If Not dt.Rows(j).Item("DELETE_RULE").ToString.IndexOf("CASCADE") = -1 Then
                    onDeleteCascade_ = True
                End If

                Dim lafkx As briraren.foreignKey
                ' The constructor takes the constraint name, the key name, the referenced table
                ' and column, then the child table and column, then the update and delete cascade
                ' flags, in that order.
                lafkx = New briraren.foreignKey(constraintName, primaryKeyName, tablaReferencia, campoReferencia _
                                         , tablaHijo, campoHijo, onUpdateCascade_, onDeleteCascade_)
                proyectoActual.foreignKeys.Add(lafkx)
                Try
                    CType(padre, newDb).rt1.Text += "Encontrada clave foranea " + lafkx.nombre + " en la tabla " + lafkx.tablaPadre + vbCrLf
                    CType(padre, newDb).rt1.Focus()
                    CType(padre, newDb).rt1.SelectionStart = (CType(padre, newDb).rt1.Text.Length - 1)
                    CType(padre, newDb).rt1.ScrollToCaret()
                Catch ex As Exception

                End Try

                lafkx = Nothing
            Next
            getForeignKeysForProyect = True
        Catch ex As Exception

        Finally

        End Try
    End Function


    ''' <summary>
    ''' Shared, so it cannot reach padre and writes no log. It adds one tabla entry per database
    ''' name from the first column of the Databases collection, appending to proyectoActual.tablas
    ''' without clearing it, and returns no value.
    ''' </summary>
    Public Shared Function getDatabases(ByRef con As Data.Common.DbConnection)
        Try
            Dim dt As DataTable = con.GetSchema(SqlClientMetaDataCollectionNames.Databases)
            Dim i As Integer
            Try
                Dim tabla As briraren.tabla
                For i = 0 To dt.Rows.Count - 1
                    tabla = New briraren.tabla()
                    tabla.nombre = dt.Rows(i).ItemArray(0).ToString()
                    tabla.seleccionado = False
                    proyectoActual.tablas.Add(tabla)
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Function
End Class
