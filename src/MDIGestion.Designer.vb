<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIGestion
    Inherits System.Windows.Forms.Form

#Region "Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    Friend WithEvents MenuMdi As System.Windows.Forms.MainMenu
    Friend WithEvents MenuArticulos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuClientes As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFamilias As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIva As System.Windows.Forms.MenuItem
    Friend WithEvents MenuProveedores As System.Windows.Forms.MenuItem
    Friend WithEvents MenuProvincias As System.Windows.Forms.MenuItem
    Friend WithEvents MenuContenido As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAcercaDe As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAlbaranesCompra As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAlbaranesVenta As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuStock As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVentanas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTablas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCompras As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVenta As System.Windows.Forms.MenuItem
    Friend WithEvents MenuListados As System.Windows.Forms.MenuItem
    Friend WithEvents MenuLArticulos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuLFacturas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAyuda As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHerramientas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuConfiguracion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEliminarNulos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVendedores As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFormaPago As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTPV As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSecciones As System.Windows.Forms.MenuItem
    Friend WithEvents MenuInternet As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEmail As System.Windows.Forms.MenuItem
    Friend WithEvents MenuResumenAnual As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuImportarProgramaCaldavex As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBancos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuLCompras As System.Windows.Forms.MenuItem
    Friend WithEvents MenuProveedor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuMedicos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuImportarCatalogo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuActualizarTablas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuGenerarSergas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuImprimir As System.Windows.Forms.MenuItem
    Friend WithEvents MenuImprimirEnGrupo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAyudaActualizar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCatalogo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRegenerar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuResumenIva As System.Windows.Forms.MenuItem
    Friend WithEvents MenuInventario As System.Windows.Forms.MenuItem
    Friend WithEvents MenuStockErroneo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTablasYAnchos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuListado347 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDesplegableStock As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFijarStock As System.Windows.Forms.MenuItem
    Friend WithEvents MenuComprobarStock As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIResumenEndoso As System.Windows.Forms.MenuItem
    Friend WithEvents MenuResumenReintegro As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIResumenSergas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuResumenClientes As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExportarExcel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuListadoCodigosentreFechas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuListadoFPago As System.Windows.Forms.MenuItem
    Friend WithEvents MenuITraspaso As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCrearFichasTc As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuListaPrecios As System.Windows.Forms.MenuItem

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuTablas = New System.Windows.Forms.MenuItem()
        Me.MenuArticulos = New System.Windows.Forms.MenuItem()
        Me.MenuCatalogo = New System.Windows.Forms.MenuItem()
        Me.MenuBancos = New System.Windows.Forms.MenuItem()
        Me.MenuClientes = New System.Windows.Forms.MenuItem()
        Me.MenuFamilias = New System.Windows.Forms.MenuItem()
        Me.MenuFormaPago = New System.Windows.Forms.MenuItem()
        Me.MenuIva = New System.Windows.Forms.MenuItem()
        Me.MenuMedicos = New System.Windows.Forms.MenuItem()
        Me.MenuProveedores = New System.Windows.Forms.MenuItem()
        Me.MenuProvincias = New System.Windows.Forms.MenuItem()
        Me.MenuSecciones = New System.Windows.Forms.MenuItem()
        Me.MenuVendedores = New System.Windows.Forms.MenuItem()
        Me.MenuCompras = New System.Windows.Forms.MenuItem()
        Me.MenuAlbaranesCompra = New System.Windows.Forms.MenuItem()
        Me.MenuVenta = New System.Windows.Forms.MenuItem()
        Me.MenuAlbaranesVenta = New System.Windows.Forms.MenuItem()
        Me.MenuImprimir = New System.Windows.Forms.MenuItem()
        Me.MenuImprimirEnGrupo = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuExportarExcel = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuGenerarSergas = New System.Windows.Forms.MenuItem()
        Me.MenuTPV = New System.Windows.Forms.MenuItem()
        Me.MenuListados = New System.Windows.Forms.MenuItem()
        Me.MenuLArticulos = New System.Windows.Forms.MenuItem()
        Me.MenuStock = New System.Windows.Forms.MenuItem()
        Me.MenuListaPrecios = New System.Windows.Forms.MenuItem()
        Me.MenuStockErroneo = New System.Windows.Forms.MenuItem()
        Me.MenuListadoCodigosentreFechas = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuLCompras = New System.Windows.Forms.MenuItem()
        Me.MenuProveedor = New System.Windows.Forms.MenuItem()
        Me.MenuLFacturas = New System.Windows.Forms.MenuItem()
        Me.MenuResumenAnual = New System.Windows.Forms.MenuItem()
        Me.MenuResumenIva = New System.Windows.Forms.MenuItem()
        Me.MenuListado347 = New System.Windows.Forms.MenuItem()
        Me.MenuResumenClientes = New System.Windows.Forms.MenuItem()
        Me.MenuListadoFPago = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuIResumenEndoso = New System.Windows.Forms.MenuItem()
        Me.MenuResumenReintegro = New System.Windows.Forms.MenuItem()
        Me.MenuIResumenSergas = New System.Windows.Forms.MenuItem()
        Me.MenuHerramientas = New System.Windows.Forms.MenuItem()
        Me.MenuActualizarTablas = New System.Windows.Forms.MenuItem()
        Me.MenuTablasYAnchos = New System.Windows.Forms.MenuItem()
        Me.MenuRegenerar = New System.Windows.Forms.MenuItem()
        Me.MenuEliminarNulos = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuConfiguracion = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuImportarProgramaCaldavex = New System.Windows.Forms.MenuItem()
        Me.MenuITraspaso = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuCrearFichasTc = New System.Windows.Forms.MenuItem()
        Me.MenuImportarCatalogo = New System.Windows.Forms.MenuItem()
        Me.MenuInventario = New System.Windows.Forms.MenuItem()
        Me.MenuInternet = New System.Windows.Forms.MenuItem()
        Me.MenuEmail = New System.Windows.Forms.MenuItem()
        Me.MenuVentanas = New System.Windows.Forms.MenuItem()
        Me.MenuAyuda = New System.Windows.Forms.MenuItem()
        Me.MenuContenido = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuAyudaActualizar = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuAcercaDe = New System.Windows.Forms.MenuItem()
        Me.MenuMdi = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuDesplegableStock = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuFijarStock = New System.Windows.Forms.MenuItem()
        Me.MenuComprobarStock = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'MenuTablas
        '
        Me.MenuTablas.Index = 0
        Me.MenuTablas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuArticulos, Me.MenuCatalogo, Me.MenuBancos, Me.MenuClientes, Me.MenuFamilias, Me.MenuFormaPago, Me.MenuIva, Me.MenuMedicos, Me.MenuProveedores, Me.MenuProvincias, Me.MenuSecciones, Me.MenuVendedores})
        Me.MenuTablas.Text = "Tablas"
        '
        'MenuArticulos
        '
        Me.MenuArticulos.Index = 0
        Me.MenuArticulos.Text = "Artículos"
        '
        'MenuCatalogo
        '
        Me.MenuCatalogo.Index = 1
        Me.MenuCatalogo.Text = "Catalogo (2013 - 2022)"
        '
        'MenuBancos
        '
        Me.MenuBancos.Index = 2
        Me.MenuBancos.Text = "Bancos"
        '
        'MenuClientes
        '
        Me.MenuClientes.Index = 3
        Me.MenuClientes.Text = "Clientes"
        '
        'MenuFamilias
        '
        Me.MenuFamilias.Index = 4
        Me.MenuFamilias.Text = "Familias"
        '
        'MenuFormaPago
        '
        Me.MenuFormaPago.Index = 5
        Me.MenuFormaPago.Text = "Formas de pago"
        '
        'MenuIva
        '
        Me.MenuIva.Index = 6
        Me.MenuIva.Text = "Iva"
        '
        'MenuMedicos
        '
        Me.MenuMedicos.Index = 7
        Me.MenuMedicos.Text = "Medicos"
        '
        'MenuProveedores
        '
        Me.MenuProveedores.Index = 8
        Me.MenuProveedores.Text = "Proveedores"
        '
        'MenuProvincias
        '
        Me.MenuProvincias.Index = 9
        Me.MenuProvincias.Text = "Provincias"
        '
        'MenuSecciones
        '
        Me.MenuSecciones.Index = 10
        Me.MenuSecciones.Text = "Secciones"
        '
        'MenuVendedores
        '
        Me.MenuVendedores.Index = 11
        Me.MenuVendedores.Text = "Usuarios / técnicos"
        '
        'MenuCompras
        '
        Me.MenuCompras.Index = 1
        Me.MenuCompras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAlbaranesCompra})
        Me.MenuCompras.Text = "Compras"
        '
        'MenuAlbaranesCompra
        '
        Me.MenuAlbaranesCompra.Index = 0
        Me.MenuAlbaranesCompra.Text = "Albaranes"
        '
        'MenuVenta
        '
        Me.MenuVenta.Index = 2
        Me.MenuVenta.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAlbaranesVenta, Me.MenuImprimir, Me.MenuItem18, Me.MenuExportarExcel, Me.MenuItem10, Me.MenuGenerarSergas})
        Me.MenuVenta.Text = "Ventas"
        '
        'MenuAlbaranesVenta
        '
        Me.MenuAlbaranesVenta.Index = 0
        Me.MenuAlbaranesVenta.Text = "Albaranes"
        '
        'MenuImprimir
        '
        Me.MenuImprimir.Index = 1
        Me.MenuImprimir.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuImprimirEnGrupo})
        Me.MenuImprimir.Text = "Imprimir"
        '
        'MenuImprimirEnGrupo
        '
        Me.MenuImprimirEnGrupo.Index = 0
        Me.MenuImprimirEnGrupo.Text = "Albaranes o facturas en grupo"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 2
        Me.MenuItem18.Text = "-"
        '
        'MenuExportarExcel
        '
        Me.MenuExportarExcel.Index = 3
        Me.MenuExportarExcel.Text = "Exportar facturas a Excel"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 4
        Me.MenuItem10.Text = "-"
        '
        'MenuGenerarSergas
        '
        Me.MenuGenerarSergas.Index = 5
        Me.MenuGenerarSergas.Text = "Generar fichero Sergas"
        '
        'MenuTPV
        '
        Me.MenuTPV.Index = 3
        Me.MenuTPV.Text = "TPV"
        Me.MenuTPV.Visible = False
        '
        'MenuListados
        '
        Me.MenuListados.Index = 5
        Me.MenuListados.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuLArticulos, Me.MenuItem5, Me.MenuLCompras, Me.MenuLFacturas, Me.MenuItem7})
        Me.MenuListados.Text = "Listados"
        '
        'MenuLArticulos
        '
        Me.MenuLArticulos.Index = 0
        Me.MenuLArticulos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuStock, Me.MenuListaPrecios, Me.MenuStockErroneo, Me.MenuListadoCodigosentreFechas})
        Me.MenuLArticulos.Text = "Artículos"
        '
        'MenuStock
        '
        Me.MenuStock.Index = 0
        Me.MenuStock.Text = "Stock"
        '
        'MenuListaPrecios
        '
        Me.MenuListaPrecios.Index = 1
        Me.MenuListaPrecios.Text = "Lista de precios"
        '
        'MenuStockErroneo
        '
        Me.MenuStockErroneo.Index = 2
        Me.MenuStockErroneo.Text = "Stock bajo mínimo"
        '
        'MenuListadoCodigosentreFechas
        '
        Me.MenuListadoCodigosentreFechas.Index = 3
        Me.MenuListadoCodigosentreFechas.Text = "Unidades por fecha y cliente"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'MenuLCompras
        '
        Me.MenuLCompras.Index = 2
        Me.MenuLCompras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuProveedor})
        Me.MenuLCompras.Text = "Compras"
        '
        'MenuProveedor
        '
        Me.MenuProveedor.Index = 0
        Me.MenuProveedor.Text = "Proveedores"
        '
        'MenuLFacturas
        '
        Me.MenuLFacturas.Index = 3
        Me.MenuLFacturas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuResumenAnual, Me.MenuResumenIva, Me.MenuListado347, Me.MenuResumenClientes, Me.MenuListadoFPago})
        Me.MenuLFacturas.Text = "Ventas"
        '
        'MenuResumenAnual
        '
        Me.MenuResumenAnual.Index = 0
        Me.MenuResumenAnual.Text = "Diario, mensual, trimestral, anual"
        '
        'MenuResumenIva
        '
        Me.MenuResumenIva.Index = 1
        Me.MenuResumenIva.Text = "Iva"
        '
        'MenuListado347
        '
        Me.MenuListado347.Index = 2
        Me.MenuListado347.Text = "347"
        '
        'MenuResumenClientes
        '
        Me.MenuResumenClientes.Index = 3
        Me.MenuResumenClientes.Text = "Clientes"
        '
        'MenuListadoFPago
        '
        Me.MenuListadoFPago.Index = 4
        Me.MenuListadoFPago.Text = "Por forma de pago"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuIResumenEndoso, Me.MenuResumenReintegro, Me.MenuIResumenSergas})
        Me.MenuItem7.Text = "Sergas"
        '
        'MenuIResumenEndoso
        '
        Me.MenuIResumenEndoso.Index = 0
        Me.MenuIResumenEndoso.Text = "Endoso"
        '
        'MenuResumenReintegro
        '
        Me.MenuResumenReintegro.Index = 1
        Me.MenuResumenReintegro.Text = "Reintegro"
        '
        'MenuIResumenSergas
        '
        Me.MenuIResumenSergas.Index = 2
        Me.MenuIResumenSergas.Text = "Todo"
        '
        'MenuHerramientas
        '
        Me.MenuHerramientas.Index = 6
        Me.MenuHerramientas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuActualizarTablas, Me.MenuTablasYAnchos, Me.MenuRegenerar, Me.MenuEliminarNulos, Me.MenuItem15, Me.MenuConfiguracion, Me.MenuItem4, Me.MenuImportarProgramaCaldavex, Me.MenuITraspaso, Me.MenuItem12, Me.MenuCrearFichasTc, Me.MenuImportarCatalogo})
        Me.MenuHerramientas.Text = "Herramientas"
        '
        'MenuActualizarTablas
        '
        Me.MenuActualizarTablas.Index = 0
        Me.MenuActualizarTablas.Text = "Actualizar tablas"
        '
        'MenuTablasYAnchos
        '
        Me.MenuTablasYAnchos.Index = 1
        Me.MenuTablasYAnchos.Text = "Actualizar Tablas y anchos"
        '
        'MenuRegenerar
        '
        Me.MenuRegenerar.Index = 2
        Me.MenuRegenerar.Text = "Regenerar tablas"
        '
        'MenuEliminarNulos
        '
        Me.MenuEliminarNulos.Index = 3
        Me.MenuEliminarNulos.Text = "Ejectutar consulta SQL"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 4
        Me.MenuItem15.Text = "-"
        '
        'MenuConfiguracion
        '
        Me.MenuConfiguracion.Index = 5
        Me.MenuConfiguracion.Text = "Configuración"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "-"
        '
        'MenuImportarProgramaCaldavex
        '
        Me.MenuImportarProgramaCaldavex.Enabled = False
        Me.MenuImportarProgramaCaldavex.Index = 7
        Me.MenuImportarProgramaCaldavex.Text = "Importar de la versión anterior"
        '
        'MenuITraspaso
        '
        Me.MenuITraspaso.Index = 8
        Me.MenuITraspaso.Text = "Traspasar Catalogo a Articulos"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 9
        Me.MenuItem12.Text = "-"
        '
        'MenuCrearFichasTc
        '
        Me.MenuCrearFichasTc.Index = 10
        Me.MenuCrearFichasTc.Text = "Crear fichas técnicas"
        '
        'MenuImportarCatalogo
        '
        Me.MenuImportarCatalogo.Index = 11
        Me.MenuImportarCatalogo.Text = "Importar catálogo 2022"
        '
        'MenuInventario
        '
        Me.MenuInventario.Index = 0
        Me.MenuInventario.Text = "Introducir stock"
        '
        'MenuInternet
        '
        Me.MenuInternet.Index = 3
        Me.MenuInternet.Text = "Descargar actualización"
        '
        'MenuEmail
        '
        Me.MenuEmail.Index = 2
        Me.MenuEmail.Text = "Soporte técnico"
        '
        'MenuVentanas
        '
        Me.MenuVentanas.Index = 7
        Me.MenuVentanas.MdiList = True
        Me.MenuVentanas.Text = "Ventanas"
        '
        'MenuAyuda
        '
        Me.MenuAyuda.Index = 8
        Me.MenuAyuda.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuContenido, Me.MenuItem1, Me.MenuEmail, Me.MenuInternet, Me.MenuAyudaActualizar, Me.MenuItem17, Me.MenuAcercaDe})
        Me.MenuAyuda.Text = "Ayuda"
        '
        'MenuContenido
        '
        Me.MenuContenido.Index = 0
        Me.MenuContenido.Text = "Contenido"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'MenuAyudaActualizar
        '
        Me.MenuAyudaActualizar.Index = 4
        Me.MenuAyudaActualizar.Text = "Como actualizar el programa"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 5
        Me.MenuItem17.Text = "-"
        '
        'MenuAcercaDe
        '
        Me.MenuAcercaDe.Index = 6
        Me.MenuAcercaDe.Text = "Acerca de ..."
        '
        'MenuMdi
        '
        Me.MenuMdi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuTablas, Me.MenuCompras, Me.MenuVenta, Me.MenuTPV, Me.MenuDesplegableStock, Me.MenuListados, Me.MenuHerramientas, Me.MenuVentanas, Me.MenuAyuda})
        '
        'MenuDesplegableStock
        '
        Me.MenuDesplegableStock.Index = 4
        Me.MenuDesplegableStock.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuInventario, Me.MenuItem8, Me.MenuFijarStock, Me.MenuComprobarStock})
        Me.MenuDesplegableStock.Text = "Stock"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "-"
        '
        'MenuFijarStock
        '
        Me.MenuFijarStock.Index = 2
        Me.MenuFijarStock.Text = "Fijar stock a fecha de hoy"
        '
        'MenuComprobarStock
        '
        Me.MenuComprobarStock.Index = 3
        Me.MenuComprobarStock.Text = "Comprobar errores de stock"
        '
        'MDIGestion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1414, 765)
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Menu = Me.MenuMdi
        Me.Name = "MDIGestion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caldavex"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
