''' <summary>
''' Main window that lists the saved project files, keeps the shared current project in step with
''' the user's choice, and opens the new-project and T-SQL tools. On Load, cargarProyectos scans the
''' projects folder for files with the project extension and adds one list item per file, each item
''' carrying the project loaded from that file. Picking an item puts that project into
''' ctes.proyectoActual, the state other code reads; when the selection is cleared the previous
''' project stays. The form passes itself to the new-project dialog as padre so that the list can be
''' rebuilt afterwards.
''' </summary>
Public Class Form1
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these controls; assigning a new object
    ''' to one of these fields moves its handlers to the new object.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents metaDataContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents metaDataContextMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents metaDataContextGetById As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarTrueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetFromToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents il2 As System.Windows.Forms.ImageList
    Friend WithEvents ilClassic As System.Windows.Forms.ImageList
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_tSql As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCrearProyecto As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butEliminar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDirectorioAplicacion As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipos As System.Windows.Forms.ComboBox
    Friend WithEvents txtDsn As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Labdescripcion As System.Windows.Forms.Label
    Friend WithEvents Labdirectorio As System.Windows.Forms.Label
    Friend WithEvents Labnombre As System.Windows.Forms.Label
    Friend WithEvents LabtipoBd As System.Windows.Forms.Label
    Friend WithEvents txtdescripcion As System.Windows.Forms.TextBox
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents txtdirectorio As System.Windows.Forms.TextBox
    Friend WithEvents Labusuario As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each item is a listViewProyectos holding its loaded project, which the selection handler
    ''' casts back to.
    ''' </summary>
    Friend WithEvents lvProyectos As System.Windows.Forms.ListView
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents p1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents t1 As System.Windows.Forms.TreeView
    Friend WithEvents butRefrescarTablas As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents butGenerarNVelocity As System.Windows.Forms.Button
    Friend WithEvents rt1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents butRefrescarPlantillas As System.Windows.Forms.Button
    Friend WithEvents propPlantillas As System.Windows.Forms.PropertyGrid
    Friend WithEvents butVerPlantillas As System.Windows.Forms.Button
    Friend WithEvents arbolPlantillas As System.Windows.Forms.TreeView
    Friend WithEvents ckGrabar As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lvPaquetes As System.Windows.Forms.ListView
    Friend WithEvents txtDescripcionPaquete As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPaquete As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents NuevoProyectoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevoProyectoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarProyectoActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuardarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearSolucionAspnetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearSolucionVbNetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearSolucionCastleNetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearSolucionAspCastleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearSolucionPpc2003ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlantillasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuProyectos As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EliminarProyectoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The control fields above have no initializers, so InitializeComponent has to come first,
    ''' before any code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lists each project file of util.ubicacionProyectos with the project it holds; a file that
    ''' does not load is left out.
    ''' </summary>
    Public Sub cargarProyectos()
        ' Clearing first lets the method run again, as it does for newDb after a save, without
        ' listing a file twice.
        lvProyectos.Items.Clear()
        ' The pattern is "*." plus ctes.extensionProyectos. GetFiles sits outside the Try, so if
        ' the folder is missing the exception leaves the method.
        For Each fichero As String In System.IO.Directory.GetFiles(ubicacionProyectos, "*." & ctes.extensionProyectos)
            Try
                Dim lvi As New listViewProyectos
                ' cargarProyecto is called on the item's existing datosProyecto, and the project
                ' it returns replaces that object, the same way the tests call it on a new
                ' proyectos.
                lvi.datosProyecto = lvi.datosProyecto.cargarProyecto(fichero)
                ' FileInfo.Name is the bare file name with its extension and no folder, such as
                ' ventas.proy.
                lvi.Text = New System.IO.FileInfo(fichero).Name
                lvi.ImageIndex = 0
                lvProyectos.Items.Add(lvi)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Load fires once, before the window first appears, so the list is already filled when the
    ''' user sees it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargarProyectos()
    End Sub

    ''' <summary>
    ''' newDb saves the new project and then reloads this list through padre.
    ''' </summary>
    Private Sub NuevoProyectoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoProyectoToolStripMenuItem1.Click
        Dim f As New newDb
        ' padre has to be set before ShowDialog, which blocks until newDb closes.
        f.padre = Me
        f.ShowDialog()
    End Sub

    Private Sub lvProyectos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvProyectos.SelectedIndexChanged
        ' The ListView also raises this event when an item is deselected on the way to another
        ' item; the Count check skips that moment, so ctes.proyectoActual keeps the last project
        ' chosen.
        If lvProyectos.SelectedItems.Count > 0 Then
            ctes.proyectoActual = CType(lvProyectos.SelectedItems(0), listViewProyectos).datosProyecto
        End If
    End Sub

    Private Sub Menu_tSql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_tSql.Click
        ' Hands off to util.tSql and passes nothing from this form.
        util.tSql()
    End Sub
End Class
