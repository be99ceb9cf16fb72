' Declares the fields of a partial Windows Forms class and holds no methods. It sets up printer
' status bit flags, a reference for a callback delegate, and OleDb query objects and working
' values kept at form level so every method of the class can share them. It also declares the
' grids, grid columns, buttons, text boxes and menus, all with WithEvents so event handlers can
' bind to them.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32.SafeHandles
Imports System.Security
Imports System.Security.Permissions
Imports System.Runtime.InteropServices.Marshal
Imports CrystalDecisions.Shared
Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a BXL callback delegate instance in a field, so the delegate stays referenced for as
    ''' long as the form instance does.
    ''' </summary>
    Private callbackFunc As clsBXLAPI.BXLCallBackDelegate

#Region "Codigo de error y status "


    ''' <summary>
    ''' Each nonzero status is a distinct power of two, so several can be combined in one Integer
    ''' with Or and tested with And. For example, 2 Or 8 = 10 means paper out and door open
    ''' together, and NORMAL (0) means no bit is set.
    ''' </summary>
    Public Const PRN_STATUS_NORMAL As Integer = 0
    Public Const PRN_STATUS_OFFLINE As Integer = 1
    Public Const PRN_STATUS_PAPER_OUT As Integer = 2
    Public Const PRN_STATUS_NEAR_END_ERR As Integer = 4
    Public Const PRN_STATUS_DOOR_OPEN As Integer = 8
    Public Const PRN_STATUS_CASHDRAWER_OPEN As Integer = 16
    Public Const PRN_STATUS_AUTOCUTTER_ERR As Integer = 32
    Public Const PRN_STATUS_MECHANICAL_ERR As Integer = 64
    ''' <summary>
    ''' The highest flag is 128, so all eight error bits together sum to 255 and fit in the low byte
    ''' of the Integer.
    ''' </summary>
    Public Const PRN_STATUS_UN_RECOVERABLE_ERR As Integer = 128


#End Region

    Private components As System.ComponentModel.IContainer

#Region "Variables Locales"

    ''' <summary>
    ''' Because of WithEvents, Handles clauses stay attached to whatever object the field currently
    ''' holds, and assigning a new object moves the handlers to it.
    ''' </summary>
    Friend WithEvents MenuSergas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SeleccionarDescripciónSergasToolStripMenuItem As ToolStripMenuItem
    Private parpadeo, seleccionar_facturas As Boolean
    Private tmp_nif As String

    ''' <summary>
    ''' A Dim at class level is Private, so these query objects and counters are one set shared by
    ''' every method of this form instance rather than one set per call.
    ''' </summary>
    Dim Sql As String
    Dim Comando As OleDbCommand
    Dim DataReaderAlbaranes As OleDbDataReader
    Dim DataAdapterAlbaranes As OleDbDataAdapter
    Dim DataTableAlbaranes As DataTable
    Dim ElementosMenu As Integer
    Dim ElementosMenuLineas As Integer
    Dim Bandera As Integer
    ''' <summary>
    ''' In a VB declaration list the As clause covers every name before it, so both indexes are Long
    ''' and start at 0.
    ''' </summary>
    Dim IndiceGeneral, IndiceGeneralLinea As Long
    Dim PrecioDeCompra As String
    Dim PosicionReaderAlbaranes As Integer
    Dim PosicionReaderClientes As Integer
    Dim PosicionReaderArticulos As Integer
    ''' <summary>
    ''' Both names take the trailing As String, so each pair holds a number and its date as text,
    ''' and each starts as Nothing.
    ''' </summary>
    Dim FacturaOrtopedia, FechaFacturaOrtopedia As String
    Dim FacturaPrograma, FechaFacturaPrograma As String
    Dim EsMiFactura As Boolean
    Dim tmp_articulo, tmp_ticket As String

#End Region

#Region "Controles Añadidos"
    Friend WithEvents DataGridAlbaranes As System.Windows.Forms.DataGrid
    Friend WithEvents BotonNuevo As System.Windows.Forms.Button
    Friend WithEvents BotonGrabar As System.Windows.Forms.Button
    Friend WithEvents BotonEliminar As System.Windows.Forms.Button
    Friend WithEvents indicealbaran As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents serie As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents albaran As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechaalbaran As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents factura As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents fechafactura As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigocliente As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigopago As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents detalles As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents pagado As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents codigovendedor As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents MenuGrid As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnchoPorDefecto As System.Windows.Forms.MenuItem
    Friend WithEvents LabelDetalles As System.Windows.Forms.Label
    Friend WithEvents BotonImprimir As System.Windows.Forms.Button
    ''' <summary>
    ''' A DataGridTableStyle takes effect only when its MappingName matches the name of the table
    ''' the grid is bound to, and its column styles then replace the default columns.
    ''' </summary>
    Friend WithEvents TablaAlbaranes As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridLineas As System.Windows.Forms.DataGrid
    Friend WithEvents GrupoLineas As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelUnidades As System.Windows.Forms.Label
    Friend WithEvents LabelArticulo As System.Windows.Forms.Label
    Friend WithEvents LabelCodigo As System.Windows.Forms.Label
    Friend WithEvents TextPVP As System.Windows.Forms.TextBox
    Friend WithEvents TextUnidades As System.Windows.Forms.TextBox
    Friend WithEvents TextArticulo As System.Windows.Forms.TextBox
    Friend WithEvents TextCodigoArticulo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxAlbaran As System.Windows.Forms.GroupBox
    Friend WithEvents TextAlbaran As System.Windows.Forms.TextBox
    Friend WithEvents LabelNombre As System.Windows.Forms.Label
    Friend WithEvents TextSerie As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelPVP As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelCodigoCliente As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' VB keywords are case-insensitive, so the lowercase "as" here declares the same way as "As".
    ''' </summary>
    Friend WithEvents fp_aporte as DataGridTextBoxColumn
    Friend WithEvents aporte_u as DataGridTextBoxColumn
    Friend WithEvents BotonSerie as Button
    Friend WithEvents fechadeclaracion As DataGridTextBoxColumn
    Friend WithEvents ComboDoc As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents ComboFPAporte As ComboBox
    Friend WithEvents serief As DataGridTextBoxColumn
    Friend WithEvents TextSerieF As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents BotonMedicos As Button
    Friend WithEvents BotonEscandallo As Button
    Friend WithEvents reint_endos As DataGridTextBoxColumn
    Friend WithEvents Label19 As Label
    Friend WithEvents BotonLote as Button
#End Region

End Class
