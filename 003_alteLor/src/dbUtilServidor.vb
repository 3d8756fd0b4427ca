Imports System.Data.Common
Imports briraren.dataTypes
''' <summary>
''' What dbUtilMySql and dbUtilSql2005 share: each reads its server's INFORMATION_SCHEMA into
''' ctes.proyectoActual, as dbUtilAccess reads a Jet file, and logs each step to padre's rt1 when
''' mostrarLog is True.
''' </summary>
Public MustInherit Class dbUtilServidor
    Public padre As Form

    ''' <summary>
    ''' The table names of the database @p0, one a row.
    ''' </summary>
    Protected MustOverride ReadOnly Property sqlTablas() As String

    ''' <summary>
    ''' The fields of table @p1 in database @p0, one a row: name, type name, length, allows nulls,
    ''' default, auto generated, decimals, description and whether it is in the primary key.
    ''' </summary>
    Protected MustOverride ReadOnly Property sqlCampos() As String

    Protected Sub log(ByVal texto As String)
        CType(padre, newDb).cambiarTexto(texto)
    End Sub

    ''' <summary>
    ''' Opens the connection that crear makes; on failure logs it to padre's rt1 and gives Nothing.
    ''' </summary>
    Protected Function abrir(Of T As DbConnection)(ByVal crear As Func(Of T), ByVal database As String, ByVal servidor As String) As T
        Try
            Dim cnn As T = crear()
            cnn.Open()
            Return cnn
        Catch ex As Exception
            log("Conexion fallida a la base de datos " & database & " en " & servidor)
            log("Error " & ex.Message)
            If ex.InnerException IsNot Nothing Then
                log("Error " & ex.InnerException.ToString)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A command for sql whose values go in as the parameters @p0, @p1 and so on.
    ''' </summary>
    Protected Function consulta(ByVal cnn As DbConnection, ByVal sql As String, ByVal ParamArray valores() As String) As DbCommand
        Dim cmd As DbCommand = cnn.CreateCommand()
        cmd.CommandText = sql
        For i As Integer = 0 To valores.Length - 1
            Dim parametro As DbParameter = cmd.CreateParameter()
            parametro.ParameterName = "@p" & i
            parametro.Value = valores(i)
            cmd.Parameters.Add(parametro)
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Replaces the project's tables with those of the database, none of them selected.
    ''' </summary>
    Public Function getTables(ByVal cnn As DbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        ctes.proyectoActual.tablas.Clear()
        Using lector As DbDataReader = consulta(cnn, sqlTablas, database).ExecuteReader()
            While lector.Read()
                Dim tablax As New briraren.tabla
                tablax.nombre = lector.GetString(0)
                tablax.seleccionado = False
                ctes.proyectoActual.tablas.Add(tablax)
                If mostrarLog Then
                    log("Añadida tabla " & tablax.nombre)
                End If
            End While
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Adds each table's fields and fills its four field lists, as dbUtilAccess.getFields does.
    ''' </summary>
    Public Function getFields(ByVal cnn As DbConnection, ByVal database As String, ByVal mostrarLog As Boolean) As Boolean
        For Each tablax As briraren.tabla In ctes.proyectoActual.tablas
            Using lector As DbDataReader = consulta(cnn, sqlCampos, database, tablax.nombre).ExecuteReader()
                While lector.Read()
                    Dim cado As New briraren.campo
                    cado.nombre = lector.GetString(0)
                    cado.tipo = tipoDe(lector.GetString(1))
                    cado.lenght = sf.Entero(lector(2))
                    cado.admiteNulos = sf.Bool(lector(3))
                    cado.DefaultValue = sf.Cadena(lector(4))
                    cado.autoGenerado = sf.Bool(lector(5))
                    cado.decimals = sf.Entero(lector(6))
                    cado.descripcion = sf.Cadena(lector(7))
                    cado.isKey = sf.Bool(lector(8))
                    tablax.campos.Add(cado)
                    If mostrarLog Then
                        log("Encontrado campo " & cado.nombre & " en la tabla " & tablax.nombre)
                        If cado.isKey Then
                            log("Encontrado campo clave " & cado.nombre & " en la tabla " & tablax.nombre)
                        End If
                    End If
                End While
            End Using
            rellenarListas(tablax)
        Next
        Return True
    End Function

    ''' <summary>
    ''' For key Id plus Nombre: "Id,Nombre", "Nombre", "Id", and the template type, a space and "Idx ".
    ''' </summary>
    Private Shared Sub rellenarListas(ByVal tablax As briraren.tabla)
        Dim todos As New List(Of String)
        Dim sinClave As New List(Of String)
        Dim claves As New List(Of String)
        Dim parametros As New List(Of String)
        For Each cado As briraren.campo In tablax.campos
            todos.Add(cado.nombre)
            If cado.isKey Then
                claves.Add(cado.nombre)
                parametros.Add(dataTypeInTemplateCS(cado.tipo) & " " & cado.nombre & "x ")
            Else
                sinClave.Add(cado.nombre)
            End If
        Next
        tablax.listaTodosLosCampos = String.Join(",", todos)
        tablax.listaTodosLosCamposSinCamposClave = String.Join(",", sinClave)
        tablax.listaSoloCamposClave = String.Join(",", claves)
        tablax.listaParametroCamposClave = String.Join(",", parametros)
    End Sub

    ''' <summary>
    ''' The dataType member for a MySQL or SQL Server type name; a name not listed is cadena, as in
    ''' dbUtilAccess.
    ''' </summary>
    Private Shared Function tipoDe(ByVal nombre As String) As dataType
        Select Case nombre.ToLower
            Case "varchar", "nvarchar"
                Return dataType.varchar
            Case "text", "ntext", "tinytext", "mediumtext", "longtext"
                Return dataType.texto
            Case "int", "integer", "mediumint"
                Return dataType.entero
            Case "smallint", "tinyint"
                Return dataType.enteroSingle
            Case "bigint"
                Return dataType.enteroLargo
            Case "decimal", "numeric"
                Return dataType.decimalx
            Case "float", "double", "real"
                Return dataType.doble
            Case "money", "smallmoney"
                Return dataType.moneda
            Case "date", "datetime", "datetime2", "smalldatetime", "timestamp"
                Return dataType.fecha
            Case "bit", "bool", "boolean"
                Return dataType.booleano
            Case "blob", "tinyblob", "mediumblob", "longblob", "binary", "varbinary"
                Return dataType.blob
            Case "image"
                Return dataType.imagen
            Case "uniqueidentifier"
                Return dataType.guid
            Case Else
                Return dataType.cadena
        End Select
    End Function
End Class
