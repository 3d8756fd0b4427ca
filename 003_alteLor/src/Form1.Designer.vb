Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.metaDataContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.metaDataContextMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.metaDataContextGetById = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeleccionarTrueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetFromToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.il2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ilClassic = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.Menu_tSql = New System.Windows.Forms.MenuItem()
        Me.MenuItemCrearProyecto = New System.Windows.Forms.MenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Labclave = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butEliminar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtServidor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDirectorioAplicacion = New System.Windows.Forms.TextBox()
        Me.cmbTipos = New System.Windows.Forms.ComboBox()
        Me.txtDsn = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Labdescripcion = New System.Windows.Forms.Label()
        Me.Labdirectorio = New System.Windows.Forms.Label()
        Me.Labnombre = New System.Windows.Forms.Label()
        Me.LabtipoBd = New System.Windows.Forms.Label()
        Me.txtdescripcion = New System.Windows.Forms.TextBox()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.txtdirectorio = New System.Windows.Forms.TextBox()
        Me.Labusuario = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.lvProyectos = New System.Windows.Forms.ListView()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.p1 = New System.Windows.Forms.PropertyGrid()
        Me.t1 = New System.Windows.Forms.TreeView()
        Me.butRefrescarTablas = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.butGenerarNVelocity = New System.Windows.Forms.Button()
        Me.rt1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.butRefrescarPlantillas = New System.Windows.Forms.Button()
        Me.propPlantillas = New System.Windows.Forms.PropertyGrid()
        Me.butVerPlantillas = New System.Windows.Forms.Button()
        Me.arbolPlantillas = New System.Windows.Forms.TreeView()
        Me.ckGrabar = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lvPaquetes = New System.Windows.Forms.ListView()
        Me.txtDescripcionPaquete = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPaquete = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.NuevoProyectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoProyectoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarProyectoActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearSolucionAspnetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearSolucionVbNetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearSolucionCastleNetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearSolucionAspCastleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearSolucionPpc2003ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlantillasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuProyectos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EliminarProyectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.metaDataContextMenu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.menuProyectos.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        '
        'metaDataContextMenu
        '
        Me.metaDataContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.metaDataContextMenuItem1, Me.metaDataContextGetById, Me.SeleccionarTrueToolStripMenuItem, Me.GetFromToolStripMenuItem, Me.ToolStripSeparator1})
        Me.metaDataContextMenu.Name = "metaDataContextMenu"
        resources.ApplyResources(Me.metaDataContextMenu, "metaDataContextMenu")
        '
        'metaDataContextMenuItem1
        '
        Me.metaDataContextMenuItem1.Name = "metaDataContextMenuItem1"
        resources.ApplyResources(Me.metaDataContextMenuItem1, "metaDataContextMenuItem1")
        '
        'metaDataContextGetById
        '
        Me.metaDataContextGetById.Name = "metaDataContextGetById"
        resources.ApplyResources(Me.metaDataContextGetById, "metaDataContextGetById")
        '
        'SeleccionarTrueToolStripMenuItem
        '
        Me.SeleccionarTrueToolStripMenuItem.Name = "SeleccionarTrueToolStripMenuItem"
        resources.ApplyResources(Me.SeleccionarTrueToolStripMenuItem, "SeleccionarTrueToolStripMenuItem")
        '
        'GetFromToolStripMenuItem
        '
        Me.GetFromToolStripMenuItem.Name = "GetFromToolStripMenuItem"
        resources.ApplyResources(Me.GetFromToolStripMenuItem, "GetFromToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'il2
        '
        Me.il2.ImageStream = CType(resources.GetObject("il2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.il2.TransparentColor = System.Drawing.Color.Transparent
        Me.il2.Images.SetKeyName(0, "table_add.png")
        Me.il2.Images.SetKeyName(1, "table_add.png")
        Me.il2.Images.SetKeyName(2, "table_delete.png")
        Me.il2.Images.SetKeyName(3, "application_add.png")
        Me.il2.Images.SetKeyName(4, "application_delete.png")
        Me.il2.Images.SetKeyName(5, "application_key.png")
        Me.il2.Images.SetKeyName(6, "table_edit.png")
        '
        'ilClassic
        '
        Me.ilClassic.ImageStream = CType(resources.GetObject("ilClassic.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilClassic.TransparentColor = System.Drawing.Color.Transparent
        Me.ilClassic.Images.SetKeyName(0, "folder.png")
        Me.ilClassic.Images.SetKeyName(1, "page_edit.png")
        Me.ilClassic.Images.SetKeyName(2, "page.png")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem6})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_tSql, Me.MenuItemCrearProyecto})
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'Menu_tSql
        '
        Me.Menu_tSql.Index = 0
        resources.ApplyResources(Me.Menu_tSql, "Menu_tSql")
        '
        'MenuItemCrearProyecto
        '
        Me.MenuItemCrearProyecto.Index = 1
        resources.ApplyResources(Me.MenuItemCrearProyecto, "MenuItemCrearProyecto")
        '
        'Labclave
        '
        resources.ApplyResources(Me.Labclave, "Labclave")
        Me.Labclave.Name = "Labclave"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RichTextBox1, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.lvProyectos)
        Me.TabPage1.Controls.Add(Me.ProgressBar1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butEliminar)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtServidor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDirectorioAplicacion)
        Me.GroupBox1.Controls.Add(Me.cmbTipos)
        Me.GroupBox1.Controls.Add(Me.txtDsn)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Labdescripcion)
        Me.GroupBox1.Controls.Add(Me.Labdirectorio)
        Me.GroupBox1.Controls.Add(Me.Labnombre)
        Me.GroupBox1.Controls.Add(Me.LabtipoBd)
        Me.GroupBox1.Controls.Add(Me.txtdescripcion)
        Me.GroupBox1.Controls.Add(Me.txtclave)
        Me.GroupBox1.Controls.Add(Me.txtdirectorio)
        Me.GroupBox1.Controls.Add(Me.Labusuario)
        Me.GroupBox1.Controls.Add(Me.txtnombre)
        Me.GroupBox1.Controls.Add(Me.txtusuario)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'butEliminar
        '
        resources.ApplyResources(Me.butEliminar, "butEliminar")
        Me.butEliminar.Name = "butEliminar"
        Me.butEliminar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtServidor
        '
        Me.txtServidor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtServidor, "txtServidor")
        Me.txtServidor.Name = "txtServidor"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtDirectorioAplicacion
        '
        Me.txtDirectorioAplicacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDirectorioAplicacion, "txtDirectorioAplicacion")
        Me.txtDirectorioAplicacion.Name = "txtDirectorioAplicacion"
        '
        'cmbTipos
        '
        resources.ApplyResources(Me.cmbTipos, "cmbTipos")
        Me.cmbTipos.Name = "cmbTipos"
        '
        'txtDsn
        '
        resources.ApplyResources(Me.txtDsn, "txtDsn")
        Me.txtDsn.Name = "txtDsn"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Labdescripcion
        '
        resources.ApplyResources(Me.Labdescripcion, "Labdescripcion")
        Me.Labdescripcion.Name = "Labdescripcion"
        '
        'Labdirectorio
        '
        resources.ApplyResources(Me.Labdirectorio, "Labdirectorio")
        Me.Labdirectorio.Name = "Labdirectorio"
        '
        'Labnombre
        '
        resources.ApplyResources(Me.Labnombre, "Labnombre")
        Me.Labnombre.Name = "Labnombre"
        '
        'LabtipoBd
        '
        resources.ApplyResources(Me.LabtipoBd, "LabtipoBd")
        Me.LabtipoBd.Name = "LabtipoBd"
        '
        'txtdescripcion
        '
        Me.txtdescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtdescripcion, "txtdescripcion")
        Me.txtdescripcion.Name = "txtdescripcion"
        '
        'txtclave
        '
        Me.txtclave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtclave, "txtclave")
        Me.txtclave.Name = "txtclave"
        Me.txtclave.UseSystemPasswordChar = True
        '
        'txtdirectorio
        '
        Me.txtdirectorio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtdirectorio, "txtdirectorio")
        Me.txtdirectorio.Name = "txtdirectorio"
        '
        'Labusuario
        '
        resources.ApplyResources(Me.Labusuario, "Labusuario")
        Me.Labusuario.Name = "Labusuario"
        '
        'txtnombre
        '
        Me.txtnombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtnombre, "txtnombre")
        Me.txtnombre.Name = "txtnombre"
        '
        'txtusuario
        '
        Me.txtusuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtusuario, "txtusuario")
        Me.txtusuario.Name = "txtusuario"
        '
        'lvProyectos
        '
        resources.ApplyResources(Me.lvProyectos, "lvProyectos")
        Me.lvProyectos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvProyectos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvProyectos.GridLines = True
        Me.lvProyectos.LargeImageList = Me.ImageList1
        Me.lvProyectos.MultiSelect = False
        Me.lvProyectos.Name = "lvProyectos"
        Me.lvProyectos.TileSize = New System.Drawing.Size(200, 34)
        Me.lvProyectos.UseCompatibleStateImageBehavior = False
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.p1)
        Me.TabPage2.Controls.Add(Me.t1)
        Me.TabPage2.Controls.Add(Me.butRefrescarTablas)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        '
        'p1
        '
        resources.ApplyResources(Me.p1, "p1")
        Me.p1.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.p1.Name = "p1"
        Me.p1.ToolbarVisible = False
        '
        't1
        '
        Me.t1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t1.CheckBoxes = True
        Me.t1.ContextMenuStrip = Me.metaDataContextMenu
        resources.ApplyResources(Me.t1, "t1")
        Me.t1.ImageList = Me.il2
        Me.t1.ItemHeight = 19
        Me.t1.Name = "t1"
        '
        'butRefrescarTablas
        '
        resources.ApplyResources(Me.butRefrescarTablas, "butRefrescarTablas")
        Me.butRefrescarTablas.Name = "butRefrescarTablas"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.butGenerarNVelocity)
        Me.TabPage3.Controls.Add(Me.rt1)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.butRefrescarPlantillas)
        Me.TabPage3.Controls.Add(Me.propPlantillas)
        Me.TabPage3.Controls.Add(Me.butVerPlantillas)
        Me.TabPage3.Controls.Add(Me.arbolPlantillas)
        Me.TabPage3.Controls.Add(Me.ckGrabar)
        Me.TabPage3.Controls.Add(Me.Button2)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'butGenerarNVelocity
        '
        resources.ApplyResources(Me.butGenerarNVelocity, "butGenerarNVelocity")
        Me.butGenerarNVelocity.Name = "butGenerarNVelocity"
        '
        'rt1
        '
        resources.ApplyResources(Me.rt1, "rt1")
        Me.rt1.Name = "rt1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Image = My.Resources.Resources.page
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Image = My.Resources.Resources.page_edit
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'butRefrescarPlantillas
        '
        resources.ApplyResources(Me.butRefrescarPlantillas, "butRefrescarPlantillas")
        Me.butRefrescarPlantillas.Name = "butRefrescarPlantillas"
        '
        'propPlantillas
        '
        resources.ApplyResources(Me.propPlantillas, "propPlantillas")
        Me.propPlantillas.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.propPlantillas.Name = "propPlantillas"
        Me.propPlantillas.ToolbarVisible = False
        '
        'butVerPlantillas
        '
        resources.ApplyResources(Me.butVerPlantillas, "butVerPlantillas")
        Me.butVerPlantillas.Name = "butVerPlantillas"
        '
        'arbolPlantillas
        '
        Me.arbolPlantillas.BackColor = System.Drawing.Color.White
        Me.arbolPlantillas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.arbolPlantillas.CheckBoxes = True
        resources.ApplyResources(Me.arbolPlantillas, "arbolPlantillas")
        Me.arbolPlantillas.ImageList = Me.ilClassic
        Me.arbolPlantillas.Name = "arbolPlantillas"
        '
        'ckGrabar
        '
        resources.ApplyResources(Me.ckGrabar, "ckGrabar")
        Me.ckGrabar.Name = "ckGrabar"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.txtDescripcionPaquete)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.txtPaquete)
        Me.TabPage4.Controls.Add(Me.Button6)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lvPaquetes)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lvPaquetes
        '
        resources.ApplyResources(Me.lvPaquetes, "lvPaquetes")
        Me.lvPaquetes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvPaquetes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvPaquetes.GridLines = True
        Me.lvPaquetes.LargeImageList = Me.ImageList1
        Me.lvPaquetes.MultiSelect = False
        Me.lvPaquetes.Name = "lvPaquetes"
        Me.lvPaquetes.TileSize = New System.Drawing.Size(200, 34)
        Me.lvPaquetes.UseCompatibleStateImageBehavior = False
        '
        'txtDescripcionPaquete
        '
        Me.txtDescripcionPaquete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtDescripcionPaquete, "txtDescripcionPaquete")
        Me.txtDescripcionPaquete.Name = "txtDescripcionPaquete"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtPaquete
        '
        Me.txtPaquete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPaquete, "txtPaquete")
        Me.txtPaquete.Name = "txtPaquete"
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        resources.ApplyResources(Me.RichTextBox1, "RichTextBox1")
        Me.RichTextBox1.Name = "RichTextBox1"
        '
        'NuevoProyectoToolStripMenuItem
        '
        Me.NuevoProyectoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoProyectoToolStripMenuItem1, Me.GuardarProyectoActualToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.CrearSolucionAspnetToolStripMenuItem, Me.CrearSolucionVbNetToolStripMenuItem, Me.CrearSolucionCastleNetToolStripMenuItem, Me.CrearSolucionAspCastleToolStripMenuItem, Me.CrearSolucionPpc2003ToolStripMenuItem})
        Me.NuevoProyectoToolStripMenuItem.Name = "NuevoProyectoToolStripMenuItem"
        resources.ApplyResources(Me.NuevoProyectoToolStripMenuItem, "NuevoProyectoToolStripMenuItem")
        '
        'NuevoProyectoToolStripMenuItem1
        '
        resources.ApplyResources(Me.NuevoProyectoToolStripMenuItem1, "NuevoProyectoToolStripMenuItem1")
        Me.NuevoProyectoToolStripMenuItem1.Name = "NuevoProyectoToolStripMenuItem1"
        '
        'GuardarProyectoActualToolStripMenuItem
        '
        resources.ApplyResources(Me.GuardarProyectoActualToolStripMenuItem, "GuardarProyectoActualToolStripMenuItem")
        Me.GuardarProyectoActualToolStripMenuItem.Name = "GuardarProyectoActualToolStripMenuItem"
        '
        'GuardarToolStripMenuItem
        '
        resources.ApplyResources(Me.GuardarToolStripMenuItem, "GuardarToolStripMenuItem")
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        '
        'CrearSolucionAspnetToolStripMenuItem
        '
        Me.CrearSolucionAspnetToolStripMenuItem.Name = "CrearSolucionAspnetToolStripMenuItem"
        resources.ApplyResources(Me.CrearSolucionAspnetToolStripMenuItem, "CrearSolucionAspnetToolStripMenuItem")
        '
        'CrearSolucionVbNetToolStripMenuItem
        '
        Me.CrearSolucionVbNetToolStripMenuItem.Name = "CrearSolucionVbNetToolStripMenuItem"
        resources.ApplyResources(Me.CrearSolucionVbNetToolStripMenuItem, "CrearSolucionVbNetToolStripMenuItem")
        '
        'CrearSolucionCastleNetToolStripMenuItem
        '
        Me.CrearSolucionCastleNetToolStripMenuItem.Name = "CrearSolucionCastleNetToolStripMenuItem"
        resources.ApplyResources(Me.CrearSolucionCastleNetToolStripMenuItem, "CrearSolucionCastleNetToolStripMenuItem")
        '
        'CrearSolucionAspCastleToolStripMenuItem
        '
        Me.CrearSolucionAspCastleToolStripMenuItem.Name = "CrearSolucionAspCastleToolStripMenuItem"
        resources.ApplyResources(Me.CrearSolucionAspCastleToolStripMenuItem, "CrearSolucionAspCastleToolStripMenuItem")
        '
        'CrearSolucionPpc2003ToolStripMenuItem
        '
        Me.CrearSolucionPpc2003ToolStripMenuItem.Name = "CrearSolucionPpc2003ToolStripMenuItem"
        resources.ApplyResources(Me.CrearSolucionPpc2003ToolStripMenuItem, "CrearSolucionPpc2003ToolStripMenuItem")
        '
        'PlantillasToolStripMenuItem
        '
        Me.PlantillasToolStripMenuItem.Name = "PlantillasToolStripMenuItem"
        resources.ApplyResources(Me.PlantillasToolStripMenuItem, "PlantillasToolStripMenuItem")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoProyectoToolStripMenuItem, Me.PlantillasToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'menuProyectos
        '
        Me.menuProyectos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarProyectoToolStripMenuItem})
        Me.menuProyectos.Name = "menuProyectos"
        resources.ApplyResources(Me.menuProyectos, "menuProyectos")
        '
        'EliminarProyectoToolStripMenuItem
        '
        Me.EliminarProyectoToolStripMenuItem.Name = "EliminarProyectoToolStripMenuItem"
        resources.ApplyResources(Me.EliminarProyectoToolStripMenuItem, "EliminarProyectoToolStripMenuItem")
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.metaDataContextMenu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.menuProyectos.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Labclave As System.Windows.Forms.Label
End Class
