' Lets the user edit database project settings, keep them as XML files of briraren.proyectos in a
' "proyectos" folder beside the executable, read table and column structure from an OLE DB
' connection, and render checked templates against the result. Every handler reads or replaces the
' shared ctes.proyectoActual, which is the only link between loading, editing, schema reading and
' rendering. Selecting a listed project or loading a file makes it current, refrescarTablas fills
' its tables and columns, and rellenarArbol shows them in t1, whose nodes feed the property grid
' p1. Plain saving (MenuItem5) depends on archivo having been set earlier by Save As or by
' selecting a listed project.
Imports System.Data.OleDb
Imports System.IO
Imports System.Xml.Serialization
Partial Public Class Form1

    ''' <summary>
    ''' Entry point of the program; Windows Forms and the common file dialogs need the
    ''' single-threaded apartment, and Run returns when this form closes.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Copies every edit box and the combo value into the current project, then writes it as XML to
    ''' a file picked in the projects folder. Unlike MenuItem4 it does not store the chosen path in
    ''' archivo, so a later MenuItem5 save still targets whatever archivo held before.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        '
        'codigo para guardar nuevo archivo proyecto
        '
        ctes.proyectoActual.nombre = txtnombre.Text
        ctes.proyectoActual.nombreDns = txtDsn.Text
        ' The combo value read through lo becomes tipoBd, which buscarConexion later uses to pick
        ' the connection string.
        ctes.proyectoActual.tipoBd = lo.comboValorSeleccionado2(cmbTipos, eTipoCampo.id)
        ctes.proyectoActual.usuario = txtusuario.Text
        ctes.proyectoActual.clave = txtclave.Text
        ctes.proyectoActual.servidor = txtServidor.Text
        ctes.proyectoActual.directorioAplicacion = txtDirectorioAplicacion.Text
        ctes.proyectoActual.database = txtdirectorio.Text

        Dim fichero As String
        fichero = ""

        With SaveFileDialog1

            .DefaultExt = ctes.extensionProyectos
            .InitialDirectory = ubicacionProyectos
            ' A cancelled dialog leaves fichero empty, which skips the write below.
            If .ShowDialog() = DialogResult.OK Then fichero = .FileName
        End With

        ' Only a file chosen in the dialog is written, and a failure while writing is shown.
        If fichero <> "" Then
            Try


                Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(briraren.proyectos))
                ' FileMode.Create truncates an existing file, so the new XML fully replaces the
                ' old content.
                Dim myFileStream As FileStream = New FileStream(fichero, FileMode.Create)

                mySerializer.Serialize(myFileStream, ctes.proyectoActual)
                myFileStream.Close()
            Catch ex As Exception
                MsgBox("No se ha podido guardar el proyecto: " & ex.Message)
            End Try
        End If
        ' Runs even after a cancel or a failed write, so the list is rebuilt from whatever the
        ' folder now holds.
        cargarProyectos()
    End Sub

    ''' <summary>
    ''' Loads a chosen project file into the current project and copies its values into the edit
    ''' boxes; the table tree is not rebuilt here. If deserializing throws, the assignment never
    ''' happens, so the previous project and boxes stay as they were and no message is shown.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click


        '
        'codigo para recuperar proyecto y refrescar
        'los datos del proyecto.

        Dim fichero As String
        fichero = ""


        '
        'Abrimos la libreria para buscar el archivos con el proyecto
        '
        With OpenFileDialog1
            .DefaultExt = ctes.extensionProyectos
            .InitialDirectory = ubicacionProyectos
            If .ShowDialog() = DialogResult.OK Then fichero = .FileName
        End With

        If fichero <> "" Then
            Try
                Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(briraren.proyectos))
                Using myFileStream As FileStream = New FileStream(fichero, FileMode.OpenOrCreate)
                    ' The loaded object replaces the current project as a whole, so the archivo
                    ' value stored inside the file is the one MenuItem5 will use.
                    ctes.proyectoActual = CType(mySerializer.Deserialize(myFileStream), briraren.proyectos)
                End Using
                cargarDatos()
            Catch ex As Exception

            End Try
        End If

    End Sub

#Region " Comunes  (mover) "


    ''' <summary>
    ''' Both folders are derived from the startup path, so they move with the executable; a startup
    ''' path of bin gives bin\plantillasSimples and bin\proyectos.
    ''' </summary>
    Public ReadOnly Property ubicacionPlantilasSimples() As String
        Get
            Return System.IO.Path.Combine(Application.StartupPath, "plantillasSimples")
        End Get
    End Property

    Public ReadOnly Property ubicacionProyectos() As String
        Get
            Return System.IO.Path.Combine(Application.StartupPath, "proyectos")
        End Get
    End Property

    Public ReadOnly Property BinLocation() As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public ReadOnly Property DataLocation() As String
        Get
            ' Combines the user's personal documents folder with the product name.
            Return System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Application.ProductName)
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Directory.GetFiles throws when a folder does not exist and neither loader catches that, so
    ''' both the projects and the templates folder must exist at startup.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cargarProyectos()
        cargarPlantillasSimples()

    End Sub


    ''' <summary>
    ''' Rebuilds the project list from disk; each item keeps the deserialized project, so selecting
    ''' it later needs no further file read.
    ''' </summary>
    Private Sub cargarProyectos()

        '
        'cargamos todos los proyectos en el proyectosView
        '
        lvProyectos.Items.Clear()
        Dim fichero As String
        ' Files that cannot be deserialized as briraren.proyectos are skipped without notice.
        For Each fichero In System.IO.Directory.GetFiles(ubicacionProyectos, "*." & ctes.extensionProyectos)
            Dim proyecto As New briraren.proyectos
            Try
                Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(briraren.proyectos))
                Using myFileStream As FileStream = New FileStream(fichero, FileMode.OpenOrCreate)
                    proyecto = CType(mySerializer.Deserialize(myFileStream), briraren.proyectos)
                End Using
                Dim lvi As New listViewProyectos
                lvi.datosProyecto = proyecto
                ' The item text is the bare file name; selecting the item copies it into archivo,
                ' and MenuItem5 combines it with the projects folder.
                lvi.Text = New System.IO.FileInfo(fichero).Name
                lvi.ImageIndex = 0
                lvProyectos.Items.Add(lvi)
            Catch ex As Exception

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Lists every file in the templates folder whatever its extension; Button2 rebuilds each
    ''' file's path from the item text.
    ''' </summary>
    Private Sub cargarPlantillasSimples()
        Dim fichero As String

        lArchivosSimple.Items.Clear()
        For Each fichero In System.IO.Directory.GetFiles(ubicacionPlantilasSimples)
            Dim lvi As New System.Windows.Forms.ListViewItem()
            lvi.Text = New System.IO.FileInfo(fichero).Name
            lvi.ImageIndex = 1
            lArchivosSimple.Items.Add(lvi)
        Next
    End Sub


    ''' <summary>
    ''' Save As: unlike MenuItem3 it does not copy the edit boxes first, so the current project is
    ''' saved as it stands, and the full chosen path goes into archivo so later plain saves reach
    ''' this same file.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        Dim fichero As String
        fichero = ""

        With SaveFileDialog1

            .DefaultExt = ctes.extensionProyectos
            .InitialDirectory = ubicacionProyectos
            If .ShowDialog() = DialogResult.OK Then fichero = .FileName
        End With

        If fichero <> "" Then
            Try
                ' Set before serializing, so the written XML also records its own path.
                ctes.proyectoActual.archivo = fichero

                Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(briraren.proyectos))
                Dim myFileStream As FileStream = New FileStream(fichero, FileMode.Create)

                mySerializer.Serialize(myFileStream, ctes.proyectoActual)
                myFileStream.Close()
            Catch ex As Exception
                MsgBox("No se ha podido guardar el proyecto: " & ex.Message)
            End Try
            cargarProyectos()
        End If


    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when the selection is cleared; SelectedItems(0) then throws,
    ''' the empty Catch absorbs it, and the previous project stays current.
    ''' </summary>
    Private Sub lvProyectos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvProyectos.SelectedIndexChanged
        Try
            ctes.proyectoActual = CType(lvProyectos.SelectedItems(0), listViewProyectos).datosProyecto
            ' Replaces any full path stored in the file with the bare list name.
            ctes.proyectoActual.archivo = lvProyectos.SelectedItems(0).Text
            cargarDatos()
            rellenarArbol()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the current project into the edit boxes; ToString on a field that is Nothing throws,
    ''' so every field read here must hold a value.
    ''' </summary>
    Private Sub cargarDatos()
        txtnombre.Text = ctes.proyectoActual.nombre
        txtclave.Text = ctes.proyectoActual.clave.ToString
        txtdirectorio.Text = ctes.proyectoActual.database.ToString
        txtDirectorioAplicacion.Text = ctes.proyectoActual.directorioAplicacion.ToString
        txtDsn.Text = ctes.proyectoActual.nombreDns.ToString
        txtnombre.Text = ctes.proyectoActual.nombre.ToString
        txtusuario.Text = ctes.proyectoActual.usuario.ToString
        txtServidor.Text = ctes.proyectoActual.servidor.ToString
        lo.comboSeleccionarItem2(cmbTipos, ctes.proyectoActual.tipoBd, eTipoCampo.id)
    End Sub
    Private Sub borrarDatos()
        txtnombre.Text = ""
        txtclave.Text = ""
        txtdirectorio.Text = ""
        txtDirectorioAplicacion.Text = ""
        txtDsn.Text = ""
        txtnombre.Text = ""
        txtusuario.Text = ""
        txtServidor.Text = ""
        ' -1 selects no type in the combo, matching the tipoBd of -1 set by
        ' borrarDatosProyectoActual.
        lo.comboSeleccionarItem2(cmbTipos, -1, eTipoCampo.id)

    End Sub

    ''' <summary>
    ''' Opens the dsn picker modally; if an entry was chosen, clears boxes and project, fills the
    ''' project from the entry and shows it. A null user or password keeps the empty string set by
    ''' borrarDatosProyectoActual, so cargarDatos never meets Nothing in those fields.
    ''' </summary>
    Private Sub butDsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDsn.Click
        Dim f As New dsn
        f.ShowDialog()
        If f.listItemSeleccionado IsNot Nothing Then

            '
            'borramos los datos por si habia alguno
            '
            borrarDatos()

            '
            borrarDatosProyectoActual()
            '
            'ponemos los txt en blanco para rellenarlos con los datos del proyecto ya guradados partiendo en blanco.
            ctes.proyectoActual.database = f.listItemSeleccionado.database
            ' The entry's text is used both as the DSN name and as the project name.
            ctes.proyectoActual.nombreDns = f.listItemSeleccionado.Text
            ctes.proyectoActual.nombre = f.listItemSeleccionado.Text
            ctes.proyectoActual.tipoBd = f.listItemSeleccionado.tipoBd
            If f.listItemSeleccionado.user IsNot Nothing Then
                ctes.proyectoActual.usuario = f.listItemSeleccionado.user
            End If
            If f.listItemSeleccionado.password IsNot Nothing Then
                ctes.proyectoActual.clave = f.listItemSeleccionado.password
            End If
            cargarDatos()
            ' SqlServer connections take user, password and server from the boxes, so tables are
            ' not read yet; other types read them at once and switch to the tree tab.
            Select Case ctes.proyectoActual.tipoBd

                Case briraren.dbTypes.dbType.SqlServer
                    MsgBox("Ha elegido una bd Sql server, por tanto tiene que rellenar los campos usuario y clave y pulsar el botón Actualizar.")
                Case Else
                    refrescarTablas()
                    TabControl1.SelectedTab = TabPage2
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Resets the connection fields only; tablas, archivo and directorioAplicacion are kept, so old
    ''' tables stay until refrescarTablas replaces them.
    ''' </summary>
    Private Sub borrarDatosProyectoActual()
        ctes.proyectoActual.database = ""
        ctes.proyectoActual.nombreDns = ""
        ctes.proyectoActual.nombre = ""
        ctes.proyectoActual.tipoBd = -1
        ctes.proyectoActual.usuario = ""
        ctes.proyectoActual.clave = ""
        ctes.proyectoActual.servidor = ""
    End Sub

    Private Sub txtdescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdescripcion.TextChanged

    End Sub

    Private Sub butRefrescarTablas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRefrescarTablas.Click
        refrescarTablas()
    End Sub

    ''' <summary>
    ''' Order matters: tables are read first because cargarTablasProyectoActual clears and refills
    ''' the list, then each table's columns are read over the same connection, which is closed once
    ''' at the end before the tree is rebuilt.
    ''' </summary>
    Private Sub refrescarTablas()
        'codigos para refrescar las tablas y campos en el proyecto y en el treeNode

        '
        Dim conn As OleDbConnection = buscarConexion()

        'cargar las tablas de la bb.dd. en el proyecto actual
        cargarTablasProyectoActual(conn)
        'cargar los campos de la bd.en el proyecto actual

        For Each tab As briraren.tabla In ctes.proyectoActual.tablas
            ' Clearing first means a table never holds columns from an earlier read.
            tab.campos.Clear()
            cargarCamposProyectoActual(conn, tab)

        Next
        conn.Close()

        '
        'rellenamos el treeNode


        rellenarArbol()
    End Sub

    ''' <summary>
    ''' Builds one top-level node per table with one child per column; each node keeps the project
    ''' object it shows, and t1_AfterSelect passes that object to the property grid.
    ''' </summary>
    Private Sub rellenarArbol()

        'refrescamos el treeNode
        t1.Nodes.Clear()
        For Each tabTemp As briraren.tabla In ctes.proyectoActual.tablas
            Dim tnt As New treeNodeTabla
            tnt.tipoCampo = treeNodeEspecial.tipos.tabla
            tnt.datosTabla = tabTemp
            tnt.Text = tabTemp.nombre
            t1.Nodes.Add(tnt)
            For Each camposTemp As briraren.campo In tabTemp.campos
                Dim tnc As New treeNodeCampos
                tnc.datosCampo = camposTemp
                tnc.tipoCampo = treeNodeEspecial.tipos.campo
                tnc.Text = camposTemp.nombre
                tnt.Nodes.Add(tnc)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns a connection that is not yet open; any tipoBd other than Access or SqlServer gets an
    ''' empty connection string.
    ''' </summary>
    Private Function buscarConexion() As OleDbConnection
        Dim par As String
        par = ""

        Dim conn As New OleDbConnection
        Select Case ctes.proyectoActual.tipoBd
            ' Access reads the file path from the project's database field, while SqlServer below
            ' reads the catalog straight from txtdirectorio.
            Case briraren.dbTypes.dbType.Access

                par = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                       ctes.proyectoActual.database & _
                       ";User Id=" & txtusuario.Text & _
                       ";Password=" & txtclave.Text & ";"
                conn.ConnectionString = par

            Case briraren.dbTypes.dbType.SqlServer
                If txtusuario.Text = "" Or txtclave.Text = "" Or txtServidor.Text = "" Or txtdirectorio.Text = "" Then
                    MsgBox("Revise los campos usuario, clave, base de datos y servidor")
                End If
                ' The server name is wrapped in parentheses; a server box holding srv gives Data
                ' Source=(srv).
                par = "Provider=sqloledb;Data Source=(" & _
                      txtServidor.Text & ");Initial Catalog=" & _
                      txtdirectorio.Text & ";User ID=" & _
                      txtusuario.Text & ";Password=" & _
                      txtclave.Text & ""


                conn.ConnectionString = par

        End Select
        Return conn


    End Function


    ''' <summary>
    ''' Table names are taken from the third column of each row returned by dbStructure.GetTables.
    ''' That call is outside the Try, so its exceptions reach the caller, while a failure inside the
    ''' loop keeps the tables added so far.
    ''' </summary>
    Private Sub cargarTablasProyectoActual(ByVal conexion As OleDbConnection)

        Dim dt As DataTable

        Dim i As Integer
        dt = dbStructure.GetTables(conexion)
        ctes.proyectoActual.tablas.Clear()
        Try
            For i = 0 To dt.Rows.Count - 1
                Dim t As New briraren.tabla
                t.nombre = dt.Rows(i).ItemArray(2).ToString()
                ctes.proyectoActual.tablas.Add(t)
            Next
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Appends one campo per column of the named table. The connection is opened only when not
    ''' already open, so the first table opens it and later tables reuse it.
    ''' </summary>
    Private Sub cargarCamposProyectoActual(ByVal conn As OleDbConnection, ByVal tablax As briraren.tabla)
        Dim i As Integer
        Dim dt As DataTable
        Try
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If
            ' The restriction array follows the OLE DB order catalog, schema, table, column, so
            ' only the table name filters the rows.
            dt = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, tablax.nombre, Nothing})

            For i = 0 To dt.Rows.Count - 1
                Dim cam As New briraren.campo
                cam.nombre = dt.Rows(i).Item("COLUMN_NAME").ToString
                Dim dat As String
                ' If reading DATA_TYPE fails, cam.tipo keeps its default value.
                Try
                    dat = dt.Rows(i).Item("DATA_TYPE").ToString
                    ' The code is compared in its string form, and any code not listed falls back
                    ' to cadena.
                    If dat = "129" OrElse dat = "130" Then
                        cam.tipo = briraren.dataTypes.dataType.cadena
                    ElseIf dat = "3" Then
                        cam.tipo = briraren.dataTypes.dataType.entero
                    ElseIf dat = "4" OrElse dat = "5" Then
                        cam.tipo = briraren.dataTypes.dataType.doble
                    ElseIf (dat = "6") Then
                        cam.tipo = briraren.dataTypes.dataType.moneda
                    ElseIf (dat = "135" OrElse dat = "7") Then
                        cam.tipo = briraren.dataTypes.dataType.fecha
                    ElseIf (dat = "11") Then
                        cam.tipo = briraren.dataTypes.dataType.booleano
                    Else
                        cam.tipo = briraren.dataTypes.dataType.cadena
                    End If
                Catch ex As Exception
                End Try

                Try
                    ' Columns without a character length return DBNull here, Convert.ToInt32
                    ' throws on it, and the catch leaves lenght at its default.
                    cam.lenght = Convert.ToInt32(dt.Rows(i).Item("CHARACTER_MAXIMUM_LENGTH"))
                Catch ex As Exception
                End Try


                ' The column is added even when its type or length could not be read.
                tablax.campos.Add(cam)

            Next
        Catch ex As Exception
        Finally

        End Try
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Copies the edit boxes into the current project like MenuItem3, then rewrites the file named
    ''' by archivo; with an empty archivo it only shows a message and writes nothing.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ctes.proyectoActual.nombre = txtnombre.Text
        ctes.proyectoActual.nombreDns = txtDsn.Text
        ctes.proyectoActual.tipoBd = lo.comboValorSeleccionado2(cmbTipos, eTipoCampo.id)
        ctes.proyectoActual.usuario = txtusuario.Text
        ctes.proyectoActual.clave = txtclave.Text
        ctes.proyectoActual.servidor = txtServidor.Text
        ctes.proyectoActual.directorioAplicacion = txtDirectorioAplicacion.Text
        ctes.proyectoActual.database = txtdirectorio.Text

        Dim fichero As String
        fichero = ""

        fichero = ctes.proyectoActual.archivo

        If fichero <> "" Then
            Try
                ' The project is serialized first, so a failure leaves the old file in place.
                Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(briraren.proyectos))
                Dim myMemoryStream As New MemoryStream
                mySerializer.Serialize(myMemoryStream, ctes.proyectoActual)
                'borramos el anterior

                System.IO.File.Delete(System.IO.Path.Combine(ubicacionProyectos, fichero))
                ' Path.Combine returns archivo unchanged when it is a full path, as MenuItem4
                ' stores it, and places a bare name from list selection inside the projects
                ' folder; deleting first means no bytes from a longer old file survive past the
                ' new XML.
                Dim myFileStream As FileStream = New FileStream(System.IO.Path.Combine(ubicacionProyectos, fichero), FileMode.OpenOrCreate)
                myMemoryStream.WriteTo(myFileStream)
                myFileStream.Close()
            Catch ex As Exception
                MsgBox("No se ha podido guardar el proyecto: " & ex.Message)
            End Try
            cargarProyectos()
        Else
            MsgBox("antes tiene que guardarlo por primera vez")
        End If

    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click
        rellenarArbol()
    End Sub

    ''' <summary>
    ''' The node kind is read from tipoCampo before casting to the matching subclass; a node that is
    ''' not a treeNodeEspecial fails the cast and the empty Catch ignores it.
    ''' </summary>
    Private Sub t1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles t1.AfterSelect
        Dim node As TreeNode = t1.SelectedNode
        Try
            Dim tna As treeNodeEspecial = CType(node, treeNodeEspecial)
            Select Case tna.tipoCampo
                Case treeNodeEspecial.tipos.tabla
                    Dim tabla As briraren.tabla = CType(node, treeNodeTabla).datosTabla
                    Me.p1.SelectedObject = tabla
                Case treeNodeEspecial.tipos.campo
                    Dim campo As briraren.campo = CType(node, treeNodeCampos).datosCampo
                    Me.p1.SelectedObject = campo
            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        rellenarArbol()
    End Sub

    ''' <summary>
    ''' Appends the output of each checked template, in list order, to rt1; earlier output is kept,
    ''' so repeated clicks accumulate text.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As ListViewItem

        For Each i In lArchivosSimple.Items
            If i.Checked Then
                rt1.Text = rt1.Text & aplicarPlantilla(System.IO.Path.Combine(ubicacionPlantilasSimples, i.Text))

            End If
        Next
    End Sub

    ''' <summary>
    ''' Compiles the template file, creates an instance, passes the current project as the property
    ''' "proyecto" and returns the rendered text. Compile errors are only counted, and any exception
    ''' returns an empty string, so a failing template adds nothing to rt1.
    ''' </summary>
    Private Function aplicarPlantilla(ByVal archivo As String) As String

        Dim salida As String

        salida = ""
        Try
            Dim compiler As Artech.TemplateEngine.TemplateCompiler = Artech.TemplateEngine.TemplateUtil.GetCompiler(archivo)
            compiler.Compile()

            If (compiler.Errors.Count = 0) Then

            Else
                Dim i As Integer = 0
                For i = 0 To compiler.Errors.Count - 1

                Next
            End If

            Dim template As Artech.TemplateEngine.Template = compiler.CreateInstance()
            Dim template_table As Artech.Helper.PropertyTable = compiler.GetPropertiesObject()
            template_table.Item("Namespace") = "xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx"
            template_table.Item("proyecto") = ctes.proyectoActual
            template.GetTemplateInfo().PropertiesObject = template_table
            salida = template.Render()
        Catch ex As Exception

        End Try

        Return salida

    End Function


End Class
