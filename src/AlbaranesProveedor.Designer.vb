<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlbaranesProveedor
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
    Friend WithEvents ComboMes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextAño As System.Windows.Forms.TextBox
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuGridLineas As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuAnchoPorDefectoLineas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuGuardarLineas As System.Windows.Forms.MenuItem
    Friend WithEvents DataGridAlbaranes As System.Windows.Forms.DataGrid
    Friend WithEvents TablaAlbaranes As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents numeracion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechaalbaran As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigoproveedor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents factura As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechafactura As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mifactura As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mifechafactura As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigopago As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents detalles As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents GroupBoxAlbaran As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextNumeracion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextCodigoProveedor As System.Windows.Forms.TextBox
    Friend WithEvents BotonBuscarProveedor As System.Windows.Forms.Button
    Friend WithEvents LabelNombre As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboFormaPago As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextFechaFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextMiFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextMiFechaFactura As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextDetalles As System.Windows.Forms.TextBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents GrupoLineas As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextCodigoArticulo As System.Windows.Forms.TextBox
    Friend WithEvents BotonBuscarArticulo As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextArticulo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextUnidades As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextDescuento As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboIva As System.Windows.Forms.ComboBox
    Friend WithEvents BotonNuevaLinea As System.Windows.Forms.Button
    Friend WithEvents BotonGrabarLinea As System.Windows.Forms.Button
    Friend WithEvents BotonEliminarLinea As System.Windows.Forms.Button
    Friend WithEvents DataGridLineas As System.Windows.Forms.DataGrid
    Friend WithEvents TablaLineas As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents indice As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents numeracionlinea As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigoarticulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents articulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents unidades As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents precio As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents descuento As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigoiva As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents BarraEstado As System.Windows.Forms.StatusBar
    Friend WithEvents Stock As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Base As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Ivas As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Total As System.Windows.Forms.StatusBarPanel

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboMes = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextAño = New System.Windows.Forms.TextBox()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.MenuGridLineas = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefectoLineas = New System.Windows.Forms.MenuItem()
        Me.MenuGuardarLineas = New System.Windows.Forms.MenuItem()
        Me.DataGridAlbaranes = New System.Windows.Forms.DataGrid()
        Me.TablaAlbaranes = New System.Windows.Forms.DataGridTableStyle()
        Me.numeracion = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechaalbaran = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigoproveedor = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.factura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechafactura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.mifactura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.mifechafactura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigopago = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.detalles = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.GroupBoxAlbaran = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextNumeracion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextFecha = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextCodigoProveedor = New System.Windows.Forms.TextBox()
        Me.BotonBuscarProveedor = New System.Windows.Forms.Button()
        Me.LabelNombre = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboFormaPago = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextFactura = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextFechaFactura = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextMiFactura = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextMiFechaFactura = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextDetalles = New System.Windows.Forms.TextBox()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.GrupoLineas = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextCodigoArticulo = New System.Windows.Forms.TextBox()
        Me.BotonBuscarArticulo = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextArticulo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextUnidades = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextPrecio = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextDescuento = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboIva = New System.Windows.Forms.ComboBox()
        Me.BotonNuevaLinea = New System.Windows.Forms.Button()
        Me.BotonGrabarLinea = New System.Windows.Forms.Button()
        Me.BotonEliminarLinea = New System.Windows.Forms.Button()
        Me.DataGridLineas = New System.Windows.Forms.DataGrid()
        Me.TablaLineas = New System.Windows.Forms.DataGridTableStyle()
        Me.indice = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.numeracionlinea = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigoarticulo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.articulo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.unidades = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.descuento = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigoiva = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.BarraEstado = New System.Windows.Forms.StatusBar()
        Me.Stock = New System.Windows.Forms.StatusBarPanel()
        Me.Base = New System.Windows.Forms.StatusBarPanel()
        Me.Ivas = New System.Windows.Forms.StatusBarPanel()
        Me.Total = New System.Windows.Forms.StatusBarPanel()
        CType(Me.DataGridAlbaranes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridLineas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Base, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ivas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Total, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxAlbaran.SuspendLayout()
        Me.GrupoLineas.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mes"
        '
        'ComboMes
        '
        Me.ComboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMes.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.ComboMes.Location = New System.Drawing.Point(40, 8)
        Me.ComboMes.Name = "ComboMes"
        Me.ComboMes.Size = New System.Drawing.Size(110, 21)
        Me.ComboMes.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(162, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Año"
        '
        'TextAño
        '
        Me.TextAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAño.Location = New System.Drawing.Point(194, 8)
        Me.TextAño.MaxLength = 4
        Me.TextAño.Name = "TextAño"
        Me.TextAño.Size = New System.Drawing.Size(50, 20)
        Me.TextAño.TabIndex = 3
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
        'MenuGridLineas
        '
        Me.MenuGridLineas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAnchoPorDefectoLineas, Me.MenuGuardarLineas})
        '
        'MenuAnchoPorDefectoLineas
        '
        Me.MenuAnchoPorDefectoLineas.Index = 0
        Me.MenuAnchoPorDefectoLineas.Text = "Ancho por defecto"
        '
        'MenuGuardarLineas
        '
        Me.MenuGuardarLineas.Index = 1
        Me.MenuGuardarLineas.Text = "Guardar anchos"
        '
        'DataGridAlbaranes
        '
        Me.DataGridAlbaranes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridAlbaranes.ContextMenu = Me.MenuGrid
        Me.DataGridAlbaranes.DataMember = ""
        Me.DataGridAlbaranes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridAlbaranes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridAlbaranes.Location = New System.Drawing.Point(8, 36)
        Me.DataGridAlbaranes.Name = "DataGridAlbaranes"
        Me.DataGridAlbaranes.ReadOnly = True
        Me.DataGridAlbaranes.Size = New System.Drawing.Size(884, 200)
        Me.DataGridAlbaranes.TabIndex = 4
        Me.DataGridAlbaranes.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaAlbaranes})
        '
        'TablaAlbaranes
        '
        Me.TablaAlbaranes.DataGrid = Me.DataGridAlbaranes
        Me.TablaAlbaranes.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.numeracion, Me.fechaalbaran, Me.codigoproveedor, Me.nombre, Me.factura, Me.fechafactura, Me.mifactura, Me.mifechafactura, Me.codigopago, Me.detalles})
        Me.TablaAlbaranes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaAlbaranes.MappingName = "TablaAlbaranes"
        '
        'numeracion
        '
        Me.numeracion.Format = ""
        Me.numeracion.FormatInfo = Nothing
        Me.numeracion.HeaderText = "ALBARÁN"
        Me.numeracion.MappingName = "numeracion"
        Me.numeracion.Width = 75
        '
        'fechaalbaran
        '
        Me.fechaalbaran.Format = ""
        Me.fechaalbaran.FormatInfo = Nothing
        Me.fechaalbaran.HeaderText = "FECHA"
        Me.fechaalbaran.MappingName = "fechaalbaran"
        Me.fechaalbaran.Width = 75
        '
        'codigoproveedor
        '
        Me.codigoproveedor.Format = ""
        Me.codigoproveedor.FormatInfo = Nothing
        Me.codigoproveedor.HeaderText = "PROV."
        Me.codigoproveedor.MappingName = "codigoproveedor"
        Me.codigoproveedor.Width = 75
        '
        'nombre
        '
        Me.nombre.Format = ""
        Me.nombre.FormatInfo = Nothing
        Me.nombre.HeaderText = "PROVEEDOR"
        Me.nombre.MappingName = "nombre"
        Me.nombre.Width = 200
        '
        'factura
        '
        Me.factura.Format = ""
        Me.factura.FormatInfo = Nothing
        Me.factura.HeaderText = "FACTURA"
        Me.factura.MappingName = "factura"
        Me.factura.Width = 75
        '
        'fechafactura
        '
        Me.fechafactura.Format = ""
        Me.fechafactura.FormatInfo = Nothing
        Me.fechafactura.HeaderText = "F. FACTURA"
        Me.fechafactura.MappingName = "fechafactura"
        Me.fechafactura.Width = 75
        '
        'mifactura
        '
        Me.mifactura.Format = ""
        Me.mifactura.FormatInfo = Nothing
        Me.mifactura.HeaderText = "MI FACTURA"
        Me.mifactura.MappingName = "mifactura"
        Me.mifactura.Width = 75
        '
        'mifechafactura
        '
        Me.mifechafactura.Format = ""
        Me.mifechafactura.FormatInfo = Nothing
        Me.mifechafactura.HeaderText = "MI F. FACTURA"
        Me.mifechafactura.MappingName = "mifechafactura"
        Me.mifechafactura.Width = 75
        '
        'codigopago
        '
        Me.codigopago.Format = ""
        Me.codigopago.FormatInfo = Nothing
        Me.codigopago.HeaderText = "F. PAGO"
        Me.codigopago.MappingName = "codigopago"
        Me.codigopago.Width = 75
        '
        'detalles
        '
        Me.detalles.Format = ""
        Me.detalles.FormatInfo = Nothing
        Me.detalles.HeaderText = "DETALLES"
        Me.detalles.MappingName = "detalles"
        Me.detalles.Width = 200
        '
        'GroupBoxAlbaran
        '
        Me.GroupBoxAlbaran.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label3)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextNumeracion)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label4)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFecha)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label5)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextCodigoProveedor)
        Me.GroupBoxAlbaran.Controls.Add(Me.BotonBuscarProveedor)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelNombre)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label6)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboFormaPago)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label7)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFactura)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label8)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFechaFactura)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label9)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextMiFactura)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label10)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextMiFechaFactura)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label11)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextDetalles)
        Me.GroupBoxAlbaran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAlbaran.Location = New System.Drawing.Point(8, 242)
        Me.GroupBoxAlbaran.Name = "GroupBoxAlbaran"
        Me.GroupBoxAlbaran.Size = New System.Drawing.Size(884, 108)
        Me.GroupBoxAlbaran.TabIndex = 45
        Me.GroupBoxAlbaran.TabStop = False
        Me.GroupBoxAlbaran.Text = "Albarán"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Albarán"
        '
        'TextNumeracion
        '
        Me.TextNumeracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNumeracion.Location = New System.Drawing.Point(8, 36)
        Me.TextNumeracion.MaxLength = 20
        Me.TextNumeracion.Name = "TextNumeracion"
        Me.TextNumeracion.Size = New System.Drawing.Size(100, 20)
        Me.TextNumeracion.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(116, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Fecha"
        '
        'TextFecha
        '
        Me.TextFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFecha.Location = New System.Drawing.Point(116, 36)
        Me.TextFecha.MaxLength = 10
        Me.TextFecha.Name = "TextFecha"
        Me.TextFecha.Size = New System.Drawing.Size(80, 20)
        Me.TextFecha.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(204, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Proveedor"
        '
        'TextCodigoProveedor
        '
        Me.TextCodigoProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigoProveedor.Location = New System.Drawing.Point(204, 36)
        Me.TextCodigoProveedor.MaxLength = 5
        Me.TextCodigoProveedor.Name = "TextCodigoProveedor"
        Me.TextCodigoProveedor.Size = New System.Drawing.Size(60, 20)
        Me.TextCodigoProveedor.TabIndex = 10
        '
        'BotonBuscarProveedor
        '
        Me.BotonBuscarProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonBuscarProveedor.Location = New System.Drawing.Point(268, 34)
        Me.BotonBuscarProveedor.Name = "BotonBuscarProveedor"
        Me.BotonBuscarProveedor.Size = New System.Drawing.Size(28, 24)
        Me.BotonBuscarProveedor.TabIndex = 11
        Me.BotonBuscarProveedor.Text = "..."
        '
        'LabelNombre
        '
        Me.LabelNombre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNombre.Location = New System.Drawing.Point(300, 36)
        Me.LabelNombre.Name = "LabelNombre"
        Me.LabelNombre.Size = New System.Drawing.Size(300, 20)
        Me.LabelNombre.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(608, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "F. pago"
        '
        'ComboFormaPago
        '
        Me.ComboFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFormaPago.Location = New System.Drawing.Point(608, 36)
        Me.ComboFormaPago.Name = "ComboFormaPago"
        Me.ComboFormaPago.Size = New System.Drawing.Size(60, 21)
        Me.ComboFormaPago.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Factura"
        '
        'TextFactura
        '
        Me.TextFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFactura.Location = New System.Drawing.Point(8, 80)
        Me.TextFactura.MaxLength = 20
        Me.TextFactura.Name = "TextFactura"
        Me.TextFactura.Size = New System.Drawing.Size(100, 20)
        Me.TextFactura.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(116, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Fecha factura"
        '
        'TextFechaFactura
        '
        Me.TextFechaFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFechaFactura.Location = New System.Drawing.Point(116, 80)
        Me.TextFechaFactura.MaxLength = 10
        Me.TextFechaFactura.Name = "TextFechaFactura"
        Me.TextFechaFactura.Size = New System.Drawing.Size(80, 20)
        Me.TextFechaFactura.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(204, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Mi factura"
        '
        'TextMiFactura
        '
        Me.TextMiFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMiFactura.Location = New System.Drawing.Point(204, 80)
        Me.TextMiFactura.MaxLength = 20
        Me.TextMiFactura.Name = "TextMiFactura"
        Me.TextMiFactura.Size = New System.Drawing.Size(100, 20)
        Me.TextMiFactura.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(312, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Mi fecha fac."
        '
        'TextMiFechaFactura
        '
        Me.TextMiFechaFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMiFechaFactura.Location = New System.Drawing.Point(312, 80)
        Me.TextMiFechaFactura.MaxLength = 10
        Me.TextMiFechaFactura.Name = "TextMiFechaFactura"
        Me.TextMiFechaFactura.Size = New System.Drawing.Size(80, 20)
        Me.TextMiFechaFactura.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(400, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Detalles"
        '
        'TextDetalles
        '
        Me.TextDetalles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDetalles.Location = New System.Drawing.Point(400, 80)
        Me.TextDetalles.MaxLength = 255
        Me.TextDetalles.Name = "TextDetalles"
        Me.TextDetalles.Size = New System.Drawing.Size(468, 20)
        Me.TextDetalles.TabIndex = 24
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevo.Location = New System.Drawing.Point(8, 356)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(80, 24)
        Me.BotonNuevo.TabIndex = 25
        Me.BotonNuevo.Text = "Nuevo"
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(96, 356)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(80, 24)
        Me.BotonGrabar.TabIndex = 26
        Me.BotonGrabar.Text = "Grabar"
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminar.Location = New System.Drawing.Point(184, 356)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(80, 24)
        Me.BotonEliminar.TabIndex = 27
        Me.BotonEliminar.Text = "Eliminar"
        '
        'GrupoLineas
        '
        Me.GrupoLineas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoLineas.Controls.Add(Me.Label12)
        Me.GrupoLineas.Controls.Add(Me.TextCodigoArticulo)
        Me.GrupoLineas.Controls.Add(Me.BotonBuscarArticulo)
        Me.GrupoLineas.Controls.Add(Me.Label13)
        Me.GrupoLineas.Controls.Add(Me.TextArticulo)
        Me.GrupoLineas.Controls.Add(Me.Label14)
        Me.GrupoLineas.Controls.Add(Me.TextUnidades)
        Me.GrupoLineas.Controls.Add(Me.Label15)
        Me.GrupoLineas.Controls.Add(Me.TextPrecio)
        Me.GrupoLineas.Controls.Add(Me.Label16)
        Me.GrupoLineas.Controls.Add(Me.TextDescuento)
        Me.GrupoLineas.Controls.Add(Me.Label17)
        Me.GrupoLineas.Controls.Add(Me.ComboIva)
        Me.GrupoLineas.Controls.Add(Me.BotonNuevaLinea)
        Me.GrupoLineas.Controls.Add(Me.BotonGrabarLinea)
        Me.GrupoLineas.Controls.Add(Me.BotonEliminarLinea)
        Me.GrupoLineas.Controls.Add(Me.DataGridLineas)
        Me.GrupoLineas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupoLineas.Location = New System.Drawing.Point(8, 386)
        Me.GrupoLineas.Name = "GrupoLineas"
        Me.GrupoLineas.Size = New System.Drawing.Size(884, 220)
        Me.GrupoLineas.TabIndex = 46
        Me.GrupoLineas.TabStop = False
        Me.GrupoLineas.Text = "Líneas"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Código"
        '
        'TextCodigoArticulo
        '
        Me.TextCodigoArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigoArticulo.Location = New System.Drawing.Point(8, 36)
        Me.TextCodigoArticulo.MaxLength = 25
        Me.TextCodigoArticulo.Name = "TextCodigoArticulo"
        Me.TextCodigoArticulo.Size = New System.Drawing.Size(100, 20)
        Me.TextCodigoArticulo.TabIndex = 29
        '
        'BotonBuscarArticulo
        '
        Me.BotonBuscarArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonBuscarArticulo.Location = New System.Drawing.Point(112, 34)
        Me.BotonBuscarArticulo.Name = "BotonBuscarArticulo"
        Me.BotonBuscarArticulo.Size = New System.Drawing.Size(28, 24)
        Me.BotonBuscarArticulo.TabIndex = 30
        Me.BotonBuscarArticulo.Text = "..."
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(144, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Artículo"
        '
        'TextArticulo
        '
        Me.TextArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextArticulo.Location = New System.Drawing.Point(144, 36)
        Me.TextArticulo.MaxLength = 1000
        Me.TextArticulo.Name = "TextArticulo"
        Me.TextArticulo.Size = New System.Drawing.Size(340, 20)
        Me.TextArticulo.TabIndex = 32
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(492, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 16)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Unidades"
        '
        'TextUnidades
        '
        Me.TextUnidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextUnidades.Location = New System.Drawing.Point(492, 36)
        Me.TextUnidades.MaxLength = 10
        Me.TextUnidades.Name = "TextUnidades"
        Me.TextUnidades.Size = New System.Drawing.Size(70, 20)
        Me.TextUnidades.TabIndex = 34
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(570, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Precio"
        '
        'TextPrecio
        '
        Me.TextPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPrecio.Location = New System.Drawing.Point(570, 36)
        Me.TextPrecio.MaxLength = 12
        Me.TextPrecio.Name = "TextPrecio"
        Me.TextPrecio.Size = New System.Drawing.Size(80, 20)
        Me.TextPrecio.TabIndex = 36
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(658, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 16)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Dto. %"
        '
        'TextDescuento
        '
        Me.TextDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDescuento.Location = New System.Drawing.Point(658, 36)
        Me.TextDescuento.MaxLength = 2
        Me.TextDescuento.Name = "TextDescuento"
        Me.TextDescuento.Size = New System.Drawing.Size(50, 20)
        Me.TextDescuento.TabIndex = 38
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(716, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 16)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "IVA"
        '
        'ComboIva
        '
        Me.ComboIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboIva.Location = New System.Drawing.Point(716, 36)
        Me.ComboIva.Name = "ComboIva"
        Me.ComboIva.Size = New System.Drawing.Size(50, 21)
        Me.ComboIva.TabIndex = 40
        '
        'BotonNuevaLinea
        '
        Me.BotonNuevaLinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevaLinea.Location = New System.Drawing.Point(8, 64)
        Me.BotonNuevaLinea.Name = "BotonNuevaLinea"
        Me.BotonNuevaLinea.Size = New System.Drawing.Size(100, 24)
        Me.BotonNuevaLinea.TabIndex = 41
        Me.BotonNuevaLinea.Text = "Nueva línea"
        '
        'BotonGrabarLinea
        '
        Me.BotonGrabarLinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabarLinea.Location = New System.Drawing.Point(116, 64)
        Me.BotonGrabarLinea.Name = "BotonGrabarLinea"
        Me.BotonGrabarLinea.Size = New System.Drawing.Size(100, 24)
        Me.BotonGrabarLinea.TabIndex = 42
        Me.BotonGrabarLinea.Text = "Grabar línea"
        '
        'BotonEliminarLinea
        '
        Me.BotonEliminarLinea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminarLinea.Location = New System.Drawing.Point(224, 64)
        Me.BotonEliminarLinea.Name = "BotonEliminarLinea"
        Me.BotonEliminarLinea.Size = New System.Drawing.Size(100, 24)
        Me.BotonEliminarLinea.TabIndex = 43
        Me.BotonEliminarLinea.Text = "Eliminar línea"
        '
        'DataGridLineas
        '
        Me.DataGridLineas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridLineas.ContextMenu = Me.MenuGridLineas
        Me.DataGridLineas.DataMember = ""
        Me.DataGridLineas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridLineas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridLineas.Location = New System.Drawing.Point(8, 96)
        Me.DataGridLineas.Name = "DataGridLineas"
        Me.DataGridLineas.ReadOnly = True
        Me.DataGridLineas.Size = New System.Drawing.Size(868, 116)
        Me.DataGridLineas.TabIndex = 44
        Me.DataGridLineas.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaLineas})
        '
        'TablaLineas
        '
        Me.TablaLineas.DataGrid = Me.DataGridLineas
        Me.TablaLineas.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.indice, Me.numeracionlinea, Me.codigoarticulo, Me.articulo, Me.unidades, Me.precio, Me.descuento, Me.codigoiva})
        Me.TablaLineas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaLineas.MappingName = "TablaLineas"
        '
        'indice
        '
        Me.indice.Format = ""
        Me.indice.FormatInfo = Nothing
        Me.indice.HeaderText = "ÍNDICE"
        Me.indice.MappingName = "indice"
        Me.indice.Width = 0
        '
        'numeracionlinea
        '
        Me.numeracionlinea.Format = ""
        Me.numeracionlinea.FormatInfo = Nothing
        Me.numeracionlinea.HeaderText = "ALBARÁN"
        Me.numeracionlinea.MappingName = "numeracion"
        Me.numeracionlinea.Width = 0
        '
        'codigoarticulo
        '
        Me.codigoarticulo.Format = ""
        Me.codigoarticulo.FormatInfo = Nothing
        Me.codigoarticulo.HeaderText = "CÓDIGO"
        Me.codigoarticulo.MappingName = "codigoarticulo"
        Me.codigoarticulo.Width = 75
        '
        'articulo
        '
        Me.articulo.Format = ""
        Me.articulo.FormatInfo = Nothing
        Me.articulo.HeaderText = "ARTÍCULO"
        Me.articulo.MappingName = "articulo"
        Me.articulo.Width = 200
        '
        'unidades
        '
        Me.unidades.Format = ""
        Me.unidades.FormatInfo = Nothing
        Me.unidades.HeaderText = "UNIDADES"
        Me.unidades.MappingName = "unidades"
        Me.unidades.Width = 75
        '
        'precio
        '
        Me.precio.Format = ""
        Me.precio.FormatInfo = Nothing
        Me.precio.HeaderText = "PRECIO"
        Me.precio.MappingName = "precio"
        Me.precio.Width = 75
        '
        'descuento
        '
        Me.descuento.Format = ""
        Me.descuento.FormatInfo = Nothing
        Me.descuento.HeaderText = "DTO."
        Me.descuento.MappingName = "descuento"
        Me.descuento.Width = 75
        '
        'codigoiva
        '
        Me.codigoiva.Format = ""
        Me.codigoiva.FormatInfo = Nothing
        Me.codigoiva.HeaderText = "IVA"
        Me.codigoiva.MappingName = "codigoiva"
        Me.codigoiva.Width = 75
        '
        'BarraEstado
        '
        Me.BarraEstado.Location = New System.Drawing.Point(0, 614)
        Me.BarraEstado.Name = "BarraEstado"
        Me.BarraEstado.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Stock, Me.Base, Me.Ivas, Me.Total})
        Me.BarraEstado.ShowPanels = True
        Me.BarraEstado.Size = New System.Drawing.Size(900, 22)
        Me.BarraEstado.TabIndex = 47
        '
        'Stock
        '
        Me.Stock.Name = "Stock"
        Me.Stock.ToolTipText = "Stock actual"
        Me.Stock.Width = 150
        '
        'Base
        '
        Me.Base.Name = "Base"
        Me.Base.ToolTipText = "Base"
        Me.Base.Width = 150
        '
        'Ivas
        '
        Me.Ivas.Name = "Ivas"
        Me.Ivas.ToolTipText = "Iva"
        Me.Ivas.Width = 150
        '
        'Total
        '
        Me.Total.Name = "Total"
        Me.Total.ToolTipText = "Importe"
        Me.Total.Width = 150
        '
        'AlbaranesProveedor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(900, 636)
        Me.Controls.Add(Me.BarraEstado)
        Me.Controls.Add(Me.GrupoLineas)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.GroupBoxAlbaran)
        Me.Controls.Add(Me.DataGridAlbaranes)
        Me.Controls.Add(Me.TextAño)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboMes)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Name = "AlbaranesProveedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Albaranes de proveedores"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridAlbaranes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridLineas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Base, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ivas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Total, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAlbaran.ResumeLayout(False)
        Me.GroupBoxAlbaran.PerformLayout()
        Me.GrupoLineas.ResumeLayout(False)
        Me.GrupoLineas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
