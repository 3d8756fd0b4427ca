''' <summary>
''' Defines a database project: the user picks an engine in ldb, fills in connection fields, tests
''' the connection and saves the settings as an XML file. On load, ldb is filled from the dbType
''' enum and its first entry is selected, which applies that engine's field defaults. Testing builds
''' an engine-specific helper and hands it this form as padre, so the helper can write progress here
''' through cambiarTexto. The helper then reads tables and fields, and foreign keys for some
''' engines; the result shows or hides guardar. Saving copies the fields into the shared
''' proyectoActual, writes it under ubicacionProyectos, tells the parent Form1 to reload its list
''' and closes.
''' </summary>
Public Class newDb
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by the caller; butConectar_Click casts it with DirectCast to Form1, so it must hold a
    ''' Form1 before a save succeeds.
    ''' </summary>
    Public padre As Windows.Forms.Form

    Delegate Sub UpdateTextCallback(ByVal text As String)
    ''' <summary>
    ''' Appends one line to the log box rt1 and scrolls it to the end; used for save errors here and
    ''' reachable by helpers through padre.
    ''' </summary>
    Friend Sub cambiarTexto(ByVal cadena As String)

        rt1.Text += cadena + System.Environment.NewLine
        rt1.Focus()
        ' Text is never empty here because a newline was just appended, so Length - 1 is never
        ' negative.
        rt1.SelectionStart = rt1.Text.Length - 1
        rt1.ScrollToCaret()

        ' Blocks the calling thread 10 ms for every line, so a helper writing many lines adds that
        ' delay per line.
        System.Threading.Thread.Sleep(10)

    End Sub


    Private Sub newDb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Changing SelectedIndex from none to 0 raises SelectedIndexChanged, so the first engine's
        ' defaults are applied before the form is shown.
        fillObjectWithEnum(ldb)
        ldb.SelectedIndex = 0
        ' An existing shared project is kept; butConectar_Click later overwrites its fields one by
        ' one.
        If proyectoActual Is Nothing Then
            proyectoActual = New briraren.proyectos
        End If

    End Sub

    Private Sub ldb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ldb.SelectedIndexChanged

        ' ldb lists the dbType names in their order, so a position is the engine's dbType. Only
        ' SqlServer, MySql, Access, Excel and TextCsv have a layout, and every other engine shows
        ' the not-implemented notice.
        Select Case ldb.SelectedIndex

            ' Only the port, label and enabled states change; the database, user and server text
            ' keep whatever an earlier selection left.
            Case briraren.dbTypes.dbType.SqlServer
                txtServidor.Enabled = True
                txtPuerto.Enabled = True
                labDatabase.Text = "Database"
                txtPuerto.Text = "1433"
                butDirectorio.Enabled = False
                rt1.Text = " " + System.Environment.NewLine
            ' Fills sample connection values and the default port 3306, overwriting the user's
            ' entries each time MySql is chosen.
            Case briraren.dbTypes.dbType.MySql
                txtnombre.Text = "Database"
                txtServidor.Text = "192.168.0.199"
                txtServidor.Enabled = True
                txtUsuario.Text = "root"
                txtPuerto.Enabled = True
                labDatabase.Text = "Database"
                txtPuerto.Text = "3306"
                txtDatabase.Text = "fact"
                butDirectorio.Enabled = False
                rt1.Text = " " + System.Environment.NewLine
            ' File-based engines clear and disable server and port, relabel the database box as
            ' Path and enable the browse button; Excel and TextCsv follow the same steps with
            ' other sample paths.
            Case briraren.dbTypes.dbType.Access
                txtnombre.Text = "Introduzca un nombre..."
                txtDatabase.Text = "C:\projects\tizado\data\gencomerciales.mdb"
                labDatabase.Text = "Path"
                txtUsuario.Text = ""
                txtClave.Text = ""
                txtServidor.Text = ""
                txtServidor.Enabled = False
                txtPuerto.Text = ""
                txtPuerto.Enabled = False
                rt1.Text = " " + System.Environment.NewLine
                rt1.Text += " Para utilizar este tipo de conexión, es preciso que facilite la ruta al archivo..." + System.Environment.NewLine
                rt1.Text += " " + System.Environment.NewLine
                butDirectorio.Enabled = True

            Case briraren.dbTypes.dbType.Excel
                txtnombre.Text = "Introduzca un nombre..."
                txtDatabase.Text = "C:\prueba.xls"
                labDatabase.Text = "Path"
                txtUsuario.Text = ""
                txtClave.Text = ""
                txtServidor.Text = ""
                txtServidor.Enabled = False
                txtPuerto.Text = ""
                txtPuerto.Enabled = False
                rt1.Text = " " + System.Environment.NewLine
                rt1.Text += " Para utilizar este tipo de conexión, es preciso que facilite la ruta al archivo..." + System.Environment.NewLine
                rt1.Text += " " + System.Environment.NewLine
                butDirectorio.Enabled = True

            Case briraren.dbTypes.dbType.TextCsv
                txtnombre.Text = "Introduzca un nombre..."
                txtDatabase.Text = "C:\prueba.csv"
                labDatabase.Text = "Path"
                txtUsuario.Text = ""
                txtClave.Text = ""
                txtServidor.Text = ""
                txtServidor.Enabled = False
                txtPuerto.Text = ""
                txtPuerto.Enabled = False
                rt1.Text = " " + System.Environment.NewLine
                rt1.Text += " Para utilizar este tipo de conexión, es preciso que facilite la ruta al archivo..." + System.Environment.NewLine
                rt1.Text += " " + System.Environment.NewLine
                butDirectorio.Enabled = True

            ' Only the log and browse button change, so the text fields keep the values of the
            ' previously chosen engine.
            Case Else
                rt1.Text = " " + System.Environment.NewLine
                rt1.Text += " ################################################" + System.Environment.NewLine
                rt1.Text += " Esta característica todavía no está implementada" + System.Environment.NewLine
                rt1.Text += " ################################################" + System.Environment.NewLine
                butDirectorio.Enabled = True
        End Select
    End Sub

    Private Sub txtUsuario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged

    End Sub

    Private Sub labDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labDatabase.Click

    End Sub

    Private Sub butProbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProbar.Click
        probarConexion()
    End Sub
    ''' <summary>
    ''' correcto starts True, so with no selection (-1) or an engine outside the five cases no test
    ''' runs and guardar is still shown.
    ''' </summary>
    Private Sub probarConexion()
        Dim correcto As Boolean
        correcto = True
        If ldb.SelectedIndex >= 0 Then
            ' The save file name comes from txtNombreProyecto, so each test copies the chosen name
            ' into it.
            txtNombreProyecto.Text = txtnombre.Text

            Try
                Select Case ldb.SelectedIndex
                    Case briraren.dbTypes.dbType.SqlServer

                        Dim cnn As System.Data.SqlClient.SqlConnection
                        Dim dbu As dbUtilSql2005

                        dbu = New dbUtilSql2005
                        dbu.padre = Me
                        ' A Nothing connection marks the test failed; otherwise schema reads run,
                        ' and any exception from them is caught below with the same result.
                        cnn = dbu.buscarConexion(ldb.SelectedIndex, txtDatabase.Text, txtUsuario.Text, txtClave.Text, txtServidor.Text, txtPuerto.Text)
                        If cnn Is Nothing Then
                            correcto = False
                        Else
                            dbu.getTables(cnn, txtDatabase.Text, True)
                            dbu.getFields(cnn, txtDatabase.Text, True)
                            ' Only SqlServer reads foreign keys by database name; Access, Excel
                            ' and TextCsv call getForeignKeysForProyect, and MySql reads none.
                            dbu.getForeignKeys(cnn, txtDatabase.Text, True)
                        End If

                    Case briraren.dbTypes.dbType.MySql

                        Dim cnn As MySql.Data.MySqlClient.MySqlConnection
                        Dim dbu As dbUtilMySql

                        dbu = New dbUtilMySql
                        dbu.padre = Me
                        cnn = dbu.buscarConexion(ldb.SelectedIndex, txtDatabase.Text, txtUsuario.Text, txtClave.Text, txtServidor.Text, txtPuerto.Text)
                        If cnn Is Nothing Then
                            correcto = False
                        Else
                            dbu.getTables(cnn, txtDatabase.Text, True)
                            dbu.getFields(cnn, txtDatabase.Text, True)
                        End If

                    Case briraren.dbTypes.dbType.Access

                        Dim cnn As Data.Common.DbConnection
                        Dim dbu As dbUtilAccess

                        dbu = New dbUtilAccess
                        dbu.padre = Me
                        cnn = dbu.buscarConexion(ldb.SelectedIndex, txtDatabase.Text, txtUsuario.Text, txtClave.Text, txtServidor.Text, txtPuerto.Text)
                        If cnn Is Nothing Then
                            correcto = False
                        Else
                            dbu.getTables(cnn, txtDatabase.Text, True)
                            dbu.getFields(cnn, txtDatabase.Text, True)
                            dbu.getForeignKeysForProyect(cnn)
                        End If

                    Case briraren.dbTypes.dbType.Excel
                        Dim cnn As Data.Common.DbConnection
                        Dim dbu As dbUtilExcel

                        dbu = New dbUtilExcel
                        dbu.padre = Me
                        cnn = dbu.buscarConexion(ldb.SelectedIndex, txtDatabase.Text, txtUsuario.Text, txtClave.Text, txtServidor.Text, txtPuerto.Text)
                        If cnn Is Nothing Then
                            correcto = False
                        Else
                            dbu.getTables(cnn, txtDatabase.Text, True)
                            dbu.getFields(cnn, txtDatabase.Text, True)
                            dbu.getForeignKeysForProyect(cnn)
                        End If

                    Case briraren.dbTypes.dbType.TextCsv
                        Dim cnn As Data.Common.DbConnection
                        Dim dbu As dbUtilCsv
                        dbu = New dbUtilCsv
                        dbu.padre = Me
                        ' Splits the path at its last backslash. For example, "C:\data\ventas.csv"
                        ' gives pos 7, tabla "ventas.csv" and ruta "C:\data\". With no backslash,
                        ' pos is -1, tabla is the whole text and ruta is "". The connection
                        ' receives only the folder, while the schema reads still get the full
                        ' path.
                        Dim pos As Integer = txtDatabase.Text.LastIndexOf("\")
                        Dim tabla As String = txtDatabase.Text.Substring(pos + 1, txtDatabase.Text.Length - pos - 1)
                        Dim ruta As String = txtDatabase.Text.Substring(0, pos + 1)
                        cnn = dbu.buscarConexion(ldb.SelectedIndex, ruta, txtUsuario.Text, txtClave.Text, txtServidor.Text, txtPuerto.Text)
                        If cnn Is Nothing Then
                            correcto = False
                        Else
                            dbu.getTables(cnn, txtDatabase.Text, True)
                            dbu.getFields(cnn, txtDatabase.Text, True)
                            dbu.getForeignKeysForProyect(cnn)
                        End If
                End Select

            Catch ex As Exception
                ' Any failure hides guardar without writing the error to the log.
                correcto = False

            End Try


        End If
        ' guardar's visibility is the only result of the test that this method shows on the form.
        guardar.Visible = correcto

    End Sub


    Private Sub butConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConectar.Click
        If proyectoActual Is Nothing Then
            proyectoActual = New briraren.proyectos
        End If
        proyectoActual.database = txtDatabase.Text
        proyectoActual.usuario = txtUsuario.Text
        proyectoActual.clave = txtClave.Text
        proyectoActual.servidor = txtServidor.Text
        ' tipoBd stores the ldb position, which matches the dbType value by the list's ordering.
        proyectoActual.nombre = txtNombreProyecto.Text
        proyectoActual.tipoBd = ldb.SelectedIndex
        Try
            Dim x As New Xml.Serialization.XmlSerializer(GetType(briraren.proyectos))
            ' FileMode.Create overwrites any project file with the same name. A failure while
            ' writing is logged and the dialog stays open.
            Dim fs As New System.IO.FileStream(System.IO.Path.Combine(ubicacionProyectos, proyectoActual.nombre + ".proy"), System.IO.FileMode.Create)
            x.Serialize(fs, proyectoActual)
            fs.Close()
        Catch ex As Exception
            cambiarTexto("No se ha podido guardar el proyecto: " & ex.Message)
            Exit Sub
        End Try

        ' The project list is reloaded only after a successful write, since the Catch exits before
        ' this line.
        DirectCast(padre, Form1).cargarProyectos()
        Close()
    End Sub

    Private Sub butDirectorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDirectorio.Click
        ' A cancelled dialog leaves the current path unchanged.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then txtDatabase.Text = OpenFileDialog1.FileName
    End Sub
End Class
