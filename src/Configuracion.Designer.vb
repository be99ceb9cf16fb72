<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuracion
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

    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents AbrirCarpeta As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabParametros As System.Windows.Forms.TabPage
    Friend WithEvents BotonImpresora As System.Windows.Forms.Button
    Friend WithEvents TextPrinter As System.Windows.Forms.TextBox
    Friend WithEvents TextRuta As System.Windows.Forms.TextBox
    Friend WithEvents TextPorcentaje As System.Windows.Forms.TextBox
    Friend WithEvents TextSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CheckStock As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLote As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAlbaranBlanco As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMiFactura As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPedirUsuario As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSergas As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPVP As System.Windows.Forms.CheckBox
    Friend WithEvents BotonRuta As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckCopiaAutomatica As System.Windows.Forms.CheckBox
    Friend WithEvents ComboIva As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CheckTickets As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFacturar As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPVD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckModificarFacturas As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNumeracionArticulos As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNumeracionAlbaranes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSerie As System.Windows.Forms.CheckBox
    Friend WithEvents TabEmpresa As System.Windows.Forms.TabPage
    Friend WithEvents ComboTecnico As System.Windows.Forms.ComboBox
    Friend WithEvents TextCodigo As System.Windows.Forms.TextBox
    Friend WithEvents TextLicencia As System.Windows.Forms.TextBox
    Friend WithEvents TextCIF As System.Windows.Forms.TextBox
    Friend WithEvents TextCuenta As System.Windows.Forms.TextBox
    Friend WithEvents TextBanco As System.Windows.Forms.TextBox
    Friend WithEvents TextFax As System.Windows.Forms.TextBox
    Friend WithEvents TextEmail As System.Windows.Forms.TextBox
    Friend WithEvents TextWeb As System.Windows.Forms.TextBox
    Friend WithEvents TextTelefono As System.Windows.Forms.TextBox
    Friend WithEvents TextCiudad As System.Windows.Forms.TextBox
    Friend WithEvents TextCP As System.Windows.Forms.TextBox
    Friend WithEvents TextCalle As System.Windows.Forms.TextBox
    Friend WithEvents TextRazonSocial As System.Windows.Forms.TextBox
    Friend WithEvents TextNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LabelArea As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboConcellos As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboProvincia As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabConf As System.Windows.Forms.TabControl
    Friend WithEvents TabTickets As System.Windows.Forms.TabPage
    Friend WithEvents TextLinea5 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextLinea4 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextLinea3 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextLinea2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextLinea1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLinea1 As System.Windows.Forms.Label
    Friend WithEvents TextLinea6 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextEjercicio As System.Windows.Forms.TextBox
    Friend WithEvents CheckSerieFactura As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSerieF As System.Windows.Forms.CheckBox
    Friend WithEvents TextSerieF As System.Windows.Forms.TextBox
    Friend WithEvents AbrirFichero As System.Windows.Forms.OpenFileDialog

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configuracion))
        Me.BotonGrabar = New System.Windows.Forms.Button()
        Me.AbrirCarpeta = New System.Windows.Forms.FolderBrowserDialog()
        Me.AbrirFichero = New System.Windows.Forms.OpenFileDialog()
        Me.TabParametros = New System.Windows.Forms.TabPage()
        Me.CheckSerieF = New System.Windows.Forms.CheckBox()
        Me.TextSerieF = New System.Windows.Forms.TextBox()
        Me.CheckSerieFactura = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextEjercicio = New System.Windows.Forms.TextBox()
        Me.BotonImpresora = New System.Windows.Forms.Button()
        Me.TextPrinter = New System.Windows.Forms.TextBox()
        Me.TextRuta = New System.Windows.Forms.TextBox()
        Me.TextPorcentaje = New System.Windows.Forms.TextBox()
        Me.TextSerie = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CheckStock = New System.Windows.Forms.CheckBox()
        Me.CheckLote = New System.Windows.Forms.CheckBox()
        Me.CheckAlbaranBlanco = New System.Windows.Forms.CheckBox()
        Me.CheckMiFactura = New System.Windows.Forms.CheckBox()
        Me.CheckPedirUsuario = New System.Windows.Forms.CheckBox()
        Me.CheckSergas = New System.Windows.Forms.CheckBox()
        Me.CheckPVP = New System.Windows.Forms.CheckBox()
        Me.BotonRuta = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CheckCopiaAutomatica = New System.Windows.Forms.CheckBox()
        Me.ComboIva = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CheckTickets = New System.Windows.Forms.CheckBox()
        Me.CheckFacturar = New System.Windows.Forms.CheckBox()
        Me.CheckPVD = New System.Windows.Forms.CheckBox()
        Me.CheckModificarFacturas = New System.Windows.Forms.CheckBox()
        Me.CheckNumeracionArticulos = New System.Windows.Forms.CheckBox()
        Me.CheckNumeracionAlbaranes = New System.Windows.Forms.CheckBox()
        Me.CheckSerie = New System.Windows.Forms.CheckBox()
        Me.TabEmpresa = New System.Windows.Forms.TabPage()
        Me.ComboTecnico = New System.Windows.Forms.ComboBox()
        Me.TextCodigo = New System.Windows.Forms.TextBox()
        Me.TextLicencia = New System.Windows.Forms.TextBox()
        Me.TextCIF = New System.Windows.Forms.TextBox()
        Me.TextCuenta = New System.Windows.Forms.TextBox()
        Me.TextBanco = New System.Windows.Forms.TextBox()
        Me.TextFax = New System.Windows.Forms.TextBox()
        Me.TextEmail = New System.Windows.Forms.TextBox()
        Me.TextWeb = New System.Windows.Forms.TextBox()
        Me.TextTelefono = New System.Windows.Forms.TextBox()
        Me.TextCiudad = New System.Windows.Forms.TextBox()
        Me.TextCP = New System.Windows.Forms.TextBox()
        Me.TextCalle = New System.Windows.Forms.TextBox()
        Me.TextRazonSocial = New System.Windows.Forms.TextBox()
        Me.TextNombre = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LabelArea = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboConcellos = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboProvincia = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabConf = New System.Windows.Forms.TabControl()
        Me.TabTickets = New System.Windows.Forms.TabPage()
        Me.TextLinea6 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextLinea5 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextLinea4 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextLinea3 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextLinea2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextLinea1 = New System.Windows.Forms.TextBox()
        Me.LabelLinea1 = New System.Windows.Forms.Label()
        Me.TabParametros.SuspendLayout()
        Me.TabEmpresa.SuspendLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabConf.SuspendLayout()
        Me.TabTickets.SuspendLayout()
        Me.SuspendLayout()
        '
        'BotonGrabar
        '
        Me.BotonGrabar.ForeColor = System.Drawing.Color.Transparent
        Me.BotonGrabar.Image = CType(resources.GetObject("BotonGrabar.Image"), System.Drawing.Image)
        Me.BotonGrabar.Location = New System.Drawing.Point(347, 463)
        Me.BotonGrabar.Name = "BotonGrabar"
        Me.BotonGrabar.Size = New System.Drawing.Size(38, 37)
        Me.BotonGrabar.TabIndex = 17
        '
        'AbrirFichero
        '
        Me.AbrirFichero.CheckFileExists = False
        Me.AbrirFichero.CheckPathExists = False
        Me.AbrirFichero.ShowReadOnly = True
        Me.AbrirFichero.Title = "SELECCIONAR RUTA PARA LA COPIA"
        Me.AbrirFichero.ValidateNames = False
        '
        'TabParametros
        '
        Me.TabParametros.Controls.Add(Me.CheckSerieF)
        Me.TabParametros.Controls.Add(Me.TextSerieF)
        Me.TabParametros.Controls.Add(Me.CheckSerieFactura)
        Me.TabParametros.Controls.Add(Me.Label16)
        Me.TabParametros.Controls.Add(Me.TextEjercicio)
        Me.TabParametros.Controls.Add(Me.BotonImpresora)
        Me.TabParametros.Controls.Add(Me.TextPrinter)
        Me.TabParametros.Controls.Add(Me.TextRuta)
        Me.TabParametros.Controls.Add(Me.TextPorcentaje)
        Me.TabParametros.Controls.Add(Me.TextSerie)
        Me.TabParametros.Controls.Add(Me.Label22)
        Me.TabParametros.Controls.Add(Me.CheckStock)
        Me.TabParametros.Controls.Add(Me.CheckLote)
        Me.TabParametros.Controls.Add(Me.CheckAlbaranBlanco)
        Me.TabParametros.Controls.Add(Me.CheckMiFactura)
        Me.TabParametros.Controls.Add(Me.CheckPedirUsuario)
        Me.TabParametros.Controls.Add(Me.CheckSergas)
        Me.TabParametros.Controls.Add(Me.CheckPVP)
        Me.TabParametros.Controls.Add(Me.BotonRuta)
        Me.TabParametros.Controls.Add(Me.Label15)
        Me.TabParametros.Controls.Add(Me.CheckCopiaAutomatica)
        Me.TabParametros.Controls.Add(Me.ComboIva)
        Me.TabParametros.Controls.Add(Me.Label14)
        Me.TabParametros.Controls.Add(Me.CheckTickets)
        Me.TabParametros.Controls.Add(Me.CheckFacturar)
        Me.TabParametros.Controls.Add(Me.CheckPVD)
        Me.TabParametros.Controls.Add(Me.CheckModificarFacturas)
        Me.TabParametros.Controls.Add(Me.CheckNumeracionArticulos)
        Me.TabParametros.Controls.Add(Me.CheckNumeracionAlbaranes)
        Me.TabParametros.Controls.Add(Me.CheckSerie)
        Me.TabParametros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabParametros.Location = New System.Drawing.Point(4, 26)
        Me.TabParametros.Name = "TabParametros"
        Me.TabParametros.Size = New System.Drawing.Size(693, 412)
        Me.TabParametros.TabIndex = 1
        Me.TabParametros.Text = "Parámetros"
        '
        'CheckSerieF
        '
        Me.CheckSerieF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSerieF.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckSerieF.Location = New System.Drawing.Point(24, 51)
        Me.CheckSerieF.Name = "CheckSerieF"
        Me.CheckSerieF.Size = New System.Drawing.Size(206, 21)
        Me.CheckSerieF.TabIndex = 153
        Me.CheckSerieF.Text = "Usar serie en las facturas"
        '
        'TextSerieF
        '
        Me.TextSerieF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSerieF.Location = New System.Drawing.Point(240, 51)
        Me.TextSerieF.MaxLength = 2
        Me.TextSerieF.Name = "TextSerieF"
        Me.TextSerieF.Size = New System.Drawing.Size(29, 23)
        Me.TextSerieF.TabIndex = 152
        Me.TextSerieF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckSerieFactura
        '
        Me.CheckSerieFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSerieFactura.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckSerieFactura.Location = New System.Drawing.Point(364, 360)
        Me.CheckSerieFactura.Name = "CheckSerieFactura"
        Me.CheckSerieFactura.Size = New System.Drawing.Size(220, 21)
        Me.CheckSerieFactura.TabIndex = 151
        Me.CheckSerieFactura.Text = "Usar año como serie factura"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label16.Location = New System.Drawing.Point(364, 331)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 19)
        Me.Label16.TabIndex = 150
        Me.Label16.Text = "Ejercicio actual"
        '
        'TextEjercicio
        '
        Me.TextEjercicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEjercicio.Location = New System.Drawing.Point(467, 329)
        Me.TextEjercicio.MaxLength = 4
        Me.TextEjercicio.Name = "TextEjercicio"
        Me.TextEjercicio.Size = New System.Drawing.Size(59, 23)
        Me.TextEjercicio.TabIndex = 149
        Me.TextEjercicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BotonImpresora
        '
        Me.BotonImpresora.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BotonImpresora.ForeColor = System.Drawing.Color.Transparent
        Me.BotonImpresora.Image = CType(resources.GetObject("BotonImpresora.Image"), System.Drawing.Image)
        Me.BotonImpresora.Location = New System.Drawing.Point(632, 234)
        Me.BotonImpresora.Name = "BotonImpresora"
        Me.BotonImpresora.Size = New System.Drawing.Size(40, 37)
        Me.BotonImpresora.TabIndex = 148
        '
        'TextPrinter
        '
        Me.TextPrinter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPrinter.Location = New System.Drawing.Point(140, 247)
        Me.TextPrinter.MaxLength = 100
        Me.TextPrinter.Name = "TextPrinter"
        Me.TextPrinter.Size = New System.Drawing.Size(485, 23)
        Me.TextPrinter.TabIndex = 147
        '
        'TextRuta
        '
        Me.TextRuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextRuta.Location = New System.Drawing.Point(78, 299)
        Me.TextRuta.MaxLength = 100
        Me.TextRuta.Name = "TextRuta"
        Me.TextRuta.Size = New System.Drawing.Size(547, 23)
        Me.TextRuta.TabIndex = 14
        '
        'TextPorcentaje
        '
        Me.TextPorcentaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPorcentaje.Location = New System.Drawing.Point(240, 159)
        Me.TextPorcentaje.MaxLength = 2
        Me.TextPorcentaje.Name = "TextPorcentaje"
        Me.TextPorcentaje.Size = New System.Drawing.Size(38, 23)
        Me.TextPorcentaje.TabIndex = 9
        Me.TextPorcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextSerie
        '
        Me.TextSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextSerie.Location = New System.Drawing.Point(240, 21)
        Me.TextSerie.MaxLength = 2
        Me.TextSerie.Name = "TextSerie"
        Me.TextSerie.Size = New System.Drawing.Size(29, 23)
        Me.TextSerie.TabIndex = 1
        Me.TextSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label22.Location = New System.Drawing.Point(24, 250)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 19)
        Me.Label22.TabIndex = 146
        Me.Label22.Text = "Impresora tickets"
        '
        'CheckStock
        '
        Me.CheckStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckStock.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckStock.Location = New System.Drawing.Point(364, 162)
        Me.CheckStock.Name = "CheckStock"
        Me.CheckStock.Size = New System.Drawing.Size(292, 20)
        Me.CheckStock.TabIndex = 145
        Me.CheckStock.Text = "Solicitar codigo barras en albarán Sergas"
        '
        'CheckLote
        '
        Me.CheckLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLote.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckLote.Location = New System.Drawing.Point(364, 134)
        Me.CheckLote.Name = "CheckLote"
        Me.CheckLote.Size = New System.Drawing.Size(292, 21)
        Me.CheckLote.TabIndex = 144
        Me.CheckLote.Text = "Imprimir serie/lote en factura"
        '
        'CheckAlbaranBlanco
        '
        Me.CheckAlbaranBlanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlbaranBlanco.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckAlbaranBlanco.Location = New System.Drawing.Point(364, 106)
        Me.CheckAlbaranBlanco.Name = "CheckAlbaranBlanco"
        Me.CheckAlbaranBlanco.Size = New System.Drawing.Size(320, 21)
        Me.CheckAlbaranBlanco.TabIndex = 143
        Me.CheckAlbaranBlanco.Text = "Preguntar por albarán en blanco al imprimir"
        '
        'CheckMiFactura
        '
        Me.CheckMiFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMiFactura.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckMiFactura.Location = New System.Drawing.Point(364, 51)
        Me.CheckMiFactura.Name = "CheckMiFactura"
        Me.CheckMiFactura.Size = New System.Drawing.Size(276, 21)
        Me.CheckMiFactura.TabIndex = 4
        Me.CheckMiFactura.Text = "Usar mis números de factura"
        '
        'CheckPedirUsuario
        '
        Me.CheckPedirUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPedirUsuario.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckPedirUsuario.Location = New System.Drawing.Point(364, 78)
        Me.CheckPedirUsuario.Name = "CheckPedirUsuario"
        Me.CheckPedirUsuario.Size = New System.Drawing.Size(307, 21)
        Me.CheckPedirUsuario.TabIndex = 6
        Me.CheckPedirUsuario.Text = "Pedir password al entrar en el programa"
        '
        'CheckSergas
        '
        Me.CheckSergas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSergas.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckSergas.Location = New System.Drawing.Point(364, 21)
        Me.CheckSergas.Name = "CheckSergas"
        Me.CheckSergas.Size = New System.Drawing.Size(162, 21)
        Me.CheckSergas.TabIndex = 2
        Me.CheckSergas.Text = "Usar  sólo Sergas"
        '
        'CheckPVP
        '
        Me.CheckPVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPVP.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckPVP.Location = New System.Drawing.Point(24, 360)
        Me.CheckPVP.Name = "CheckPVP"
        Me.CheckPVP.Size = New System.Drawing.Size(221, 21)
        Me.CheckPVP.TabIndex = 19
        Me.CheckPVP.Text = "Precio artículo = PVP albarán"
        '
        'BotonRuta
        '
        Me.BotonRuta.Image = CType(resources.GetObject("BotonRuta.Image"), System.Drawing.Image)
        Me.BotonRuta.Location = New System.Drawing.Point(632, 292)
        Me.BotonRuta.Name = "BotonRuta"
        Me.BotonRuta.Size = New System.Drawing.Size(39, 37)
        Me.BotonRuta.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label15.Location = New System.Drawing.Point(24, 303)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 19)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = "Ruta"
        '
        'CheckCopiaAutomatica
        '
        Me.CheckCopiaAutomatica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCopiaAutomatica.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckCopiaAutomatica.Location = New System.Drawing.Point(24, 276)
        Me.CheckCopiaAutomatica.Name = "CheckCopiaAutomatica"
        Me.CheckCopiaAutomatica.Size = New System.Drawing.Size(336, 21)
        Me.CheckCopiaAutomatica.TabIndex = 13
        Me.CheckCopiaAutomatica.Text = "Realizar copia de seguridad al cerrar programa"
        '
        'ComboIva
        '
        Me.ComboIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIva.Location = New System.Drawing.Point(164, 329)
        Me.ComboIva.Name = "ComboIva"
        Me.ComboIva.Size = New System.Drawing.Size(77, 25)
        Me.ComboIva.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label14.Location = New System.Drawing.Point(24, 331)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 19)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Iva por defecto"
        '
        'CheckTickets
        '
        Me.CheckTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckTickets.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckTickets.Location = New System.Drawing.Point(24, 217)
        Me.CheckTickets.Name = "CheckTickets"
        Me.CheckTickets.Size = New System.Drawing.Size(307, 21)
        Me.CheckTickets.TabIndex = 11
        Me.CheckTickets.Text = "Imprimir tickets en TPV"
        '
        'CheckFacturar
        '
        Me.CheckFacturar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFacturar.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckFacturar.Location = New System.Drawing.Point(24, 189)
        Me.CheckFacturar.Name = "CheckFacturar"
        Me.CheckFacturar.Size = New System.Drawing.Size(307, 21)
        Me.CheckFacturar.TabIndex = 10
        Me.CheckFacturar.Text = "Facturar albaranes al crearlos"
        '
        'CheckPVD
        '
        Me.CheckPVD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPVD.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckPVD.Location = New System.Drawing.Point(24, 162)
        Me.CheckPVD.Name = "CheckPVD"
        Me.CheckPVD.Size = New System.Drawing.Size(221, 20)
        Me.CheckPVD.TabIndex = 8
        Me.CheckPVD.Text = "% de beneficio asociado al PVD"
        '
        'CheckModificarFacturas
        '
        Me.CheckModificarFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckModificarFacturas.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckModificarFacturas.Location = New System.Drawing.Point(24, 134)
        Me.CheckModificarFacturas.Name = "CheckModificarFacturas"
        Me.CheckModificarFacturas.Size = New System.Drawing.Size(307, 21)
        Me.CheckModificarFacturas.TabIndex = 7
        Me.CheckModificarFacturas.Text = "Permitir modificar albaranes ya facturados"
        '
        'CheckNumeracionArticulos
        '
        Me.CheckNumeracionArticulos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNumeracionArticulos.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckNumeracionArticulos.Location = New System.Drawing.Point(24, 106)
        Me.CheckNumeracionArticulos.Name = "CheckNumeracionArticulos"
        Me.CheckNumeracionArticulos.Size = New System.Drawing.Size(307, 21)
        Me.CheckNumeracionArticulos.TabIndex = 5
        Me.CheckNumeracionArticulos.Text = "Usar numeración automática de artículos"
        '
        'CheckNumeracionAlbaranes
        '
        Me.CheckNumeracionAlbaranes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNumeracionAlbaranes.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckNumeracionAlbaranes.Location = New System.Drawing.Point(24, 78)
        Me.CheckNumeracionAlbaranes.Name = "CheckNumeracionAlbaranes"
        Me.CheckNumeracionAlbaranes.Size = New System.Drawing.Size(307, 21)
        Me.CheckNumeracionAlbaranes.TabIndex = 3
        Me.CheckNumeracionAlbaranes.Text = "Usar numeración automática de albaranes"
        '
        'CheckSerie
        '
        Me.CheckSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSerie.ForeColor = System.Drawing.SystemColors.Desktop
        Me.CheckSerie.Location = New System.Drawing.Point(24, 23)
        Me.CheckSerie.Name = "CheckSerie"
        Me.CheckSerie.Size = New System.Drawing.Size(206, 21)
        Me.CheckSerie.TabIndex = 0
        Me.CheckSerie.Text = "Usar serie en los albaranes"
        '
        'TabEmpresa
        '
        Me.TabEmpresa.Controls.Add(Me.ComboTecnico)
        Me.TabEmpresa.Controls.Add(Me.TextCodigo)
        Me.TabEmpresa.Controls.Add(Me.TextLicencia)
        Me.TabEmpresa.Controls.Add(Me.TextCIF)
        Me.TabEmpresa.Controls.Add(Me.TextCuenta)
        Me.TabEmpresa.Controls.Add(Me.TextBanco)
        Me.TabEmpresa.Controls.Add(Me.TextFax)
        Me.TabEmpresa.Controls.Add(Me.TextEmail)
        Me.TabEmpresa.Controls.Add(Me.TextWeb)
        Me.TabEmpresa.Controls.Add(Me.TextTelefono)
        Me.TabEmpresa.Controls.Add(Me.TextCiudad)
        Me.TabEmpresa.Controls.Add(Me.TextCP)
        Me.TabEmpresa.Controls.Add(Me.TextCalle)
        Me.TabEmpresa.Controls.Add(Me.TextRazonSocial)
        Me.TabEmpresa.Controls.Add(Me.TextNombre)
        Me.TabEmpresa.Controls.Add(Me.Label21)
        Me.TabEmpresa.Controls.Add(Me.LabelArea)
        Me.TabEmpresa.Controls.Add(Me.Label20)
        Me.TabEmpresa.Controls.Add(Me.ComboConcellos)
        Me.TabEmpresa.Controls.Add(Me.Label19)
        Me.TabEmpresa.Controls.Add(Me.Label18)
        Me.TabEmpresa.Controls.Add(Me.Logo)
        Me.TabEmpresa.Controls.Add(Me.Label13)
        Me.TabEmpresa.Controls.Add(Me.Label12)
        Me.TabEmpresa.Controls.Add(Me.ComboProvincia)
        Me.TabEmpresa.Controls.Add(Me.Label11)
        Me.TabEmpresa.Controls.Add(Me.Label10)
        Me.TabEmpresa.Controls.Add(Me.Label9)
        Me.TabEmpresa.Controls.Add(Me.Label8)
        Me.TabEmpresa.Controls.Add(Me.Label7)
        Me.TabEmpresa.Controls.Add(Me.Label6)
        Me.TabEmpresa.Controls.Add(Me.Label5)
        Me.TabEmpresa.Controls.Add(Me.Label4)
        Me.TabEmpresa.Controls.Add(Me.Label3)
        Me.TabEmpresa.Controls.Add(Me.Label1)
        Me.TabEmpresa.Controls.Add(Me.Label2)
        Me.TabEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabEmpresa.Location = New System.Drawing.Point(4, 26)
        Me.TabEmpresa.Name = "TabEmpresa"
        Me.TabEmpresa.Size = New System.Drawing.Size(693, 412)
        Me.TabEmpresa.TabIndex = 0
        Me.TabEmpresa.Text = "Empresa"
        '
        'ComboTecnico
        '
        Me.ComboTecnico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTecnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTecnico.Location = New System.Drawing.Point(353, 322)
        Me.ComboTecnico.Name = "ComboTecnico"
        Me.ComboTecnico.Size = New System.Drawing.Size(324, 25)
        Me.ComboTecnico.TabIndex = 15
        '
        'TextCodigo
        '
        Me.TextCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCodigo.Location = New System.Drawing.Point(614, 37)
        Me.TextCodigo.MaxLength = 3
        Me.TextCodigo.Name = "TextCodigo"
        Me.TextCodigo.Size = New System.Drawing.Size(63, 23)
        Me.TextCodigo.TabIndex = 2
        Me.TextCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextLicencia
        '
        Me.TextLicencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLicencia.Location = New System.Drawing.Point(14, 322)
        Me.TextLicencia.MaxLength = 50
        Me.TextLicencia.Name = "TextLicencia"
        Me.TextLicencia.Size = New System.Drawing.Size(328, 23)
        Me.TextLicencia.TabIndex = 14
        '
        'TextCIF
        '
        Me.TextCIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCIF.Location = New System.Drawing.Point(442, 37)
        Me.TextCIF.MaxLength = 20
        Me.TextCIF.Name = "TextCIF"
        Me.TextCIF.Size = New System.Drawing.Size(150, 23)
        Me.TextCIF.TabIndex = 1
        '
        'TextCuenta
        '
        Me.TextCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCuenta.Location = New System.Drawing.Point(442, 226)
        Me.TextCuenta.MaxLength = 25
        Me.TextCuenta.Name = "TextCuenta"
        Me.TextCuenta.Size = New System.Drawing.Size(235, 23)
        Me.TextCuenta.TabIndex = 11
        '
        'TextBanco
        '
        Me.TextBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBanco.Location = New System.Drawing.Point(235, 226)
        Me.TextBanco.MaxLength = 50
        Me.TextBanco.Name = "TextBanco"
        Me.TextBanco.Size = New System.Drawing.Size(183, 23)
        Me.TextBanco.TabIndex = 10
        '
        'TextFax
        '
        Me.TextFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFax.Location = New System.Drawing.Point(125, 226)
        Me.TextFax.MaxLength = 12
        Me.TextFax.Name = "TextFax"
        Me.TextFax.Size = New System.Drawing.Size(101, 23)
        Me.TextFax.TabIndex = 9
        '
        'TextEmail
        '
        Me.TextEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEmail.Location = New System.Drawing.Point(442, 272)
        Me.TextEmail.MaxLength = 255
        Me.TextEmail.Name = "TextEmail"
        Me.TextEmail.Size = New System.Drawing.Size(235, 23)
        Me.TextEmail.TabIndex = 13
        '
        'TextWeb
        '
        Me.TextWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextWeb.Location = New System.Drawing.Point(14, 272)
        Me.TextWeb.MaxLength = 255
        Me.TextWeb.Name = "TextWeb"
        Me.TextWeb.Size = New System.Drawing.Size(404, 23)
        Me.TextWeb.TabIndex = 12
        '
        'TextTelefono
        '
        Me.TextTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTelefono.Location = New System.Drawing.Point(14, 226)
        Me.TextTelefono.MaxLength = 12
        Me.TextTelefono.Name = "TextTelefono"
        Me.TextTelefono.Size = New System.Drawing.Size(101, 23)
        Me.TextTelefono.TabIndex = 8
        '
        'TextCiudad
        '
        Me.TextCiudad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCiudad.Location = New System.Drawing.Point(86, 175)
        Me.TextCiudad.MaxLength = 100
        Me.TextCiudad.Name = "TextCiudad"
        Me.TextCiudad.Size = New System.Drawing.Size(332, 23)
        Me.TextCiudad.TabIndex = 6
        '
        'TextCP
        '
        Me.TextCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCP.Location = New System.Drawing.Point(14, 175)
        Me.TextCP.MaxLength = 5
        Me.TextCP.Name = "TextCP"
        Me.TextCP.Size = New System.Drawing.Size(63, 23)
        Me.TextCP.TabIndex = 5
        '
        'TextCalle
        '
        Me.TextCalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCalle.Location = New System.Drawing.Point(14, 129)
        Me.TextCalle.MaxLength = 255
        Me.TextCalle.Name = "TextCalle"
        Me.TextCalle.Size = New System.Drawing.Size(404, 23)
        Me.TextCalle.TabIndex = 4
        '
        'TextRazonSocial
        '
        Me.TextRazonSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextRazonSocial.Location = New System.Drawing.Point(14, 83)
        Me.TextRazonSocial.MaxLength = 255
        Me.TextRazonSocial.Name = "TextRazonSocial"
        Me.TextRazonSocial.Size = New System.Drawing.Size(404, 23)
        Me.TextRazonSocial.TabIndex = 3
        '
        'TextNombre
        '
        Me.TextNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNombre.Location = New System.Drawing.Point(14, 37)
        Me.TextNombre.MaxLength = 255
        Me.TextNombre.Name = "TextNombre"
        Me.TextNombre.Size = New System.Drawing.Size(404, 23)
        Me.TextNombre.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label21.Location = New System.Drawing.Point(614, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 17)
        Me.Label21.TabIndex = 160
        Me.Label21.Text = "Código"
        '
        'LabelArea
        '
        Me.LabelArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArea.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelArea.Location = New System.Drawing.Point(307, 377)
        Me.LabelArea.Name = "LabelArea"
        Me.LabelArea.Size = New System.Drawing.Size(370, 15)
        Me.LabelArea.TabIndex = 159
        Me.LabelArea.Text = "Area"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label20.Location = New System.Drawing.Point(14, 355)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 17)
        Me.Label20.TabIndex = 158
        Me.Label20.Text = "Concello"
        '
        'ComboConcellos
        '
        Me.ComboConcellos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboConcellos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboConcellos.Location = New System.Drawing.Point(14, 374)
        Me.ComboConcellos.Name = "ComboConcellos"
        Me.ComboConcellos.Size = New System.Drawing.Size(281, 25)
        Me.ComboConcellos.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label19.Location = New System.Drawing.Point(349, 303)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 17)
        Me.Label19.TabIndex = 155
        Me.Label19.Text = "Técnico"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label18.Location = New System.Drawing.Point(14, 303)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 17)
        Me.Label18.TabIndex = 153
        Me.Label18.Text = "Licencia"
        '
        'Logo
        '
        Me.Logo.Location = New System.Drawing.Point(446, 74)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(231, 78)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Logo.TabIndex = 152
        Me.Logo.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label13.Location = New System.Drawing.Point(442, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 17)
        Me.Label13.TabIndex = 150
        Me.Label13.Text = "C.I.F."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label12.Location = New System.Drawing.Point(442, 157)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 17)
        Me.Label12.TabIndex = 149
        Me.Label12.Text = "Provincia"
        '
        'ComboProvincia
        '
        Me.ComboProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboProvincia.Location = New System.Drawing.Point(442, 175)
        Me.ComboProvincia.Name = "ComboProvincia"
        Me.ComboProvincia.Size = New System.Drawing.Size(235, 25)
        Me.ComboProvincia.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label11.Location = New System.Drawing.Point(442, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(151, 17)
        Me.Label11.TabIndex = 146
        Me.Label11.Text = "Nº de cuenta (endoso)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label10.Location = New System.Drawing.Point(235, 203)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 17)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "Entidad bancaria"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label9.Location = New System.Drawing.Point(125, 203)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 17)
        Me.Label9.TabIndex = 142
        Me.Label9.Text = "Fax"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(442, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 140
        Me.Label8.Text = "Email"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label7.Location = New System.Drawing.Point(14, 254)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 17)
        Me.Label7.TabIndex = 138
        Me.Label7.Text = "Página Web"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(14, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 17)
        Me.Label6.TabIndex = 136
        Me.Label6.Text = "Teléfono"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(86, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 134
        Me.Label5.Text = "Población"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(14, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 17)
        Me.Label4.TabIndex = 132
        Me.Label4.Text = "CP"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(14, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 17)
        Me.Label3.TabIndex = 130
        Me.Label3.Text = "Dirección"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(14, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "Razón Social"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(14, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 17)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Nombre"
        '
        'TabConf
        '
        Me.TabConf.Controls.Add(Me.TabEmpresa)
        Me.TabConf.Controls.Add(Me.TabParametros)
        Me.TabConf.Controls.Add(Me.TabTickets)
        Me.TabConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabConf.Location = New System.Drawing.Point(17, 14)
        Me.TabConf.Name = "TabConf"
        Me.TabConf.SelectedIndex = 0
        Me.TabConf.Size = New System.Drawing.Size(701, 442)
        Me.TabConf.TabIndex = 0
        '
        'TabTickets
        '
        Me.TabTickets.BackColor = System.Drawing.SystemColors.Control
        Me.TabTickets.Controls.Add(Me.TextLinea6)
        Me.TabTickets.Controls.Add(Me.Label27)
        Me.TabTickets.Controls.Add(Me.TextLinea5)
        Me.TabTickets.Controls.Add(Me.Label26)
        Me.TabTickets.Controls.Add(Me.TextLinea4)
        Me.TabTickets.Controls.Add(Me.Label25)
        Me.TabTickets.Controls.Add(Me.TextLinea3)
        Me.TabTickets.Controls.Add(Me.Label24)
        Me.TabTickets.Controls.Add(Me.TextLinea2)
        Me.TabTickets.Controls.Add(Me.Label23)
        Me.TabTickets.Controls.Add(Me.TextLinea1)
        Me.TabTickets.Controls.Add(Me.LabelLinea1)
        Me.TabTickets.Location = New System.Drawing.Point(4, 26)
        Me.TabTickets.Name = "TabTickets"
        Me.TabTickets.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTickets.Size = New System.Drawing.Size(693, 412)
        Me.TabTickets.TabIndex = 2
        Me.TabTickets.Text = "Tickets"
        '
        'TextLinea6
        '
        Me.TextLinea6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLinea6.Location = New System.Drawing.Point(125, 362)
        Me.TextLinea6.MaxLength = 40
        Me.TextLinea6.Name = "TextLinea6"
        Me.TextLinea6.Size = New System.Drawing.Size(403, 23)
        Me.TextLinea6.TabIndex = 137
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label27.Location = New System.Drawing.Point(125, 336)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(51, 17)
        Me.Label27.TabIndex = 138
        Me.Label27.Text = "Linea6"
        '
        'TextLinea5
        '
        Me.TextLinea5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLinea5.Location = New System.Drawing.Point(125, 294)
        Me.TextLinea5.MaxLength = 40
        Me.TextLinea5.Name = "TextLinea5"
        Me.TextLinea5.Size = New System.Drawing.Size(403, 23)
        Me.TextLinea5.TabIndex = 135
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label26.Location = New System.Drawing.Point(125, 268)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 17)
        Me.Label26.TabIndex = 136
        Me.Label26.Text = "Linea5"
        '
        'TextLinea4
        '
        Me.TextLinea4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLinea4.Location = New System.Drawing.Point(125, 233)
        Me.TextLinea4.MaxLength = 40
        Me.TextLinea4.Name = "TextLinea4"
        Me.TextLinea4.Size = New System.Drawing.Size(403, 23)
        Me.TextLinea4.TabIndex = 133
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label25.Location = New System.Drawing.Point(125, 207)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 17)
        Me.Label25.TabIndex = 134
        Me.Label25.Text = "Linea4"
        '
        'TextLinea3
        '
        Me.TextLinea3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLinea3.Location = New System.Drawing.Point(125, 172)
        Me.TextLinea3.MaxLength = 40
        Me.TextLinea3.Name = "TextLinea3"
        Me.TextLinea3.Size = New System.Drawing.Size(403, 23)
        Me.TextLinea3.TabIndex = 131
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label24.Location = New System.Drawing.Point(125, 145)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 17)
        Me.Label24.TabIndex = 132
        Me.Label24.Text = "Linea3"
        '
        'TextLinea2
        '
        Me.TextLinea2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLinea2.Location = New System.Drawing.Point(125, 111)
        Me.TextLinea2.MaxLength = 40
        Me.TextLinea2.Name = "TextLinea2"
        Me.TextLinea2.Size = New System.Drawing.Size(403, 23)
        Me.TextLinea2.TabIndex = 129
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label23.Location = New System.Drawing.Point(125, 84)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 17)
        Me.Label23.TabIndex = 130
        Me.Label23.Text = "Linea2"
        '
        'TextLinea1
        '
        Me.TextLinea1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLinea1.Location = New System.Drawing.Point(125, 50)
        Me.TextLinea1.MaxLength = 40
        Me.TextLinea1.Name = "TextLinea1"
        Me.TextLinea1.Size = New System.Drawing.Size(403, 23)
        Me.TextLinea1.TabIndex = 127
        '
        'LabelLinea1
        '
        Me.LabelLinea1.AutoSize = True
        Me.LabelLinea1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLinea1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelLinea1.Location = New System.Drawing.Point(125, 23)
        Me.LabelLinea1.Name = "LabelLinea1"
        Me.LabelLinea1.Size = New System.Drawing.Size(51, 17)
        Me.LabelLinea1.TabIndex = 128
        Me.LabelLinea1.Text = "Linea1"
        '
        'Configuracion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(739, 518)
        Me.Controls.Add(Me.BotonGrabar)
        Me.Controls.Add(Me.TabConf)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Configuracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración"
        Me.TabParametros.ResumeLayout(False)
        Me.TabParametros.PerformLayout()
        Me.TabEmpresa.ResumeLayout(False)
        Me.TabEmpresa.PerformLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabConf.ResumeLayout(False)
        Me.TabTickets.ResumeLayout(False)
        Me.TabTickets.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
