<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Proveedores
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
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents ComboIva As System.Windows.Forms.ComboBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button

    Friend WithEvents TablaProveedores As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigoProveedor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ciudad As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cp As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents calle As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents provincia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cif As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigoiva As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents formapago As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents telefono As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fax As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents email As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents web As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextProveedor As System.Windows.Forms.TextBox
    Friend WithEvents ComboProvincia As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFormaPago As System.Windows.Forms.ComboBox
    Friend WithEvents TextCalle As System.Windows.Forms.TextBox
    Friend WithEvents TextTelefono As System.Windows.Forms.TextBox
    Friend WithEvents TextFax As System.Windows.Forms.TextBox
    Friend WithEvents TextEmail As System.Windows.Forms.TextBox
    Friend WithEvents TextWeb As System.Windows.Forms.TextBox
    Friend WithEvents TextCiudad As System.Windows.Forms.TextBox
    Friend WithEvents TextCP As System.Windows.Forms.TextBox
    Friend WithEvents TextCIF As System.Windows.Forms.TextBox
    Friend WithEvents TextCampoBuscado As System.Windows.Forms.TextBox
    Friend WithEvents DataGridProveedores As System.Windows.Forms.DataGrid

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Proveedores))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextCodigo = New System.Windows.Forms.TextBox
        Me.TextProveedor = New System.Windows.Forms.TextBox
        Me.TextCalle = New System.Windows.Forms.TextBox
        Me.TextTelefono = New System.Windows.Forms.TextBox
        Me.TextFax = New System.Windows.Forms.TextBox
        Me.TextEmail = New System.Windows.Forms.TextBox
        Me.TextWeb = New System.Windows.Forms.TextBox
        Me.TextCiudad = New System.Windows.Forms.TextBox
        Me.TextCP = New System.Windows.Forms.TextBox
        Me.ComboProvincia = New System.Windows.Forms.ComboBox
        Me.ComboIva = New System.Windows.Forms.ComboBox
        Me.DataGridProveedores = New System.Windows.Forms.DataGrid
        Me.MenuGrid = New System.Windows.Forms.ContextMenu
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem
        Me.MenuGuardar = New System.Windows.Forms.MenuItem
        Me.TablaProveedores = New System.Windows.Forms.DataGridTableStyle
        Me.codigoProveedor = New System.Windows.Forms.DataGridTextBoxColumn
        Me.nombre = New System.Windows.Forms.DataGridTextBoxColumn
        Me.calle = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cp = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ciudad = New System.Windows.Forms.DataGridTextBoxColumn
        Me.provincia = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cif = New System.Windows.Forms.DataGridTextBoxColumn
        Me.formapago = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigoiva = New System.Windows.Forms.DataGridTextBoxColumn
        Me.telefono = New System.Windows.Forms.DataGridTextBoxColumn
        Me.fax = New System.Windows.Forms.DataGridTextBoxColumn
        Me.email = New System.Windows.Forms.DataGridTextBoxColumn
        Me.web = New System.Windows.Forms.DataGridTextBoxColumn
        Me.BotonEliminar = New System.Windows.Forms.Button
        Me.BotonGrabar = New System.Windows.Forms.Button
        Me.BotonNuevo = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextCIF = New System.Windows.Forms.TextBox
        Me.ComboFormaPago = New System.Windows.Forms.ComboBox
        Me.TextCampoBuscado = New System.Windows.Forms.TextBox
        CType(Me.DataGridProveedores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(8, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Domicilio"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(8, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Provincia"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(8, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "I.V.A."
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(8, 204)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Forma Pago"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(8, 229)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Teléfono"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label10.Location = New System.Drawing.Point(8, 277)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Email"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label11.Location = New System.Drawing.Point(8, 301)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "URL"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label12.Location = New System.Drawing.Point(8, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Población"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label14.Location = New System.Drawing.Point(8, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "C.P."
        '
        'TextCodigo
        '
        Me.TextCodigo.Enabled = False
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(96, 8)
        Me.TextCodigo.MaxLength = 5
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(72, 20)
        Me.TextCodigo.TabIndex = 0
        '
        'TextProveedor
        '
        Me.TextProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextProveedor.Location = New System.Drawing.Point(96, 32)
        Me.TextProveedor.MaxLength = 50
        Me.TextProveedor.Name = "TextProveedor"
        Me.TextProveedor.Size = New System.Drawing.Size(320, 20)
        Me.TextProveedor.TabIndex = 2
        '
        'TextCalle
        '
        Me.TextCalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCalle.Location = New System.Drawing.Point(96, 80)
        Me.TextCalle.MaxLength = 50
        Me.TextCalle.Name = "TextCalle"
        Me.TextCalle.Size = New System.Drawing.Size(320, 20)
        Me.TextCalle.TabIndex = 3
        '
        'TextTelefono
        '
        Me.TextTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTelefono.Location = New System.Drawing.Point(96, 227)
        Me.TextTelefono.MaxLength = 12
        Me.TextTelefono.Name = "TextTelefono"
        Me.TextTelefono.Size = New System.Drawing.Size(116, 20)
        Me.TextTelefono.TabIndex = 9
        '
        'TextFax
        '
        Me.TextFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFax.Location = New System.Drawing.Point(96, 251)
        Me.TextFax.MaxLength = 12
        Me.TextFax.Name = "TextFax"
        Me.TextFax.Size = New System.Drawing.Size(116, 20)
        Me.TextFax.TabIndex = 10
        '
        'TextEmail
        '
        Me.TextEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEmail.Location = New System.Drawing.Point(96, 275)
        Me.TextEmail.MaxLength = 100
        Me.TextEmail.Name = "TextEmail"
        Me.TextEmail.Size = New System.Drawing.Size(320, 20)
        Me.TextEmail.TabIndex = 11
        '
        'TextWeb
        '
        Me.TextWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextWeb.Location = New System.Drawing.Point(96, 299)
        Me.TextWeb.MaxLength = 100
        Me.TextWeb.Name = "TextWeb"
        Me.TextWeb.Size = New System.Drawing.Size(320, 20)
        Me.TextWeb.TabIndex = 12
        '
        'TextCiudad
        '
        Me.TextCiudad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCiudad.Location = New System.Drawing.Point(96, 128)
        Me.TextCiudad.MaxLength = 50
        Me.TextCiudad.Name = "TextCiudad"
        Me.TextCiudad.Size = New System.Drawing.Size(320, 20)
        Me.TextCiudad.TabIndex = 5
        '
        'TextCP
        '
        Me.TextCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCP.Location = New System.Drawing.Point(96, 104)
        Me.TextCP.MaxLength = 5
        Me.TextCP.Name = "TextCP"
        Me.TextCP.Size = New System.Drawing.Size(72, 20)
        Me.TextCP.TabIndex = 4
        '
        'ComboProvincia
        '
        Me.ComboProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboProvincia.Location = New System.Drawing.Point(96, 152)
        Me.ComboProvincia.Name = "ComboProvincia"
        Me.ComboProvincia.Size = New System.Drawing.Size(116, 21)
        Me.ComboProvincia.TabIndex = 6
        '
        'ComboIva
        '
        Me.ComboIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboIva.Location = New System.Drawing.Point(96, 177)
        Me.ComboIva.Name = "ComboIva"
        Me.ComboIva.Size = New System.Drawing.Size(72, 21)
        Me.ComboIva.TabIndex = 7
        '
        'DataGridProveedores
        '
        Me.DataGridProveedores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridProveedores.ContextMenu = Me.MenuGrid
        Me.DataGridProveedores.DataMember = ""
        Me.DataGridProveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridProveedores.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridProveedores.Location = New System.Drawing.Point(440, 32)
        Me.DataGridProveedores.Name = "DataGridProveedores"
        Me.DataGridProveedores.ReadOnly = True
        Me.DataGridProveedores.Size = New System.Drawing.Size(361, 545)
        Me.DataGridProveedores.TabIndex = 17
        Me.DataGridProveedores.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaProveedores})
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
        'TablaProveedores
        '
        Me.TablaProveedores.DataGrid = Me.DataGridProveedores
        Me.TablaProveedores.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigoProveedor, Me.nombre, Me.calle, Me.cp, Me.ciudad, Me.provincia, Me.cif, Me.formapago, Me.codigoiva, Me.telefono, Me.fax, Me.email, Me.web})
        Me.TablaProveedores.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaProveedores.MappingName = "TablaProveedores"
        '
        'codigoProveedor
        '
        Me.codigoProveedor.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.codigoProveedor.Format = ""
        Me.codigoProveedor.FormatInfo = Nothing
        Me.codigoProveedor.HeaderText = "CODIGO"
        Me.codigoProveedor.MappingName = "codigoProveedor"
        Me.codigoProveedor.Width = 75
        '
        'nombre
        '
        Me.nombre.Format = ""
        Me.nombre.FormatInfo = Nothing
        Me.nombre.HeaderText = "NOMBRE"
        Me.nombre.MappingName = "nombre"
        Me.nombre.Width = 75
        '
        'calle
        '
        Me.calle.Format = ""
        Me.calle.FormatInfo = Nothing
        Me.calle.HeaderText = "CALLE"
        Me.calle.MappingName = "calle"
        Me.calle.Width = 75
        '
        'cp
        '
        Me.cp.Format = ""
        Me.cp.FormatInfo = Nothing
        Me.cp.HeaderText = "CP"
        Me.cp.MappingName = "cp"
        Me.cp.Width = 75
        '
        'ciudad
        '
        Me.ciudad.Format = ""
        Me.ciudad.FormatInfo = Nothing
        Me.ciudad.HeaderText = "CIUDAD"
        Me.ciudad.MappingName = "ciudad"
        Me.ciudad.Width = 75
        '
        'provincia
        '
        Me.provincia.Format = ""
        Me.provincia.FormatInfo = Nothing
        Me.provincia.HeaderText = "PROVINCIA"
        Me.provincia.MappingName = "provincia"
        Me.provincia.Width = 75
        '
        'cif
        '
        Me.cif.Format = ""
        Me.cif.FormatInfo = Nothing
        Me.cif.HeaderText = "CIF"
        Me.cif.MappingName = "cif"
        Me.cif.Width = 75
        '
        'formapago
        '
        Me.formapago.Format = ""
        Me.formapago.FormatInfo = Nothing
        Me.formapago.HeaderText = "FPAGO"
        Me.formapago.MappingName = "formapago"
        Me.formapago.Width = 75
        '
        'codigoiva
        '
        Me.codigoiva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.codigoiva.Format = ""
        Me.codigoiva.FormatInfo = Nothing
        Me.codigoiva.HeaderText = "IVA"
        Me.codigoiva.MappingName = "codigoiva"
        Me.codigoiva.Width = 75
        '
        'telefono
        '
        Me.telefono.Format = ""
        Me.telefono.FormatInfo = Nothing
        Me.telefono.HeaderText = "TFNO"
        Me.telefono.MappingName = "telefono"
        Me.telefono.Width = 75
        '
        'fax
        '
        Me.fax.Format = ""
        Me.fax.FormatInfo = Nothing
        Me.fax.HeaderText = "FAX"
        Me.fax.MappingName = "fax"
        Me.fax.Width = 75
        '
        'email
        '
        Me.email.Format = ""
        Me.email.FormatInfo = Nothing
        Me.email.HeaderText = "EMAIL"
        Me.email.MappingName = "email"
        Me.email.Width = 75
        '
        'web
        '
        Me.web.Format = ""
        Me.web.FormatInfo = Nothing
        Me.web.HeaderText = "WEB"
        Me.web.MappingName = "web"
        Me.web.Width = 75
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonEliminar.Image = CType(resources.GetObject("BotonEliminar.Image"), System.Drawing.Image)
        Me.BotonEliminar.Location = New System.Drawing.Point(91, 546)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(32, 31)
        Me.BotonEliminar.TabIndex = 15
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonGrabar.Image = CType(resources.GetObject("BotonGrabar.Image"), System.Drawing.Image)
        Me.BotonGrabar.Location = New System.Drawing.Point(51, 546)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(32, 31)
        Me.BotonGrabar.TabIndex = 13
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonNuevo.Image = CType(resources.GetObject("BotonNuevo.Image"), System.Drawing.Image)
        Me.BotonNuevo.Location = New System.Drawing.Point(11, 546)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(32, 31)
        Me.BotonNuevo.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label9.Location = New System.Drawing.Point(8, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Fax"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label16.Location = New System.Drawing.Point(8, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 16)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "C.I.F."
        '
        'TextCIF
        '
        Me.TextCIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCIF.Location = New System.Drawing.Point(96, 56)
        Me.TextCIF.MaxLength = 16
        Me.TextCIF.Name = "TextCIF"
        Me.TextCIF.Size = New System.Drawing.Size(116, 20)
        Me.TextCIF.TabIndex = 1
        '
        'ComboFormaPago
        '
        Me.ComboFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFormaPago.Location = New System.Drawing.Point(96, 202)
        Me.ComboFormaPago.Name = "ComboFormaPago"
        Me.ComboFormaPago.Size = New System.Drawing.Size(88, 21)
        Me.ComboFormaPago.TabIndex = 8
        '
        'TextCampoBuscado
        '
        Me.TextCampoBuscado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextCampoBuscado.BackColor = System.Drawing.Color.White
        Me.TextCampoBuscado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCampoBuscado.Location = New System.Drawing.Point(440, 6)
        Me.TextCampoBuscado.Name = "TextCampoBuscado"
        Me.TextCampoBuscado.Size = New System.Drawing.Size(361, 20)
        Me.TextCampoBuscado.TabIndex = 16
        '
        'Proveedores
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(817, 592)
        Me.Controls.Add(Me.TextCampoBuscado)
        Me.Controls.Add(Me.ComboFormaPago)
        Me.Controls.Add(Me.TextCIF)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.DataGridProveedores)
        Me.Controls.Add(Me.ComboIva)
        Me.Controls.Add(Me.ComboProvincia)
        Me.Controls.Add(Me.TextCP)
        Me.Controls.Add(Me.TextCiudad)
        Me.Controls.Add(Me.TextWeb)
        Me.Controls.Add(Me.TextEmail)
        Me.Controls.Add(Me.TextFax)
        Me.Controls.Add(Me.TextTelefono)
        Me.Controls.Add(Me.TextCalle)
        Me.Controls.Add(Me.TextProveedor)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Name = "Proveedores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Proveedores"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridProveedores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
