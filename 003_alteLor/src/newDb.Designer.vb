<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class newDb
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labNombre = New System.Windows.Forms.Label
        Me.labUsuario = New System.Windows.Forms.Label
        Me.labClave = New System.Windows.Forms.Label
        Me.labServidor = New System.Windows.Forms.Label
        Me.labPuerto = New System.Windows.Forms.Label
        Me.labDatabase = New System.Windows.Forms.Label
        Me.ldb = New System.Windows.Forms.ListBox
        Me.txtnombre = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.txtClave = New System.Windows.Forms.TextBox
        Me.txtServidor = New System.Windows.Forms.TextBox
        Me.txtPuerto = New System.Windows.Forms.TextBox
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.butProbar = New System.Windows.Forms.Button
        Me.rt1 = New System.Windows.Forms.RichTextBox
        Me.guardar = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNombreProyecto = New System.Windows.Forms.TextBox
        Me.butConectar = New System.Windows.Forms.Button
        Me.grpConexion = New System.Windows.Forms.GroupBox
        Me.butDirectorio = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.guardar.SuspendLayout()
        Me.grpConexion.SuspendLayout()
        Me.SuspendLayout()
        '
        'labNombre
        '
        Me.labNombre.AutoSize = True
        Me.labNombre.Location = New System.Drawing.Point(11, 36)
        Me.labNombre.Name = "labNombre"
        Me.labNombre.Size = New System.Drawing.Size(44, 13)
        Me.labNombre.TabIndex = 0
        Me.labNombre.Text = "Nombre"
        '
        'labUsuario
        '
        Me.labUsuario.AutoSize = True
        Me.labUsuario.Location = New System.Drawing.Point(11, 68)
        Me.labUsuario.Name = "labUsuario"
        Me.labUsuario.Size = New System.Drawing.Size(43, 13)
        Me.labUsuario.TabIndex = 1
        Me.labUsuario.Text = "Usuario"
        '
        'labClave
        '
        Me.labClave.AutoSize = True
        Me.labClave.Location = New System.Drawing.Point(11, 93)
        Me.labClave.Name = "labClave"
        Me.labClave.Size = New System.Drawing.Size(34, 13)
        Me.labClave.TabIndex = 2
        Me.labClave.Text = "Clave"
        '
        'labServidor
        '
        Me.labServidor.AutoSize = True
        Me.labServidor.Location = New System.Drawing.Point(11, 147)
        Me.labServidor.Name = "labServidor"
        Me.labServidor.Size = New System.Drawing.Size(46, 13)
        Me.labServidor.TabIndex = 3
        Me.labServidor.Text = "Servidor"
        '
        'labPuerto
        '
        Me.labPuerto.AutoSize = True
        Me.labPuerto.Location = New System.Drawing.Point(11, 175)
        Me.labPuerto.Name = "labPuerto"
        Me.labPuerto.Size = New System.Drawing.Size(38, 13)
        Me.labPuerto.TabIndex = 4
        Me.labPuerto.Text = "Puerto"
        '
        'labDatabase
        '
        Me.labDatabase.AutoSize = True
        Me.labDatabase.Location = New System.Drawing.Point(11, 201)
        Me.labDatabase.Name = "labDatabase"
        Me.labDatabase.Size = New System.Drawing.Size(53, 13)
        Me.labDatabase.TabIndex = 5
        Me.labDatabase.Text = "Database"
        '
        'ldb
        '
        Me.ldb.FormattingEnabled = True
        Me.ldb.Location = New System.Drawing.Point(0, 0)
        Me.ldb.Name = "ldb"
        Me.ldb.Size = New System.Drawing.Size(145, 381)
        Me.ldb.TabIndex = 9
        '
        'txtnombre
        '
        Me.txtnombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnombre.Location = New System.Drawing.Point(71, 29)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(245, 20)
        Me.txtnombre.TabIndex = 10
        Me.txtnombre.Text = "svNursingAdmin"
        '
        'txtUsuario
        '
        Me.txtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUsuario.Location = New System.Drawing.Point(71, 61)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(245, 20)
        Me.txtUsuario.TabIndex = 11
        Me.txtUsuario.Text = "sa"
        '
        'txtClave
        '
        Me.txtClave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClave.Location = New System.Drawing.Point(71, 86)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.Size = New System.Drawing.Size(245, 20)
        Me.txtClave.TabIndex = 12
        Me.txtClave.UseSystemPasswordChar = True
        '
        'txtServidor
        '
        Me.txtServidor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServidor.Location = New System.Drawing.Point(71, 140)
        Me.txtServidor.Name = "txtServidor"
        Me.txtServidor.Size = New System.Drawing.Size(245, 20)
        Me.txtServidor.TabIndex = 13
        Me.txtServidor.Text = "webserver\sql2005"
        '
        'txtPuerto
        '
        Me.txtPuerto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPuerto.Location = New System.Drawing.Point(71, 168)
        Me.txtPuerto.Name = "txtPuerto"
        Me.txtPuerto.Size = New System.Drawing.Size(245, 20)
        Me.txtPuerto.TabIndex = 14
        '
        'txtDatabase
        '
        Me.txtDatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatabase.Location = New System.Drawing.Point(71, 194)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(245, 20)
        Me.txtDatabase.TabIndex = 15
        Me.txtDatabase.Text = "svNursingAdmin"
        '
        'butProbar
        '
        Me.butProbar.Location = New System.Drawing.Point(71, 229)
        Me.butProbar.Name = "butProbar"
        Me.butProbar.Size = New System.Drawing.Size(127, 23)
        Me.butProbar.TabIndex = 16
        Me.butProbar.Text = "Probar conexion."
        Me.butProbar.UseVisualStyleBackColor = True
        '
        'rt1
        '
        Me.rt1.Location = New System.Drawing.Point(0, 391)
        Me.rt1.Name = "rt1"
        Me.rt1.Size = New System.Drawing.Size(525, 96)
        Me.rt1.TabIndex = 17
        Me.rt1.Text = ""
        '
        'guardar
        '
        Me.guardar.Controls.Add(Me.Label2)
        Me.guardar.Controls.Add(Me.txtNombreProyecto)
        Me.guardar.Controls.Add(Me.butConectar)
        Me.guardar.Location = New System.Drawing.Point(162, 285)
        Me.guardar.Name = "guardar"
        Me.guardar.Size = New System.Drawing.Size(359, 96)
        Me.guardar.TabIndex = 18
        Me.guardar.TabStop = False
        Me.guardar.Text = "Guardar"
        Me.guardar.Visible = False
        '
        'Label2
        '
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(6, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Nombre proyecto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombreProyecto
        '
        Me.txtNombreProyecto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombreProyecto.Location = New System.Drawing.Point(103, 26)
        Me.txtNombreProyecto.Name = "txtNombreProyecto"
        Me.txtNombreProyecto.Size = New System.Drawing.Size(213, 20)
        Me.txtNombreProyecto.TabIndex = 20
        '
        'butConectar
        '
        Me.butConectar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butConectar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.butConectar.Location = New System.Drawing.Point(109, 59)
        Me.butConectar.Name = "butConectar"
        Me.butConectar.Size = New System.Drawing.Size(136, 23)
        Me.butConectar.TabIndex = 19
        Me.butConectar.Text = "Guardar conexión."
        '
        'grpConexion
        '
        Me.grpConexion.Controls.Add(Me.butDirectorio)
        Me.grpConexion.Controls.Add(Me.labNombre)
        Me.grpConexion.Controls.Add(Me.labUsuario)
        Me.grpConexion.Controls.Add(Me.labClave)
        Me.grpConexion.Controls.Add(Me.butProbar)
        Me.grpConexion.Controls.Add(Me.labServidor)
        Me.grpConexion.Controls.Add(Me.txtDatabase)
        Me.grpConexion.Controls.Add(Me.labPuerto)
        Me.grpConexion.Controls.Add(Me.txtPuerto)
        Me.grpConexion.Controls.Add(Me.labDatabase)
        Me.grpConexion.Controls.Add(Me.txtServidor)
        Me.grpConexion.Controls.Add(Me.txtnombre)
        Me.grpConexion.Controls.Add(Me.txtClave)
        Me.grpConexion.Controls.Add(Me.txtUsuario)
        Me.grpConexion.Location = New System.Drawing.Point(162, 12)
        Me.grpConexion.Name = "grpConexion"
        Me.grpConexion.Size = New System.Drawing.Size(359, 267)
        Me.grpConexion.TabIndex = 19
        Me.grpConexion.TabStop = False
        Me.grpConexion.Text = "Conexion"
        '
        'butDirectorio
        '
        Me.butDirectorio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDirectorio.Location = New System.Drawing.Point(322, 194)
        Me.butDirectorio.Name = "butDirectorio"
        Me.butDirectorio.Size = New System.Drawing.Size(28, 23)
        Me.butDirectorio.TabIndex = 17
        Me.butDirectorio.Text = "+"
        Me.butDirectorio.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'newDb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(533, 490)
        Me.Controls.Add(Me.grpConexion)
        Me.Controls.Add(Me.guardar)
        Me.Controls.Add(Me.rt1)
        Me.Controls.Add(Me.ldb)
        Me.Name = "newDb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "newDb"
        Me.guardar.ResumeLayout(False)
        Me.guardar.PerformLayout()
        Me.grpConexion.ResumeLayout(False)
        Me.grpConexion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labNombre As System.Windows.Forms.Label
    Friend WithEvents labUsuario As System.Windows.Forms.Label
    Friend WithEvents labClave As System.Windows.Forms.Label
    Friend WithEvents labServidor As System.Windows.Forms.Label
    Friend WithEvents labPuerto As System.Windows.Forms.Label
    Friend WithEvents labDatabase As System.Windows.Forms.Label
    Friend WithEvents ldb As System.Windows.Forms.ListBox
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents txtClave As System.Windows.Forms.TextBox
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents txtPuerto As System.Windows.Forms.TextBox
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents butProbar As System.Windows.Forms.Button
    Friend WithEvents rt1 As System.Windows.Forms.RichTextBox
    Friend WithEvents guardar As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombreProyecto As System.Windows.Forms.TextBox
    Friend WithEvents butConectar As System.Windows.Forms.Button
    Friend WithEvents grpConexion As System.Windows.Forms.GroupBox
    Friend WithEvents butDirectorio As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
