Imports Xunit

Public Class formsTests

    ''' <summary>
    ''' Builds the project in memory, with no database: project ventas with one table clientes
    ''' holding the fields id, nombre and nota.
    ''' </summary>
    Private Shared Function proyectoDePrueba() As briraren.proyectos
        Dim p As New briraren.proyectos
        p.nombre = "ventas"
        Dim t As New briraren.tabla
        t.nombre = "clientes"
        For Each nombre As String In {"id", "nombre", "nota"}
            Dim c As New briraren.campo
            c.nombre = nombre
            t.campos.Add(c)
        Next
        p.tablas.Add(t)
        Return p
    End Function

    <Fact>
    Public Sub Form1_lista_los_proyectos_y_el_elegido_es_el_actual()
        vaciarProyectos()
        proyectoDePrueba().grabarProyecto(IO.Path.Combine(util.ubicacionProyectos, "ventas.proy"))
        ' The folder holds one real project, one .proy that is not a project, and one .txt, so the
        ' list must skip both the unreadable file and the other extension.
        IO.File.WriteAllText(IO.Path.Combine(util.ubicacionProyectos, "roto.proy"), "no es un proyecto")
        IO.File.WriteAllText(IO.Path.Combine(util.ubicacionProyectos, "otro.txt"), "")
        Using f As New Form1
            f.Show()
            Dim listados = f.lvProyectos.Items.Cast(Of listViewProyectos)().ToList()
            Assert.Equal({"ventas.proy"}, listados.Select(Function(i) i.Text).ToArray())

            ' Selecting the item is what sets the current project, and it must be the same object
            ' the item holds, not a copy.
            listados(0).Selected = True
            Assert.Same(listados(0).datosProyecto, ctes.proyectoActual)
            Assert.Equal("clientes", ctes.proyectoActual.tablas(0).nombre)
        End Using
    End Sub

    <Fact>
    Public Sub nuevo_proyecto_MySql_se_prueba_se_guarda_y_se_lista()
        crearTablas()
        vaciarProyectos()
        Dim log As String = Nothing
        Dim guardarVisible As Boolean
        Dim padre As Object = Nothing
        Using f As New Form1
            f.Show()
            ' PerformClick shows newDb modally and returns only when it closes, so the dialog is
            ' driven from conDialogo's Idle handler. Its values are copied into locals and checked
            ' once it has closed.
            conDialogo(Of newDb)(AddressOf f.NuevoProyectoToolStripMenuItem1.PerformClick,
                Sub(d)
                    padre = d.padre
                    ' Index 1 picks MySQL, as the saved tipoBd of 1 confirms below.
                    d.ldb.SelectedIndex = 1
                    d.txtServidor.Text = servidor
                    d.txtPuerto.Text = puerto
                    d.txtUsuario.Text = usuario
                    d.txtClave.Text = clave
                    d.txtDatabase.Text = database
                    d.butProbar.PerformClick()
                    log = d.rt1.Text
                    guardarVisible = d.guardar.Visible
                    d.txtNombreProyecto.Text = "prueba"
                    ' With the folder deleted, the first save must fail. The failure must be
                    ' logged and DialogResult must stay None so the dialog stays open. The second
                    ' click, after the folder is recreated, saves.
                    IO.Directory.Delete(util.ubicacionProyectos)
                    d.butConectar.PerformClick()
                    Assert.Contains("No se ha podido guardar el proyecto", d.rt1.Text)
                    Assert.Equal(DialogResult.None, d.DialogResult)
                    IO.Directory.CreateDirectory(util.ubicacionProyectos)
                    d.butConectar.PerformClick()
                End Sub)

            Assert.Same(f, padre)
            Assert.True(guardarVisible)
            For Each linea As String In {"Añadida tabla clientes", "Añadida tabla pedidos", "Encontrado campo nombre en la tabla clientes", "Encontrado campo importe en la tabla pedidos"}
                Assert.Contains(linea, log)
            Next
            Dim guardado = New briraren.proyectos().cargarProyecto(IO.Path.Combine(util.ubicacionProyectos, "prueba.proy"))
            Assert.Equal("prueba", guardado.nombre)
            Assert.Equal(1, guardado.tipoBd)
            Assert.Equal({"clientes", "pedidos"}, guardado.tablas.Select(Function(t) t.nombre).ToArray())
            Assert.Equal({"numero", "cliente", "importe"}, guardado.tablas(1).campos.Select(Function(c) c.nombre).ToArray())
            ' After the dialog closes the list is refilled, and it must show only the new project.
            Assert.Equal("prueba.proy", Assert.Single(f.lvProyectos.Items.Cast(Of ListViewItem)()).Text)
        End Using
    End Sub

    <Fact>
    Public Sub nuevo_proyecto_SqlServer_en_un_puerto_cerrado_lo_anota_y_no_deja_guardar()
        ' newDb is used alone, without Form1. Index 0 is SQL Server, and port 1 is expected to
        ' refuse the connection, so the failure is logged and guardar stays hidden.
        Using d As New newDb
            d.Show()
            d.ldb.SelectedIndex = 0
            d.txtServidor.Text = "127.0.0.1"
            d.txtPuerto.Text = "1"
            d.txtDatabase.Text = "ventas"
            d.butProbar.PerformClick()
            Assert.Contains("Conexion fallida a la base de datos ventas en 127.0.0.1", d.rt1.Text)
            Assert.False(d.guardar.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub tSql_abre_seleccionarCampos_con_los_campos_de_la_tabla_elegida()
        ' The current project is set before Form1 exists. A second table marked not selected is
        ' added, yet only the first table's three fields are expected in the dialog.
        ctes.proyectoActual = proyectoDePrueba()
        Dim noElegida As New briraren.tabla
        noElegida.seleccionado = False
        ctes.proyectoActual.tablas.Add(noElegida)
        Dim mostrados As String() = Nothing
        Dim elegidos As ArrayList = Nothing
        Using f As New Form1
            conDialogo(Of seleccionarCampos)(AddressOf f.Menu_tSql.PerformClick,
                Sub(s)
                    mostrados = s.lCampos.Items.Cast(Of briraren.campo)().Select(Function(c) c.nombre).ToArray()
                    ' Index 2 is nota. The result must be that very campo object from tablas(0),
                    ' as Assert.Same checks below.
                    s.lCampos.SetSelected(2, True)
                    s.butAceptar.PerformClick()
                    elegidos = s.camposSeleccionados
                End Sub)
        End Using
        Assert.Equal({"id", "nombre", "nota"}, mostrados)
        Assert.Same(ctes.proyectoActual.tablas(0).campos(2), Assert.Single(elegidos))
    End Sub

End Class
