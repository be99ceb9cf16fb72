<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clientes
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents ComboIva As System.Windows.Forms.ComboBox
    Friend WithEvents TextCampoBuscado As System.Windows.Forms.TextBox
    Friend WithEvents TablaClientes As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigocliente As System.Windows.Forms.DataGridTextBoxColumn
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
    Friend WithEvents apellido2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents precio As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents detalles As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextNombre As System.Windows.Forms.TextBox
    Friend WithEvents ComboProvincia As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPVP As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFormaPago As System.Windows.Forms.ComboBox
    Friend WithEvents TextCalle As System.Windows.Forms.TextBox
    Friend WithEvents TextTelefono As System.Windows.Forms.TextBox
    Friend WithEvents TextFax As System.Windows.Forms.TextBox
    Friend WithEvents TextEmail As System.Windows.Forms.TextBox
    Friend WithEvents TextApellido2 As System.Windows.Forms.TextBox
    Friend WithEvents TextCiudad As System.Windows.Forms.TextBox
    Friend WithEvents TextCP As System.Windows.Forms.TextBox
    Friend WithEvents TextDetalles As System.Windows.Forms.TextBox
    Friend WithEvents TextCIF As System.Windows.Forms.TextBox
    Friend WithEvents DataGridClientes As System.Windows.Forms.DataGrid
    Friend WithEvents TextTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents LabelTarjeta As System.Windows.Forms.Label
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents tarjeta As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents TextApellido1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelRazon As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents concello As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ComboConcellos As System.Windows.Forms.ComboBox
    Friend WithEvents ComboArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBanco As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextCuenta As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CheckRepresentante As System.Windows.Forms.CheckBox
    Friend WithEvents PanelRepresentacion As System.Windows.Forms.Panel
    Friend WithEvents RadioRepresentante As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPai As System.Windows.Forms.RadioButton
    Friend WithEvents RadioGardador As System.Windows.Forms.RadioButton
    Friend WithEvents RadioLegal As System.Windows.Forms.RadioButton
    Friend WithEvents banco As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cuenta As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents bitrep As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigorepresentacion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents TextBic As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents bic As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents BotonLector As System.Windows.Forms.Button
    Friend WithEvents CheckMinusvalia As System.Windows.Forms.CheckBox
    Friend WithEvents minusvalia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents BotonQuitar As System.Windows.Forms.Button
    Friend WithEvents BotonAñadir As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ListaFichas As System.Windows.Forms.ListBox
    Friend WithEvents AbrirFichero As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BotonSustituir As System.Windows.Forms.Button
    Friend WithEvents PanelSustituir As System.Windows.Forms.Panel
    Friend WithEvents TextCod2 As System.Windows.Forms.TextBox
    Friend WithEvents TextCod1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents BotonCambiar As System.Windows.Forms.Button
    Friend WithEvents apellido1 As System.Windows.Forms.DataGridTextBoxColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clientes))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextNombre = New System.Windows.Forms.TextBox()
        Me.TextCalle = New System.Windows.Forms.TextBox()
        Me.TextTelefono = New System.Windows.Forms.TextBox()
        Me.TextFax = New System.Windows.Forms.TextBox()
        Me.TextEmail = New System.Windows.Forms.TextBox()
        Me.TextApellido2 = New System.Windows.Forms.TextBox()
        Me.TextCiudad = New System.Windows.Forms.TextBox()
        Me.TextCP = New System.Windows.Forms.TextBox()
        Me.ComboProvincia = New System.Windows.Forms.ComboBox()
        Me.ComboIva = New System.Windows.Forms.ComboBox()
        Me.DataGridClientes = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaClientes = New System.Windows.Forms.DataGridTableStyle()
        Me.codigocliente = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.apellido1 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.apellido2 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.calle = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.cp = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.ciudad = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.provincia = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.cif = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.tarjeta = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.telefono = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.formapago = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigoiva = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fax = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.detalles = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.concello = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.banco = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.cuenta = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.bitrep = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigorepresentacion = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.bic = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.minusvalia = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.TextCampoBuscado = New System.Windows.Forms.TextBox()
        Me.ComboPVP = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextCIF = New System.Windows.Forms.TextBox()
        Me.ComboFormaPago = New System.Windows.Forms.ComboBox()
        Me.TextDetalles = New System.Windows.Forms.TextBox()
        Me.TextTarjeta = New System.Windows.Forms.TextBox()
        Me.LabelTarjeta = New System.Windows.Forms.Label()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.TextApellido1 = New System.Windows.Forms.TextBox()
        Me.LabelRazon = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboConcellos = New System.Windows.Forms.ComboBox()
        Me.ComboArea = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBanco = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextCuenta = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CheckRepresentante = New System.Windows.Forms.CheckBox()
        Me.PanelRepresentacion = New System.Windows.Forms.Panel()
        Me.RadioRepresentante = New System.Windows.Forms.RadioButton()
        Me.RadioPai = New System.Windows.Forms.RadioButton()
        Me.RadioGardador = New System.Windows.Forms.RadioButton()
        Me.RadioLegal = New System.Windows.Forms.RadioButton()
        Me.TextBic = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BotonLector = New System.Windows.Forms.Button()
        Me.CheckMinusvalia = New System.Windows.Forms.CheckBox()
        Me.BotonQuitar = New System.Windows.Forms.Button()
        Me.BotonAñadir = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ListaFichas = New System.Windows.Forms.ListBox()
        Me.AbrirFichero = New System.Windows.Forms.OpenFileDialog()
        Me.BotonSustituir = New System.Windows.Forms.Button()
        Me.PanelSustituir = New System.Windows.Forms.Panel()
        Me.BotonCambiar = New System.Windows.Forms.Button()
        Me.TextCod2 = New System.Windows.Forms.TextBox()
        Me.TextCod1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        CType(Me.DataGridClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRepresentacion.SuspendLayout()
        Me.PanelSustituir.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(8, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(8, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(8, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Provincia"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(248, 265)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "PVP"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(8, 289)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "I.V.A."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(248, 291)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "F. Pago"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(8, 313)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 20)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Teléfono"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label10.Location = New System.Drawing.Point(8, 336)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 20)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Email"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label11.Location = New System.Drawing.Point(8, 101)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 20)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "2º apellido"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label12.Location = New System.Drawing.Point(8, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 20)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Población"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label14.Location = New System.Drawing.Point(8, 147)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 20)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "C.P."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextCodigo
        '
        Me.TextCodigo.Enabled = False
        Me.TextCodigo.Location = New System.Drawing.Point(96, 8)
        Me.TextCodigo.MaxLength = 5
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(53, 20)
        Me.TextCodigo.TabIndex = 0
        '
        'TextNombre
        '
        Me.TextNombre.Location = New System.Drawing.Point(96, 55)
        Me.TextNombre.MaxLength = 80
        Me.TextNombre.Name = "TextNombre"
        Me.TextNombre.Size = New System.Drawing.Size(120, 20)
        Me.TextNombre.TabIndex = 2
        '
        'TextCalle
        '
        Me.TextCalle.Location = New System.Drawing.Point(96, 124)
        Me.TextCalle.MaxLength = 255
        Me.TextCalle.Name = "TextCalle"
        Me.TextCalle.Size = New System.Drawing.Size(320, 20)
        Me.TextCalle.TabIndex = 5
        '
        'TextTelefono
        '
        Me.TextTelefono.Location = New System.Drawing.Point(96, 313)
        Me.TextTelefono.MaxLength = 12
        Me.TextTelefono.Name = "TextTelefono"
        Me.TextTelefono.Size = New System.Drawing.Size(120, 20)
        Me.TextTelefono.TabIndex = 15
        '
        'TextFax
        '
        Me.TextFax.Location = New System.Drawing.Point(300, 316)
        Me.TextFax.MaxLength = 12
        Me.TextFax.Name = "TextFax"
        Me.TextFax.Size = New System.Drawing.Size(116, 20)
        Me.TextFax.TabIndex = 16
        '
        'TextEmail
        '
        Me.TextEmail.Location = New System.Drawing.Point(96, 339)
        Me.TextEmail.MaxLength = 100
        Me.TextEmail.Name = "TextEmail"
        Me.TextEmail.Size = New System.Drawing.Size(320, 20)
        Me.TextEmail.TabIndex = 17
        '
        'TextApellido2
        '
        Me.TextApellido2.Location = New System.Drawing.Point(96, 101)
        Me.TextApellido2.MaxLength = 80
        Me.TextApellido2.Name = "TextApellido2"
        Me.TextApellido2.Size = New System.Drawing.Size(120, 20)
        Me.TextApellido2.TabIndex = 4
        '
        'TextCiudad
        '
        Me.TextCiudad.Location = New System.Drawing.Point(96, 170)
        Me.TextCiudad.MaxLength = 255
        Me.TextCiudad.Name = "TextCiudad"
        Me.TextCiudad.Size = New System.Drawing.Size(320, 20)
        Me.TextCiudad.TabIndex = 7
        '
        'TextCP
        '
        Me.TextCP.Location = New System.Drawing.Point(96, 147)
        Me.TextCP.MaxLength = 5
        Me.TextCP.Name = "TextCP"
        Me.TextCP.Size = New System.Drawing.Size(53, 20)
        Me.TextCP.TabIndex = 6
        '
        'ComboProvincia
        '
        Me.ComboProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProvincia.Location = New System.Drawing.Point(96, 193)
        Me.ComboProvincia.Name = "ComboProvincia"
        Me.ComboProvincia.Size = New System.Drawing.Size(120, 21)
        Me.ComboProvincia.TabIndex = 8
        '
        'ComboIva
        '
        Me.ComboIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIva.Location = New System.Drawing.Point(96, 289)
        Me.ComboIva.Name = "ComboIva"
        Me.ComboIva.Size = New System.Drawing.Size(120, 21)
        Me.ComboIva.TabIndex = 13
        '
        'DataGridClientes
        '
        Me.DataGridClientes.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.DataGridClientes.ContextMenu = Me.MenuGrid
        Me.DataGridClientes.DataMember = ""
        Me.DataGridClientes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridClientes.Location = New System.Drawing.Point(440, 31)
        Me.DataGridClientes.Name = "DataGridClientes"
        Me.DataGridClientes.ReadOnly = True
        Me.DataGridClientes.Size = New System.Drawing.Size(464, 661)
        Me.DataGridClientes.TabIndex = 34
        Me.DataGridClientes.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaClientes})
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
        'TablaClientes
        '
        Me.TablaClientes.DataGrid = Me.DataGridClientes
        Me.TablaClientes.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigocliente, Me.nombre, Me.apellido1, Me.apellido2, Me.calle, Me.cp, Me.ciudad, Me.provincia, Me.cif, Me.tarjeta, Me.telefono, Me.formapago, Me.codigoiva, Me.fax, Me.email, Me.precio, Me.detalles, Me.concello, Me.banco, Me.cuenta, Me.bitrep, Me.codigorepresentacion, Me.bic, Me.minusvalia})
        Me.TablaClientes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaClientes.MappingName = "TablaClientes"
        '
        'codigocliente
        '
        Me.codigocliente.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.codigocliente.Format = ""
        Me.codigocliente.FormatInfo = Nothing
        Me.codigocliente.HeaderText = "CODIGO"
        Me.codigocliente.MappingName = "codigocliente"
        Me.codigocliente.Width = 75
        '
        'nombre
        '
        Me.nombre.Format = ""
        Me.nombre.FormatInfo = Nothing
        Me.nombre.HeaderText = "NOMBRE"
        Me.nombre.MappingName = "nombre"
        Me.nombre.Width = 75
        '
        'apellido1
        '
        Me.apellido1.Format = ""
        Me.apellido1.FormatInfo = Nothing
        Me.apellido1.HeaderText = "1º APELLIDO"
        Me.apellido1.MappingName = "apellido1"
        Me.apellido1.Width = 75
        '
        'apellido2
        '
        Me.apellido2.Format = ""
        Me.apellido2.FormatInfo = Nothing
        Me.apellido2.HeaderText = "2º APELLIDO"
        Me.apellido2.MappingName = "apellido2"
        Me.apellido2.Width = 75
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
        'tarjeta
        '
        Me.tarjeta.Format = ""
        Me.tarjeta.FormatInfo = Nothing
        Me.tarjeta.HeaderText = "TARJETA"
        Me.tarjeta.MappingName = "tarjeta"
        Me.tarjeta.Width = 75
        '
        'telefono
        '
        Me.telefono.Format = ""
        Me.telefono.FormatInfo = Nothing
        Me.telefono.HeaderText = "TFNO"
        Me.telefono.MappingName = "telefono"
        Me.telefono.Width = 75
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
        Me.codigoiva.Format = ""
        Me.codigoiva.FormatInfo = Nothing
        Me.codigoiva.HeaderText = "IVA"
        Me.codigoiva.MappingName = "codigoiva"
        Me.codigoiva.Width = 75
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
        'precio
        '
        Me.precio.Format = ""
        Me.precio.FormatInfo = Nothing
        Me.precio.HeaderText = "PVP"
        Me.precio.MappingName = "precio"
        Me.precio.Width = 75
        '
        'detalles
        '
        Me.detalles.Format = ""
        Me.detalles.FormatInfo = Nothing
        Me.detalles.HeaderText = "DETALLES"
        Me.detalles.MappingName = "detalles"
        Me.detalles.Width = 75
        '
        'concello
        '
        Me.concello.Format = ""
        Me.concello.FormatInfo = Nothing
        Me.concello.HeaderText = "CONCELLO"
        Me.concello.MappingName = "concello"
        Me.concello.Width = 75
        '
        'banco
        '
        Me.banco.Format = ""
        Me.banco.FormatInfo = Nothing
        Me.banco.HeaderText = "BANCO"
        Me.banco.MappingName = "banco"
        Me.banco.Width = 0
        '
        'cuenta
        '
        Me.cuenta.Format = ""
        Me.cuenta.FormatInfo = Nothing
        Me.cuenta.HeaderText = "CUENTA"
        Me.cuenta.MappingName = "cuenta"
        Me.cuenta.Width = 0
        '
        'bitrep
        '
        Me.bitrep.Format = ""
        Me.bitrep.FormatInfo = Nothing
        Me.bitrep.HeaderText = "REP"
        Me.bitrep.MappingName = "bitrep"
        Me.bitrep.Width = 0
        '
        'codigorepresentacion
        '
        Me.codigorepresentacion.Format = ""
        Me.codigorepresentacion.FormatInfo = Nothing
        Me.codigorepresentacion.HeaderText = "CODREP"
        Me.codigorepresentacion.MappingName = "codigorepresentacion"
        Me.codigorepresentacion.Width = 0
        '
        'bic
        '
        Me.bic.Format = ""
        Me.bic.FormatInfo = Nothing
        Me.bic.HeaderText = "BIC"
        Me.bic.MappingName = "bic"
        Me.bic.Width = 0
        '
        'minusvalia
        '
        Me.minusvalia.Format = ""
        Me.minusvalia.FormatInfo = Nothing
        Me.minusvalia.HeaderText = "MIN."
        Me.minusvalia.MappingName = "minusvalia"
        Me.minusvalia.Width = 50
        '
        'TextCampoBuscado
        '
        Me.TextCampoBuscado.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.TextCampoBuscado.BackColor = System.Drawing.Color.White
        Me.TextCampoBuscado.Location = New System.Drawing.Point(440, 8)
        Me.TextCampoBuscado.Name = "TextCampoBuscado"
        Me.TextCampoBuscado.Size = New System.Drawing.Size(464, 20)
        Me.TextCampoBuscado.TabIndex = 33
        '
        'ComboPVP
        '
        Me.ComboPVP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPVP.Location = New System.Drawing.Point(300, 265)
        Me.ComboPVP.Name = "ComboPVP"
        Me.ComboPVP.Size = New System.Drawing.Size(116, 21)
        Me.ComboPVP.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label9.Location = New System.Drawing.Point(248, 316)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 20)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Fax"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label16.Location = New System.Drawing.Point(8, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 20)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "C.I.F."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextCIF
        '
        Me.TextCIF.Location = New System.Drawing.Point(96, 31)
        Me.TextCIF.MaxLength = 16
        Me.TextCIF.Name = "TextCIF"
        Me.TextCIF.Size = New System.Drawing.Size(120, 20)
        Me.TextCIF.TabIndex = 1
        '
        'ComboFormaPago
        '
        Me.ComboFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormaPago.Location = New System.Drawing.Point(300, 291)
        Me.ComboFormaPago.Name = "ComboFormaPago"
        Me.ComboFormaPago.Size = New System.Drawing.Size(116, 21)
        Me.ComboFormaPago.TabIndex = 14
        '
        'TextDetalles
        '
        Me.TextDetalles.Location = New System.Drawing.Point(96, 443)
        Me.TextDetalles.MaxLength = 255
        Me.TextDetalles.Multiline = True
        Me.TextDetalles.Name = "TextDetalles"
        Me.TextDetalles.Size = New System.Drawing.Size(320, 76)
        Me.TextDetalles.TabIndex = 21
        '
        'TextTarjeta
        '
        Me.TextTarjeta.Location = New System.Drawing.Point(96, 265)
        Me.TextTarjeta.MaxLength = 20
        Me.TextTarjeta.Name = "TextTarjeta"
        Me.TextTarjeta.Size = New System.Drawing.Size(120, 20)
        Me.TextTarjeta.TabIndex = 11
        '
        'LabelTarjeta
        '
        Me.LabelTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTarjeta.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelTarjeta.Location = New System.Drawing.Point(8, 265)
        Me.LabelTarjeta.Name = "LabelTarjeta"
        Me.LabelTarjeta.Size = New System.Drawing.Size(68, 20)
        Me.LabelTarjeta.TabIndex = 38
        Me.LabelTarjeta.Text = "T. sanitaria"
        Me.LabelTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.BotonEliminar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonEliminar.Image = CType(resources.GetObject("BotonEliminar.Image"), System.Drawing.Image)
        Me.BotonEliminar.Location = New System.Drawing.Point(91, 659)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(32, 33)
        Me.BotonEliminar.TabIndex = 32
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.BotonGrabar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonGrabar.Image = CType(resources.GetObject("BotonGrabar.Image"), System.Drawing.Image)
        Me.BotonGrabar.Location = New System.Drawing.Point(51, 659)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(32, 33)
        Me.BotonGrabar.TabIndex = 30
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.BotonNuevo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonNuevo.Image = CType(resources.GetObject("BotonNuevo.Image"), System.Drawing.Image)
        Me.BotonNuevo.Location = New System.Drawing.Point(11, 659)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(32, 33)
        Me.BotonNuevo.TabIndex = 31
        '
        'TextApellido1
        '
        Me.TextApellido1.Location = New System.Drawing.Point(96, 78)
        Me.TextApellido1.MaxLength = 80
        Me.TextApellido1.Name = "TextApellido1"
        Me.TextApellido1.Size = New System.Drawing.Size(120, 20)
        Me.TextApellido1.TabIndex = 3
        '
        'LabelRazon
        '
        Me.LabelRazon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRazon.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelRazon.Location = New System.Drawing.Point(8, 78)
        Me.LabelRazon.Name = "LabelRazon"
        Me.LabelRazon.Size = New System.Drawing.Size(82, 20)
        Me.LabelRazon.TabIndex = 45
        Me.LabelRazon.Text = "1º  apellido"
        Me.LabelRazon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label20.Location = New System.Drawing.Point(8, 241)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 20)
        Me.Label20.TabIndex = 160
        Me.Label20.Text = "Concello"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label13.Location = New System.Drawing.Point(8, 437)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 20)
        Me.Label13.TabIndex = 161
        Me.Label13.Text = "Detalles"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboConcellos
        '
        Me.ComboConcellos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboConcellos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboConcellos.Location = New System.Drawing.Point(96, 241)
        Me.ComboConcellos.Name = "ComboConcellos"
        Me.ComboConcellos.Size = New System.Drawing.Size(250, 21)
        Me.ComboConcellos.TabIndex = 10
        '
        'ComboArea
        '
        Me.ComboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboArea.Location = New System.Drawing.Point(96, 217)
        Me.ComboArea.Name = "ComboArea"
        Me.ComboArea.Size = New System.Drawing.Size(250, 21)
        Me.ComboArea.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label15.Location = New System.Drawing.Point(8, 217)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 20)
        Me.Label15.TabIndex = 163
        Me.Label15.Text = "Área"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBanco
        '
        Me.TextBanco.Location = New System.Drawing.Point(96, 365)
        Me.TextBanco.MaxLength = 100
        Me.TextBanco.Name = "TextBanco"
        Me.TextBanco.Size = New System.Drawing.Size(320, 20)
        Me.TextBanco.TabIndex = 18
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label17.Location = New System.Drawing.Point(8, 362)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 20)
        Me.Label17.TabIndex = 164
        Me.Label17.Text = "Banco"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextCuenta
        '
        Me.TextCuenta.Location = New System.Drawing.Point(96, 391)
        Me.TextCuenta.MaxLength = 24
        Me.TextCuenta.Name = "TextCuenta"
        Me.TextCuenta.Size = New System.Drawing.Size(184, 20)
        Me.TextCuenta.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label18.Location = New System.Drawing.Point(8, 388)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 20)
        Me.Label18.TabIndex = 166
        Me.Label18.Text = "Nº cuenta"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckRepresentante
        '
        Me.CheckRepresentante.AutoSize = True
        Me.CheckRepresentante.Location = New System.Drawing.Point(286, 11)
        Me.CheckRepresentante.Name = "CheckRepresentante"
        Me.CheckRepresentante.Size = New System.Drawing.Size(96, 17)
        Me.CheckRepresentante.TabIndex = 167
        Me.CheckRepresentante.Text = "Representante"
        Me.CheckRepresentante.UseVisualStyleBackColor = True
        '
        'PanelRepresentacion
        '
        Me.PanelRepresentacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRepresentacion.Controls.Add(Me.RadioRepresentante)
        Me.PanelRepresentacion.Controls.Add(Me.RadioPai)
        Me.PanelRepresentacion.Controls.Add(Me.RadioGardador)
        Me.PanelRepresentacion.Controls.Add(Me.RadioLegal)
        Me.PanelRepresentacion.Location = New System.Drawing.Point(286, 31)
        Me.PanelRepresentacion.Name = "PanelRepresentacion"
        Me.PanelRepresentacion.Size = New System.Drawing.Size(130, 90)
        Me.PanelRepresentacion.TabIndex = 168
        '
        'RadioRepresentante
        '
        Me.RadioRepresentante.AutoSize = True
        Me.RadioRepresentante.Location = New System.Drawing.Point(9, 67)
        Me.RadioRepresentante.Name = "RadioRepresentante"
        Me.RadioRepresentante.Size = New System.Drawing.Size(95, 17)
        Me.RadioRepresentante.TabIndex = 3
        Me.RadioRepresentante.TabStop = True
        Me.RadioRepresentante.Text = "Representante"
        Me.RadioRepresentante.UseVisualStyleBackColor = True
        '
        'RadioPai
        '
        Me.RadioPai.AutoSize = True
        Me.RadioPai.Checked = True
        Me.RadioPai.Location = New System.Drawing.Point(9, 47)
        Me.RadioPai.Name = "RadioPai"
        Me.RadioPai.Size = New System.Drawing.Size(93, 17)
        Me.RadioPai.TabIndex = 2
        Me.RadioPai.TabStop = True
        Me.RadioPai.Text = "Pai / nai / titor"
        Me.RadioPai.UseVisualStyleBackColor = True
        '
        'RadioGardador
        '
        Me.RadioGardador.AutoSize = True
        Me.RadioGardador.Location = New System.Drawing.Point(9, 24)
        Me.RadioGardador.Name = "RadioGardador"
        Me.RadioGardador.Size = New System.Drawing.Size(107, 17)
        Me.RadioGardador.TabIndex = 1
        Me.RadioGardador.TabStop = True
        Me.RadioGardador.Text = "Gardador de feito"
        Me.RadioGardador.UseVisualStyleBackColor = True
        '
        'RadioLegal
        '
        Me.RadioLegal.AutoSize = True
        Me.RadioLegal.Location = New System.Drawing.Point(9, 3)
        Me.RadioLegal.Name = "RadioLegal"
        Me.RadioLegal.Size = New System.Drawing.Size(51, 17)
        Me.RadioLegal.TabIndex = 0
        Me.RadioLegal.TabStop = True
        Me.RadioLegal.Text = "Legal"
        Me.RadioLegal.UseVisualStyleBackColor = True
        '
        'TextBic
        '
        Me.TextBic.Location = New System.Drawing.Point(96, 417)
        Me.TextBic.MaxLength = 24
        Me.TextBic.Name = "TextBic"
        Me.TextBic.Size = New System.Drawing.Size(184, 20)
        Me.TextBic.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label19.Location = New System.Drawing.Point(8, 414)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 20)
        Me.Label19.TabIndex = 170
        Me.Label19.Text = "Bic"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BotonLector
        '
        Me.BotonLector.ForeColor = System.Drawing.Color.Transparent
        Me.BotonLector.Image = CType(resources.GetObject("BotonLector.Image"), System.Drawing.Image)
        Me.BotonLector.Location = New System.Drawing.Point(222, 49)
        Me.BotonLector.Name = "BotonLector"
        Me.BotonLector.Size = New System.Drawing.Size(32, 32)
        Me.BotonLector.TabIndex = 171
        '
        'CheckMinusvalia
        '
        Me.CheckMinusvalia.AutoSize = True
        Me.CheckMinusvalia.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckMinusvalia.Location = New System.Drawing.Point(286, 149)
        Me.CheckMinusvalia.Name = "CheckMinusvalia"
        Me.CheckMinusvalia.Size = New System.Drawing.Size(130, 17)
        Me.CheckMinusvalia.TabIndex = 172
        Me.CheckMinusvalia.Text = "Certificado minusvalía"
        Me.CheckMinusvalia.UseVisualStyleBackColor = True
        '
        'BotonQuitar
        '
        Me.BotonQuitar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonQuitar.Image = CType(resources.GetObject("BotonQuitar.Image"), System.Drawing.Image)
        Me.BotonQuitar.Location = New System.Drawing.Point(386, 563)
        Me.BotonQuitar.Name = "BotonQuitar"
        Me.BotonQuitar.Size = New System.Drawing.Size(33, 32)
        Me.BotonQuitar.TabIndex = 176
        '
        'BotonAñadir
        '
        Me.BotonAñadir.ForeColor = System.Drawing.Color.Transparent
        Me.BotonAñadir.Image = CType(resources.GetObject("BotonAñadir.Image"), System.Drawing.Image)
        Me.BotonAñadir.Location = New System.Drawing.Point(386, 525)
        Me.BotonAñadir.Name = "BotonAñadir"
        Me.BotonAñadir.Size = New System.Drawing.Size(33, 32)
        Me.BotonAñadir.TabIndex = 175
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label21.Location = New System.Drawing.Point(8, 525)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 13)
        Me.Label21.TabIndex = 174
        Me.Label21.Text = "Documentos"
        '
        'ListaFichas
        '
        Me.ListaFichas.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.ListaFichas.FormattingEnabled = True
        Me.ListaFichas.HorizontalScrollbar = True
        Me.ListaFichas.Location = New System.Drawing.Point(96, 525)
        Me.ListaFichas.Name = "ListaFichas"
        Me.ListaFichas.Size = New System.Drawing.Size(283, 69)
        Me.ListaFichas.TabIndex = 173
        '
        'AbrirFichero
        '
        Me.AbrirFichero.FileName = "OpenFileDialog1"
        '
        'BotonSustituir
        '
        Me.BotonSustituir.ForeColor = System.Drawing.Color.Transparent
        Me.BotonSustituir.Image = CType(resources.GetObject("BotonSustituir.Image"), System.Drawing.Image)
        Me.BotonSustituir.Location = New System.Drawing.Point(386, 606)
        Me.BotonSustituir.Name = "BotonSustituir"
        Me.BotonSustituir.Size = New System.Drawing.Size(32, 32)
        Me.BotonSustituir.TabIndex = 177
        '
        'PanelSustituir
        '
        Me.PanelSustituir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSustituir.Controls.Add(Me.BotonCambiar)
        Me.PanelSustituir.Controls.Add(Me.TextCod2)
        Me.PanelSustituir.Controls.Add(Me.TextCod1)
        Me.PanelSustituir.Controls.Add(Me.Label22)
        Me.PanelSustituir.Enabled = False
        Me.PanelSustituir.Location = New System.Drawing.Point(96, 602)
        Me.PanelSustituir.Name = "PanelSustituir"
        Me.PanelSustituir.Size = New System.Drawing.Size(283, 41)
        Me.PanelSustituir.TabIndex = 178
        '
        'BotonCambiar
        '
        Me.BotonCambiar.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.BotonCambiar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonCambiar.Image = CType(resources.GetObject("BotonCambiar.Image"), System.Drawing.Image)
        Me.BotonCambiar.Location = New System.Drawing.Point(240, 2)
        Me.BotonCambiar.Name = "BotonCambiar"
        Me.BotonCambiar.Size = New System.Drawing.Size(32, 32)
        Me.BotonCambiar.TabIndex = 178
        '
        'TextCod2
        '
        Me.TextCod2.Location = New System.Drawing.Point(178, 10)
        Me.TextCod2.MaxLength = 5
        Me.TextCod2.Name = "TextCod2"
        Me.TextCod2.Size = New System.Drawing.Size(53, 20)
        Me.TextCod2.TabIndex = 5
        '
        'TextCod1
        '
        Me.TextCod1.Location = New System.Drawing.Point(88, 10)
        Me.TextCod1.MaxLength = 5
        Me.TextCod1.Name = "TextCod1"
        Me.TextCod1.Size = New System.Drawing.Size(53, 20)
        Me.TextCod1.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(5, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(167, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Cambiar código                       por "
        '
        'Clientes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(915, 704)
        Me.Controls.Add(Me.PanelSustituir)
        Me.Controls.Add(Me.BotonSustituir)
        Me.Controls.Add(Me.BotonQuitar)
        Me.Controls.Add(Me.BotonAñadir)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ListaFichas)
        Me.Controls.Add(Me.CheckMinusvalia)
        Me.Controls.Add(Me.BotonLector)
        Me.Controls.Add(Me.TextBic)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.PanelRepresentacion)
        Me.Controls.Add(Me.CheckRepresentante)
        Me.Controls.Add(Me.TextCuenta)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBanco)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ComboArea)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextCampoBuscado)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ComboConcellos)
        Me.Controls.Add(Me.TextApellido1)
        Me.Controls.Add(Me.LabelRazon)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.TextTarjeta)
        Me.Controls.Add(Me.TextDetalles)
        Me.Controls.Add(Me.TextCIF)
        Me.Controls.Add(Me.TextCP)
        Me.Controls.Add(Me.TextCiudad)
        Me.Controls.Add(Me.TextApellido2)
        Me.Controls.Add(Me.TextEmail)
        Me.Controls.Add(Me.TextFax)
        Me.Controls.Add(Me.TextTelefono)
        Me.Controls.Add(Me.TextCalle)
        Me.Controls.Add(Me.TextNombre)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.LabelTarjeta)
        Me.Controls.Add(Me.ComboFormaPago)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboPVP)
        Me.Controls.Add(Me.DataGridClientes)
        Me.Controls.Add(Me.ComboIva)
        Me.Controls.Add(Me.ComboProvincia)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Name = "Clientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CLIENTES"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRepresentacion.ResumeLayout(False)
        Me.PanelRepresentacion.PerformLayout()
        Me.PanelSustituir.ResumeLayout(False)
        Me.PanelSustituir.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
