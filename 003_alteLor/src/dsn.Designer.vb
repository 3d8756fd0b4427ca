<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dsn
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim components As System.ComponentModel.IContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Labusuario As System.Windows.Forms.Label
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents butProbar As System.Windows.Forms.Button
    Friend WithEvents butConectar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents Labdirectorio As System.Windows.Forms.Label
    Friend WithEvents panelGrabar As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombreProyecto As System.Windows.Forms.TextBox
    Friend WithEvents labProgreso As System.Windows.Forms.Label
    Friend WithEvents pg1 As System.Windows.Forms.ProgressBar
    Friend WithEvents txtdirectorio As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dsn))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtclave = New System.Windows.Forms.TextBox
        Me.Labusuario = New System.Windows.Forms.Label
        Me.txtusuario = New System.Windows.Forms.TextBox
        Me.butProbar = New System.Windows.Forms.Button
        Me.butConectar = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtServidor = New System.Windows.Forms.TextBox
        Me.Labdirectorio = New System.Windows.Forms.Label
        Me.txtdirectorio = New System.Windows.Forms.TextBox
        Me.panelGrabar = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNombreProyecto = New System.Windows.Forms.TextBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.pg1 = New System.Windows.Forms.ProgressBar
        Me.labProgreso = New System.Windows.Forms.Label
        Me.panelGrabar.SuspendLayout()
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
        'ListView1
        '
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtclave
        '
        Me.txtclave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtclave, "txtclave")
        Me.txtclave.Name = "txtclave"
        '
        'Labusuario
        '
        resources.ApplyResources(Me.Labusuario, "Labusuario")
        Me.Labusuario.Name = "Labusuario"
        '
        'txtusuario
        '
        Me.txtusuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtusuario, "txtusuario")
        Me.txtusuario.Name = "txtusuario"
        '
        'butProbar
        '
        resources.ApplyResources(Me.butProbar, "butProbar")
        Me.butProbar.Name = "butProbar"
        '
        'butConectar
        '
        resources.ApplyResources(Me.butConectar, "butConectar")
        Me.butConectar.Name = "butConectar"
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
        'Labdirectorio
        '
        resources.ApplyResources(Me.Labdirectorio, "Labdirectorio")
        Me.Labdirectorio.Name = "Labdirectorio"
        '
        'txtdirectorio
        '
        Me.txtdirectorio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtdirectorio, "txtdirectorio")
        Me.txtdirectorio.Name = "txtdirectorio"
        '
        'panelGrabar
        '
        Me.panelGrabar.Controls.Add(Me.labProgreso)
        Me.panelGrabar.Controls.Add(Me.pg1)
        Me.panelGrabar.Controls.Add(Me.Label2)
        Me.panelGrabar.Controls.Add(Me.txtNombreProyecto)
        Me.panelGrabar.Controls.Add(Me.LinkLabel1)
        Me.panelGrabar.Controls.Add(Me.butConectar)
        resources.ApplyResources(Me.panelGrabar, "panelGrabar")
        Me.panelGrabar.Name = "panelGrabar"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtNombreProyecto
        '
        Me.txtNombreProyecto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtNombreProyecto, "txtNombreProyecto")
        Me.txtNombreProyecto.Name = "txtNombreProyecto"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'pg1
        '
        resources.ApplyResources(Me.pg1, "pg1")
        Me.pg1.Name = "pg1"
        Me.pg1.Step = 1
        Me.pg1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'labProgreso
        '
        resources.ApplyResources(Me.labProgreso, "labProgreso")
        Me.labProgreso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labProgreso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.labProgreso.Name = "labProgreso"
        '
        'dsn
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.panelGrabar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtServidor)
        Me.Controls.Add(Me.Labdirectorio)
        Me.Controls.Add(Me.txtdirectorio)
        Me.Controls.Add(Me.butProbar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtclave)
        Me.Controls.Add(Me.Labusuario)
        Me.Controls.Add(Me.txtusuario)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "dsn"
        Me.panelGrabar.ResumeLayout(False)
        Me.panelGrabar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
