' Lets the user pick an ODBC data source registered in the Windows registry, test a connection to
' it and turn it into a saved project. On load, ReadODBCSNs fills ListView1 with system DSNs as
' listviewDsn items that carry type, database, server and credentials, and with user DSNs as bare
' names. Selecting an item copies its details into the text boxes. butProbar then builds a
' connection through util.buscarConexion and records the outcome in conexionValida. butConectar
' only does its work after a passing test: it reads tables, fields and keys into proyectoActual
' and serializes it to a .proy file.
Imports briraren
Imports Microsoft.Win32
Imports System.IO
Imports System.Xml.Serialization
Imports System.Data
Imports System.Data.OleDb

Public Class dsn
    ''' <summary>
    ''' Holds the last selected system DSN. Because it starts as an empty listviewDsn, it is never
    ''' Nothing before a selection, and its tipoBd is what butConectar stores in the project.
    ''' </summary>
    Public listItemSeleccionado As New listviewDsn
    ''' <summary>
    ''' Set only by butProbar_Click; butConectar_Click skips loading and saving unless it is True.
    ''' </summary>
    Public conexionValida As Boolean = False

    Private Sub dsn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadODBCSNs()
    End Sub
    ''' <summary>
    ''' System DSNs are read from HKLM with their connection details, then user DSNs from HKCU as
    ''' names only. OpenSubKey returns Nothing for an absent ODBC Data Sources key, which lists
    ''' nothing.
    ''' </summary>
    Private Sub ReadODBCSNs()
        Dim rg_Reg As Microsoft.Win32.RegistryKey
        Dim sKeyName As String = "SOFTWARE\\ODBC\\ODBC.INI\\ODBC Data Sources"
        Dim rkest As RegistryKey
        Dim Names() As String
        Dim Name1 As String
        Dim ln As listviewDsn
        rg_Reg = Registry.LocalMachine
        rkest = rg_Reg.OpenSubKey(sKeyName)
        ' The null-conditional call gives Nothing for a missing key, and If then falls back to an
        ' empty array so the loop below runs zero times.
        Names = If(rkest?.GetValueNames, New String() {})

        Dim rg_StrName As String
        For Each Name1 In Names
            ln = New listviewDsn
            ln.Text = Name1
            ' Each DSN's details live in a key beside ODBC Data Sources, named after the value
            ' name just listed.
            rg_StrName = "SOFTWARE\\ODBC\\ODBC.INI\\" & Name1
            ' If the DSN key or its driver value is absent, ln.driver stays Nothing and IndexOf
            ' throws. The Catch below still lets the item be added with only its name.
            Try
                ln.driver = rg_Reg.OpenSubKey(rg_StrName).GetValue("driver")
                ' Driver detection is a case-sensitive substring match on the driver path. The
                ' four checks are independent, so a driver matching none keeps its default type
                ' and image and is still added.
                If ln.driver.IndexOf("odbcjt32.dll") <> -1 Then
                    Try
                        ' With no fil value the source is taken as Access. Otherwise fil picks the
                        ' type: for example, fil = "excel 8.0;" gives Excel with the file path
                        ' from dbq, while text sources take their folder from DefaultDir.
                        If rg_Reg.OpenSubKey(rg_StrName).GetValue("fil") Is Nothing Then
                            ln.ImageIndex = 0
                            ln.tipoBd = dbTypes.dbType.Access_OleDb
                            ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("dbq")
                        Else
                            Select Case rg_Reg.OpenSubKey(rg_StrName).GetValue("fil").ToString
                                Case "text;"
                                    ln.ImageIndex = 0
                                    ln.tipoBd = dbTypes.dbType.TextCsv
                                    ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("DefaultDir")
                                Case "excel 8.0;"
                                    ln.ImageIndex = 0
                                    ln.tipoBd = dbTypes.dbType.Excel
                                    ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("dbq")
                                Case "MS Access;"
                                    ln.ImageIndex = 0
                                    ln.tipoBd = dbTypes.dbType.Access_OleDb
                                    ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("dbq")
                                Case Else
                                    ln.ImageIndex = 0
                                    ln.tipoBd = dbTypes.dbType.Access_OleDb
                                    ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("dbq")
                            End Select

                        End If
                        ' Credentials are read for every odbcjt32.dll source. A throw part-way
                        ' through this Try keeps whatever was assigned before it.
                        ln.user = rg_Reg.OpenSubKey(rg_StrName).GetValue("user")
                        ln.password = rg_Reg.OpenSubKey(rg_StrName).GetValue("password")
                    Catch ex As Exception
                    End Try
                End If
                ' MySQL sources use the PWD and UID value names rather than password and user, and
                ' also supply a server.
                If ln.driver.IndexOf("myodbc3.dll") <> -1 Then
                    Try
                        ln.ImageIndex = 3
                        ln.tipoBd = dbTypes.dbType.MySql
                        ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("DATABASE")
                        ln.password = rg_Reg.OpenSubKey(rg_StrName).GetValue("PWD")
                        ln.server = rg_Reg.OpenSubKey(rg_StrName).GetValue("SERVER")
                        ln.user = rg_Reg.OpenSubKey(rg_StrName).GetValue("UID")
                    Catch ex As Exception
                    End Try
                End If
                ' Both SQL Server driver checks read the same values. The user comes from lastUser
                ' and no password is read, so it has to be typed.
                If ln.driver.IndexOf("SQLSRV32.dll") <> -1 Then
                    Try
                        ln.ImageIndex = 1
                        ln.tipoBd = dbTypes.dbType.SqlServer
                        ln.user = rg_Reg.OpenSubKey(rg_StrName).GetValue("lastUser")
                        ln.server = rg_Reg.OpenSubKey(rg_StrName).GetValue("Server")
                        ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("database")
                    Catch ex As Exception
                    End Try
                End If
                If ln.driver.IndexOf("sqlncli.dll") <> -1 Then
                    Try
                        ln.ImageIndex = 1
                        ln.tipoBd = dbTypes.dbType.SqlServer
                        ln.user = rg_Reg.OpenSubKey(rg_StrName).GetValue("lastUser")
                        ln.server = rg_Reg.OpenSubKey(rg_StrName).GetValue("Server")
                        ln.database = rg_Reg.OpenSubKey(rg_StrName).GetValue("database")
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
            End Try
            ListView1.Items.Add(ln)
        Next
        rkest?.Close()
        rg_Reg.Close()

        'y esto que ya estaba
        rg_Reg = Registry.CurrentUser
        sKeyName = "SOFTWARE\\ODBC\\ODBC.INI\\ODBC Data Sources"
        rkest = rg_Reg.OpenSubKey(sKeyName)
        Names = If(rkest?.GetValueNames, New String() {})

        For Each Name1 In Names
            ListView1.Items.Add(Name1)
        Next
        rkest?.Close()
        rg_Reg.Close()
    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            If ListView1.SelectedItems.Count > 0 Then
                ' For a user DSN, which is not a listviewDsn, this implicit conversion throws, and
                ' the Catch leaves the text boxes as they were.
                listItemSeleccionado = ListView1.SelectedItems(0)
                txtdirectorio.Text = listItemSeleccionado.database
                ' User and password boxes are overwritten only when the DSN has a value, so typed
                ' credentials survive picking a DSN that stores none. Database and server are
                ' always replaced.
                If listItemSeleccionado.user IsNot Nothing Then
                    txtusuario.Text = listItemSeleccionado.user
                End If
                If listItemSeleccionado.password IsNot Nothing Then
                    txtclave.Text = listItemSeleccionado.password
                End If
                txtServidor.Text = listItemSeleccionado.server

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub butProbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProbar.Click
        ' Only a selected system DSN has the details to connect with.
        If ListView1.SelectedItems.Count = 0 OrElse Not TypeOf ListView1.SelectedItems(0) Is listviewDsn Then
            conexionValida = False
            butConectar.Enabled = False
            Exit Sub
        End If
        Dim clave As String
        Dim usuario As String
        Dim bd As OleDbConnection
        listItemSeleccionado = CType(ListView1.SelectedItems(0), listviewDsn)
        ' Typed values win over the DSN's stored ones. With txtusuario empty the stored user is
        ' passed; with it filled, the typed name is.
        If txtclave.Text <> "" Then
            clave = txtclave.Text
        Else
            clave = listItemSeleccionado.password
        End If
        If txtusuario.Text <> "" Then
            usuario = txtusuario.Text
        Else
            usuario = listItemSeleccionado.user
        End If
        bd = util.buscarConexion(listItemSeleccionado.tipoBd, listItemSeleccionado.database, usuario, clave, listItemSeleccionado.server)
        ' Success is judged only by getting a connection that is not Nothing, and panelGrabar is
        ' revealed only then.
        If bd IsNot Nothing Then
            panelGrabar.Visible = True
            butConectar.Enabled = True
            conexionValida = True
        Else
            conexionValida = False
            butConectar.Enabled = False
        End If
    End Sub

    Private Sub butConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConectar.Click
        If conexionValida = True Then
            ' The project takes the text box values, not the DSN item's, so edits made after the
            ' test are what get stored.
            proyectoActual.database = Me.txtdirectorio.Text
            proyectoActual.usuario = Me.txtusuario.Text
            proyectoActual.clave = Me.txtclave.Text
            proyectoActual.servidor = txtServidor.Text
            proyectoActual.nombre = txtNombreProyecto.Text
            proyectoActual.tipoBd = listItemSeleccionado.tipoBd
            Dim bd As OleDbConnection
            Dim dbu As New dbUtilAccess
            Try

                ' A failure here is shown and nothing is written; each later step has its own Try.
                bd = util.buscarConexion(proyectoActual.tipoBd, txtdirectorio.Text, txtusuario.Text, txtclave.Text, txtServidor.Text)
                ' Replaces proyectoActual.tablas, so the field and key passes below run over this
                ' new list.
                cargarTablasProyectoActual(bd)

            Catch ex As Exception
                MsgBox("No se han podido leer las tablas: " & ex.Message)
                Exit Sub
            End Try


            Try
                pg1.Maximum = proyectoActual.tablas.Count - 1
                pg1.Value = 0
                For Each t As tabla In proyectoActual.tablas
                    ' Clearing first keeps a table's field list from holding fields from an
                    ' earlier load.
                    t.campos.Clear()
                    cargarCamposProyectoActual(bd, t)
                    pg1.Value += 1
                    labProgreso.Text = t.nombre
                Next
            Catch ex As Exception

            End Try

            ' Keys are read in a second pass after every table has its fields, and foreign keys
            ' come last for the whole project.
            Try
                pg1.Maximum = proyectoActual.tablas.Count - 1
                pg1.Value = 0
                For Each t As tabla In proyectoActual.tablas
                    dbu.GetKeys(bd, t)
                    pg1.Value += 1
                    labProgreso.Text = t.nombre
                Next
            Catch ex As Exception

            End Try

            Try
                dbu.getForeignKeysForProyect(bd)
                ' The connection is closed only if reading foreign keys succeeds.
                bd.Close()
            Catch ex As Exception

            End Try

            Try
                Dim xmlSer As New XmlSerializer(GetType(proyectos))
                ' The file is named after txtNombreProyecto, and FileMode.Create overwrites an
                ' existing project of the same name.
                Using fs As New FileStream(Path.Combine(util.ubicacionProyectos, proyectoActual.nombre & ".proy"), FileMode.Create)
                    xmlSer.Serialize(fs, proyectoActual)
                End Using

            Catch ex As Exception
                MsgBox("No se ha podido guardar el proyecto: " & ex.Message)
                Exit Sub
            End Try

        End If
        ' The dialog closes when the test did not pass, or once the project is saved.
        ' conexionValida shows which path was taken.
        Me.Close()
    End Sub

    Private Sub txtNombreProyecto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombreProyecto.TextChanged

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
    Private Sub cargarTablasProyectoActual(ByVal conexion As System.Data.OleDb.OleDbConnection)
        Dim TDat As DataTable = dbStructure.GetTables(conexion)
        ' The list is cleared before adding, so a second call replaces rather than appends. A
        ' throw mid-loop keeps the tables added so far.
        proyectoActual.tablas.Clear()
        Try
            For i As Integer = 0 To TDat.Rows.Count - 1
                Dim Registro As New briraren.tabla
                ' Each row's third column is taken as the table name, and every table starts
                ' unselected.
                Registro.nombre = TDat.Rows(i).ItemArray(2).ToString
                Registro.seleccionado = False
                proyectoActual.tablas.Add(Registro)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cargarCamposProyectoActual(ByVal conn As System.Data.OleDb.OleDbConnection, ByVal tablax As briraren.tabla)
        Try

            ' The connection is opened here when closed because the schema call needs it open, and
            ' it is left open for the caller's later steps.
            If Not (conn.State = ConnectionState.Open) Then
                conn.Open()
            End If

            ' The restrictions follow OLE DB's catalog, schema, table and column order, so only
            ' columns of tablax.nombre are returned.
            Dim tablaDatos As DataTable = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, _
                New Object() {Nothing, Nothing, tablax.nombre, Nothing})

            For i As Integer = 0 To tablaDatos.Rows.Count - 1
                Dim campox As New briraren.campo
                campox.nombre = tablaDatos.Rows(i)("COLUMN_NAME").ToString()

                Try
                    ' The provider's numeric type code picks the field type: 129 or 130 gives
                    ' cadena, 3 gives entero, 4 decimalx, 5 doble, 135 or 7 fecha, and 11
                    ' booleano. Any other code falls back to cadena.
                    Dim rf As String = tablaDatos.Rows(i)("DATA_TYPE").ToString
                    If rf = "129" OrElse rf = "130" Then
                        campox.tipo = briraren.dataTypes.dataType.cadena

                    ElseIf rf = "3" Then
                        campox.tipo = briraren.dataTypes.dataType.entero

                    ElseIf rf = "4" Then
                        campox.tipo = briraren.dataTypes.dataType.decimalx

                    ElseIf rf = "5" Then
                        campox.tipo = briraren.dataTypes.dataType.doble

                    ElseIf rf = "135" OrElse rf = "7" Then
                        campox.tipo = briraren.dataTypes.dataType.fecha
                    ElseIf rf = "11" Then
                        campox.tipo = briraren.dataTypes.dataType.booleano
                    Else
                        campox.tipo = briraren.dataTypes.dataType.cadena
                    End If

                Catch ex As Exception

                End Try


                ' Each property has its own Try, so a schema column this provider does not return
                ' leaves only that property at its default, and the field is still added.
                Try
                    campox.lenght = sf.Entero(tablaDatos.Rows(i)("CHARACTER_MAXIMUM_LENGTH"))
                Catch ex As Exception
                End Try

                Try
                    campox.descripcion = sf.Cadena(tablaDatos.Rows(i)("DESCRIPTION"))
                Catch ex As Exception
                End Try

                Try
                    campox.admiteNulos = sf.Bool(tablaDatos.Rows(i)("IS_NULLABLE"))
                Catch ex As Exception

                End Try

                Try
                    campox.DefaultValue = sf.Cadena(tablaDatos.Rows(i)("COLUMN_DEFAULT"))
                Catch ex As Exception

                End Try
                Try
                    campox.autoGenerado = sf.Bool(tablaDatos.Rows(i)("ISIDENTITY"))
                Catch ex As Exception

                End Try

                Try
                    campox.decimals = sf.Entero(tablaDatos.Rows(i)("NUMERIC_SCALE"))
                Catch ex As Exception

                End Try

                ' An exception outside the inner Try blocks ends the loop silently, keeping the
                ' fields already added to tablax.
                tablax.campos.Add(campox)

            Next

        Catch ee As Exception
        Finally

        End Try


    End Sub
End Class
