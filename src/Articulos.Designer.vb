<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Articulos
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
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TextCodigo1 As System.Windows.Forms.TextBox
    Friend WithEvents TextCodigo2 As System.Windows.Forms.TextBox
    Friend WithEvents TextCodigo3 As System.Windows.Forms.TextBox
    Friend WithEvents TextArticulo As System.Windows.Forms.TextBox
    Friend WithEvents TextDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents TextPrecio As System.Windows.Forms.TextBox
    Friend WithEvents TextPvp2 As System.Windows.Forms.TextBox
    Friend WithEvents TextPvp3 As System.Windows.Forms.TextBox
    Friend WithEvents TextPrecioCompra As System.Windows.Forms.TextBox
    Friend WithEvents TextGanancia As System.Windows.Forms.TextBox
    Friend WithEvents TextComision As System.Windows.Forms.TextBox
    Friend WithEvents ComboIva As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFamilia As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSeccion As System.Windows.Forms.ComboBox
    Friend WithEvents TextStockActual As System.Windows.Forms.TextBox
    Friend WithEvents TextStockMinimo As System.Windows.Forms.TextBox
    Friend WithEvents TextStockMaximo As System.Windows.Forms.TextBox
    Friend WithEvents CheckRecuento As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMostrarEnTPV As System.Windows.Forms.CheckBox
    Friend WithEvents TextGarantia As System.Windows.Forms.TextBox
    Friend WithEvents TextDuracion As System.Windows.Forms.TextBox
    Friend WithEvents TextAdaptacion As System.Windows.Forms.TextBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents BotonEstadisticas As System.Windows.Forms.Button
    Friend WithEvents BotonOrdenar As System.Windows.Forms.Button
    Friend WithEvents TextCampoBuscado As System.Windows.Forms.TextBox
    Friend WithEvents DataGridArticulos As System.Windows.Forms.DataGrid
    Friend WithEvents TablaArticulos As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigoarticulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents articulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents precio As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents pvp2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents pvp3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents preciocompra As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigoiva As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigofamilia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigoseccion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents stockactual As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents stockminimo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents stockmaximo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents recuento As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents codigo1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigo2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigo3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents comision As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents ganancia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents garantia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mostrarentpv As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents duracion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents adaptacion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextCodigo = New System.Windows.Forms.TextBox
        Me.TextCodigo1 = New System.Windows.Forms.TextBox
        Me.TextCodigo2 = New System.Windows.Forms.TextBox
        Me.TextCodigo3 = New System.Windows.Forms.TextBox
        Me.TextArticulo = New System.Windows.Forms.TextBox
        Me.TextDescripcion = New System.Windows.Forms.TextBox
        Me.TextPrecio = New System.Windows.Forms.TextBox
        Me.TextPvp2 = New System.Windows.Forms.TextBox
        Me.TextPvp3 = New System.Windows.Forms.TextBox
        Me.TextPrecioCompra = New System.Windows.Forms.TextBox
        Me.TextGanancia = New System.Windows.Forms.TextBox
        Me.TextComision = New System.Windows.Forms.TextBox
        Me.ComboIva = New System.Windows.Forms.ComboBox
        Me.ComboFamilia = New System.Windows.Forms.ComboBox
        Me.ComboSeccion = New System.Windows.Forms.ComboBox
        Me.TextStockActual = New System.Windows.Forms.TextBox
        Me.TextStockMinimo = New System.Windows.Forms.TextBox
        Me.TextStockMaximo = New System.Windows.Forms.TextBox
        Me.CheckRecuento = New System.Windows.Forms.CheckBox
        Me.CheckMostrarEnTPV = New System.Windows.Forms.CheckBox
        Me.TextGarantia = New System.Windows.Forms.TextBox
        Me.TextDuracion = New System.Windows.Forms.TextBox
        Me.TextAdaptacion = New System.Windows.Forms.TextBox
        Me.BotonNuevo = New System.Windows.Forms.Button
        Me.BotonGrabar = New System.Windows.Forms.Button
        Me.BotonEliminar = New System.Windows.Forms.Button
        Me.BotonEstadisticas = New System.Windows.Forms.Button
        Me.BotonOrdenar = New System.Windows.Forms.Button
        Me.TextCampoBuscado = New System.Windows.Forms.TextBox
        Me.DataGridArticulos = New System.Windows.Forms.DataGrid
        Me.MenuGrid = New System.Windows.Forms.ContextMenu
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem
        Me.MenuGuardar = New System.Windows.Forms.MenuItem
        Me.TablaArticulos = New System.Windows.Forms.DataGridTableStyle
        Me.codigoarticulo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.articulo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.precio = New System.Windows.Forms.DataGridTextBoxColumn
        Me.pvp2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.pvp3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.preciocompra = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigoiva = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigofamilia = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigoseccion = New System.Windows.Forms.DataGridTextBoxColumn
        Me.stockactual = New System.Windows.Forms.DataGridTextBoxColumn
        Me.stockminimo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.stockmaximo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.recuento = New System.Windows.Forms.DataGridBoolColumn
        Me.codigo1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigo2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigo3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.descripcion = New System.Windows.Forms.DataGridTextBoxColumn
        Me.comision = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ganancia = New System.Windows.Forms.DataGridTextBoxColumn
        Me.garantia = New System.Windows.Forms.DataGridTextBoxColumn
        Me.mostrarentpv = New System.Windows.Forms.DataGridBoolColumn
        Me.duracion = New System.Windows.Forms.DataGridTextBoxColumn
        Me.adaptacion = New System.Windows.Forms.DataGridTextBoxColumn
        CType(Me.DataGridArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Otros códigos"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(8, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Artículo"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(8, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "Descripción"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(8, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "P.V.P."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(176, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "PVP2"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(296, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "PVP3"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(8, 154)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "P. compra"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label9.Location = New System.Drawing.Point(176, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "% Ganan."
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label10.Location = New System.Drawing.Point(296, 154)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "Comisión"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label11.Location = New System.Drawing.Point(8, 178)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 110
        Me.Label11.Text = "I.V.A."
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label12.Location = New System.Drawing.Point(8, 202)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "Familia"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label13.Location = New System.Drawing.Point(8, 226)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 112
        Me.Label13.Text = "Sección"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label14.Location = New System.Drawing.Point(8, 250)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 113
        Me.Label14.Text = "Stock"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label15.Location = New System.Drawing.Point(176, 250)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 114
        Me.Label15.Text = "Mínimo"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label16.Location = New System.Drawing.Point(296, 250)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 115
        Me.Label16.Text = "Máximo"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label17.Location = New System.Drawing.Point(8, 298)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "Garantía"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label18.Location = New System.Drawing.Point(176, 298)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 16)
        Me.Label18.TabIndex = 117
        Me.Label18.Text = "Duración"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label19.Location = New System.Drawing.Point(8, 322)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.TabIndex = 118
        Me.Label19.Text = "Adaptación"
        '
        'TextCodigo
        '
        Me.TextCodigo.MaxLength = 25
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(96, 8)
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(100, 20)
        Me.TextCodigo.TabIndex = 0
        '
        'TextCodigo1
        '
        Me.TextCodigo1.MaxLength = 25
        Me.TextCodigo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo1.Location = New System.Drawing.Point(96, 32)
        Me.TextCodigo1.Name = "TextCodigo1"
        Me.TextCodigo1.Size = New System.Drawing.Size(100, 20)
        Me.TextCodigo1.TabIndex = 1
        '
        'TextCodigo2
        '
        Me.TextCodigo2.MaxLength = 25
        Me.TextCodigo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo2.Location = New System.Drawing.Point(204, 32)
        Me.TextCodigo2.Name = "TextCodigo2"
        Me.TextCodigo2.Size = New System.Drawing.Size(100, 20)
        Me.TextCodigo2.TabIndex = 2
        '
        'TextCodigo3
        '
        Me.TextCodigo3.MaxLength = 25
        Me.TextCodigo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo3.Location = New System.Drawing.Point(312, 32)
        Me.TextCodigo3.Name = "TextCodigo3"
        Me.TextCodigo3.Size = New System.Drawing.Size(104, 20)
        Me.TextCodigo3.TabIndex = 3
        '
        'TextArticulo
        '
        Me.TextArticulo.MaxLength = 255
        Me.TextArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextArticulo.Location = New System.Drawing.Point(96, 56)
        Me.TextArticulo.Name = "TextArticulo"
        Me.TextArticulo.Size = New System.Drawing.Size(320, 20)
        Me.TextArticulo.TabIndex = 4
        '
        'TextDescripcion
        '
        Me.TextDescripcion.Multiline = True
        Me.TextDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDescripcion.Location = New System.Drawing.Point(96, 80)
        Me.TextDescripcion.Name = "TextDescripcion"
        Me.TextDescripcion.Size = New System.Drawing.Size(320, 44)
        Me.TextDescripcion.TabIndex = 5
        '
        'TextPrecio
        '
        Me.TextPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPrecio.Location = New System.Drawing.Point(96, 128)
        Me.TextPrecio.Name = "TextPrecio"
        Me.TextPrecio.Size = New System.Drawing.Size(72, 20)
        Me.TextPrecio.TabIndex = 6
        '
        'TextPvp2
        '
        Me.TextPvp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPvp2.Location = New System.Drawing.Point(216, 128)
        Me.TextPvp2.Name = "TextPvp2"
        Me.TextPvp2.Size = New System.Drawing.Size(72, 20)
        Me.TextPvp2.TabIndex = 7
        '
        'TextPvp3
        '
        Me.TextPvp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPvp3.Location = New System.Drawing.Point(336, 128)
        Me.TextPvp3.Name = "TextPvp3"
        Me.TextPvp3.Size = New System.Drawing.Size(80, 20)
        Me.TextPvp3.TabIndex = 8
        '
        'TextPrecioCompra
        '
        Me.TextPrecioCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPrecioCompra.Location = New System.Drawing.Point(96, 152)
        Me.TextPrecioCompra.Name = "TextPrecioCompra"
        Me.TextPrecioCompra.Size = New System.Drawing.Size(72, 20)
        Me.TextPrecioCompra.TabIndex = 9
        '
        'TextGanancia
        '
        Me.TextGanancia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGanancia.Location = New System.Drawing.Point(216, 152)
        Me.TextGanancia.Name = "TextGanancia"
        Me.TextGanancia.Size = New System.Drawing.Size(72, 20)
        Me.TextGanancia.TabIndex = 10
        '
        'TextComision
        '
        Me.TextComision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextComision.Location = New System.Drawing.Point(336, 152)
        Me.TextComision.Name = "TextComision"
        Me.TextComision.Size = New System.Drawing.Size(80, 20)
        Me.TextComision.TabIndex = 11
        '
        'ComboIva
        '
        Me.ComboIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboIva.Location = New System.Drawing.Point(96, 176)
        Me.ComboIva.Name = "ComboIva"
        Me.ComboIva.Size = New System.Drawing.Size(72, 21)
        Me.ComboIva.TabIndex = 12
        '
        'ComboFamilia
        '
        Me.ComboFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFamilia.Location = New System.Drawing.Point(96, 200)
        Me.ComboFamilia.Name = "ComboFamilia"
        Me.ComboFamilia.Size = New System.Drawing.Size(320, 21)
        Me.ComboFamilia.TabIndex = 13
        '
        'ComboSeccion
        '
        Me.ComboSeccion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSeccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSeccion.Location = New System.Drawing.Point(96, 224)
        Me.ComboSeccion.Name = "ComboSeccion"
        Me.ComboSeccion.Size = New System.Drawing.Size(320, 21)
        Me.ComboSeccion.TabIndex = 14
        '
        'TextStockActual
        '
        Me.TextStockActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextStockActual.Location = New System.Drawing.Point(96, 248)
        Me.TextStockActual.Name = "TextStockActual"
        Me.TextStockActual.Size = New System.Drawing.Size(72, 20)
        Me.TextStockActual.TabIndex = 15
        '
        'TextStockMinimo
        '
        Me.TextStockMinimo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextStockMinimo.Location = New System.Drawing.Point(216, 248)
        Me.TextStockMinimo.Name = "TextStockMinimo"
        Me.TextStockMinimo.Size = New System.Drawing.Size(72, 20)
        Me.TextStockMinimo.TabIndex = 16
        '
        'TextStockMaximo
        '
        Me.TextStockMaximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextStockMaximo.Location = New System.Drawing.Point(336, 248)
        Me.TextStockMaximo.Name = "TextStockMaximo"
        Me.TextStockMaximo.Size = New System.Drawing.Size(80, 20)
        Me.TextStockMaximo.TabIndex = 17
        '
        'CheckRecuento
        '
        Me.CheckRecuento.Text = "Controlar stock"
        Me.CheckRecuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRecuento.Location = New System.Drawing.Point(96, 272)
        Me.CheckRecuento.Name = "CheckRecuento"
        Me.CheckRecuento.Size = New System.Drawing.Size(150, 20)
        Me.CheckRecuento.TabIndex = 18
        '
        'CheckMostrarEnTPV
        '
        Me.CheckMostrarEnTPV.Text = "Mostrar en TPV"
        Me.CheckMostrarEnTPV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMostrarEnTPV.Location = New System.Drawing.Point(256, 272)
        Me.CheckMostrarEnTPV.Name = "CheckMostrarEnTPV"
        Me.CheckMostrarEnTPV.Size = New System.Drawing.Size(150, 20)
        Me.CheckMostrarEnTPV.TabIndex = 19
        '
        'TextGarantia
        '
        Me.TextGarantia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGarantia.Location = New System.Drawing.Point(96, 296)
        Me.TextGarantia.Name = "TextGarantia"
        Me.TextGarantia.Size = New System.Drawing.Size(72, 20)
        Me.TextGarantia.TabIndex = 20
        '
        'TextDuracion
        '
        Me.TextDuracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDuracion.Location = New System.Drawing.Point(216, 296)
        Me.TextDuracion.Name = "TextDuracion"
        Me.TextDuracion.Size = New System.Drawing.Size(72, 20)
        Me.TextDuracion.TabIndex = 21
        '
        'TextAdaptacion
        '
        Me.TextAdaptacion.MaxLength = 255
        Me.TextAdaptacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAdaptacion.Location = New System.Drawing.Point(96, 320)
        Me.TextAdaptacion.Name = "TextAdaptacion"
        Me.TextAdaptacion.Size = New System.Drawing.Size(320, 20)
        Me.TextAdaptacion.TabIndex = 22
        '
        'DataGridArticulos
        '
        Me.DataGridArticulos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridArticulos.ContextMenu = Me.MenuGrid
        Me.DataGridArticulos.DataMember = ""
        Me.DataGridArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridArticulos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridArticulos.Location = New System.Drawing.Point(440, 32)
        Me.DataGridArticulos.Name = "DataGridArticulos"
        Me.DataGridArticulos.ReadOnly = True
        Me.DataGridArticulos.Size = New System.Drawing.Size(504, 545)
        Me.DataGridArticulos.TabIndex = 29
        Me.DataGridArticulos.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaArticulos})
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
        'TablaArticulos
        '
        Me.TablaArticulos.DataGrid = Me.DataGridArticulos
        Me.TablaArticulos.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigoarticulo, Me.articulo, Me.precio, Me.pvp2, Me.pvp3, Me.preciocompra, Me.codigoiva, Me.codigofamilia, Me.codigoseccion, Me.stockactual, Me.stockminimo, Me.stockmaximo, Me.recuento, Me.codigo1, Me.codigo2, Me.codigo3, Me.descripcion, Me.comision, Me.ganancia, Me.garantia, Me.mostrarentpv, Me.duracion, Me.adaptacion})
        Me.TablaArticulos.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaArticulos.MappingName = "TablaArticulos"
        '
        'codigoarticulo
        '
        Me.codigoarticulo.Format = ""
        Me.codigoarticulo.FormatInfo = Nothing
        Me.codigoarticulo.HeaderText = "CODIGO"
        Me.codigoarticulo.MappingName = "codigoarticulo"
        Me.codigoarticulo.Width = 75
        '
        'articulo
        '
        Me.articulo.Format = ""
        Me.articulo.FormatInfo = Nothing
        Me.articulo.HeaderText = "ARTICULO"
        Me.articulo.MappingName = "articulo"
        Me.articulo.Width = 200
        '
        'precio
        '
        Me.precio.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.precio.Format = ""
        Me.precio.FormatInfo = Nothing
        Me.precio.HeaderText = "PVP"
        Me.precio.MappingName = "precio"
        Me.precio.Width = 75
        '
        'pvp2
        '
        Me.pvp2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.pvp2.Format = ""
        Me.pvp2.FormatInfo = Nothing
        Me.pvp2.HeaderText = "PVP2"
        Me.pvp2.MappingName = "pvp2"
        Me.pvp2.Width = 75
        '
        'pvp3
        '
        Me.pvp3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.pvp3.Format = ""
        Me.pvp3.FormatInfo = Nothing
        Me.pvp3.HeaderText = "PVP3"
        Me.pvp3.MappingName = "pvp3"
        Me.pvp3.Width = 75
        '
        'preciocompra
        '
        Me.preciocompra.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.preciocompra.Format = ""
        Me.preciocompra.FormatInfo = Nothing
        Me.preciocompra.HeaderText = "P.COMPRA"
        Me.preciocompra.MappingName = "preciocompra"
        Me.preciocompra.Width = 75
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
        'codigofamilia
        '
        Me.codigofamilia.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.codigofamilia.Format = ""
        Me.codigofamilia.FormatInfo = Nothing
        Me.codigofamilia.HeaderText = "FAMILIA"
        Me.codigofamilia.MappingName = "codigofamilia"
        Me.codigofamilia.Width = 75
        '
        'codigoseccion
        '
        Me.codigoseccion.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.codigoseccion.Format = ""
        Me.codigoseccion.FormatInfo = Nothing
        Me.codigoseccion.HeaderText = "SECCION"
        Me.codigoseccion.MappingName = "codigoseccion"
        Me.codigoseccion.Width = 75
        '
        'stockactual
        '
        Me.stockactual.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.stockactual.Format = ""
        Me.stockactual.FormatInfo = Nothing
        Me.stockactual.HeaderText = "STOCK"
        Me.stockactual.MappingName = "stockactual"
        Me.stockactual.Width = 75
        '
        'stockminimo
        '
        Me.stockminimo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.stockminimo.Format = ""
        Me.stockminimo.FormatInfo = Nothing
        Me.stockminimo.HeaderText = "MINIMO"
        Me.stockminimo.MappingName = "stockminimo"
        Me.stockminimo.Width = 75
        '
        'stockmaximo
        '
        Me.stockmaximo.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.stockmaximo.Format = ""
        Me.stockmaximo.FormatInfo = Nothing
        Me.stockmaximo.HeaderText = "MAXIMO"
        Me.stockmaximo.MappingName = "stockmaximo"
        Me.stockmaximo.Width = 75
        '
        'recuento
        '
        Me.recuento.HeaderText = "RECUENTO"
        Me.recuento.MappingName = "recuento"
        Me.recuento.Width = 75
        '
        'codigo1
        '
        Me.codigo1.Format = ""
        Me.codigo1.FormatInfo = Nothing
        Me.codigo1.HeaderText = "CODIGO1"
        Me.codigo1.MappingName = "codigo1"
        Me.codigo1.Width = 75
        '
        'codigo2
        '
        Me.codigo2.Format = ""
        Me.codigo2.FormatInfo = Nothing
        Me.codigo2.HeaderText = "CODIGO2"
        Me.codigo2.MappingName = "codigo2"
        Me.codigo2.Width = 75
        '
        'codigo3
        '
        Me.codigo3.Format = ""
        Me.codigo3.FormatInfo = Nothing
        Me.codigo3.HeaderText = "CODIGO3"
        Me.codigo3.MappingName = "codigo3"
        Me.codigo3.Width = 75
        '
        'descripcion
        '
        Me.descripcion.Format = ""
        Me.descripcion.FormatInfo = Nothing
        Me.descripcion.HeaderText = "DESCRIPCION"
        Me.descripcion.MappingName = "descripcion"
        Me.descripcion.Width = 200
        '
        'comision
        '
        Me.comision.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.comision.Format = ""
        Me.comision.FormatInfo = Nothing
        Me.comision.HeaderText = "COMISION"
        Me.comision.MappingName = "comision"
        Me.comision.Width = 75
        '
        'ganancia
        '
        Me.ganancia.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ganancia.Format = ""
        Me.ganancia.FormatInfo = Nothing
        Me.ganancia.HeaderText = "GANANCIA"
        Me.ganancia.MappingName = "ganancia"
        Me.ganancia.Width = 75
        '
        'garantia
        '
        Me.garantia.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.garantia.Format = ""
        Me.garantia.FormatInfo = Nothing
        Me.garantia.HeaderText = "GARANTIA"
        Me.garantia.MappingName = "garantia"
        Me.garantia.Width = 75
        '
        'mostrarentpv
        '
        Me.mostrarentpv.HeaderText = "TPV"
        Me.mostrarentpv.MappingName = "mostrarentpv"
        Me.mostrarentpv.Width = 75
        '
        'duracion
        '
        Me.duracion.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.duracion.Format = ""
        Me.duracion.FormatInfo = Nothing
        Me.duracion.HeaderText = "DURACION"
        Me.duracion.MappingName = "duracion"
        Me.duracion.Width = 75
        '
        'adaptacion
        '
        Me.adaptacion.Format = ""
        Me.adaptacion.FormatInfo = Nothing
        Me.adaptacion.HeaderText = "ADAPTACION"
        Me.adaptacion.MappingName = "adaptacion"
        Me.adaptacion.Width = 75
        '
        'BotonNuevo
        '
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonNuevo.Location = New System.Drawing.Point(11, 546)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(70, 31)
        Me.BotonNuevo.TabIndex = 23
        Me.BotonNuevo.Text = "Nuevo"
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(87, 546)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(70, 31)
        Me.BotonGrabar.TabIndex = 24
        Me.BotonGrabar.Text = "Grabar"
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminar.Location = New System.Drawing.Point(163, 546)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(70, 31)
        Me.BotonEliminar.TabIndex = 25
        Me.BotonEliminar.Text = "Eliminar"
        '
        'BotonEstadisticas
        '
        Me.BotonEstadisticas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEstadisticas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEstadisticas.Location = New System.Drawing.Point(239, 546)
        Me.BotonEstadisticas.Name = "BotonEstadisticas"
        Me.BotonEstadisticas.Size = New System.Drawing.Size(86, 31)
        Me.BotonEstadisticas.TabIndex = 26
        Me.BotonEstadisticas.Text = "Estadísticas"
        '
        'BotonOrdenar
        '
        Me.BotonOrdenar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonOrdenar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonOrdenar.Location = New System.Drawing.Point(331, 546)
        Me.BotonOrdenar.Name = "BotonOrdenar"
        Me.BotonOrdenar.Size = New System.Drawing.Size(86, 31)
        Me.BotonOrdenar.TabIndex = 27
        Me.BotonOrdenar.Text = "Ordenar sección"
        '
        'TextCampoBuscado
        '
        Me.TextCampoBuscado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextCampoBuscado.BackColor = System.Drawing.Color.White
        Me.TextCampoBuscado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCampoBuscado.Location = New System.Drawing.Point(440, 6)
        Me.TextCampoBuscado.Name = "TextCampoBuscado"
        Me.TextCampoBuscado.Size = New System.Drawing.Size(504, 20)
        Me.TextCampoBuscado.TabIndex = 28
        '
        'Articulos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(960, 592)
        Me.Controls.Add(Me.TextCampoBuscado)
        Me.Controls.Add(Me.DataGridArticulos)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Controls.Add(Me.BotonEstadisticas)
        Me.Controls.Add(Me.BotonOrdenar)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.TextCodigo1)
        Me.Controls.Add(Me.TextCodigo2)
        Me.Controls.Add(Me.TextCodigo3)
        Me.Controls.Add(Me.TextArticulo)
        Me.Controls.Add(Me.TextDescripcion)
        Me.Controls.Add(Me.TextPrecio)
        Me.Controls.Add(Me.TextPvp2)
        Me.Controls.Add(Me.TextPvp3)
        Me.Controls.Add(Me.TextPrecioCompra)
        Me.Controls.Add(Me.TextGanancia)
        Me.Controls.Add(Me.TextComision)
        Me.Controls.Add(Me.ComboIva)
        Me.Controls.Add(Me.ComboFamilia)
        Me.Controls.Add(Me.ComboSeccion)
        Me.Controls.Add(Me.TextStockActual)
        Me.Controls.Add(Me.TextStockMinimo)
        Me.Controls.Add(Me.TextStockMaximo)
        Me.Controls.Add(Me.CheckRecuento)
        Me.Controls.Add(Me.CheckMostrarEnTPV)
        Me.Controls.Add(Me.TextGarantia)
        Me.Controls.Add(Me.TextDuracion)
        Me.Controls.Add(Me.TextAdaptacion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Name = "Articulos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Artículos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
