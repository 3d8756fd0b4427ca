''' <summary>
''' Reads the schema of an OLE DB database into the shared project object `ctes.proyectoActual` and
''' writes progress lines to the `rt1` box of the owning `newDb` form. `buscarConexion` opens the
''' connection. `getTables` then replaces the project's table list. `getFields` fills each listed
''' table's fields, calls `GetKeys` per table to flag primary-key fields, and builds comma-joined
''' field-name strings. `getForeignKeysForProyect` replaces the project's foreign-key list. The
''' methods report success by returning True and otherwise fail quietly, so the order of calls
''' matters: fields need tables, and keys and joined lists need fields.
''' </summary>
Public Class dbUtilAccess
    ''' <summary>
    ''' Must be set to a `newDb` form before any method logs, because every log line casts it to
    ''' `newDb` and uses its `rt1` box.
    ''' </summary>
    Public padre As Form
    ''' <summary>
    ''' Lookup from lower-case column type names to `DbType`, filled once in the constructor.
    ''' </summary>
    Private types As Collections.Hashtable
    ''' <summary>
    ''' Each `Add` needs a distinct key, because `Hashtable.Add` throws on a duplicate. Several
    ''' names share one target, for example "int" and "mediumint" both give `Int32`, and "date" and
    ''' "timestamp" both give `DateTime`.
    ''' </summary>
    Sub New()
        types = New Collections.Hashtable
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
    ''' Returns an already open connection on success. On any failure it logs the message and any
    ''' inner exception, then returns Nothing, so callers must test for Nothing. Only `directorio`,
    ''' `usuario` and `clave` reach the connection string.
    ''' </summary>
    Function buscarConexion(ByVal tipoBd As Integer, ByVal directorio As String, ByVal usuario As String, ByVal clave As String, ByVal servidor As String, ByVal puerto As String) As Data.Common.DbConnection
        Dim miConexion As System.Data.OleDb.OleDbConnection
        'Crear conexiones
        Dim strConexion As String = ""
        Try
            miConexion = New System.Data.OleDb.OleDbConnection
            ' The values are concatenated as given, so `directorio` must be a file path the fixed
            ' OLE DB provider can open.
            strConexion = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & directorio & ";User Id=" & usuario & ";Password=" & clave & ";"
            miConexion.ConnectionString = strConexion
            miConexion.Open()
            Return miConexion
        Catch ex As Exception
            ' This logging runs inside the `Catch`, so if `padre` is not a `newDb` the cast throws
            ' here and that exception leaves the method instead of Nothing being returned.
            CType(Me.padre, newDb).rt1.Text &= "Conexion fallida a la tabla " & directorio & vbCrLf
            CType(Me.padre, newDb).rt1.Text &= "Error " & ex.Message.ToString & vbCrLf
            If ex.InnerException IsNot Nothing Then
                CType(Me.padre, newDb).rt1.Text &= "Error " & ex.InnerException.ToString & vbCrLf
            End If
            CType(Me.padre, newDb).rt1.Focus()
            ' After an append the text always ends with `vbCrLf`, so `Length - 1` is valid. The
            ' caret lands on the final character, and `ScrollToCaret` brings the newest line into
            ' view.
            CType(Me.padre, newDb).rt1.SelectionStart = CType(Me.padre, newDb).rt1.Text.Length - 1
            CType(Me.padre, newDb).rt1.ScrollToCaret()
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when every schema row has been added. On any exception it returns the
    ''' default False, and the list keeps whatever was added before the failure.
    ''' </summary>
    Function getTables(ByRef conexion As OleDb.OleDbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        Dim x As Integer
        Dim dtRemoto As DataTable
        Dim tablax As briraren.tabla
        Try
            ' A restriction array of four Nothing values applies no filter to the Tables
            ' collection.
            dtRemoto = conexion.GetSchema(SqlClient.SqlClientMetaDataCollectionNames.Tables, New String() {Nothing, Nothing, Nothing, Nothing})

            ' The clear comes after the schema read, so a failed read leaves the previous table
            ' list intact.
            ctes.proyectoActual.tablas.Clear()

            Try
                For x = 0 To dtRemoto.Rows.Count - 1
                    tablax = New briraren.tabla
                    ' The table name is taken from the third column of each schema row.
                    tablax.nombre = dtRemoto.Rows(x).ItemArray(2).ToString
                    tablax.seleccionado = False
                    ctes.proyectoActual.tablas.Add(tablax)
                    If mostrarLog = True Then
                        CType(Me.padre, newDb).rt1.Text &= "Añadida tabla " & tablax.nombre & vbCrLf
                        CType(Me.padre, newDb).rt1.Focus()
                        CType(Me.padre, newDb).rt1.SelectionStart = CType(Me.padre, newDb).rt1.Text.Length - 1
                        CType(Me.padre, newDb).rt1.ScrollToCaret()
                    End If
                Next
                getTables = True
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Needs the table's fields to be loaded first, since it only marks fields that already exist
    ''' in `campos`. A key column with no matching field is skipped silently.
    ''' </summary>
    Function GetKeys(ByVal conn As System.Data.OleDb.OleDbConnection, ByVal tablax As briraren.tabla) As Boolean
        Try
            Dim x As Integer
            Dim dtRemoto As DataTable
            Dim cado As briraren.campo
            Try
                ' The primary-key rowset is restricted to this one table by putting its name in
                ' the third restriction slot.
                dtRemoto = conn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Primary_Keys, New Object() {Nothing, Nothing, tablax.nombre})
                For x = 0 To dtRemoto.Rows.Count - 1
                    For Each cado In tablax.campos
                        ' The fourth column of each key row holds the column name. A field whose
                        ' name equals it is marked as a key and logged.
                        If cado.nombre = dtRemoto.Rows(x).Item(3).ToString Then
                            cado.isKey = True
                            Try
                                CType(Me.padre, newDb).rt1.Text &= "Encontrado campo clave " & cado.nombre & " en la tabla " & tablax.nombre & vbCrLf
                                CType(Me.padre, newDb).rt1.Focus()
                                CType(Me.padre, newDb).rt1.SelectionStart = CType(Me.padre, newDb).rt1.Text.Length - 1
                                CType(Me.padre, newDb).rt1.ScrollToCaret()
                            Catch ex As exception

                            End Try
                        End If
                    Next
                Next
                GetKeys = True
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Opens the connection if it is not open. It then adds one field per schema column to every
    ''' table already in the project list, so `getTables` must run first. Fields are appended, not
    ''' replaced, so calling it twice duplicates them. The return value covers only the
    ''' field-loading loop: key detection and the joined lists run even after a failure.
    ''' </summary>
    Function getFields(ByRef conexion As OleDb.OleDbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        Dim x As Integer
        Dim dtRemoto As DataTable
        Dim tablax As briraren.tabla
        Dim cado As briraren.campo
        Try

            If conexion.State <> ConnectionState.Open Then
                conexion.Open()
            End If
            Try
                For Each tablax In ctes.proyectoActual.tablas
                    ' Columns are requested per table, with the table name in the third
                    ' restriction slot.
                    dtRemoto = conexion.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, tablax.nombre, Nothing})

                    For x = 0 To dtRemoto.Rows.Count - 1
                        cado = New briraren.campo
                        cado.nombre = dtRemoto.Rows(x).Item("COLUMN_NAME").ToString
                        Try
                            ' DATA_TYPE arrives as a number and is compared as text. Unknown codes
                            ' fall back to cadena, the same as 129 and 130.
                            Select Case dtRemoto.Rows(x).Item("DATA_TYPE").ToString
                                Case "129", "130"
                                    cado.tipo = briraren.dataTypes.dataType.cadena
                                Case "3"
                                    cado.tipo = briraren.dataTypes.dataType.entero
                                Case "4"
                                    cado.tipo = briraren.dataTypes.dataType.decimalx
                                Case "5"
                                    cado.tipo = briraren.dataTypes.dataType.doble
                                Case "135", "7"
                                    cado.tipo = briraren.dataTypes.dataType.fecha
                                Case "11"
                                    cado.tipo = briraren.dataTypes.dataType.booleano
                                Case Else
                                    cado.tipo = briraren.dataTypes.dataType.cadena
                            End Select
                        Catch ex As Exception

                        End Try


                        ' Each property is read inside its own `Try`, so a missing or
                        ' unconvertible schema value leaves only that property unset and the row
                        ' is still added.
                        Try
                            cado.lenght = sf.Entero(dtRemoto.Rows(x).Item("CHARACTER_MAXIMUM_LENGTH"))
                        Catch ex As Exception

                        End Try

                        Try
                            cado.descripcion = sf.Cadena(dtRemoto.Rows(x).Item("DESCRIPTION"))
                        Catch ex As Exception

                        End Try

                        Try
                            cado.admiteNulos = sf.Bool(dtRemoto.Rows(x).Item("IS_NULLABLE"))
                        Catch ex As Exception

                        End Try

                        Try
                            cado.DefaultValue = sf.Cadena(dtRemoto.Rows(x).Item("COLUMN_DEFAULT"))
                        Catch ex As Exception

                        End Try

                        Try
                            cado.autoGenerado = sf.Bool(dtRemoto.Rows(x).Item("ISIDENTITY"))
                        Catch ex As Exception

                        End Try

                        Try
                            cado.decimals = sf.Entero(dtRemoto.Rows(x).Item("NUMERIC_SCALE"))
                        Catch ex As Exception

                        End Try
                        ' The field is added before logging, so a logging failure cannot drop it.
                        tablax.campos.Add(cado)

                        Try
                            CType(Me.padre, newDb).rt1.Text &= "Encontrado campo " & cado.nombre & " en la tabla " & tablax.nombre & vbCrLf
                            CType(Me.padre, newDb).rt1.Focus()
                            CType(Me.padre, newDb).rt1.SelectionStart = CType(Me.padre, newDb).rt1.Text.Length - 1
                            CType(Me.padre, newDb).rt1.ScrollToCaret()
                        Catch ex As Exception

                        End Try

                    Next
                Next
                ' Reached only if every table and every column were processed without an exception
                ' escaping the loops.
                getFields = True
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
        ' Key flags must be set before the lists below are built, because those lists split fields
        ' on `isKey`.
        For Each tablax In ctes.proyectoActual.tablas
            GetKeys(conexion, tablax)
        Next

        ' The four lists are reused for every table and cleared at the end of each pass, so each
        ' table's strings hold only its own fields.
        Dim listaTodosLosCampos As New ArrayList
        Dim listaTodosLosCamposSinCamposClave As New ArrayList

        Dim listaSoloCamposClave As New ArrayList
        Dim listaParametroCamposClave As New ArrayList

        For Each tablax In ctes.proyectoActual.tablas
            For Each cado In tablax.campos
                listaTodosLosCampos.Add(cado.nombre)
                If cado.isKey Then
                    listaSoloCamposClave.Add(cado.nombre)
                    listaParametroCamposClave.Add(briraren.dataTypes.dataTypeInTemplateCS(cado.tipo) & " " & cado.nombre & "x ")
                Else
                    listaTodosLosCamposSinCamposClave.Add(cado.nombre)
                End If
            Next
            ' Example: fields Id (key), Nombre and Fecha give "Id,Nombre,Fecha" for all fields,
            ' "Nombre,Fecha" without keys, and "Id" for keys only. The parameter list holds the
            ' type text for Id followed by " Idx ", trailing space included. A table with no keys
            ' gets empty strings for the two key lists.
            tablax.listaTodosLosCampos = String.Join(",", CType(listaTodosLosCampos.ToArray(GetType(String)), String()))
            tablax.listaTodosLosCamposSinCamposClave = String.Join(",", CType(listaTodosLosCamposSinCamposClave.ToArray(GetType(String)), String()))
            tablax.listaSoloCamposClave = String.Join(",", CType(listaSoloCamposClave.ToArray(GetType(String)), String()))
            tablax.listaParametroCamposClave = String.Join(",", CType(listaParametroCamposClave.ToArray(GetType(String)), String()))
            listaTodosLosCampos.Clear()
            listaTodosLosCamposSinCamposClave.Clear()
            listaSoloCamposClave.Clear()
            listaParametroCamposClave.Clear()
        Next

    End Function
    ''' <summary>
    ''' Rebuilds the project's foreign-key list from the provider's `Foreign_Keys` rowset with no
    ''' restrictions. Returns True only when every row has been added.
    ''' </summary>
    Function getForeignKeysForProyect(ByVal conn As Data.OleDb.OleDbConnection) As Boolean
        Try
            Dim x As Integer
            Dim schema As DataTable
            'We go for the MetaInfo.
            Try
                ' Cleared before the schema read, so a failed read leaves the list empty rather
                ' than stale.
                ctes.proyectoActual.foreignKeys.Clear()
                schema = conn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Foreign_Keys, New Object() {Nothing, Nothing, Nothing})

                For x = 0 To schema.Rows.Count - 1
                    Dim keyconstraint As String = ""
                    Dim keyspadre As String = ""
                    Dim tablaPadre As String = ""
                    Dim campoPadre As String = ""
                    Dim tablaHijo As String = ""
                    Dim campoHijo As String = ""
                    Dim fkv As briraren.foreignKey

                    Dim actualizarEnCascada As Boolean = False
                    Dim borrarEnCascada As Boolean = False

                    keyconstraint = schema.Rows(x).Item("FK_NAME").ToString
                    keyspadre = schema.Rows(x).Item("PK_NAME").ToString
                    tablaPadre = schema.Rows(x).Item("PK_TABLE_NAME").ToString
                    campoPadre = schema.Rows(x).Item("PK_COLUMN_NAME").ToString
                    tablaHijo = schema.Rows(x).Item("FK_TABLE_NAME").ToString
                    campoHijo = schema.Rows(x).Item("FK_COLUMN_NAME").ToString

                    ' Any rule text containing "CASCADE" sets the flag. Other rule texts, or a
                    ' null rule, leave it False.
                    If schema.Rows(x).Item("UPDATE_RULE").ToString.IndexOf("CASCADE") <> -1 Then
                        actualizarEnCascada = True
                    End If
                    If schema.Rows(x).Item("DELETE_RULE").ToString.IndexOf("CASCADE") <> -1 Then
                        borrarEnCascada = True
                    End If

                    Select Case ctes.proyectoActual.tipoBd
                        Case "0"
                        Case Else
                    End Select

                    ' Each schema row becomes one entry, so a key the provider reports over
                    ' several rows yields several entries sharing one constraint name.
                    fkv = New briraren.foreignKey(keyconstraint, keyspadre, tablaPadre, campoPadre, tablaHijo, campoHijo, actualizarEnCascada, borrarEnCascada)
                    ctes.proyectoActual.foreignKeys.Add(fkv)

                    Try
                        CType(Me.padre, newDb).rt1.Text &= "Encontrada clave foranea " & fkv.nombre & " en la tabla " & fkv.tablaPadre & vbCrLf
                        CType(Me.padre, newDb).rt1.Focus()
                        CType(Me.padre, newDb).rt1.SelectionStart = CType(Me.padre, newDb).rt1.Text.Length - 1
                        CType(Me.padre, newDb).rt1.ScrollToCaret()
                    Catch ex As Exception

                    End Try
                    fkv = Nothing
                Next
                getForeignKeysForProyect = True
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Shared and without logging, so it needs no `padre`. It appends one `tabla` per row of the
    ''' Databases collection to the project's table list without clearing that list first, taking
    ''' each name from the row's first column. Errors are swallowed.
    ''' </summary>
    Public Shared Function getDatabases(ByRef con As Common.DbConnection)
        Dim x As Integer
        Dim dtRemoto As DataTable
        Dim tablax As briraren.tabla
        Try
            ' The collection name is passed as a string to the connection's own `GetSchema`, so
            ' the provider behind `con` must support a Databases collection or the outer `Catch`
            ' ends the call.
            dtRemoto = con.GetSchema(SqlClient.SqlClientMetaDataCollectionNames.Databases)

            Try
                For x = 0 To dtRemoto.Rows.Count - 1
                    tablax = New briraren.tabla
                    tablax.nombre = dtRemoto.Rows(x).ItemArray(0).ToString
                    tablax.seleccionado = False
                    ctes.proyectoActual.tablas.Add(tablax)
                Next
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Function
End Class
