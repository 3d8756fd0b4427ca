Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lvProyectos As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents txtDsn As System.Windows.Forms.TextBox
    Friend WithEvents butDsn As System.Windows.Forms.Button
    Friend WithEvents cmbTipos As System.Windows.Forms.ComboBox
    Friend WithEvents butRefrescarTablas As System.Windows.Forms.Button
    Friend WithEvents txtDirectorioAplicacion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents t1 As System.Windows.Forms.TreeView
    Friend WithEvents p1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents il2 As System.Windows.Forms.ImageList
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lArchivosSimple As System.Windows.Forms.ListView
    Friend WithEvents rt1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents Labclave As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Labdescripcion As System.Windows.Forms.Label
    Friend WithEvents txtdescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Labdirectorio As System.Windows.Forms.Label
    Friend WithEvents txtdirectorio As System.Windows.Forms.TextBox
    Friend WithEvents Labdsn As System.Windows.Forms.Label
    Friend WithEvents Labnombre As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents LabtipoBd As System.Windows.Forms.Label
    Friend WithEvents Labusuario As System.Windows.Forms.Label
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDirectorioAplicacion = New System.Windows.Forms.TextBox
        Me.cmbTipos = New System.Windows.Forms.ComboBox
        Me.butDsn = New System.Windows.Forms.Button
        Me.txtDsn = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Labdescripcion = New System.Windows.Forms.Label
        Me.Labdirectorio = New System.Windows.Forms.Label
        Me.Labdsn = New System.Windows.Forms.Label
        Me.Labnombre = New System.Windows.Forms.Label
        Me.LabtipoBd = New System.Windows.Forms.Label
        Me.txtdescripcion = New System.Windows.Forms.TextBox
        Me.txtclave = New System.Windows.Forms.TextBox
        Me.txtdirectorio = New System.Windows.Forms.TextBox
        Me.Labusuario = New System.Windows.Forms.Label
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.txtusuario = New System.Windows.Forms.TextBox
        Me.lvProyectos = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.p1 = New System.Windows.Forms.PropertyGrid
        Me.t1 = New System.Windows.Forms.TreeView
        Me.butRefrescarTablas = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.rt1 = New System.Windows.Forms.RichTextBox
        Me.lArchivosSimple = New System.Windows.Forms.ListView
        Me.il2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button2 = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Labclave = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtServidor = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(840, 432)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.lvProyectos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(832, 406)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Proyectos"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtServidor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtDirectorioAplicacion)
        Me.GroupBox1.Controls.Add(Me.cmbTipos)
        Me.GroupBox1.Controls.Add(Me.butDsn)
        Me.GroupBox1.Controls.Add(Me.txtDsn)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Labdescripcion)
        Me.GroupBox1.Controls.Add(Me.Labdirectorio)
        Me.GroupBox1.Controls.Add(Me.Labdsn)
        Me.GroupBox1.Controls.Add(Me.Labnombre)
        Me.GroupBox1.Controls.Add(Me.LabtipoBd)
        Me.GroupBox1.Controls.Add(Me.txtdescripcion)
        Me.GroupBox1.Controls.Add(Me.txtclave)
        Me.GroupBox1.Controls.Add(Me.txtdirectorio)
        Me.GroupBox1.Controls.Add(Me.Labusuario)
        Me.GroupBox1.Controls.Add(Me.txtnombre)
        Me.GroupBox1.Controls.Add(Me.txtusuario)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 246)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(832, 160)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Propiedades."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(304, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Directorio aplicación"
        '
        'txtDirectorioAplicacion
        '
        Me.txtDirectorioAplicacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDirectorioAplicacion.Location = New System.Drawing.Point(432, 96)
        Me.txtDirectorioAplicacion.Name = "txtDirectorioAplicacion"
        Me.txtDirectorioAplicacion.Size = New System.Drawing.Size(200, 20)
        Me.txtDirectorioAplicacion.TabIndex = 15
        Me.txtDirectorioAplicacion.Text = ""
        '
        'cmbTipos
        '
        Me.cmbTipos.Items.AddRange(New Object() {"SqlServer", "SqlServerMobile", "Access", "Oracle", "DB2", "MySql", "ISeries"})
        Me.cmbTipos.Location = New System.Drawing.Point(440, 40)
        Me.cmbTipos.Name = "cmbTipos"
        Me.cmbTipos.Size = New System.Drawing.Size(160, 21)
        Me.cmbTipos.TabIndex = 14
        '
        'butDsn
        '
        Me.butDsn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDsn.Location = New System.Drawing.Point(272, 40)
        Me.butDsn.Name = "butDsn"
        Me.butDsn.Size = New System.Drawing.Size(24, 23)
        Me.butDsn.TabIndex = 13
        Me.butDsn.Text = "+"
        '
        'txtDsn
        '
        Me.txtDsn.Location = New System.Drawing.Point(120, 40)
        Me.txtDsn.Name = "txtDsn"
        Me.txtDsn.Size = New System.Drawing.Size(144, 20)
        Me.txtDsn.TabIndex = 12
        Me.txtDsn.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Clave"
        '
        'Labdescripcion
        '
        Me.Labdescripcion.Location = New System.Drawing.Point(304, 16)
        Me.Labdescripcion.Name = "Labdescripcion"
        Me.Labdescripcion.Size = New System.Drawing.Size(100, 16)
        Me.Labdescripcion.TabIndex = 2
        Me.Labdescripcion.Text = "Descripcion"
        '
        'Labdirectorio
        '
        Me.Labdirectorio.Location = New System.Drawing.Point(304, 72)
        Me.Labdirectorio.Name = "Labdirectorio"
        Me.Labdirectorio.Size = New System.Drawing.Size(120, 16)
        Me.Labdirectorio.TabIndex = 3
        Me.Labdirectorio.Text = "Directorio /Database"
        '
        'Labdsn
        '
        Me.Labdsn.Location = New System.Drawing.Point(16, 48)
        Me.Labdsn.Name = "Labdsn"
        Me.Labdsn.Size = New System.Drawing.Size(100, 16)
        Me.Labdsn.TabIndex = 4
        Me.Labdsn.Text = "Dsn"
        '
        'Labnombre
        '
        Me.Labnombre.Location = New System.Drawing.Point(16, 24)
        Me.Labnombre.Name = "Labnombre"
        Me.Labnombre.Size = New System.Drawing.Size(100, 16)
        Me.Labnombre.TabIndex = 6
        Me.Labnombre.Text = "Nombre"
        '
        'LabtipoBd
        '
        Me.LabtipoBd.Location = New System.Drawing.Point(304, 40)
        Me.LabtipoBd.Name = "LabtipoBd"
        Me.LabtipoBd.Size = New System.Drawing.Size(100, 16)
        Me.LabtipoBd.TabIndex = 7
        Me.LabtipoBd.Text = "TipoBd"
        '
        'txtdescripcion
        '
        Me.txtdescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdescripcion.Location = New System.Drawing.Point(440, 16)
        Me.txtdescripcion.Name = "txtdescripcion"
        Me.txtdescripcion.Size = New System.Drawing.Size(160, 20)
        Me.txtdescripcion.TabIndex = 2
        Me.txtdescripcion.Text = ""
        '
        'txtclave
        '
        Me.txtclave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtclave.Location = New System.Drawing.Point(120, 104)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Size = New System.Drawing.Size(160, 20)
        Me.txtclave.TabIndex = 1
        Me.txtclave.Text = ""
        '
        'txtdirectorio
        '
        Me.txtdirectorio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdirectorio.Location = New System.Drawing.Point(432, 72)
        Me.txtdirectorio.Name = "txtdirectorio"
        Me.txtdirectorio.Size = New System.Drawing.Size(200, 20)
        Me.txtdirectorio.TabIndex = 3
        Me.txtdirectorio.Text = ""
        '
        'Labusuario
        '
        Me.Labusuario.Location = New System.Drawing.Point(16, 72)
        Me.Labusuario.Name = "Labusuario"
        Me.Labusuario.Size = New System.Drawing.Size(100, 16)
        Me.Labusuario.TabIndex = 8
        Me.Labusuario.Text = "Usuario"
        '
        'txtnombre
        '
        Me.txtnombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnombre.Location = New System.Drawing.Point(120, 16)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(160, 20)
        Me.txtnombre.TabIndex = 6
        Me.txtnombre.Text = ""
        '
        'txtusuario
        '
        Me.txtusuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtusuario.Location = New System.Drawing.Point(120, 72)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Size = New System.Drawing.Size(160, 20)
        Me.txtusuario.TabIndex = 8
        Me.txtusuario.Text = ""
        '
        'lvProyectos
        '
        Me.lvProyectos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvProyectos.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvProyectos.GridLines = True
        Me.lvProyectos.LargeImageList = Me.ImageList1
        Me.lvProyectos.Location = New System.Drawing.Point(0, 0)
        Me.lvProyectos.Name = "lvProyectos"
        Me.lvProyectos.Size = New System.Drawing.Size(832, 232)
        Me.lvProyectos.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.p1)
        Me.TabPage2.Controls.Add(Me.t1)
        Me.TabPage2.Controls.Add(Me.butRefrescarTablas)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(832, 406)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Metadata"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Cargar arbol"
        '
        'p1
        '
        Me.p1.CommandsVisibleIfAvailable = True
        Me.p1.LargeButtons = False
        Me.p1.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.p1.Location = New System.Drawing.Point(304, 32)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(248, 280)
        Me.p1.TabIndex = 2
        Me.p1.Text = "PropertyGrid1"
        Me.p1.ToolbarVisible = False
        Me.p1.ViewBackColor = System.Drawing.SystemColors.Window
        Me.p1.ViewForeColor = System.Drawing.SystemColors.WindowText
        '
        't1
        '
        Me.t1.ImageList = Me.il2
        Me.t1.Location = New System.Drawing.Point(8, 32)
        Me.t1.Name = "t1"
        Me.t1.SelectedImageIndex = 1
        Me.t1.Size = New System.Drawing.Size(272, 280)
        Me.t1.TabIndex = 1
        '
        'butRefrescarTablas
        '
        Me.butRefrescarTablas.Location = New System.Drawing.Point(288, 8)
        Me.butRefrescarTablas.Name = "butRefrescarTablas"
        Me.butRefrescarTablas.Size = New System.Drawing.Size(240, 23)
        Me.butRefrescarTablas.TabIndex = 0
        Me.butRefrescarTablas.Text = "Para refrescar la vista de las tablas."
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.rt1)
        Me.TabPage3.Controls.Add(Me.lArchivosSimple)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(832, 406)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Plantillas simples"
        '
        'rt1
        '
        Me.rt1.Location = New System.Drawing.Point(424, 8)
        Me.rt1.Name = "rt1"
        Me.rt1.Size = New System.Drawing.Size(320, 320)
        Me.rt1.TabIndex = 2
        Me.rt1.Text = ""
        '
        'lArchivosSimple
        '
        Me.lArchivosSimple.CheckBoxes = True
        Me.lArchivosSimple.GridLines = True
        Me.lArchivosSimple.LargeImageList = Me.il2
        Me.lArchivosSimple.Location = New System.Drawing.Point(0, 0)
        Me.lArchivosSimple.Name = "lArchivosSimple"
        Me.lArchivosSimple.Size = New System.Drawing.Size(320, 312)
        Me.lArchivosSimple.SmallImageList = Me.il2
        Me.lArchivosSimple.TabIndex = 1
        Me.lArchivosSimple.View = System.Windows.Forms.View.List
        '
        'il2
        '
        Me.il2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.il2.ImageSize = New System.Drawing.Size(16, 16)
        Me.il2.ImageStream = CType(resources.GetObject("il2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.il2.TransparentColor = System.Drawing.Color.Transparent
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(336, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Button2"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
        Me.MenuItem1.Text = "Proyectos"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Abrir"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Guardar"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "En blanco"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "Guardar el proyecto actual"
        '
        'Labclave
        '
        Me.Labclave.Location = New System.Drawing.Point(13, 10)
        Me.Labclave.Name = "Labclave"
        Me.Labclave.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Servidor"
        '
        'txtServidor
        '
        Me.txtServidor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServidor.Location = New System.Drawing.Point(120, 136)
        Me.txtServidor.Name = "txtServidor"
        Me.txtServidor.Size = New System.Drawing.Size(160, 20)
        Me.txtServidor.TabIndex = 17
        Me.txtServidor.Text = ""
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(840, 473)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
