<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class seleccionarCampos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labNombreTabla As System.Windows.Forms.Label
    Friend WithEvents butAceptar As System.Windows.Forms.Button
    Friend WithEvents lCampos As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.labNombreTabla = New System.Windows.Forms.Label
        Me.butAceptar = New System.Windows.Forms.Button
        Me.lCampos = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tabla"
        '
        'labNombreTabla
        '
        Me.labNombreTabla.Location = New System.Drawing.Point(96, 32)
        Me.labNombreTabla.Name = "labNombreTabla"
        Me.labNombreTabla.Size = New System.Drawing.Size(152, 23)
        Me.labNombreTabla.TabIndex = 2
        '
        'butAceptar
        '
        Me.butAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butAceptar.Location = New System.Drawing.Point(200, 336)
        Me.butAceptar.Name = "butAceptar"
        Me.butAceptar.Size = New System.Drawing.Size(120, 23)
        Me.butAceptar.TabIndex = 3
        Me.butAceptar.Text = "Aceptar"
        '
        'lCampos
        '
        Me.lCampos.Location = New System.Drawing.Point(8, 56)
        Me.lCampos.Name = "lCampos"
        Me.lCampos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lCampos.Size = New System.Drawing.Size(536, 264)
        Me.lCampos.TabIndex = 4
        '
        'seleccionarCampos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(560, 421)
        Me.Controls.Add(Me.lCampos)
        Me.Controls.Add(Me.butAceptar)
        Me.Controls.Add(Me.labNombreTabla)
        Me.Controls.Add(Me.Label1)
        Me.Name = "seleccionarCampos"
        Me.Text = "seleccionarCampos"
        Me.ResumeLayout(False)

    End Sub

End Class
