Imports Microsoft.Win32
Imports Xunit

' The forms share one display and ctes.proyectoActual, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    ''' <summary>
    ''' Gives an empty folder of this name under the startup folder, deleting it with all its
    ''' contents first, so files left by an earlier test never show up in the form's lists.
    ''' </summary>
    Private Shared Function carpetaVacia(ByVal nombre As String) As String
        Dim ruta As String = IO.Path.Combine(Application.StartupPath, nombre)
        If IO.Directory.Exists(ruta) Then
            IO.Directory.Delete(ruta, True)
        End If
        IO.Directory.CreateDirectory(ruta)
        Return ruta
    End Function

    ''' <summary>
    ''' Form1 shown over the project ventas (tables clientes and pedidos) and these templates.
    ''' </summary>
    Private Shared Function formConProyecto(ByVal ParamArray plantillas() As String) As Form1
        Dim p As New briraren.proyectos
        p.nombre = "ventas"
        p.database = "/datos/ventas"
        p.nombreDns = "ventasDsn"
        p.tipoBd = 2
        ' Each inner array is a table name followed by its field names: clientes gets id and
        ' nombre, and pedidos gets numero.
        For Each tabla As String() In {New String() {"clientes", "id", "nombre"}, New String() {"pedidos", "numero"}}
            Dim t As New briraren.tabla
            t.nombre = tabla(0)
            For Each nombre As String In tabla.Skip(1)
                Dim c As New briraren.campo
                c.nombre = nombre
                t.campos.Add(c)
            Next
            p.tablas.Add(t)
        Next
        ' The project file and the templates are written before Form1 is created and shown, so the
        ' form's start-up listing finds them.
        p.grabarProyecto(IO.Path.Combine(carpetaVacia("proyectos"), "ventas.proy"))
        Dim rutaPlantillas As String = carpetaVacia("plantillasSimples")
        ' Templates are named by their position in the call: plantilla0.txt, plantilla1.txt and so
        ' on.
        For i As Integer = 0 To plantillas.Length - 1
            IO.File.WriteAllText(IO.Path.Combine(rutaPlantillas, "plantilla" & i & ".txt"), plantillas(i))
        Next
        Dim f As New Form1
        ' Show raises Load, so the lists are already filled when the form is returned.
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Runs abrir and closes, from inside its modal loop, each dialog that it shows; gives how many
    ''' there were.
    ''' </summary>
    Private Shared Function cerrarDialogos(ByVal abrir As Action) As Integer
        Dim cerrados As Integer = 0
        ' Idle fires each time the message loop runs out of work, and inside abrir's modal loop
        ' that happens while the dialog is up; the handler then closes and counts every modal form
        ' open at that moment. ToList takes a copy first because Close changes
        ' Application.OpenForms while it is being walked.
        Dim alAbrirse As EventHandler = Sub(s, e)
                                            For Each dialogo As Form In Application.OpenForms.Cast(Of Form)().Where(Function(d) d.Modal).ToList()
                                                dialogo.Close()
                                                cerrados += 1
                                            Next
                                        End Sub
        AddHandler Application.Idle, alAbrirse
        Try
            abrir()
        Finally
            ' Removing the handler in Finally stops it from closing the dialogs of later tests,
            ' even when abrir throws.
            RemoveHandler Application.Idle, alAbrirse
        End Try
        Return cerrados
    End Function

    <Fact>
    Public Sub al_empezar_lista_los_proyectos_y_las_plantillas()
        Using f = formConProyecto("{{proyecto.nombre}}")
            ' Assert.Single fails unless exactly one item is listed, which also shows that the
            ' emptied folders hold only what formConProyecto wrote.
            Assert.Equal("ventas.proy", Assert.Single(f.lvProyectos.Items.Cast(Of ListViewItem)()).Text)
            Assert.Equal("plantilla0.txt", Assert.Single(f.lArchivosSimple.Items.Cast(Of ListViewItem)()).Text)
        End Using
    End Sub

    <Fact>
    Public Sub elegir_un_proyecto_llena_los_campos_y_el_arbol()
        Using f = formConProyecto()
            ' Selecting the item raises SelectedIndexChanged, which makes this project
            ' ctes.proyectoActual and fills the text boxes, the combo and the tree checked below.
            f.lvProyectos.Items(0).Selected = True
            Assert.Equal("ventas", f.txtnombre.Text)
            Assert.Equal("/datos/ventas", f.txtdirectorio.Text)
            Assert.Equal("ventasDsn", f.txtDsn.Text)
            Assert.Equal(2, f.cmbTipos.SelectedIndex)
            Assert.Equal({"clientes", "pedidos"}, f.t1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Assert.Equal({"id", "nombre"}, f.t1.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())

            f.TabControl1.SelectedTab = f.TabPage2
            f.t1.SelectedNode = f.t1.Nodes(0).Nodes(1)
            ' Assert.Same requires the property grid to show the project's own campo object, the
            ' second field of clientes, and not an equal copy of it.
            Assert.Same(ctes.proyectoActual.tablas(0).campos(1), f.p1.SelectedObject)
        End Using
    End Sub

    <Fact>
    Public Sub guardar_el_proyecto_actual_reescribe_su_archivo()
        Using f = formConProyecto()
            f.lvProyectos.Items(0).Selected = True
            f.txtnombre.Text = "ventas2"
            ' SelectedIndex -1, meaning nothing is chosen, must be saved as tipoBd -1.
            f.cmbTipos.SelectedIndex = -1
            ' MenuItem5 writes the current project back to the file it came from; the file is then
            ' read afresh to check it.
            f.MenuItem5.PerformClick()
            Dim guardado = New briraren.proyectos().cargarProyecto(IO.Path.Combine(Application.StartupPath, "proyectos", "ventas.proy"))
            Assert.Equal("ventas2", guardado.nombre)
            Assert.Equal(-1, guardado.tipoBd)
            Assert.Equal(2, guardado.tablas.Count)

            ' A save that fails keeps the file as it was and says so.
            ctes.proyectoActual.tablas(0).campos(0).tipo = CType(99, briraren.dataTypes.dataType)
            Assert.Equal(1, cerrarDialogos(AddressOf f.MenuItem5.PerformClick))
            Assert.Equal("ventas2", New briraren.proyectos().cargarProyecto(IO.Path.Combine(Application.StartupPath, "proyectos", "ventas.proy")).nombre)
        End Using
    End Sub

    <Fact>
    Public Sub cancelar_los_dialogos_de_Abrir_Guardar_y_En_blanco_no_lee_ni_escribe()
        Using f = formConProyecto()
            Dim ruta As String = IO.Path.Combine(Application.StartupPath, "proyectos", "ventas.proy")
            f.lvProyectos.Items(0).Selected = True
            f.txtnombre.Text = "editado"
            ' Both dialogs start at the real project file, so an open or save that went ahead
            ' anyway would read or overwrite it.
            f.SaveFileDialog1.FileName = ruta
            f.OpenFileDialog1.FileName = ruta
            ' Each of these menu items shows one file dialog, and closing it counts as cancelling;
            ' afterwards the edited name stays on screen, the file keeps "ventas" and the
            ' project's archivo is unchanged.
            For Each menu As MenuItem In {f.MenuItem3, f.MenuItem4, f.MenuItem2}
                Assert.Equal(1, cerrarDialogos(AddressOf menu.PerformClick))
            Next
            Assert.Equal("editado", f.txtnombre.Text)
            Assert.Equal("ventas", New briraren.proyectos().cargarProyecto(ruta).nombre)
            Assert.Equal("ventas.proy", ctes.proyectoActual.archivo)
        End Using
    End Sub


    <Fact>
    Public Sub Button2_anade_cada_plantilla_marcada_y_una_que_no_compila_no_anade_nada()
        ' The second template opens #each and never closes it, so it cannot compile; the output
        ' holds only the first template's text, with a space after each table name.
        Using f = formConProyecto("Proyecto {{proyecto.nombre}}: {{#each proyecto.tablas}}{{nombre}} {{/each}}", "{{#each proyecto.tablas}}{{nombre}}")
            f.lvProyectos.Items(0).Selected = True
            f.TabControl1.SelectedTab = f.TabPage3
            For Each plantilla As ListViewItem In f.lArchivosSimple.Items
                plantilla.Checked = True
            Next
            ' Button2 runs each checked template against the project selected above.
            f.Button2.PerformClick()
            Assert.Equal("Proyecto ventas: clientes pedidos ", f.rt1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub dsn_lista_los_origenes_ODBC_y_elegir_uno_llena_sus_campos()
        Const lista As String = "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources"
        ' Records which hives had no data-source list yet, so the cleanup deletes only the keys
        ' this test created.
        Dim listasNuevas = {Registry.LocalMachine, Registry.CurrentUser}.Where(Function(raiz) raiz.OpenSubKey(lista) Is Nothing).ToList()
        ' Closing each key writes it out, as an ODBC administrator would have.
        Using origenes = Registry.LocalMachine.CreateSubKey(lista)
            ' Under ODBC Data Sources the value name is the data source and its data is the driver
            ' description.
            origenes.SetValue("pruebaDsn", "MySQL ODBC 3.51 Driver")
        End Using
        Using origen = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\pruebaDsn")
            origen.SetValue("driver", "C:\WINDOWS\System32\myodbc3.dll")
            origen.SetValue("DATABASE", "ventas")
            origen.SetValue("SERVER", "127.0.0.1")
            origen.SetValue("UID", "backend")
            origen.SetValue("PWD", "secreto")
        End Using
        Try
            ' Without a list of user data sources, as on this machine, the dialog still opens.
            Using d As New dsn
                d.Show()
                Dim elegido = d.ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "pruebaDsn")
                elegido.Selected = True
                ' This machine-wide source is shown as tipoBd 1, and its DATABASE, SERVER, UID and
                ' PWD values fill the text boxes.
                Assert.Equal(1, CType(elegido, listviewDsn).tipoBd)
                Assert.Equal("ventas", d.txtdirectorio.Text)
                Assert.Equal("127.0.0.1", d.txtServidor.Text)
                Assert.Equal("backend", d.txtusuario.Text)
                Assert.Equal("secreto", d.txtclave.Text)
            End Using

            ' A user data source has only its name, so testing it, or nothing, connects to nothing.
            Using origenes = Registry.CurrentUser.CreateSubKey(lista)
                origenes.SetValue("usuarioDsn", "MySQL ODBC 3.51 Driver")
            End Using
            Using d As New dsn
                d.Show()
                ' Testing first with nothing selected and then with the user source selected must
                ' both leave butConectar disabled.
                d.butProbar.PerformClick()
                d.ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "usuarioDsn").Selected = True
                d.butProbar.PerformClick()
                Assert.False(d.butConectar.Enabled)
            End Using
        Finally
            ' Cleanup runs even when an assert fails; ?. skips a hive with no list, and False
            ' makes a missing usuarioDsn no error.
            Registry.LocalMachine.OpenSubKey(lista, True).DeleteValue("pruebaDsn")
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ODBC\ODBC.INI\pruebaDsn")
            Registry.CurrentUser.OpenSubKey(lista, True)?.DeleteValue("usuarioDsn", False)
            For Each raiz As RegistryKey In listasNuevas
                raiz.DeleteSubKeyTree(lista, False)
            Next
        End Try
    End Sub

End Class
