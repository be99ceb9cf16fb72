Partial Class Albaranes
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Albaranes))
        Me.DataGridAlbaranes = New System.Windows.Forms.DataGrid()
        Me.MenuGrid = New System.Windows.Forms.ContextMenu()
        Me.MenuAnchoPorDefecto = New System.Windows.Forms.MenuItem()
        Me.MenuGuardar = New System.Windows.Forms.MenuItem()
        Me.TablaAlbaranes = New System.Windows.Forms.DataGridTableStyle()
        Me.indicealbaran = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.serie = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.albaran = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechaalbaran = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.seleccionada = New System.Windows.Forms.DataGridBoolColumn()
        Me.serief = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.factura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechafactura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.mifactura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.mifechafactura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.pagado = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigocliente = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigopago = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.detalles = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigovendedor = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechaprescripcion = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigomedico = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.sergas = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.minusvalia = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.enviada = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechaenvio = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechaentrada = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.expediente = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.detallesfactura = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.bitrep = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigorepresentante = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechacece = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechaceor = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fecharere = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechareor = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechareinde = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechareinor = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.reint_endos = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fp_aporte = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fechadeclaracion = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.BotonFacturar = New System.Windows.Forms.Button()
        Me.BotonImprimir = New System.Windows.Forms.Button()
        Me.BotonEliminar = New System.Windows.Forms.Button()
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.BotonNuevo = New System.Windows.Forms.Button()
        Me.LabelDetalles = New System.Windows.Forms.Label()
        Me.DataGridLineas = New System.Windows.Forms.DataGrid()
        Me.TablaLineas = New System.Windows.Forms.DataGridTableStyle()
        Me.indice = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.Lindicealbaran = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.CODIGO = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.articulo = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.unidades = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.aportesergas = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.codigoiva = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.lote = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.referencia = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.lado = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.descuento = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.fichatecnica = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.aporte_u = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.GrupoLineas = New System.Windows.Forms.GroupBox()
        Me.BotonEscandallo = New System.Windows.Forms.Button()
        Me.BotonLote = New System.Windows.Forms.Button()
        Me.LabelBarras = New System.Windows.Forms.Label()
        Me.BotonBarras = New System.Windows.Forms.Button()
        Me.BotonFicha = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextAporte = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBase = New System.Windows.Forms.TextBox()
        Me.TextDescuento = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextSergas = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextReferencia = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextLote = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboLado = New System.Windows.Forms.ComboBox()
        Me.BotonEliminarLinea = New System.Windows.Forms.Button()
        Me.BotonNuevaLinea = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelUnidades = New System.Windows.Forms.Label()
        Me.LabelArticulo = New System.Windows.Forms.Label()
        Me.LabelCodigo = New System.Windows.Forms.Label()
        Me.ComboIva = New System.Windows.Forms.ComboBox()
        Me.TextPVP = New System.Windows.Forms.TextBox()
        Me.TextUnidades = New System.Windows.Forms.TextBox()
        Me.TextArticulo = New System.Windows.Forms.TextBox()
        Me.MenuSergas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SeleccionarDescripciónSergasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCodigoArticulo = New System.Windows.Forms.TextBox()
        Me.BotonBuscarArticulo = New System.Windows.Forms.Button()
        Me.GroupBoxAlbaran = New System.Windows.Forms.GroupBox()
        Me.TextSerieF = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.BotonSerie = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ComboFPAporte = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboDoc = New System.Windows.Forms.ComboBox()
        Me.BotonFechas = New System.Windows.Forms.Button()
        Me.LabelCodRepresentante = New System.Windows.Forms.Label()
        Me.LabelRepresentante = New System.Windows.Forms.Label()
        Me.BotonRepresentante = New System.Windows.Forms.Button()
        Me.CheckRepresentante = New System.Windows.Forms.CheckBox()
        Me.TextDetallesFactura = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.BotonMedicos = New System.Windows.Forms.Button()
        Me.TextExpediente = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboTecnico = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextFechaEntrada = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextFechaEnvio = New System.Windows.Forms.MaskedTextBox()
        Me.CheckTramitado = New System.Windows.Forms.CheckBox()
        Me.BotonHistorico = New System.Windows.Forms.Button()
        Me.CheckMinusvalia = New System.Windows.Forms.CheckBox()
        Me.CheckSergas = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboMedicos = New System.Windows.Forms.ComboBox()
        Me.TextPrescripcion = New System.Windows.Forms.MaskedTextBox()
        Me.TextFechaFactura = New System.Windows.Forms.MaskedTextBox()
        Me.TextFecha = New System.Windows.Forms.MaskedTextBox()
        Me.LabelPrescripcion = New System.Windows.Forms.Label()
        Me.BotonBuscarCliente1 = New System.Windows.Forms.Button()
        Me.TextAlbaran = New System.Windows.Forms.TextBox()
        Me.LabelNombre = New System.Windows.Forms.Label()
        Me.TextSerie = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelPVP = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelCodigoCliente = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextCodigoCliente = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboCobrado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboPVP = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextDetalles = New System.Windows.Forms.TextBox()
        Me.TextFactura = New System.Windows.Forms.TextBox()
        Me.ComboFormaPago = New System.Windows.Forms.ComboBox()
        Me.LabelAlbaran = New System.Windows.Forms.Label()
        Me.InformeHistorico = New System.Windows.Forms.RichTextBox()
        Me.GrupoOpciones = New System.Windows.Forms.GroupBox()
        Me.OpcionPresup = New System.Windows.Forms.RadioButton()
        Me.OpcionCliente = New System.Windows.Forms.RadioButton()
        Me.OpcionFactura = New System.Windows.Forms.RadioButton()
        Me.OpcionAlbaran = New System.Windows.Forms.RadioButton()
        Me.GrupoFecha = New System.Windows.Forms.GroupBox()
        Me.BotonMenos = New System.Windows.Forms.Button()
        Me.BotonMas = New System.Windows.Forms.Button()
        Me.TextAño = New System.Windows.Forms.TextBox()
        Me.CheckAño = New System.Windows.Forms.CheckBox()
        Me.CheckMes = New System.Windows.Forms.CheckBox()
        Me.ComboMes = New System.Windows.Forms.ComboBox()
        Me.BarraEstado = New System.Windows.Forms.StatusBar()
        Me.Vendedor = New System.Windows.Forms.StatusBarPanel()
        Me.Stock = New System.Windows.Forms.StatusBarPanel()
        Me.Base = New System.Windows.Forms.StatusBarPanel()
        Me.Ivas = New System.Windows.Forms.StatusBarPanel()
        Me.Total = New System.Windows.Forms.StatusBarPanel()
        Me.Posicion = New System.Windows.Forms.StatusBarPanel()
        Me.TFacturasP = New System.Windows.Forms.StatusBarPanel()
        Me.TAlbaranes = New System.Windows.Forms.StatusBarPanel()
        Me.TFacturas = New System.Windows.Forms.StatusBarPanel()
        Me.SF = New System.Windows.Forms.StatusBarPanel()
        Me.Dif = New System.Windows.Forms.StatusBarPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelTAC = New System.Windows.Forms.Label()
        Me.LabelIAC = New System.Windows.Forms.Label()
        Me.LabelBAC = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LabelTOC = New System.Windows.Forms.Label()
        Me.LabelTO = New System.Windows.Forms.Label()
        Me.LabelTS = New System.Windows.Forms.Label()
        Me.LabelIOC = New System.Windows.Forms.Label()
        Me.LabelIO = New System.Windows.Forms.Label()
        Me.LabelIS = New System.Windows.Forms.Label()
        Me.LabelBOC = New System.Windows.Forms.Label()
        Me.LabelBO = New System.Windows.Forms.Label()
        Me.LabelBS = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LabelIva = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BotonMarcar = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextFiltro = New System.Windows.Forms.TextBox()
        Me.ComboBuscar = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BotonReset = New System.Windows.Forms.Button()
        Me.BotonDesmarcarTodo = New System.Windows.Forms.Button()
        Me.BotonTicket = New System.Windows.Forms.Button()
        CType(Me.DataGridAlbaranes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridLineas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoLineas.SuspendLayout()
        Me.MenuSergas.SuspendLayout()
        Me.GroupBoxAlbaran.SuspendLayout()
        Me.GrupoOpciones.SuspendLayout()
        Me.GrupoFecha.SuspendLayout()
        CType(Me.Vendedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Base, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ivas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Total, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Posicion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TFacturasP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TAlbaranes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TFacturas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        'DataGridAlbaranes
        Me.DataGridAlbaranes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridAlbaranes.ContextMenu = Me.MenuGrid
        Me.DataGridAlbaranes.DataMember = ""
        Me.DataGridAlbaranes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridAlbaranes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridAlbaranes.Location = New System.Drawing.Point(528, 82)
        Me.DataGridAlbaranes.Name = "DataGridAlbaranes"
        Me.DataGridAlbaranes.ReadOnly = True
        Me.DataGridAlbaranes.Size = New System.Drawing.Size(642, 503)
        Me.DataGridAlbaranes.TabIndex = 46
        Me.DataGridAlbaranes.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaAlbaranes})
        'MenuGrid
        Me.MenuGrid.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAnchoPorDefecto, Me.MenuGuardar})
        'MenuAnchoPorDefecto
        Me.MenuAnchoPorDefecto.Index = 0
        Me.MenuAnchoPorDefecto.Text = "Ancho por defecto"
        'MenuGuardar
        Me.MenuGuardar.Index = 1
        Me.MenuGuardar.Text = "Guardar anchos"
        'TablaAlbaranes
        Me.TablaAlbaranes.DataGrid = Me.DataGridAlbaranes
        Me.TablaAlbaranes.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.indicealbaran, Me.serie, Me.albaran, Me.fechaalbaran, Me.seleccionada, Me.serief, Me.factura, Me.fechafactura, Me.mifactura, Me.mifechafactura, Me.nombre, Me.pagado, Me.codigocliente, Me.codigopago, Me.detalles, Me.codigovendedor, Me.fechaprescripcion, Me.codigomedico, Me.sergas, Me.minusvalia, Me.enviada, Me.fechaenvio, Me.fechaentrada, Me.expediente, Me.detallesfactura, Me.bitrep, Me.codigorepresentante, Me.fechacece, Me.fechaceor, Me.fecharere, Me.fechareor, Me.fechareinde, Me.fechareinor, Me.reint_endos, Me.fp_aporte, Me.fechadeclaracion})
        Me.TablaAlbaranes.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaAlbaranes.MappingName = "TablaAlbaranes"
        'indicealbaran
        Me.indicealbaran.Format = ""
        Me.indicealbaran.FormatInfo = Nothing
        Me.indicealbaran.HeaderText = "INDICE"
        Me.indicealbaran.MappingName = "indice"
        Me.indicealbaran.Width = 75
        'serie
        Me.serie.Format = ""
        Me.serie.FormatInfo = Nothing
        Me.serie.HeaderText = "SE."
        Me.serie.MappingName = "serie"
        Me.serie.Width = 75
        'albaran
        Me.albaran.Format = ""
        Me.albaran.FormatInfo = Nothing
        Me.albaran.HeaderText = "ALBARAN"
        Me.albaran.MappingName = "albaran"
        Me.albaran.Width = 75
        'fechaalbaran
        Me.fechaalbaran.Format = ""
        Me.fechaalbaran.FormatInfo = Nothing
        Me.fechaalbaran.HeaderText = "F.ALBARAN"
        Me.fechaalbaran.MappingName = "fechaalbaran"
        Me.fechaalbaran.Width = 75
        'seleccionada
        Me.seleccionada.HeaderText = "SEL"
        Me.seleccionada.MappingName = "seleccionada"
        Me.seleccionada.Width = 75
        'serief
        Me.serief.Format = ""
        Me.serief.FormatInfo = Nothing
        Me.serief.HeaderText = "SER.FAC."
        Me.serief.MappingName = "serief"
        Me.serief.Width = 75
        'factura
        Me.factura.Format = ""
        Me.factura.FormatInfo = Nothing
        Me.factura.HeaderText = "FACTURA"
        Me.factura.MappingName = "factura"
        Me.factura.Width = 75
        'fechafactura
        Me.fechafactura.Format = ""
        Me.fechafactura.FormatInfo = Nothing
        Me.fechafactura.HeaderText = "F.FACTURA"
        Me.fechafactura.MappingName = "fechafactura"
        Me.fechafactura.Width = 75
        'mifactura
        Me.mifactura.Format = ""
        Me.mifactura.FormatInfo = Nothing
        Me.mifactura.HeaderText = "MI FACTURA"
        Me.mifactura.MappingName = "mifactura"
        Me.mifactura.Width = 75
        'mifechafactura
        Me.mifechafactura.Format = ""
        Me.mifechafactura.FormatInfo = Nothing
        Me.mifechafactura.HeaderText = "MI F.FACTURA"
        Me.mifechafactura.MappingName = "mifechafactura"
        Me.mifechafactura.Width = 150
        'nombre
        Me.nombre.Format = ""
        Me.nombre.FormatInfo = Nothing
        Me.nombre.HeaderText = "NOMBRE"
        Me.nombre.MappingName = "nombre"
        Me.nombre.Width = 200
        'pagado
        Me.pagado.Format = ""
        Me.pagado.FormatInfo = Nothing
        Me.pagado.HeaderText = "PAG."
        Me.pagado.MappingName = "pagado"
        Me.pagado.Width = 75
        'codigocliente
        Me.codigocliente.Format = ""
        Me.codigocliente.FormatInfo = Nothing
        Me.codigocliente.HeaderText = "COD"
        Me.codigocliente.MappingName = "codigocliente"
        Me.codigocliente.Width = 75
        'codigopago
        Me.codigopago.Format = ""
        Me.codigopago.FormatInfo = Nothing
        Me.codigopago.HeaderText = "F.PAGO"
        Me.codigopago.MappingName = "codigopago"
        Me.codigopago.Width = 75
        'detalles
        Me.detalles.Format = ""
        Me.detalles.FormatInfo = Nothing
        Me.detalles.HeaderText = "DETALLES"
        Me.detalles.MappingName = "detalles"
        Me.detalles.Width = 75
        'codigovendedor
        Me.codigovendedor.Format = ""
        Me.codigovendedor.FormatInfo = Nothing
        Me.codigovendedor.HeaderText = "VED."
        Me.codigovendedor.MappingName = "codigovendedor"
        Me.codigovendedor.Width = 75
        'fechaprescripcion
        Me.fechaprescripcion.Format = ""
        Me.fechaprescripcion.FormatInfo = Nothing
        Me.fechaprescripcion.HeaderText = "F.PRESC."
        Me.fechaprescripcion.MappingName = "fechaprescripcion"
        Me.fechaprescripcion.Width = 75
        'codigomedico
        Me.codigomedico.Format = ""
        Me.codigomedico.FormatInfo = Nothing
        Me.codigomedico.HeaderText = "MEDICO"
        Me.codigomedico.MappingName = "codigomedico"
        Me.codigomedico.Width = 0
        'sergas
        Me.sergas.Format = ""
        Me.sergas.FormatInfo = Nothing
        Me.sergas.HeaderText = "SERGAS"
        Me.sergas.MappingName = "sergas"
        Me.sergas.Width = 75
        'minusvalia
        Me.minusvalia.Format = ""
        Me.minusvalia.FormatInfo = Nothing
        Me.minusvalia.HeaderText = "MIN"
        Me.minusvalia.MappingName = "minusvalia"
        Me.minusvalia.Width = 75
        'enviada
        Me.enviada.Format = ""
        Me.enviada.FormatInfo = Nothing
        Me.enviada.HeaderText = "ENVIADA"
        Me.enviada.MappingName = "enviada"
        Me.enviada.Width = 0
        'fechaenvio
        Me.fechaenvio.Format = ""
        Me.fechaenvio.FormatInfo = Nothing
        Me.fechaenvio.HeaderText = "F.ENVÍO"
        Me.fechaenvio.MappingName = "fechaenvio"
        Me.fechaenvio.Width = 75
        'fechaentrada
        Me.fechaentrada.Format = ""
        Me.fechaentrada.FormatInfo = Nothing
        Me.fechaentrada.HeaderText = "F.ENTRADA"
        Me.fechaentrada.MappingName = "fechaentrada"
        Me.fechaentrada.Width = 75
        'expediente
        Me.expediente.Format = ""
        Me.expediente.FormatInfo = Nothing
        Me.expediente.HeaderText = "EXPEDIENTE"
        Me.expediente.MappingName = "expediente"
        Me.expediente.Width = 75
        'detallesfactura
        Me.detallesfactura.Format = ""
        Me.detallesfactura.FormatInfo = Nothing
        Me.detallesfactura.HeaderText = "DETALLES FACTURA"
        Me.detallesfactura.MappingName = "detallesfactura"
        Me.detallesfactura.Width = 75
        'bitrep
        Me.bitrep.Format = ""
        Me.bitrep.FormatInfo = Nothing
        Me.bitrep.HeaderText = "BITREP"
        Me.bitrep.MappingName = "bitrep"
        Me.bitrep.Width = 0
        'codigorepresentante
        Me.codigorepresentante.Format = ""
        Me.codigorepresentante.FormatInfo = Nothing
        Me.codigorepresentante.HeaderText = "REPRESENTANTE"
        Me.codigorepresentante.MappingName = "codigorepresentante"
        Me.codigorepresentante.Width = 75
        'fechacece
        Me.fechacece.Format = ""
        Me.fechacece.FormatInfo = Nothing
        Me.fechacece.HeaderText = "FECHA CESION REPR."
        Me.fechacece.MappingName = "fechacece"
        Me.fechacece.Width = 0
        'fechaceor
        Me.fechaceor.Format = ""
        Me.fechaceor.FormatInfo = Nothing
        Me.fechaceor.HeaderText = "FECHA CESION ORTOP."
        Me.fechaceor.MappingName = "fechaceor"
        Me.fechaceor.Width = 0
        'fecharere
        Me.fecharere.Format = ""
        Me.fecharere.FormatInfo = Nothing
        Me.fecharere.HeaderText = "FECHA REPRESENTACION REP."
        Me.fecharere.MappingName = "fecharere"
        Me.fecharere.Width = 0
        'fechareor
        Me.fechareor.Format = ""
        Me.fechareor.FormatInfo = Nothing
        Me.fechareor.HeaderText = "FECHA REPRE. ORTOP."
        Me.fechareor.MappingName = "fechareor"
        Me.fechareor.Width = 0
        'fechareinde
        Me.fechareinde.Format = ""
        Me.fechareinde.FormatInfo = Nothing
        Me.fechareinde.HeaderText = "FECHA DEVOLUCION"
        Me.fechareinde.MappingName = "fechareinde"
        Me.fechareinde.Width = 0
        'fechareinor
        Me.fechareinor.Format = ""
        Me.fechareinor.FormatInfo = Nothing
        Me.fechareinor.HeaderText = "FECHA REINT. ORTOP."
        Me.fechareinor.MappingName = "fechareinor"
        Me.fechareinor.Width = 0
        'reint_endos
        Me.reint_endos.Format = ""
        Me.reint_endos.FormatInfo = Nothing
        Me.reint_endos.HeaderText = "DOCUM."
        Me.reint_endos.MappingName = "reint_endos"
        Me.reint_endos.Width = 75
        'fp_aporte
        Me.fp_aporte.Format = ""
        Me.fp_aporte.FormatInfo = Nothing
        Me.fp_aporte.HeaderText = "FPAGO_U"
        Me.fp_aporte.MappingName = "fp_aporte"
        Me.fp_aporte.Width = 75
        'fechadeclaracion
        Me.fechadeclaracion.Format = ""
        Me.fechadeclaracion.FormatInfo = Nothing
        Me.fechadeclaracion.HeaderText = "F_DECL."
        Me.fechadeclaracion.MappingName = "fechadeclaracion"
        Me.fechadeclaracion.Width = 75
        'BotonFacturar
        Me.BotonFacturar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonFacturar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonFacturar.Image = CType(resources.GetObject("BotonFacturar.Image"), System.Drawing.Image)
        Me.BotonFacturar.Location = New System.Drawing.Point(262, 705)
        Me.BotonFacturar.Name = "BotonFacturar"
        Me.BotonFacturar.Size = New System.Drawing.Size(33, 31)
        Me.BotonFacturar.TabIndex = 26
        'BotonImprimir
        Me.BotonImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonImprimir.ForeColor = System.Drawing.Color.Transparent
        Me.BotonImprimir.Image = CType(resources.GetObject("BotonImprimir.Image"), System.Drawing.Image)
        Me.BotonImprimir.Location = New System.Drawing.Point(135, 705)
        Me.BotonImprimir.Name = "BotonImprimir"
        Me.BotonImprimir.Size = New System.Drawing.Size(33, 31)
        Me.BotonImprimir.TabIndex = 25
        'BotonEliminar
        Me.BotonEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonEliminar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonEliminar.Image = CType(resources.GetObject("BotonEliminar.Image"), System.Drawing.Image)
        Me.BotonEliminar.Location = New System.Drawing.Point(94, 705)
        Me.BotonEliminar.Name = "BotonEliminar"
        Me.BotonEliminar.Size = New System.Drawing.Size(33, 31)
        Me.BotonEliminar.TabIndex = 24
        'BotonGrabar
        Me.BotonGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonGrabar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonGrabar.Image = CType(resources.GetObject("BotonGrabar.Image"), System.Drawing.Image)
        Me.BotonGrabar.Location = New System.Drawing.Point(53, 705)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(33, 31)
        Me.BotonGrabar.TabIndex = 22
        'BotonNuevo
        Me.BotonNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonNuevo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonNuevo.Image = CType(resources.GetObject("BotonNuevo.Image"), System.Drawing.Image)
        Me.BotonNuevo.Location = New System.Drawing.Point(12, 705)
        Me.BotonNuevo.Name = "BotonNuevo"
        Me.BotonNuevo.Size = New System.Drawing.Size(33, 31)
        Me.BotonNuevo.TabIndex = 23
        'LabelDetalles
        Me.LabelDetalles.AutoSize = True
        Me.LabelDetalles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDetalles.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelDetalles.Location = New System.Drawing.Point(8, 183)
        Me.LabelDetalles.Name = "LabelDetalles"
        Me.LabelDetalles.Size = New System.Drawing.Size(47, 16)
        Me.LabelDetalles.TabIndex = 33
        Me.LabelDetalles.Text = "Detalles"
        'DataGridLineas
        Me.DataGridLineas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridLineas.ContextMenu = Me.MenuGrid
        Me.DataGridLineas.DataMember = ""
        Me.DataGridLineas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridLineas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridLineas.Location = New System.Drawing.Point(10, 347)
        Me.DataGridLineas.Name = "DataGridLineas"
        Me.DataGridLineas.ReadOnly = True
        Me.DataGridLineas.Size = New System.Drawing.Size(508, 193)
        Me.DataGridLineas.TabIndex = 65
        Me.DataGridLineas.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.TablaLineas})
        'TablaLineas
        Me.TablaLineas.DataGrid = Me.DataGridLineas
        Me.TablaLineas.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.indice, Me.Lindicealbaran, Me.CODIGO, Me.articulo, Me.unidades, Me.precio, Me.aportesergas, Me.codigoiva, Me.lote, Me.referencia, Me.lado, Me.descuento, Me.fichatecnica, Me.aporte_u})
        Me.TablaLineas.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.TablaLineas.MappingName = "TablaLineas"
        'indice
        Me.indice.Format = ""
        Me.indice.FormatInfo = Nothing
        Me.indice.HeaderText = "IND."
        Me.indice.MappingName = "indice"
        Me.indice.Width = 75
        'Lindicealbaran
        Me.Lindicealbaran.Format = ""
        Me.Lindicealbaran.FormatInfo = Nothing
        Me.Lindicealbaran.HeaderText = "IALB"
        Me.Lindicealbaran.MappingName = "indicealbaran"
        Me.Lindicealbaran.Width = 75
        'CODIGO
        Me.CODIGO.Format = ""
        Me.CODIGO.FormatInfo = Nothing
        Me.CODIGO.HeaderText = "CODIGO"
        Me.CODIGO.MappingName = "codigoarticulo"
        Me.CODIGO.Width = 75
        'articulo
        Me.articulo.Format = ""
        Me.articulo.FormatInfo = Nothing
        Me.articulo.HeaderText = "ARTICULO"
        Me.articulo.MappingName = "articulo"
        Me.articulo.Width = 75
        'unidades
        Me.unidades.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.unidades.Format = ""
        Me.unidades.FormatInfo = Nothing
        Me.unidades.HeaderText = "UDS"
        Me.unidades.MappingName = "unidades"
        Me.unidades.Width = 75
        'precio
        Me.precio.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.precio.Format = ""
        Me.precio.FormatInfo = Nothing
        Me.precio.HeaderText = "PVP"
        Me.precio.MappingName = "precio"
        Me.precio.Width = 75
        'aportesergas
        Me.aportesergas.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.aportesergas.Format = ""
        Me.aportesergas.FormatInfo = Nothing
        Me.aportesergas.HeaderText = "A.SERGAS"
        Me.aportesergas.MappingName = "aportesergas"
        Me.aportesergas.Width = 75
        'codigoiva
        Me.codigoiva.Format = ""
        Me.codigoiva.FormatInfo = Nothing
        Me.codigoiva.HeaderText = "IVA"
        Me.codigoiva.MappingName = "codigoiva"
        Me.codigoiva.Width = 75
        'lote
        Me.lote.Format = ""
        Me.lote.FormatInfo = Nothing
        Me.lote.HeaderText = "LOTE"
        Me.lote.MappingName = "lote"
        Me.lote.Width = 75
        'referencia
        Me.referencia.Format = ""
        Me.referencia.FormatInfo = Nothing
        Me.referencia.HeaderText = "REFERENCIA"
        Me.referencia.MappingName = "referencia"
        Me.referencia.Width = 75
        'lado
        Me.lado.Format = ""
        Me.lado.FormatInfo = Nothing
        Me.lado.HeaderText = "LADO"
        Me.lado.MappingName = "lado"
        Me.lado.Width = 75
        'descuento
        Me.descuento.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.descuento.Format = ""
        Me.descuento.FormatInfo = Nothing
        Me.descuento.HeaderText = "DTO."
        Me.descuento.MappingName = "descuento"
        Me.descuento.Width = 75
        'fichatecnica
        Me.fichatecnica.Format = ""
        Me.fichatecnica.FormatInfo = Nothing
        Me.fichatecnica.HeaderText = "F. TÉCNICA"
        Me.fichatecnica.MappingName = "fichatecnica"
        Me.fichatecnica.Width = 75
        'aporte_u
        Me.aporte_u.Format = ""
        Me.aporte_u.FormatInfo = Nothing
        Me.aporte_u.HeaderText = "APORTE_U"
        Me.aporte_u.MappingName = "aporte_u"
        Me.aporte_u.Width = 0
        'GrupoLineas
        Me.GrupoLineas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrupoLineas.Controls.Add(Me.BotonEscandallo)
        Me.GrupoLineas.Controls.Add(Me.BotonLote)
        Me.GrupoLineas.Controls.Add(Me.LabelBarras)
        Me.GrupoLineas.Controls.Add(Me.BotonBarras)
        Me.GrupoLineas.Controls.Add(Me.BotonFicha)
        Me.GrupoLineas.Controls.Add(Me.Label27)
        Me.GrupoLineas.Controls.Add(Me.TextAporte)
        Me.GrupoLineas.Controls.Add(Me.Label26)
        Me.GrupoLineas.Controls.Add(Me.TextBase)
        Me.GrupoLineas.Controls.Add(Me.TextDescuento)
        Me.GrupoLineas.Controls.Add(Me.Label8)
        Me.GrupoLineas.Controls.Add(Me.Label21)
        Me.GrupoLineas.Controls.Add(Me.TextSergas)
        Me.GrupoLineas.Controls.Add(Me.Label20)
        Me.GrupoLineas.Controls.Add(Me.TextReferencia)
        Me.GrupoLineas.Controls.Add(Me.Label16)
        Me.GrupoLineas.Controls.Add(Me.TextLote)
        Me.GrupoLineas.Controls.Add(Me.Label14)
        Me.GrupoLineas.Controls.Add(Me.ComboLado)
        Me.GrupoLineas.Controls.Add(Me.BotonEliminarLinea)
        Me.GrupoLineas.Controls.Add(Me.BotonNuevaLinea)
        Me.GrupoLineas.Controls.Add(Me.Label10)
        Me.GrupoLineas.Controls.Add(Me.Label3)
        Me.GrupoLineas.Controls.Add(Me.LabelUnidades)
        Me.GrupoLineas.Controls.Add(Me.LabelArticulo)
        Me.GrupoLineas.Controls.Add(Me.LabelCodigo)
        Me.GrupoLineas.Controls.Add(Me.ComboIva)
        Me.GrupoLineas.Controls.Add(Me.TextPVP)
        Me.GrupoLineas.Controls.Add(Me.TextUnidades)
        Me.GrupoLineas.Controls.Add(Me.TextArticulo)
        Me.GrupoLineas.Controls.Add(Me.TextCodigoArticulo)
        Me.GrupoLineas.Controls.Add(Me.BotonBuscarArticulo)
        Me.GrupoLineas.Location = New System.Drawing.Point(10, 546)
        Me.GrupoLineas.Name = "GrupoLineas"
        Me.GrupoLineas.Size = New System.Drawing.Size(508, 153)
        Me.GrupoLineas.TabIndex = 66
        Me.GrupoLineas.TabStop = False
        'BotonEscandallo
        Me.BotonEscandallo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonEscandallo.Image = CType(resources.GetObject("BotonEscandallo.Image"), System.Drawing.Image)
        Me.BotonEscandallo.Location = New System.Drawing.Point(234, 12)
        Me.BotonEscandallo.Name = "BotonEscandallo"
        Me.BotonEscandallo.Size = New System.Drawing.Size(33, 28)
        Me.BotonEscandallo.TabIndex = 128
        'BotonLote
        Me.BotonLote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonLote.ForeColor = System.Drawing.Color.Transparent
        Me.BotonLote.Image = CType(resources.GetObject("BotonLote.Image"), System.Drawing.Image)
        Me.BotonLote.Location = New System.Drawing.Point(241, 117)
        Me.BotonLote.Name = "BotonLote"
        Me.BotonLote.Size = New System.Drawing.Size(33, 28)
        Me.BotonLote.TabIndex = 127
        'LabelBarras
        Me.LabelBarras.AutoSize = True
        Me.LabelBarras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBarras.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelBarras.Location = New System.Drawing.Point(390, 26)
        Me.LabelBarras.Name = "LabelBarras"
        Me.LabelBarras.Size = New System.Drawing.Size(40, 13)
        Me.LabelBarras.TabIndex = 126
        Me.LabelBarras.Text = "Código"
        Me.LabelBarras.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'BotonBarras
        Me.BotonBarras.ForeColor = System.Drawing.Color.Transparent
        Me.BotonBarras.Image = CType(resources.GetObject("BotonBarras.Image"), System.Drawing.Image)
        Me.BotonBarras.Location = New System.Drawing.Point(351, 12)
        Me.BotonBarras.Name = "BotonBarras"
        Me.BotonBarras.Size = New System.Drawing.Size(33, 28)
        Me.BotonBarras.TabIndex = 125
        Me.BotonBarras.Visible = False
        'BotonFicha
        Me.BotonFicha.Enabled = False
        Me.BotonFicha.ForeColor = System.Drawing.Color.Transparent
        Me.BotonFicha.Image = CType(resources.GetObject("BotonFicha.Image"), System.Drawing.Image)
        Me.BotonFicha.Location = New System.Drawing.Point(471, 40)
        Me.BotonFicha.Name = "BotonFicha"
        Me.BotonFicha.Size = New System.Drawing.Size(33, 28)
        Me.BotonFicha.TabIndex = 124
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label27.Location = New System.Drawing.Point(397, 102)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 123
        Me.Label27.Text = "Aporte"
        'TextAporte
        Me.TextAporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAporte.Location = New System.Drawing.Point(441, 98)
        Me.TextAporte.MaxLength = 10
        Me.TextAporte.Name = "TextAporte"
        Me.TextAporte.Size = New System.Drawing.Size(63, 20)
        Me.TextAporte.TabIndex = 122
        Me.TextAporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label26.Location = New System.Drawing.Point(283, 75)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 121
        Me.Label26.Text = "Base"
        'TextBase
        Me.TextBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBase.Location = New System.Drawing.Point(320, 73)
        Me.TextBase.MaxLength = 10
        Me.TextBase.Name = "TextBase"
        Me.TextBase.Size = New System.Drawing.Size(63, 20)
        Me.TextBase.TabIndex = 23
        Me.TextBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TextDescuento
        Me.TextDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDescuento.Location = New System.Drawing.Point(179, 98)
        Me.TextDescuento.MaxLength = 2
        Me.TextDescuento.Name = "TextDescuento"
        Me.TextDescuento.Size = New System.Drawing.Size(41, 20)
        Me.TextDescuento.TabIndex = 26
        Me.TextDescuento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(140, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 119
        Me.Label8.Text = "Dto."
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label21.Location = New System.Drawing.Point(242, 102)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 13)
        Me.Label21.TabIndex = 99
        Me.Label21.Text = "Sergas (base)"
        'TextSergas
        Me.TextSergas.Enabled = False
        Me.TextSergas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSergas.Location = New System.Drawing.Point(320, 98)
        Me.TextSergas.MaxLength = 10
        Me.TextSergas.Name = "TextSergas"
        Me.TextSergas.Size = New System.Drawing.Size(63, 20)
        Me.TextSergas.TabIndex = 27
        Me.TextSergas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label20.Location = New System.Drawing.Point(280, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 96
        Me.Label20.Text = "Ref."
        'TextReferencia
        Me.TextReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextReferencia.Location = New System.Drawing.Point(320, 124)
        Me.TextReferencia.MaxLength = 100
        Me.TextReferencia.Name = "TextReferencia"
        Me.TextReferencia.Size = New System.Drawing.Size(184, 20)
        Me.TextReferencia.TabIndex = 29
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label16.Location = New System.Drawing.Point(21, 127)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 94
        Me.Label16.Text = "Lote"
        'TextLote
        Me.TextLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLote.Location = New System.Drawing.Point(71, 124)
        Me.TextLote.MaxLength = 100
        Me.TextLote.Name = "TextLote"
        Me.TextLote.Size = New System.Drawing.Size(164, 20)
        Me.TextLote.TabIndex = 28
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label14.Location = New System.Drawing.Point(21, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 92
        Me.Label14.Text = "Lado"
        'ComboLado
        Me.ComboLado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboLado.Location = New System.Drawing.Point(72, 72)
        Me.ComboLado.Name = "ComboLado"
        Me.ComboLado.Size = New System.Drawing.Size(98, 21)
        Me.ComboLado.TabIndex = 21
        'BotonEliminarLinea
        Me.BotonEliminarLinea.ForeColor = System.Drawing.Color.Transparent
        Me.BotonEliminarLinea.Image = CType(resources.GetObject("BotonEliminarLinea.Image"), System.Drawing.Image)
        Me.BotonEliminarLinea.Location = New System.Drawing.Point(273, 12)
        Me.BotonEliminarLinea.Name = "BotonEliminarLinea"
        Me.BotonEliminarLinea.Size = New System.Drawing.Size(33, 28)
        Me.BotonEliminarLinea.TabIndex = 30
        'BotonNuevaLinea
        Me.BotonNuevaLinea.ForeColor = System.Drawing.Color.Transparent
        Me.BotonNuevaLinea.Image = CType(resources.GetObject("BotonNuevaLinea.Image"), System.Drawing.Image)
        Me.BotonNuevaLinea.Location = New System.Drawing.Point(196, 12)
        Me.BotonNuevaLinea.Name = "BotonNuevaLinea"
        Me.BotonNuevaLinea.Size = New System.Drawing.Size(33, 28)
        Me.BotonNuevaLinea.TabIndex = 29
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label10.Location = New System.Drawing.Point(21, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 84
        Me.Label10.Text = "I.V.A."
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(397, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "PVP"
        'LabelUnidades
        Me.LabelUnidades.AutoSize = True
        Me.LabelUnidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnidades.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelUnidades.Location = New System.Drawing.Point(185, 76)
        Me.LabelUnidades.Name = "LabelUnidades"
        Me.LabelUnidades.Size = New System.Drawing.Size(35, 13)
        Me.LabelUnidades.TabIndex = 77
        Me.LabelUnidades.Text = "Unds."
        'LabelArticulo
        Me.LabelArticulo.AutoSize = True
        Me.LabelArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArticulo.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelArticulo.Location = New System.Drawing.Point(21, 50)
        Me.LabelArticulo.Name = "LabelArticulo"
        Me.LabelArticulo.Size = New System.Drawing.Size(44, 13)
        Me.LabelArticulo.TabIndex = 74
        Me.LabelArticulo.Text = "Artículo"
        'LabelCodigo
        Me.LabelCodigo.AutoSize = True
        Me.LabelCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodigo.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelCodigo.Location = New System.Drawing.Point(21, 26)
        Me.LabelCodigo.Name = "LabelCodigo"
        Me.LabelCodigo.Size = New System.Drawing.Size(40, 13)
        Me.LabelCodigo.TabIndex = 72
        Me.LabelCodigo.Text = "Código"
        'ComboIva
        Me.ComboIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboIva.Location = New System.Drawing.Point(71, 98)
        Me.ComboIva.Name = "ComboIva"
        Me.ComboIva.Size = New System.Drawing.Size(41, 21)
        Me.ComboIva.TabIndex = 25
        'TextPVP
        Me.TextPVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPVP.Location = New System.Drawing.Point(441, 73)
        Me.TextPVP.MaxLength = 10
        Me.TextPVP.Name = "TextPVP"
        Me.TextPVP.Size = New System.Drawing.Size(63, 20)
        Me.TextPVP.TabIndex = 24
        Me.TextPVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TextUnidades
        Me.TextUnidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextUnidades.Location = New System.Drawing.Point(224, 72)
        Me.TextUnidades.MaxLength = 10
        Me.TextUnidades.Name = "TextUnidades"
        Me.TextUnidades.Size = New System.Drawing.Size(41, 20)
        Me.TextUnidades.TabIndex = 22
        Me.TextUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TextArticulo
        Me.TextArticulo.ContextMenuStrip = Me.MenuSergas
        Me.TextArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextArticulo.Location = New System.Drawing.Point(72, 46)
        Me.TextArticulo.MaxLength = 1000
        Me.TextArticulo.Name = "TextArticulo"
        Me.TextArticulo.Size = New System.Drawing.Size(396, 20)
        Me.TextArticulo.TabIndex = 20
        'MenuSergas
        Me.MenuSergas.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuSergas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeleccionarDescripciónSergasToolStripMenuItem})
        Me.MenuSergas.Name = "MenuSergas"
        Me.MenuSergas.Size = New System.Drawing.Size(235, 26)
        'SeleccionarDescripciónSergasToolStripMenuItem
        Me.SeleccionarDescripciónSergasToolStripMenuItem.Name = "SeleccionarDescripciónSergasToolStripMenuItem"
        Me.SeleccionarDescripciónSergasToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SeleccionarDescripciónSergasToolStripMenuItem.Text = "Seleccionar descripción sergas"
        'TextCodigoArticulo
        Me.TextCodigoArticulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigoArticulo.Location = New System.Drawing.Point(72, 22)
        Me.TextCodigoArticulo.MaxLength = 25
        Me.TextCodigoArticulo.Name = "TextCodigoArticulo"
        Me.TextCodigoArticulo.Size = New System.Drawing.Size(118, 20)
        Me.TextCodigoArticulo.TabIndex = 19
        'BotonBuscarArticulo
        Me.BotonBuscarArticulo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonBuscarArticulo.Image = CType(resources.GetObject("BotonBuscarArticulo.Image"), System.Drawing.Image)
        Me.BotonBuscarArticulo.Location = New System.Drawing.Point(312, 12)
        Me.BotonBuscarArticulo.Name = "BotonBuscarArticulo"
        Me.BotonBuscarArticulo.Size = New System.Drawing.Size(33, 28)
        Me.BotonBuscarArticulo.TabIndex = 31
        'GroupBoxAlbaran
        Me.GroupBoxAlbaran.Controls.Add(Me.TextSerieF)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label31)
        Me.GroupBoxAlbaran.Controls.Add(Me.BotonSerie)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label30)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboFPAporte)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label19)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboDoc)
        Me.GroupBoxAlbaran.Controls.Add(Me.BotonFechas)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelCodRepresentante)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelRepresentante)
        Me.GroupBoxAlbaran.Controls.Add(Me.BotonRepresentante)
        Me.GroupBoxAlbaran.Controls.Add(Me.CheckRepresentante)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextDetallesFactura)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label28)
        Me.GroupBoxAlbaran.Controls.Add(Me.BotonMedicos)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextExpediente)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label24)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboTecnico)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label15)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFechaEntrada)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label9)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFechaEnvio)
        Me.GroupBoxAlbaran.Controls.Add(Me.CheckTramitado)
        Me.GroupBoxAlbaran.Controls.Add(Me.BotonHistorico)
        Me.GroupBoxAlbaran.Controls.Add(Me.CheckMinusvalia)
        Me.GroupBoxAlbaran.Controls.Add(Me.CheckSergas)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label2)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboMedicos)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextPrescripcion)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFechaFactura)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFecha)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelPrescripcion)
        Me.GroupBoxAlbaran.Controls.Add(Me.BotonBuscarCliente1)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextAlbaran)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelNombre)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextSerie)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label12)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelPVP)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label18)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelCodigoCliente)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label6)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextCodigoCliente)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label5)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label4)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboCobrado)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label1)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboPVP)
        Me.GroupBoxAlbaran.Controls.Add(Me.Label17)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextDetalles)
        Me.GroupBoxAlbaran.Controls.Add(Me.TextFactura)
        Me.GroupBoxAlbaran.Controls.Add(Me.ComboFormaPago)
        Me.GroupBoxAlbaran.Controls.Add(Me.LabelAlbaran)
        Me.GroupBoxAlbaran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAlbaran.Location = New System.Drawing.Point(9, 4)
        Me.GroupBoxAlbaran.Name = "GroupBoxAlbaran"
        Me.GroupBoxAlbaran.Size = New System.Drawing.Size(508, 337)
        Me.GroupBoxAlbaran.TabIndex = 67
        Me.GroupBoxAlbaran.TabStop = False
        'TextSerieF
        Me.TextSerieF.Enabled = False
        Me.TextSerieF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSerieF.Location = New System.Drawing.Point(72, 121)
        Me.TextSerieF.MaxLength = 3
        Me.TextSerieF.Name = "TextSerieF"
        Me.TextSerieF.Size = New System.Drawing.Size(41, 20)
        Me.TextSerieF.TabIndex = 176
        Me.TextSerieF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label31.Location = New System.Drawing.Point(9, 125)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 177
        Me.Label31.Text = "Serie fact."
        'BotonSerie
        Me.BotonSerie.ForeColor = System.Drawing.Color.Transparent
        Me.BotonSerie.Image = CType(resources.GetObject("BotonSerie.Image"), System.Drawing.Image)
        Me.BotonSerie.Location = New System.Drawing.Point(115, 9)
        Me.BotonSerie.Name = "BotonSerie"
        Me.BotonSerie.Size = New System.Drawing.Size(33, 28)
        Me.BotonSerie.TabIndex = 175
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label30.Location = New System.Drawing.Point(362, 150)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(74, 13)
        Me.Label30.TabIndex = 174
        Me.Label30.Text = "F.Pago aporte"
        'ComboFPAporte
        Me.ComboFPAporte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFPAporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFPAporte.Location = New System.Drawing.Point(443, 146)
        Me.ComboFPAporte.Name = "ComboFPAporte"
        Me.ComboFPAporte.Size = New System.Drawing.Size(56, 21)
        Me.ComboFPAporte.TabIndex = 173
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label19.Location = New System.Drawing.Point(151, 150)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 13)
        Me.Label19.TabIndex = 172
        Me.Label19.Text = "Documento"
        'ComboDoc
        Me.ComboDoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDoc.Items.AddRange(New Object() {"N/D", "Reintegro", "Endoso"})
        Me.ComboDoc.Location = New System.Drawing.Point(219, 146)
        Me.ComboDoc.Name = "ComboDoc"
        Me.ComboDoc.Size = New System.Drawing.Size(118, 21)
        Me.ComboDoc.TabIndex = 13
        'BotonFechas
        Me.BotonFechas.Enabled = False
        Me.BotonFechas.ForeColor = System.Drawing.Color.Transparent
        Me.BotonFechas.Image = CType(resources.GetObject("BotonFechas.Image"), System.Drawing.Image)
        Me.BotonFechas.Location = New System.Drawing.Point(466, 301)
        Me.BotonFechas.Name = "BotonFechas"
        Me.BotonFechas.Size = New System.Drawing.Size(33, 28)
        Me.BotonFechas.TabIndex = 21
        'LabelCodRepresentante
        Me.LabelCodRepresentante.AutoSize = True
        Me.LabelCodRepresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodRepresentante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCodRepresentante.Location = New System.Drawing.Point(150, 311)
        Me.LabelCodRepresentante.Name = "LabelCodRepresentante"
        Me.LabelCodRepresentante.Size = New System.Drawing.Size(13, 13)
        Me.LabelCodRepresentante.TabIndex = 169
        Me.LabelCodRepresentante.Text = "0"
        'LabelRepresentante
        Me.LabelRepresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRepresentante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRepresentante.Location = New System.Drawing.Point(180, 311)
        Me.LabelRepresentante.Name = "LabelRepresentante"
        Me.LabelRepresentante.Size = New System.Drawing.Size(279, 13)
        Me.LabelRepresentante.TabIndex = 168
        Me.LabelRepresentante.Text = "Nombre"
        'BotonRepresentante
        Me.BotonRepresentante.ForeColor = System.Drawing.Color.Transparent
        Me.BotonRepresentante.Image = CType(resources.GetObject("BotonRepresentante.Image"), System.Drawing.Image)
        Me.BotonRepresentante.Location = New System.Drawing.Point(108, 301)
        Me.BotonRepresentante.Name = "BotonRepresentante"
        Me.BotonRepresentante.Size = New System.Drawing.Size(33, 28)
        Me.BotonRepresentante.TabIndex = 167
        'CheckRepresentante
        Me.CheckRepresentante.AutoSize = True
        Me.CheckRepresentante.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckRepresentante.Location = New System.Drawing.Point(6, 310)
        Me.CheckRepresentante.Name = "CheckRepresentante"
        Me.CheckRepresentante.Size = New System.Drawing.Size(96, 17)
        Me.CheckRepresentante.TabIndex = 20
        Me.CheckRepresentante.Text = "Representante"
        Me.CheckRepresentante.UseVisualStyleBackColor = True
        'TextDetallesFactura
        Me.TextDetallesFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDetallesFactura.Location = New System.Drawing.Point(72, 279)
        Me.TextDetallesFactura.MaxLength = 255
        Me.TextDetallesFactura.Name = "TextDetallesFactura"
        Me.TextDetallesFactura.Size = New System.Drawing.Size(427, 20)
        Me.TextDetallesFactura.TabIndex = 19
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label28.Location = New System.Drawing.Point(9, 283)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 13)
        Me.Label28.TabIndex = 165
        Me.Label28.Text = "Det.factura"
        'BotonMedicos
        Me.BotonMedicos.ForeColor = System.Drawing.Color.Transparent
        Me.BotonMedicos.Image = CType(resources.GetObject("BotonMedicos.Image"), System.Drawing.Image)
        Me.BotonMedicos.Location = New System.Drawing.Point(284, 167)
        Me.BotonMedicos.Name = "BotonMedicos"
        Me.BotonMedicos.Size = New System.Drawing.Size(33, 28)
        Me.BotonMedicos.TabIndex = 163
        'TextExpediente
        Me.TextExpediente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextExpediente.Location = New System.Drawing.Point(218, 42)
        Me.TextExpediente.MaxLength = 50
        Me.TextExpediente.Name = "TextExpediente"
        Me.TextExpediente.Size = New System.Drawing.Size(204, 20)
        Me.TextExpediente.TabIndex = 4
        Me.TextExpediente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label24.Location = New System.Drawing.Point(156, 46)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 13)
        Me.Label24.TabIndex = 162
        Me.Label24.Text = "Expediente"
        'ComboTecnico
        Me.ComboTecnico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTecnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTecnico.Location = New System.Drawing.Point(72, 200)
        Me.ComboTecnico.Name = "ComboTecnico"
        Me.ComboTecnico.Size = New System.Drawing.Size(245, 21)
        Me.ComboTecnico.TabIndex = 16
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(9, 204)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 160
        Me.Label15.Text = "Técnico"
        'TextFechaEntrada
        Me.TextFechaEntrada.BackColor = System.Drawing.Color.White
        Me.TextFechaEntrada.Location = New System.Drawing.Point(73, 42)
        Me.TextFechaEntrada.Mask = "00/00/0000"
        Me.TextFechaEntrada.Name = "TextFechaEntrada"
        Me.TextFechaEntrada.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaEntrada.TabIndex = 3
        Me.TextFechaEntrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaEntrada.ValidatingType = GetType(Date)
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label9.Location = New System.Drawing.Point(10, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 158
        Me.Label9.Text = "F. Entrada"
        'TextFechaEnvio
        Me.TextFechaEnvio.BackColor = System.Drawing.SystemColors.Window
        Me.TextFechaEnvio.Location = New System.Drawing.Point(424, 200)
        Me.TextFechaEnvio.Mask = "00/00/0000"
        Me.TextFechaEnvio.Name = "TextFechaEnvio"
        Me.TextFechaEnvio.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaEnvio.TabIndex = 17
        Me.TextFechaEnvio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaEnvio.ValidatingType = GetType(Date)
        'CheckTramitado
        Me.CheckTramitado.AutoSize = True
        Me.CheckTramitado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckTramitado.Location = New System.Drawing.Point(335, 202)
        Me.CheckTramitado.Name = "CheckTramitado"
        Me.CheckTramitado.Size = New System.Drawing.Size(87, 17)
        Me.CheckTramitado.TabIndex = 155
        Me.CheckTramitado.Text = "Tramitado el "
        Me.CheckTramitado.UseVisualStyleBackColor = True
        'BotonHistorico
        Me.BotonHistorico.ForeColor = System.Drawing.Color.Transparent
        Me.BotonHistorico.Image = CType(resources.GetObject("BotonHistorico.Image"), System.Drawing.Image)
        Me.BotonHistorico.Location = New System.Drawing.Point(188, 62)
        Me.BotonHistorico.Name = "BotonHistorico"
        Me.BotonHistorico.Size = New System.Drawing.Size(33, 28)
        Me.BotonHistorico.TabIndex = 21
        'CheckMinusvalia
        Me.CheckMinusvalia.AutoSize = True
        Me.CheckMinusvalia.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckMinusvalia.Location = New System.Drawing.Point(335, 176)
        Me.CheckMinusvalia.Name = "CheckMinusvalia"
        Me.CheckMinusvalia.Size = New System.Drawing.Size(78, 17)
        Me.CheckMinusvalia.TabIndex = 15
        Me.CheckMinusvalia.Text = "Minusvalía"
        Me.CheckMinusvalia.UseVisualStyleBackColor = True
        'CheckSergas
        Me.CheckSergas.AutoSize = True
        Me.CheckSergas.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckSergas.Enabled = False
        Me.CheckSergas.Location = New System.Drawing.Point(443, 18)
        Me.CheckSergas.Name = "CheckSergas"
        Me.CheckSergas.Size = New System.Drawing.Size(59, 17)
        Me.CheckSergas.TabIndex = 148
        Me.CheckSergas.Text = "Sergas"
        Me.CheckSergas.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(9, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "Médico"
        'ComboMedicos
        Me.ComboMedicos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMedicos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMedicos.Location = New System.Drawing.Point(72, 173)
        Me.ComboMedicos.Name = "ComboMedicos"
        Me.ComboMedicos.Size = New System.Drawing.Size(204, 21)
        Me.ComboMedicos.TabIndex = 14
        'TextPrescripcion
        Me.TextPrescripcion.Location = New System.Drawing.Point(73, 94)
        Me.TextPrescripcion.Mask = "00/00/0000"
        Me.TextPrescripcion.Name = "TextPrescripcion"
        Me.TextPrescripcion.Size = New System.Drawing.Size(75, 20)
        Me.TextPrescripcion.TabIndex = 7
        Me.TextPrescripcion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextPrescripcion.ValidatingType = GetType(Date)
        'TextFechaFactura
        Me.TextFechaFactura.BackColor = System.Drawing.SystemColors.Window
        Me.TextFechaFactura.Location = New System.Drawing.Point(347, 121)
        Me.TextFechaFactura.Mask = "00/00/0000"
        Me.TextFechaFactura.Name = "TextFechaFactura"
        Me.TextFechaFactura.Size = New System.Drawing.Size(75, 20)
        Me.TextFechaFactura.TabIndex = 9
        Me.TextFechaFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFechaFactura.ValidatingType = GetType(Date)
        'TextFecha
        Me.TextFecha.Location = New System.Drawing.Point(347, 16)
        Me.TextFecha.Mask = "00/00/0000"
        Me.TextFecha.Name = "TextFecha"
        Me.TextFecha.Size = New System.Drawing.Size(75, 20)
        Me.TextFecha.TabIndex = 2
        Me.TextFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextFecha.ValidatingType = GetType(Date)
        'LabelPrescripcion
        Me.LabelPrescripcion.AutoSize = True
        Me.LabelPrescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrescripcion.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelPrescripcion.Location = New System.Drawing.Point(9, 98)
        Me.LabelPrescripcion.Name = "LabelPrescripcion"
        Me.LabelPrescripcion.Size = New System.Drawing.Size(60, 13)
        Me.LabelPrescripcion.TabIndex = 139
        Me.LabelPrescripcion.Text = "F. Prescrip."
        'BotonBuscarCliente1
        Me.BotonBuscarCliente1.ForeColor = System.Drawing.Color.Transparent
        Me.BotonBuscarCliente1.Image = CType(resources.GetObject("BotonBuscarCliente1.Image"), System.Drawing.Image)
        Me.BotonBuscarCliente1.Location = New System.Drawing.Point(153, 62)
        Me.BotonBuscarCliente1.Name = "BotonBuscarCliente1"
        Me.BotonBuscarCliente1.Size = New System.Drawing.Size(33, 28)
        Me.BotonBuscarCliente1.TabIndex = 6
        'TextAlbaran
        Me.TextAlbaran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAlbaran.Location = New System.Drawing.Point(218, 16)
        Me.TextAlbaran.MaxLength = 5
        Me.TextAlbaran.Name = "TextAlbaran"
        Me.TextAlbaran.Size = New System.Drawing.Size(75, 20)
        Me.TextAlbaran.TabIndex = 1
        Me.TextAlbaran.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'LabelNombre
        Me.LabelNombre.AutoSize = True
        Me.LabelNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNombre.Location = New System.Drawing.Point(232, 72)
        Me.LabelNombre.Name = "LabelNombre"
        Me.LabelNombre.Size = New System.Drawing.Size(44, 13)
        Me.LabelNombre.TabIndex = 124
        Me.LabelNombre.Text = "Nombre"
        'TextSerie
        Me.TextSerie.Enabled = False
        Me.TextSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSerie.Location = New System.Drawing.Point(72, 16)
        Me.TextSerie.MaxLength = 3
        Me.TextSerie.Name = "TextSerie"
        Me.TextSerie.Size = New System.Drawing.Size(41, 20)
        Me.TextSerie.TabIndex = 0
        Me.TextSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label12.Location = New System.Drawing.Point(9, 228)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 131
        Me.Label12.Text = "Detalles"
        'LabelPVP
        Me.LabelPVP.AutoSize = True
        Me.LabelPVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPVP.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelPVP.Location = New System.Drawing.Point(154, 100)
        Me.LabelPVP.Name = "LabelPVP"
        Me.LabelPVP.Size = New System.Drawing.Size(28, 13)
        Me.LabelPVP.TabIndex = 122
        Me.LabelPVP.Text = "PVP"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label18.Location = New System.Drawing.Point(267, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(76, 13)
        Me.Label18.TabIndex = 115
        Me.Label18.Text = "Fecha Factura"
        'LabelCodigoCliente
        Me.LabelCodigoCliente.AutoSize = True
        Me.LabelCodigoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodigoCliente.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelCodigoCliente.Location = New System.Drawing.Point(9, 72)
        Me.LabelCodigoCliente.Name = "LabelCodigoCliente"
        Me.LabelCodigoCliente.Size = New System.Drawing.Size(39, 13)
        Me.LabelCodigoCliente.TabIndex = 119
        Me.LabelCodigoCliente.Text = "Cliente"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(125, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 112
        Me.Label6.Text = "Factura"
        'TextCodigoCliente
        Me.TextCodigoCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigoCliente.Location = New System.Drawing.Point(72, 68)
        Me.TextCodigoCliente.MaxLength = 5
        Me.TextCodigoCliente.Name = "TextCodigoCliente"
        Me.TextCodigoCliente.Size = New System.Drawing.Size(75, 20)
        Me.TextCodigoCliente.TabIndex = 5
        Me.TextCodigoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(10, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 109
        Me.Label5.Text = "Cobrado"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(249, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "F.Pago"
        'ComboCobrado
        Me.ComboCobrado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCobrado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboCobrado.Items.AddRange(New Object() {"No", "Sí"})
        Me.ComboCobrado.Location = New System.Drawing.Point(72, 146)
        Me.ComboCobrado.Name = "ComboCobrado"
        Me.ComboCobrado.Size = New System.Drawing.Size(58, 21)
        Me.ComboCobrado.TabIndex = 12
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Serie"
        'ComboPVP
        Me.ComboPVP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPVP.Items.AddRange(New Object() {"PVP", "PVP2", "PVP3"})
        Me.ComboPVP.Location = New System.Drawing.Point(189, 95)
        Me.ComboPVP.Name = "ComboPVP"
        Me.ComboPVP.Size = New System.Drawing.Size(56, 21)
        Me.ComboPVP.TabIndex = 10
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label17.Location = New System.Drawing.Point(304, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 106
        Me.Label17.Text = "Fecha"
        'TextDetalles
        Me.TextDetalles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDetalles.Location = New System.Drawing.Point(72, 228)
        Me.TextDetalles.MaxLength = 255
        Me.TextDetalles.Multiline = True
        Me.TextDetalles.Name = "TextDetalles"
        Me.TextDetalles.Size = New System.Drawing.Size(427, 45)
        Me.TextDetalles.TabIndex = 18
        'TextFactura
        Me.TextFactura.BackColor = System.Drawing.SystemColors.Window
        Me.TextFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFactura.Location = New System.Drawing.Point(188, 121)
        Me.TextFactura.MaxLength = 5
        Me.TextFactura.Name = "TextFactura"
        Me.TextFactura.Size = New System.Drawing.Size(75, 20)
        Me.TextFactura.TabIndex = 8
        Me.TextFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'ComboFormaPago
        Me.ComboFormaPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFormaPago.Location = New System.Drawing.Point(290, 95)
        Me.ComboFormaPago.Name = "ComboFormaPago"
        Me.ComboFormaPago.Size = New System.Drawing.Size(56, 21)
        Me.ComboFormaPago.TabIndex = 11
        'LabelAlbaran
        Me.LabelAlbaran.AutoSize = True
        Me.LabelAlbaran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlbaran.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelAlbaran.Location = New System.Drawing.Point(156, 20)
        Me.LabelAlbaran.Name = "LabelAlbaran"
        Me.LabelAlbaran.Size = New System.Drawing.Size(43, 13)
        Me.LabelAlbaran.TabIndex = 104
        Me.LabelAlbaran.Text = "Albarán"
        'InformeHistorico
        Me.InformeHistorico.Location = New System.Drawing.Point(537, 117)
        Me.InformeHistorico.Name = "InformeHistorico"
        Me.InformeHistorico.Size = New System.Drawing.Size(26, 25)
        Me.InformeHistorico.TabIndex = 74
        Me.InformeHistorico.Text = ""
        Me.InformeHistorico.Visible = False
        'GrupoOpciones
        Me.GrupoOpciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrupoOpciones.Controls.Add(Me.OpcionPresup)
        Me.GrupoOpciones.Controls.Add(Me.OpcionCliente)
        Me.GrupoOpciones.Controls.Add(Me.OpcionFactura)
        Me.GrupoOpciones.Controls.Add(Me.OpcionAlbaran)
        Me.GrupoOpciones.Location = New System.Drawing.Point(1027, 4)
        Me.GrupoOpciones.Name = "GrupoOpciones"
        Me.GrupoOpciones.Size = New System.Drawing.Size(143, 72)
        Me.GrupoOpciones.TabIndex = 68
        Me.GrupoOpciones.TabStop = False
        'OpcionPresup
        Me.OpcionPresup.AutoSize = True
        Me.OpcionPresup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionPresup.Location = New System.Drawing.Point(76, 45)
        Me.OpcionPresup.Name = "OpcionPresup"
        Me.OpcionPresup.Size = New System.Drawing.Size(61, 17)
        Me.OpcionPresup.TabIndex = 46
        Me.OpcionPresup.Text = "Presup."
        'OpcionCliente
        Me.OpcionCliente.AutoSize = True
        Me.OpcionCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionCliente.Location = New System.Drawing.Point(10, 45)
        Me.OpcionCliente.Name = "OpcionCliente"
        Me.OpcionCliente.Size = New System.Drawing.Size(57, 17)
        Me.OpcionCliente.TabIndex = 45
        Me.OpcionCliente.Text = "Cliente"
        'OpcionFactura
        Me.OpcionFactura.AutoSize = True
        Me.OpcionFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionFactura.Location = New System.Drawing.Point(76, 16)
        Me.OpcionFactura.Name = "OpcionFactura"
        Me.OpcionFactura.Size = New System.Drawing.Size(61, 17)
        Me.OpcionFactura.TabIndex = 44
        Me.OpcionFactura.Text = "Factura"
        'OpcionAlbaran
        Me.OpcionAlbaran.AutoSize = True
        Me.OpcionAlbaran.Checked = True
        Me.OpcionAlbaran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpcionAlbaran.Location = New System.Drawing.Point(10, 16)
        Me.OpcionAlbaran.Name = "OpcionAlbaran"
        Me.OpcionAlbaran.Size = New System.Drawing.Size(61, 17)
        Me.OpcionAlbaran.TabIndex = 43
        Me.OpcionAlbaran.TabStop = True
        Me.OpcionAlbaran.Text = "Albarán"
        'GrupoFecha
        Me.GrupoFecha.Controls.Add(Me.BotonMenos)
        Me.GrupoFecha.Controls.Add(Me.BotonMas)
        Me.GrupoFecha.Controls.Add(Me.TextAño)
        Me.GrupoFecha.Controls.Add(Me.CheckAño)
        Me.GrupoFecha.Controls.Add(Me.CheckMes)
        Me.GrupoFecha.Controls.Add(Me.ComboMes)
        Me.GrupoFecha.Location = New System.Drawing.Point(528, 4)
        Me.GrupoFecha.Name = "GrupoFecha"
        Me.GrupoFecha.Size = New System.Drawing.Size(146, 72)
        Me.GrupoFecha.TabIndex = 69
        Me.GrupoFecha.TabStop = False
        'BotonMenos
        Me.BotonMenos.Location = New System.Drawing.Point(72, 35)
        Me.BotonMenos.Name = "BotonMenos"
        Me.BotonMenos.Size = New System.Drawing.Size(33, 28)
        Me.BotonMenos.TabIndex = 37
        Me.BotonMenos.Text = "-"
        'BotonMas
        Me.BotonMas.Location = New System.Drawing.Point(105, 35)
        Me.BotonMas.Name = "BotonMas"
        Me.BotonMas.Size = New System.Drawing.Size(33, 28)
        Me.BotonMas.TabIndex = 38
        Me.BotonMas.Text = "+"
        'TextAño
        Me.TextAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAño.Location = New System.Drawing.Point(28, 43)
        Me.TextAño.MaxLength = 4
        Me.TextAño.Name = "TextAño"
        Me.TextAño.Size = New System.Drawing.Size(38, 20)
        Me.TextAño.TabIndex = 36
        Me.TextAño.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'CheckAño
        Me.CheckAño.Checked = True
        Me.CheckAño.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckAño.Location = New System.Drawing.Point(10, 44)
        Me.CheckAño.Name = "CheckAño"
        Me.CheckAño.Size = New System.Drawing.Size(18, 20)
        Me.CheckAño.TabIndex = 63
        'CheckMes
        Me.CheckMes.Checked = True
        Me.CheckMes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckMes.Location = New System.Drawing.Point(10, 12)
        Me.CheckMes.Name = "CheckMes"
        Me.CheckMes.Size = New System.Drawing.Size(18, 20)
        Me.CheckMes.TabIndex = 62
        'ComboMes
        Me.ComboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMes.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.ComboMes.Location = New System.Drawing.Point(28, 11)
        Me.ComboMes.Name = "ComboMes"
        Me.ComboMes.Size = New System.Drawing.Size(110, 21)
        Me.ComboMes.TabIndex = 35
        'BarraEstado
        Me.BarraEstado.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.BarraEstado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BarraEstado.Dock = System.Windows.Forms.DockStyle.None
        Me.BarraEstado.Location = New System.Drawing.Point(0, 743)
        Me.BarraEstado.Name = "BarraEstado"
        Me.BarraEstado.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Vendedor, Me.Stock, Me.Base, Me.Ivas, Me.Total, Me.Posicion, Me.TFacturasP, Me.TAlbaranes, Me.TFacturas, Me.SF, Me.Dif})
        Me.BarraEstado.ShowPanels = True
        Me.BarraEstado.Size = New System.Drawing.Size(1189, 15)
        Me.BarraEstado.TabIndex = 70
        'Vendedor
        Me.Vendedor.Name = "Vendedor"
        Me.Vendedor.ToolTipText = "Vendedor"
        'Stock
        Me.Stock.Name = "Stock"
        Me.Stock.ToolTipText = "Stock actual"
        'Base
        Me.Base.Name = "Base"
        Me.Base.ToolTipText = "Base"
        'Ivas
        Me.Ivas.Name = "Ivas"
        Me.Ivas.ToolTipText = "Iva"
        'Total
        Me.Total.Name = "Total"
        Me.Total.ToolTipText = "Importe"
        'Posicion
        Me.Posicion.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Posicion.Name = "Posicion"
        Me.Posicion.ToolTipText = "Posición"
        'TFacturasP
        Me.TFacturasP.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.TFacturasP.Name = "TFacturasP"
        Me.TFacturasP.ToolTipText = "TFacturasP"
        'TAlbaranes
        Me.TAlbaranes.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.TAlbaranes.MinWidth = 40
        Me.TAlbaranes.Name = "TAlbaranes"
        Me.TAlbaranes.ToolTipText = "TAlbaranes"
        'TFacturas
        Me.TFacturas.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.TFacturas.Name = "TFacturas"
        Me.TFacturas.Text = "TFacturas"
        'SF
        Me.SF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.SF.Name = "SF"
        Me.SF.Text = "S/F"
        'Dif
        Me.Dif.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Dif.Name = "Dif"
        Me.Dif.Text = "Dif"
        'GroupBox2
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.LabelTAC)
        Me.GroupBox2.Controls.Add(Me.LabelIAC)
        Me.GroupBox2.Controls.Add(Me.LabelBAC)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.LabelTOC)
        Me.GroupBox2.Controls.Add(Me.LabelTO)
        Me.GroupBox2.Controls.Add(Me.LabelTS)
        Me.GroupBox2.Controls.Add(Me.LabelIOC)
        Me.GroupBox2.Controls.Add(Me.LabelIO)
        Me.GroupBox2.Controls.Add(Me.LabelIS)
        Me.GroupBox2.Controls.Add(Me.LabelBOC)
        Me.GroupBox2.Controls.Add(Me.LabelBO)
        Me.GroupBox2.Controls.Add(Me.LabelBS)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.LabelIva)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(528, 597)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(372, 139)
        Me.GroupBox2.TabIndex = 73
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Importes"
        'LabelTAC
        Me.LabelTAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTAC.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelTAC.Location = New System.Drawing.Point(308, 106)
        Me.LabelTAC.Name = "LabelTAC"
        Me.LabelTAC.Size = New System.Drawing.Size(55, 13)
        Me.LabelTAC.TabIndex = 96
        Me.LabelTAC.Text = "0"
        Me.LabelTAC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelIAC
        Me.LabelIAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIAC.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelIAC.Location = New System.Drawing.Point(308, 82)
        Me.LabelIAC.Name = "LabelIAC"
        Me.LabelIAC.Size = New System.Drawing.Size(55, 13)
        Me.LabelIAC.TabIndex = 95
        Me.LabelIAC.Text = "0"
        Me.LabelIAC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelBAC
        Me.LabelBAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBAC.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelBAC.Location = New System.Drawing.Point(308, 57)
        Me.LabelBAC.Name = "LabelBAC"
        Me.LabelBAC.Size = New System.Drawing.Size(55, 13)
        Me.LabelBAC.TabIndex = 94
        Me.LabelBAC.Text = "0"
        Me.LabelBAC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label29.Location = New System.Drawing.Point(323, 27)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 13)
        Me.Label29.TabIndex = 93
        Me.Label29.Text = "Aporte"
        'LabelTOC
        Me.LabelTOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTOC.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelTOC.Location = New System.Drawing.Point(225, 106)
        Me.LabelTOC.Name = "LabelTOC"
        Me.LabelTOC.Size = New System.Drawing.Size(55, 13)
        Me.LabelTOC.TabIndex = 92
        Me.LabelTOC.Text = "0"
        Me.LabelTOC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelTO
        Me.LabelTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTO.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelTO.Location = New System.Drawing.Point(143, 106)
        Me.LabelTO.Name = "LabelTO"
        Me.LabelTO.Size = New System.Drawing.Size(55, 13)
        Me.LabelTO.TabIndex = 91
        Me.LabelTO.Text = "0"
        Me.LabelTO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelTS
        Me.LabelTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTS.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelTS.Location = New System.Drawing.Point(62, 106)
        Me.LabelTS.Name = "LabelTS"
        Me.LabelTS.Size = New System.Drawing.Size(54, 13)
        Me.LabelTS.TabIndex = 89
        Me.LabelTS.Text = "0"
        Me.LabelTS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelIOC
        Me.LabelIOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIOC.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelIOC.Location = New System.Drawing.Point(225, 82)
        Me.LabelIOC.Name = "LabelIOC"
        Me.LabelIOC.Size = New System.Drawing.Size(55, 13)
        Me.LabelIOC.TabIndex = 88
        Me.LabelIOC.Text = "0"
        Me.LabelIOC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelIO
        Me.LabelIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIO.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelIO.Location = New System.Drawing.Point(143, 82)
        Me.LabelIO.Name = "LabelIO"
        Me.LabelIO.Size = New System.Drawing.Size(55, 13)
        Me.LabelIO.TabIndex = 87
        Me.LabelIO.Text = "0"
        Me.LabelIO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelIS
        Me.LabelIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIS.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelIS.Location = New System.Drawing.Point(62, 82)
        Me.LabelIS.Name = "LabelIS"
        Me.LabelIS.Size = New System.Drawing.Size(54, 13)
        Me.LabelIS.TabIndex = 85
        Me.LabelIS.Text = "0"
        Me.LabelIS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelBOC
        Me.LabelBOC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBOC.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelBOC.Location = New System.Drawing.Point(225, 57)
        Me.LabelBOC.Name = "LabelBOC"
        Me.LabelBOC.Size = New System.Drawing.Size(55, 13)
        Me.LabelBOC.TabIndex = 84
        Me.LabelBOC.Text = "0"
        Me.LabelBOC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelBO
        Me.LabelBO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBO.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelBO.Location = New System.Drawing.Point(143, 57)
        Me.LabelBO.Name = "LabelBO"
        Me.LabelBO.Size = New System.Drawing.Size(55, 13)
        Me.LabelBO.TabIndex = 83
        Me.LabelBO.Text = "0"
        Me.LabelBO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelBS
        Me.LabelBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBS.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelBS.Location = New System.Drawing.Point(62, 57)
        Me.LabelBS.Name = "LabelBS"
        Me.LabelBS.Size = New System.Drawing.Size(54, 13)
        Me.LabelBS.TabIndex = 81
        Me.LabelBS.Text = "0"
        Me.LabelBS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label25.Location = New System.Drawing.Point(6, 106)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 79
        Me.Label25.Text = "Total"
        'LabelIva
        Me.LabelIva.AutoSize = True
        Me.LabelIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIva.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelIva.Location = New System.Drawing.Point(6, 82)
        Me.LabelIva.Name = "LabelIva"
        Me.LabelIva.Size = New System.Drawing.Size(22, 13)
        Me.LabelIva.TabIndex = 78
        Me.LabelIva.Text = "Iva"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label23.Location = New System.Drawing.Point(6, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 13)
        Me.Label23.TabIndex = 77
        Me.Label23.Text = "Base"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label22.Location = New System.Drawing.Point(240, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 76
        Me.Label22.Text = "Cliente"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label11.Location = New System.Drawing.Point(144, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "Ortopedia"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(76, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Sergas"
        'BotonMarcar
        Me.BotonMarcar.AccessibleDescription = "Seleccionar facturas sergas"
        Me.BotonMarcar.AccessibleName = "Seleccionar facturas sergas"
        Me.BotonMarcar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonMarcar.Image = CType(resources.GetObject("BotonMarcar.Image"), System.Drawing.Image)
        Me.BotonMarcar.Location = New System.Drawing.Point(680, 44)
        Me.BotonMarcar.Name = "BotonMarcar"
        Me.BotonMarcar.Size = New System.Drawing.Size(33, 28)
        Me.BotonMarcar.TabIndex = 39
        'Timer1
        Me.Timer1.Interval = 500
        'TextFiltro
        Me.TextFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFiltro.Location = New System.Drawing.Point(718, 56)
        Me.TextFiltro.MaxLength = 20
        Me.TextFiltro.Name = "TextFiltro"
        Me.TextFiltro.Size = New System.Drawing.Size(142, 20)
        Me.TextFiltro.TabIndex = 41
        'ComboBuscar
        Me.ComboBuscar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBuscar.Items.AddRange(New Object() {"Nº factura", "Código cliente", "Expediente"})
        Me.ComboBuscar.Location = New System.Drawing.Point(718, 29)
        Me.ComboBuscar.Name = "ComboBuscar"
        Me.ComboBuscar.Size = New System.Drawing.Size(103, 21)
        Me.ComboBuscar.TabIndex = 40
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label13.Location = New System.Drawing.Point(717, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 110
        Me.Label13.Text = "BUSCAR:"
        'BotonReset
        Me.BotonReset.AccessibleDescription = "Vaciar filtro"
        Me.BotonReset.AccessibleName = "Vaciar filtro"
        Me.BotonReset.ForeColor = System.Drawing.Color.Transparent
        Me.BotonReset.Image = CType(resources.GetObject("BotonReset.Image"), System.Drawing.Image)
        Me.BotonReset.Location = New System.Drawing.Point(827, 20)
        Me.BotonReset.Name = "BotonReset"
        Me.BotonReset.Size = New System.Drawing.Size(33, 28)
        Me.BotonReset.TabIndex = 42
        'BotonDesmarcarTodo
        Me.BotonDesmarcarTodo.AccessibleDescription = "Desmarca todas las facturas"
        Me.BotonDesmarcarTodo.AccessibleName = "Desmarca todas las facturas"
        Me.BotonDesmarcarTodo.ForeColor = System.Drawing.Color.Transparent
        Me.BotonDesmarcarTodo.Image = CType(resources.GetObject("BotonDesmarcarTodo.Image"), System.Drawing.Image)
        Me.BotonDesmarcarTodo.Location = New System.Drawing.Point(680, 9)
        Me.BotonDesmarcarTodo.Name = "BotonDesmarcarTodo"
        Me.BotonDesmarcarTodo.Size = New System.Drawing.Size(33, 28)
        Me.BotonDesmarcarTodo.TabIndex = 111
        'BotonTicket
        Me.BotonTicket.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonTicket.ForeColor = System.Drawing.Color.Transparent
        Me.BotonTicket.Image = CType(resources.GetObject("BotonTicket.Image"), System.Drawing.Image)
        Me.BotonTicket.Location = New System.Drawing.Point(481, 705)
        Me.BotonTicket.Name = "BotonTicket"
        Me.BotonTicket.Size = New System.Drawing.Size(33, 31)
        Me.BotonTicket.TabIndex = 112
        'Albaranes
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.ClientSize = New System.Drawing.Size(1189, 757)
        Me.Controls.Add(Me.InformeHistorico)
        Me.Controls.Add(Me.BotonTicket)
        Me.Controls.Add(Me.BotonDesmarcarTodo)
        Me.Controls.Add(Me.BotonReset)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboBuscar)
        Me.Controls.Add(Me.TextFiltro)
        Me.Controls.Add(Me.BotonMarcar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DataGridLineas)
        Me.Controls.Add(Me.BarraEstado)
        Me.Controls.Add(Me.GrupoFecha)
        Me.Controls.Add(Me.GrupoOpciones)
        Me.Controls.Add(Me.DataGridAlbaranes)
        Me.Controls.Add(Me.GrupoLineas)
        Me.Controls.Add(Me.BotonNuevo)
        Me.Controls.Add(Me.BotonImprimir)
        Me.Controls.Add(Me.BotonEliminar)
        Me.Controls.Add(Me.BotonFacturar)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.GroupBoxAlbaran)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Albaranes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Albaranes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridAlbaranes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridLineas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoLineas.ResumeLayout(False)
        Me.GrupoLineas.PerformLayout()
        Me.MenuSergas.ResumeLayout(False)
        Me.GroupBoxAlbaran.ResumeLayout(False)
        Me.GroupBoxAlbaran.PerformLayout()
        Me.GrupoOpciones.ResumeLayout(False)
        Me.GrupoOpciones.PerformLayout()
        Me.GrupoFecha.ResumeLayout(False)
        Me.GrupoFecha.PerformLayout()
        CType(Me.Vendedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Base, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ivas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Total, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Posicion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TFacturasP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TAlbaranes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TFacturas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
