<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Catalogo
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
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TextArticulo As System.Windows.Forms.TextBox
    Friend WithEvents TextDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents ComboFamilia As System.Windows.Forms.ComboBox
    Friend WithEvents ComboIva As System.Windows.Forms.ComboBox
    Friend WithEvents TextAporteSergas As System.Windows.Forms.TextBox
    Friend WithEvents TextAporteUsuario As System.Windows.Forms.TextBox
    Friend WithEvents TextDuracion As System.Windows.Forms.TextBox
    Friend WithEvents ComboTejidoPlano As System.Windows.Forms.ComboBox
    Friend WithEvents TextAdaptacion As System.Windows.Forms.TextBox
    Friend WithEvents CheckPropio As System.Windows.Forms.CheckBox
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents BotonEstadisticas As System.Windows.Forms.Button
    Friend WithEvents BotonFicha As System.Windows.Forms.Button
    Friend WithEvents TextCampoBuscado As System.Windows.Forms.TextBox
    Friend WithEvents DataGridCatalogo As System.Windows.Forms.DataGrid
    Friend WithEvents TablaCatalogo As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents codigoarticulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents articulo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigofamilia As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigoiva As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents aportesergas As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents aporteusuario As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents duracion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tejidoplano As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents articulopropio As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridTextBoxColumn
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
        Me.TextCodigo = New System.Windows.Forms.TextBox
        Me.TextArticulo = New System.Windows.Forms.TextBox
        Me.TextDescripcion = New System.Windows.Forms.TextBox
        Me.ComboFamilia = New System.Windows.Forms.ComboBox
        Me.ComboIva = New System.Windows.Forms.ComboBox
        Me.TextAporteSergas = New System.Windows.Forms.TextBox
        Me.TextAporteUsuario = New System.Windows.Forms.TextBox
        Me.TextDuracion = New System.Windows.Forms.TextBox
        Me.ComboTejidoPlano = New System.Windows.Forms.ComboBox
        Me.TextAdaptacion = New System.Windows.Forms.TextBox
        Me.CheckPropio = New System.Windows.Forms.CheckBox
        Me.BotonNuevo = New System.Windows.Forms.Button
        Me.BotonGrabar = New System.Windows.Forms.Button
        Me.BotonEliminar = New System.Windows.Forms.Button
        Me.BotonEstadisticas = New System.Windows.Forms.Button
        Me.BotonFicha = New System.Windows.Forms.Button
        Me.TextCampoBuscado = New System.Windows.Forms.TextBox
        Me.DataGridCatalogo = New System.Windows.Forms.DataGrid
        Me.MenuGrid = New System.Windows.Forms.ContextMenu
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem
        Me.MenuGuardar = New System.Windows.Forms.MenuItem
        Me.TablaCatalogo = New System.Windows.Forms.DataGridTableStyle
        Me.codigoarticulo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.articulo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigofamilia = New System.Windows.Forms.DataGridTextBoxColumn
        Me.codigoiva = New System.Windows.Forms.DataGridTextBoxColumn
        Me.aportesergas = New System.Windows.Forms.DataGridTextBoxColumn
        Me.aporteusuario = New System.Windows.Forms.DataGridTextBoxColumn
        Me.duracion = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tejidoplano = New System.Windows.Forms.DataGridTextBoxColumn
        Me.articulopropio = New System.Windows.Forms.DataGridBoolColumn
        Me.descripcion = New System.Windows.Forms.DataGridTextBoxColumn
        Me.adaptacion = New System.Windows.Forms.DataGridTextBoxColumn
        CType(Me.DataGridCatalogo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Artículo"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(8, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Descripción"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(8, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "Familia"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(8, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "I.V.A."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(8, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Aporte Sergas"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(8, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "Aporte usuario"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(8, 226)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Duración"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label9.Location = New System.Drawing.Point(8, 250)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "Tejido plano"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label10.Location = New System.Drawing.Point(8, 274)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "Adaptación"
        '
        'TextCodigo
        '
        Me.TextCodigo.MaxLength = 25
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(96, 8)
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(150, 20)
        Me.TextCodigo.TabIndex = 0
        '
        'TextArticulo
        '
        Me.TextArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextArticulo.Location = New System.Drawing.Point(96, 32)
        Me.TextArticulo.Name = "TextArticulo"
        Me.TextArticulo.Size = New System.Drawing.Size(320, 20)
        Me.TextArticulo.TabIndex = 1
        '
        'TextDescripcion
        '
        Me.TextDescripcion.Multiline = True
        Me.TextDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDescripcion.Location = New System.Drawing.Point(96, 56)
        Me.TextDescripcion.Name = "TextDescripcion"
        Me.TextDescripcion.Size = New System.Drawing.Size(320, 68)
        Me.TextDescripcion.TabIndex = 2
        '
        'ComboFamilia
        '
        Me.ComboFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFamilia.Location = New System.Drawing.Point(96, 128)
        Me.ComboFamilia.Name = "ComboFamilia"
        Me.ComboFamilia.Size = New System.Drawing.Size(320, 21)
        Me.ComboFamilia.TabIndex = 3
        '
        'ComboIva
        '
        Me.ComboIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboIva.Location = New System.Drawing.Point(96, 152)
        Me.ComboIva.Name = "ComboIva"
        Me.ComboIva.Size = New System.Drawing.Size(72, 21)
        Me.ComboIva.TabIndex = 4
        '
        'TextAporteSergas
        '
        Me.TextAporteSergas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAporteSergas.Location = New System.Drawing.Point(96, 176)
        Me.TextAporteSergas.Name = "TextAporteSergas"
        Me.TextAporteSergas.Size = New System.Drawing.Size(72, 20)
        Me.TextAporteSergas.TabIndex = 5
        '
        'TextAporteUsuario
        '
        Me.TextAporteUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAporteUsuario.Location = New System.Drawing.Point(96, 200)
        Me.TextAporteUsuario.Name = "TextAporteUsuario"
        Me.TextAporteUsuario.Size = New System.Drawing.Size(72, 20)
        Me.TextAporteUsuario.TabIndex = 6
        '
        'TextDuracion
        '
        Me.TextDuracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDuracion.Location = New System.Drawing.Point(96, 224)
        Me.TextDuracion.Name = "TextDuracion"
        Me.TextDuracion.Size = New System.Drawing.Size(72, 20)
        Me.TextDuracion.TabIndex = 7
        '
        'ComboTejidoPlano
        '
        Me.ComboTejidoPlano.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTejidoPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTejidoPlano.Location = New System.Drawing.Point(96, 248)
        Me.ComboTejidoPlano.Name = "ComboTejidoPlano"
        Me.ComboTejidoPlano.Size = New System.Drawing.Size(72, 21)
        Me.ComboTejidoPlano.TabIndex = 8
        '
        'TextAdaptacion
        '
        Me.TextAdaptacion.MaxLength = 255
        Me.TextAdaptacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAdaptacion.Location = New System.Drawing.Point(96, 272)
        Me.TextAdaptacion.Name = "TextAdaptacion"
        Me.TextAdaptacion.Size = New System.Drawing.Size(320, 20)
        Me.TextAdaptacion.TabIndex = 9
        '
        'CheckPropio
        '
        Me.CheckPropio.Text = "Artículo propio"
        Me.CheckPropio.Enabled = False
        Me.CheckPropio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPropio.Location = New System.Drawing.Point(96, 296)
        Me.CheckPropio.Name = "CheckPropio"
        Me.CheckPropio.Size = New System.Drawing.Size(200, 20)
        Me.CheckPropio.TabIndex = 10
        '
        'DataGridCatalogo
        '
        Me.DataGridCatalogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridCatalogo.ContextMenu = Me.MenuGrid
        Me.DataGridCatalogo.DataMember = ""
        Me.DataGridCatalogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridCatalogo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridCatalogo.Location = New System.Drawing.Point(440, 32)
        Me.DataGridCatalogo.Name = "DataGridCatalogo"
        Me.DataGridCatalogo.ReadOnly = True
        Me.DataGridCatalogo.Size = New System.Drawing.Size(504, 545)
        Me.DataGridCatalogo.TabIndex = 17
        Me.DataGridCatalogo.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaCatalogo})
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
        'TablaCatalogo
        '
        Me.TablaCatalogo.DataGrid = Me.DataGridCatalogo
        Me.TablaCatalogo.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.codigoarticulo, Me.articulo, Me.codigofamilia, Me.codigoiva, Me.aportesergas, Me.aporteusuario, Me.duracion, Me.tejidoplano, Me.articulopropio, Me.descripcion, Me.adaptacion})
        Me.TablaCatalogo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaCatalogo.MappingName = "TablaCatalogo"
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
        'codigofamilia
        '
        Me.codigofamilia.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.codigofamilia.Format = ""
        Me.codigofamilia.FormatInfo = Nothing
        Me.codigofamilia.HeaderText = "FAMILIA"
        Me.codigofamilia.MappingName = "codigofamilia"
        Me.codigofamilia.Width = 75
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
        'aportesergas
        '
        Me.aportesergas.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.aportesergas.Format = ""
        Me.aportesergas.FormatInfo = Nothing
        Me.aportesergas.HeaderText = "SERGAS"
        Me.aportesergas.MappingName = "aportesergas"
        Me.aportesergas.Width = 75
        '
        'aporteusuario
        '
        Me.aporteusuario.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.aporteusuario.Format = ""
        Me.aporteusuario.FormatInfo = Nothing
        Me.aporteusuario.HeaderText = "USUARIO"
        Me.aporteusuario.MappingName = "aporteusuario"
        Me.aporteusuario.Width = 75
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
        'tejidoplano
        '
        Me.tejidoplano.Format = ""
        Me.tejidoplano.FormatInfo = Nothing
        Me.tejidoplano.HeaderText = "T.PLANO"
        Me.tejidoplano.MappingName = "tejidoplano"
        Me.tejidoplano.Width = 75
        '
        'articulopropio
        '
        Me.articulopropio.HeaderText = "PROPIO"
        Me.articulopropio.MappingName = "articulopropio"
        Me.articulopropio.Width = 75
        '
        'descripcion
        '
        Me.descripcion.Format = ""
        Me.descripcion.FormatInfo = Nothing
        Me.descripcion.HeaderText = "DESCRIPCION"
        Me.descripcion.MappingName = "descripcion"
        Me.descripcion.Width = 200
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
        Me.BotonNuevo.TabIndex = 11
        Me.BotonNuevo.Text = "Nuevo"
        '
        'BotonGrabar
        '
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonGrabar.Location = New System.Drawing.Point(87, 546)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(70, 31)
        Me.BotonGrabar.TabIndex = 12
        Me.BotonGrabar.Text = "Grabar"
        '
        'BotonEliminar
        '
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEliminar.Location = New System.Drawing.Point(163, 546)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(70, 31)
        Me.BotonEliminar.TabIndex = 13
        Me.BotonEliminar.Text = "Eliminar"
        '
        'BotonEstadisticas
        '
        Me.BotonEstadisticas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEstadisticas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonEstadisticas.Location = New System.Drawing.Point(239, 546)
        Me.BotonEstadisticas.Name = "BotonEstadisticas"
        Me.BotonEstadisticas.Size = New System.Drawing.Size(86, 31)
        Me.BotonEstadisticas.TabIndex = 14
        Me.BotonEstadisticas.Text = "Estadísticas"
        '
        'BotonFicha
        '
        Me.BotonFicha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BotonFicha.Location = New System.Drawing.Point(331, 546)
        Me.BotonFicha.Name = "BotonFicha"
        Me.BotonFicha.Size = New System.Drawing.Size(86, 31)
        Me.BotonFicha.TabIndex = 15
        Me.BotonFicha.Text = "Ficha técnica"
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
        Me.TextCampoBuscado.TabIndex = 16
        '
        'Catalogo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(960, 592)
        Me.Controls.Add(Me.TextCampoBuscado)
        Me.Controls.Add(Me.DataGridCatalogo)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Controls.Add(Me.BotonEstadisticas)
        Me.Controls.Add(Me.BotonFicha)
        Me.Controls.Add(Me.TextCodigo)
        Me.Controls.Add(Me.TextArticulo)
        Me.Controls.Add(Me.TextDescripcion)
        Me.Controls.Add(Me.ComboFamilia)
        Me.Controls.Add(Me.ComboIva)
        Me.Controls.Add(Me.TextAporteSergas)
        Me.Controls.Add(Me.TextAporteUsuario)
        Me.Controls.Add(Me.TextDuracion)
        Me.Controls.Add(Me.ComboTejidoPlano)
        Me.Controls.Add(Me.TextAdaptacion)
        Me.Controls.Add(Me.CheckPropio)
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
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Name = "Catalogo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Catálogo (2013 - 2022)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridCatalogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
