<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vendedor
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TextNombre As System.Windows.Forms.TextBox
    Friend WithEvents TextContraseña As System.Windows.Forms.TextBox
    Friend WithEvents TextPermisos As System.Windows.Forms.TextBox
    Friend WithEvents TextDomicilio As System.Windows.Forms.TextBox
    Friend WithEvents TextCif As System.Windows.Forms.TextBox
    Friend WithEvents CheckTecnico As System.Windows.Forms.CheckBox
    Friend WithEvents TextNombreTecnico As System.Windows.Forms.TextBox
    Friend WithEvents CheckBaja As System.Windows.Forms.CheckBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents TablaVendedor As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigovendedor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents permisos As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents domicilio As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cif As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tecnico As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents nombretecnico As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents baja As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents DataGridVendedor As System.Windows.Forms.DataGrid

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextNombre = New System.Windows.Forms.TextBox()
        Me.TextContraseña = New System.Windows.Forms.TextBox()
        Me.TextPermisos = New System.Windows.Forms.TextBox()
        Me.TextDomicilio = New System.Windows.Forms.TextBox()
        Me.TextCif = New System.Windows.Forms.TextBox()
        Me.CheckTecnico = New System.Windows.Forms.CheckBox()
        Me.TextNombreTecnico = New System.Windows.Forms.TextBox()
        Me.CheckBaja = New System.Windows.Forms.CheckBox()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.DataGridVendedor = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaVendedor = New System.Windows.Forms.DataGridTableStyle()
        Me.codigovendedor = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.permisos = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.domicilio = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.cif = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.tecnico = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.nombretecnico = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.baja = New System.Windows.Forms.DataGridTextBoxColumn()
        CType(Me.DataGridVendedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(14, 266)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 19)
        Me.Label1.Text = "Cod."
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(74, 266)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 19)
        Me.Label2.Text = "Usuario"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(234, 266)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 19)
        Me.Label3.Text = "Contraseña"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(364, 266)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 19)
        Me.Label4.Text = "Permisos (255 = admin.)"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(14, 316)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 19)
        Me.Label5.Text = "Domicilio"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(274, 316)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 19)
        Me.Label6.Text = "CIF"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(104, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(250, 19)
        Me.Label7.Text = "Nombre técnico"
        '
        'TextCodigo
        '
        Me.TextCodigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(14, 289)
        Me.TextCodigo.MaxLength = 2
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(50, 23)
        Me.TextCodigo.TabIndex = 0
        '
        'TextNombre
        '
        Me.TextNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNombre.Location = New System.Drawing.Point(74, 289)
        Me.TextNombre.MaxLength = 50
        Me.TextNombre.Name = "TextNombre"
        Me.TextNombre.Size = New System.Drawing.Size(150, 23)
        Me.TextNombre.TabIndex = 1
        '
        'TextContraseña
        '
        Me.TextContraseña.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextContraseña.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextContraseña.Location = New System.Drawing.Point(234, 289)
        Me.TextContraseña.MaxLength = 20
        Me.TextContraseña.Name = "TextContraseña"
        Me.TextContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextContraseña.Size = New System.Drawing.Size(120, 23)
        Me.TextContraseña.TabIndex = 2
        '
        'TextPermisos
        '
        Me.TextPermisos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextPermisos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPermisos.Location = New System.Drawing.Point(364, 289)
        Me.TextPermisos.MaxLength = 3
        Me.TextPermisos.Name = "TextPermisos"
        Me.TextPermisos.Size = New System.Drawing.Size(175, 23)
        Me.TextPermisos.TabIndex = 3
        '
        'TextDomicilio
        '
        Me.TextDomicilio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextDomicilio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDomicilio.Location = New System.Drawing.Point(14, 339)
        Me.TextDomicilio.MaxLength = 255
        Me.TextDomicilio.Name = "TextDomicilio"
        Me.TextDomicilio.Size = New System.Drawing.Size(250, 23)
        Me.TextDomicilio.TabIndex = 4
        '
        'TextCif
        '
        Me.TextCif.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextCif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCif.Location = New System.Drawing.Point(274, 339)
        Me.TextCif.MaxLength = 20
        Me.TextCif.Name = "TextCif"
        Me.TextCif.Size = New System.Drawing.Size(110, 23)
        Me.TextCif.TabIndex = 5
        '
        'CheckTecnico
        '
        Me.CheckTecnico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckTecnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckTecnico.Location = New System.Drawing.Point(14, 383)
        Me.CheckTecnico.Name = "CheckTecnico"
        Me.CheckTecnico.Size = New System.Drawing.Size(80, 23)
        Me.CheckTecnico.TabIndex = 6
        Me.CheckTecnico.Text = "Técnico"
        '
        'TextNombreTecnico
        '
        Me.TextNombreTecnico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextNombreTecnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNombreTecnico.Location = New System.Drawing.Point(104, 383)
        Me.TextNombreTecnico.MaxLength = 50
        Me.TextNombreTecnico.Name = "TextNombreTecnico"
        Me.TextNombreTecnico.Size = New System.Drawing.Size(250, 23)
        Me.TextNombreTecnico.TabIndex = 7
        '
        'CheckBaja
        '
        Me.CheckBaja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBaja.Location = New System.Drawing.Point(374, 383)
        Me.CheckBaja.Name = "CheckBaja"
        Me.CheckBaja.Size = New System.Drawing.Size(80, 23)
        Me.CheckBaja.TabIndex = 8
        Me.CheckBaja.Text = "Baja"
        '
        'DataGridVendedor
        '
        Me.DataGridVendedor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridVendedor.ContextMenu = Me.MenuGrid
        Me.DataGridVendedor.DataMember = ""
        Me.DataGridVendedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridVendedor.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridVendedor.Location = New System.Drawing.Point(14, 20)
        Me.DataGridVendedor.Name = "DataGridVendedor"
        Me.DataGridVendedor.ReadOnly = True
        Me.DataGridVendedor.Size = New System.Drawing.Size(529, 236)
        Me.DataGridVendedor.TabIndex = 21
        Me.DataGridVendedor.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaVendedor})
        '
        'MenuGrid
        '
        Me.MenuGrid.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAnchoPorDefecto, Me.MenuGuardar})
        '
        'MenuAnchoPorDefecto
        '
        Me.MenuAnchoPorDefecto.Index = 0
        Me.MenuAnchoPorDefecto.Text = "Ancho por defecto"
        '
        'MenuGuardar
        '
        Me.MenuGuardar.Index = 1
        Me.MenuGuardar.Text = "Guardar anchos"
        '
        'TablaVendedor
        '
        Me.TablaVendedor.DataGrid = Me.DataGridVendedor
        Me.TablaVendedor.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigovendedor, Me.nombre, Me.permisos, Me.domicilio, Me.cif, Me.tecnico, Me.nombretecnico, Me.baja})
        Me.TablaVendedor.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaVendedor.MappingName = "TablaVendedor"
        '
        'codigovendedor
        '
        Me.codigovendedor.Format = ""
        Me.codigovendedor.FormatInfo = Nothing
        Me.codigovendedor.HeaderText = "COD."
        Me.codigovendedor.MappingName = "codigovendedor"
        Me.codigovendedor.Width = 75
        '
        'nombre
        '
        Me.nombre.Format = ""
        Me.nombre.FormatInfo = Nothing
        Me.nombre.HeaderText = "USUARIO"
        Me.nombre.MappingName = "nombre"
        Me.nombre.Width = 75
        '
        'permisos
        '
        Me.permisos.Format = ""
        Me.permisos.FormatInfo = Nothing
        Me.permisos.HeaderText = "PERMISOS"
        Me.permisos.MappingName = "permisos"
        Me.permisos.Width = 75
        '
        'domicilio
        '
        Me.domicilio.Format = ""
        Me.domicilio.FormatInfo = Nothing
        Me.domicilio.HeaderText = "DOMICILIO"
        Me.domicilio.MappingName = "domicilio"
        Me.domicilio.Width = 75
        '
        'cif
        '
        Me.cif.Format = ""
        Me.cif.FormatInfo = Nothing
        Me.cif.HeaderText = "CIF"
        Me.cif.MappingName = "cif"
        Me.cif.Width = 75
        '
        'tecnico
        '
        Me.tecnico.Format = ""
        Me.tecnico.FormatInfo = Nothing
        Me.tecnico.HeaderText = "TECNICO"
        Me.tecnico.MappingName = "tecnico"
        Me.tecnico.Width = 75
        '
        'nombretecnico
        '
        Me.nombretecnico.Format = ""
        Me.nombretecnico.FormatInfo = Nothing
        Me.nombretecnico.HeaderText = "NOMBRE TECNICO"
        Me.nombretecnico.MappingName = "nombretecnico"
        Me.nombretecnico.Width = 75
        '
        'baja
        '
        Me.baja.Format = ""
        Me.baja.FormatInfo = Nothing
        Me.baja.HeaderText = "BAJA"
        Me.baja.MappingName = "baja"
        Me.baja.Width = 75
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevo.Location = New System.Drawing.Point(14, 430)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(75, 30)
        Me.BotonNuevo.TabIndex = 9
        Me.BotonNuevo.Text = "Nuevo"
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(99, 430)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(75, 30)
        Me.BotonGrabar.TabIndex = 10
        Me.BotonGrabar.Text = "Grabar"
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminar.Location = New System.Drawing.Point(184, 430)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(75, 30)
        Me.BotonEliminar.TabIndex = 11
        Me.BotonEliminar.Text = "Eliminar"
        '
        'Vendedor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.ClientSize = New System.Drawing.Size(554, 480)
        Me.Controls.Add(Me.DataGridVendedor)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.TextNombre)
        Me.Controls.Add(Me.TextContraseña)
        Me.Controls.Add(Me.TextPermisos)
        Me.Controls.Add(Me.TextDomicilio)
        Me.Controls.Add(Me.TextCif)
        Me.Controls.Add(Me.CheckTecnico)
        Me.Controls.Add(Me.TextNombreTecnico)
        Me.Controls.Add(Me.CheckBaja)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Vendedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Usuarios / técnicos"
        CType(Me.DataGridVendedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
