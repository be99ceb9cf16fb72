Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Diagnostics
Imports System.IO

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports Microsoft.Win32
''' <summary>
''' Acts as the main MDI window of the program. On load it makes sure only one instance runs, opens
''' or recreates the Access database, brings the schema and catalogue up to the running version,
''' loads parameters, asks for a password when required and prepares the folder of PDF forms. Most
''' data work goes through the shared ConexionSql connection, which Load opens and
''' MDIGestion_Closing closes; Closing may also copy the database file as a backup, and the
''' catalogue import, the old-data repair and the 347 listing open their own connections. Menu
''' handlers open forms, guarded by one bit per window type in VentanasAbiertas and, for many of
''' them, by Permisos equal to 255 (full access), or build Crystal Reports viewers over report files
''' beside the executable. IniciarActualizando is the shared update path, run at load and from two
''' menus.
''' </summary>
Public Class MDIGestion
    ''' <summary>
    ''' Set to True only around the IniciarActualizando runs of the create-new-database path in Load
    ''' and of MenuTablasYAnchos_Click; Load sets it back to False after its database check.
    ''' </summary>
    Dim PrimerUso As Boolean

    ''' <summary>
    ''' Swallows every key it receives by setting SuppressKeyPress before any test, so only F1 has
    ''' an effect: it opens the Stock form modally and returns once that dialog closes.
    ''' </summary>
    Private Sub KeyUpHandler(o As Object, e As KeyEventArgs)
        e.SuppressKeyPress = True
        If e.KeyCode = Keys.F1 Then
            Dim MiStock As New Stock
            MiStock.ShowDialog()
            Return
        End If
    End Sub

    Private Sub MDIGestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetProcessesByName also counts this instance, so a length above 1 means another process
        ' named Ortopedias is already running; End then stops the whole application without
        ' running the rest of Load.
        Dim prcName() As Process = System.Diagnostics.Process.GetProcessesByName("Ortopedias")
        If prcName.Length > 1 Then
            MessageBox.Show("La aplicacion ya se esta ejecutando.")
            End
        End If
        ' Comprobar si es el primer uso del programa
        PrimerUso = False

        ' This first connection only checks that the database file beside the executable can be
        ' opened; it is closed right after the Try, and the working connection is made again
        ' further down.
        Dim Sqlcon As New OleDb.OleDbConnection
        Sqlcon.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"

        Try
            Sqlcon.Open()
        Catch Excepcion As OleDbException
            Dim message As String = ""
            For i As Integer = 0 To Excepcion.Errors.Count - 1
                message = message & _
                    "Index '" & i.ToString() & ControlChars.CrLf & _
                    "Message: " & Excepcion.Errors(i).Message & ControlChars.CrLf & _
                    "Source: " & Excepcion.Errors(i).Source & ControlChars.CrLf
            Next i
            ' OK retries the same open once, and a second failure ends the program. Cancel runs
            ' Inicio and then the full update path on a fresh ConexionSql, as on a first use, and
            ' closes that connection before Load goes on.
            If MsgBox("Pulsa ok para tratar de volver a abrir la base de datos y cancel para crear una nueva y perder todos los datos", vbOKCancel) = vbOK Then
                Try
                    Sqlcon.Open()
                Catch Ex1 As OleDbException
                    message = ""
                    For i As Integer = 0 To Ex1.Errors.Count - 1
                        message = message & _
                            "Index '" & i.ToString() & ControlChars.CrLf & _
                            "Message: " & Ex1.Errors(i).Message & ControlChars.CrLf & _
                            "Source: " & Ex1.Errors(i).Source & ControlChars.CrLf
                    Next i

                    End
                End Try
            Else
                ' The database is opened here only after the modal Inicio dialog closes, so the
                ' file must exist by then. The update run that follows fills it through
                ' ActualizarTablas, ComprobarDatosMinimos and ImportarCatalogo.
                Dim MiInicio As New Inicio()
                MiInicio.ShowDialog()
                ConexionSql = New OleDbConnection()
                ConexionSql.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
                ConexionSql.Open()
                PrimerUso = True
                IniciarActualizando()
                MsgBox("Base de datos creada.")
                ConexionSql.Close()
            End If
        Finally

        End Try
        ' Closing Sqlcon does no harm even when its open failed, because ADO.NET allows Close on a
        ' connection that is not open.
        Sqlcon.Close()
        PrimerUso = False
        'Creamos nuestro conector para BD como OLE DB

        ConexionSql = New OleDbConnection()

        'Eligimos el proveedor para conectarnos a BD
        ConexionSql.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
        ' This is the connection that the other methods of the class use unless they open their
        ' own; it stays open until MDIGestion_Closing.
        ConexionSql.Open()
        'Primera carga: Leer version, comprobar si hay que actualizar, cargar Constantes, cargar Parámetros, Comprobar datos mínimos, comprobar actualizaciones, cargar Título, cargar ancho, retocar para dar permisos a los que no tengan permisos
        'Leer la versión del reg
        CargarVersion()
        'Comparar versiones y actualizar si procede
        If Application.ProductVersion > Ortopedias.Version Then
            IniciarActualizando()
        Else
            If Application.ProductVersion < Ortopedias.Version Then
                MsgBox("La versión detectada del programa es inferior a la almacenada en la base de datos, lo que puede dar lugar a errores. Contactar con el responsable del programa (sat@soporte.example).")
            End If
        End If

        CargarParametros()
        ' With SergasPorDefecto set, each stock, point-of-sale, purchase, supplier, article and
        ' section menu listed here is hidden for the session, and the stock total further down is
        ' also skipped.
        If SergasPorDefecto Then
            MenuDesplegableStock.Visible = False
            MenuTPV.Visible = False
            MenuCompras.Visible = False
            MenuProveedores.Visible = False
            MenuArticulos.Visible = False
            MenuSecciones.Visible = False
            MenuLCompras.Visible = False
            MenuLArticulos.Visible = False
            MenuItem5.Visible = False
            MenuInventario.Visible = False
        End If
        ' Bit 512 of Parametros is cleared after each load, so whatever CargarParametros read for
        ' it does not apply in this session; every other bit is kept.
        Parametros = Parametros And Not 512L

        ' Counts the vendors that hold the full permission value 255, the same value the menu
        ' handlers test.
        Dim Sql5 As String = "SELECT COUNT(codigovendedor) FROM Vendedor WHERE permisos=255"
        Dim Comando5 As New OleDbCommand(Sql5, ConexionSql)
        ' A password is asked only when at least one such vendor exists and PedirPassword is set.
        ' Example: with no vendor at 255 the count is 0, so Permisos becomes 255 without any
        ' prompt.
        If Comando5.ExecuteScalar() > 0 And PedirPassword Then
            'Pedir password
            Dim MiAutentificar As New Autentificar
            ' If Permisos is still 0 once Autentificar closes, the program ends here.
            MiAutentificar.ShowDialog()
            If Permisos = 0 Then
                End
            End If
        Else
            Permisos = 255
        End If
        ' VentanasAbiertas holds one bit per window type. Starting from 0 lets each guarded menu
        ' open its form once. The handlers of this class set these bits but never clear them.
        VentanasAbiertas = 0


        'comprobar si existe la carpeta para el sergasPDF
        Dim Caldavex As String = Path.GetPathRoot(Application.StartupPath) & "Caldavex"
        Dim DI As New DirectoryInfo(Caldavex)
        Dim DI2 As New DirectoryInfo(Caldavex & "\SergasPDF")
        If Not DI.Exists Then
            Try
                Directory.CreateDirectory(Caldavex)
            Catch ex As Exception
                MsgBox("Advertencia. Falta la carpeta 'C:\Caldavex'.")
            End Try
        End If
        ' The three PDF templates are copied only when the subfolder does not exist yet. If
        ' creating it or any copy fails, one warning is shown and the remaining copies are
        ' skipped, and later starts do not retry once the subfolder exists.
        If Not DI2.Exists Then
            Try
                Directory.CreateDirectory(Caldavex & "\SergasPDF")
                File.Copy(Application.StartupPath & "\endoso.pdf", Caldavex & "\SergasPDF\endoso.pdf")
                File.Copy(Application.StartupPath & "\reintegro.pdf", Caldavex & "\SergasPDF\reintegro.pdf")
                File.Copy(Application.StartupPath & "\representa.pdf", Caldavex & "\SergasPDF\representa.pdf")
            Catch ex As Exception
                MsgBox("Advertencia. Falta la carpeta 'C:\Caldavex\SergasPDF' o alguno de los archivos que contiene.")
            End Try
        End If
        Comando5.Dispose()
        ' StockAnterior receives the stock total at start-up; Load leaves it untouched when
        ' SergasPorDefecto is set.
        If Not SergasPorDefecto Then
            StockAnterior = 0
            StockAnterior = DevolverStockTotal()
        End If
        ' The window title comes from CargarTituloyOtros. CrearFicheroOpciones runs last, after
        ' the database, parameters and permissions are ready.
        Me.Text = CargarTituloyOtros()
        'Crear el fichero de opciones si no existe
        CrearFicheroOpciones()

    End Sub

    ''' <summary>
    ''' Runs the table changes, the minimum-data checks and the catalogue import in that order, all
    ''' needing ConexionSql open, and stores the program version only after all three finish. If one
    ''' of them throws, the stored version stays old, so the next start again sees a newer build and
    ''' runs the whole path again.
    ''' </summary>
    Public Sub IniciarActualizando()
        ActualizarTablas()
        ComprobarDatosMinimos()
        ImportarCatalogo()
        ' The version text is written straight into the SQL. The UPDATE has no WHERE clause, so
        ' every row of Configuracion receives it.
        Dim Sql2 As String = "UPDATE Configuracion SET version='" & Application.ProductVersion & "'"
        Dim Cmd2 As New OleDbCommand(Sql2, ConexionSql)
        Cmd2.CommandText = Sql2
        Cmd2.ExecuteNonQuery()
        Cmd2.Dispose()
    End Sub

    Private Sub MenuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAcercaDe.Click
        ' Builds major.minor.build from the file version of the running assembly, for example
        ' 3.2.15, and adds the assembly's full path after a Chr(13) line break.
        MsgBox("Versión " & FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart & _
                    "." & FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart & _
                    "." & FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart & _
                    Chr(13) & "Ubicación: " & Reflection.Assembly.GetExecutingAssembly.Location.ToString)
    End Sub

    Private Sub MenuArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuArticulos.Click
        ' Bit 16 marks the articles window as open; while it is set, further clicks do nothing.
        ' The window opens as an MDI child and needs no permission check.
        If Not ((VentanasAbiertas And 16) = 16) Then
            VentanasAbiertas = VentanasAbiertas Or 16
            Dim MiArticulos As New Articulos()
            MiArticulos.MdiParent = Me
            MiArticulos.Show()
        End If
    End Sub

    Private Sub MenuContenido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuContenido.Click
        ' Opens the user manual PDF in the program folder by starting Internet Explorer with the
        ' file path as its argument.
        Dim DocPDF As New Process()
        DocPDF.EnableRaisingEvents = False
        DocPDF.StartInfo.FileName = "iexplore"
        DocPDF.StartInfo.Arguments = IO.Path.Combine(Application.StartupPath, "AyudaManejo.pdf")
        DocPDF.Start()
    End Sub

    Private Sub MenuStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStock.Click
        ' OpenReportByTempCopy makes the engine work on a temporary copy of stockart.rpt. The
        ' report's first data source is pointed at the database beside the executable, so the
        ' report reads the same file as the program.
        Dim MiForm As New Form
        Dim CR As New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Dim MiInforme As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        MiInforme.Load(Application.StartupPath & "\stockart.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
        MiInforme.DataSourceConnections.Item(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)
        ' RESTRINGIR False asks for the unfiltered stock list. MenuStockErroneo_Click uses the
        ' same report with True and a filter text.
        MiInforme.SetParameterValue("RESTRINGIR", False)

        CR.ReportSource = MiInforme

        MiForm.AutoScroll = True
        ' The form is shown and maximised before the viewer is sized, so the viewer takes the
        ' maximised height and width.
        MiForm.Show()
        MiForm.WindowState = FormWindowState.Maximized

        CR.ActiveViewIndex = -1
        CR.Location = New Point(0, 0)
        CR.Name = "CR"
        ' The viewer stays hidden while it is configured and becomes visible only after it is
        ' added to the form.
        CR.Visible = False
        ' Zoom(2) shows a whole page. With Anchor None, the viewer keeps this size if the form is
        ' resized later.
        CR.Zoom(2)
        CR.Anchor = AnchorStyles.None
        CR.Height = MiForm.Height
        CR.Width = MiForm.Width
        MiForm.Controls.Add(CR)
        CR.Visible = True
    End Sub

    Private Sub MenuClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuClientes.Click
        ' Both conditions must hold: bit 8 must be clear and the user must have full permissions.
        ' Comparisons bind tighter than Not, and Not binds tighter than And, so Not applies only
        ' to the bit test.
        If Not ((VentanasAbiertas And 8) = 8) And Permisos = 255 Then
            VentanasAbiertas = VentanasAbiertas Or 8
            Dim MiClientes As New Clientes()
            MiClientes.MdiParent = Me
            MiClientes.Show()
        End If
    End Sub

    Private Sub MenuProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuProveedores.Click
        ' Same rule for the suppliers window, using bit 4; it opens as an MDI child.
        If Not ((VentanasAbiertas And 4) = 4) And Permisos = 255 Then
            VentanasAbiertas = VentanasAbiertas Or 4
            Dim MiProveedores As New Proveedores()
            MiProveedores.MdiParent = Me
            MiProveedores.Show()
        End If
    End Sub

    Private Sub MenuProvincias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuProvincias.Click
        ' Bit 2 guards the provinces form, which is shown modally and has no permission check.
        If Not ((VentanasAbiertas And 2) = 2) Then
            VentanasAbiertas = VentanasAbiertas Or 2
            Dim MiProvincias As New Provincias()
            MiProvincias.ShowDialog()
        End If
    End Sub

    Private Sub MenuVendedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVendedores.Click
        ' Bit 32 together with full permissions guards the modal vendors form.
        If Not ((VentanasAbiertas And 32) = 32) And Permisos = 255 Then
            VentanasAbiertas = VentanasAbiertas Or 32
            Dim MiVendedor As New Vendedor()
            MiVendedor.ShowDialog()
        End If
    End Sub

    Private Sub MenuFamilias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFamilias.Click
        ' Bit 256 guards the modal families form, with no permission check.
        If Not ((VentanasAbiertas And 256) = 256) Then
            VentanasAbiertas = VentanasAbiertas Or 256
            Dim MiFamilias As New Familias()
            MiFamilias.ShowDialog()
        End If
    End Sub

    Private Sub MenuFormaPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFormaPago.Click
        ' Bit 128 guards the modal payment-methods form.
        If Not ((VentanasAbiertas And 128) = 128) Then
            VentanasAbiertas = VentanasAbiertas Or 128
            Dim MiFormaPago As New FormaPago()
            MiFormaPago.ShowDialog()
        End If
    End Sub

    Private Sub MenuIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIva.Click
        ' Bit 64 guards the modal VAT form.
        If Not ((VentanasAbiertas And 64) = 64) Then
            VentanasAbiertas = VentanasAbiertas Or 64
            Dim MiIva As New Iva()
            MiIva.ShowDialog()
        End If
    End Sub

    Private Sub MenuAlbaranesVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAlbaranesVenta.Click
        ' Bit 512 together with full permissions guards the sales delivery-notes window, an MDI
        ' child.
        If Not ((VentanasAbiertas And 512) = 512) And Permisos = 255 Then
            VentanasAbiertas = VentanasAbiertas Or 512
            Dim MiAlbaranesVenta As New Albaranes()
            MiAlbaranesVenta.MdiParent = Me
            MiAlbaranesVenta.Show()
        End If
    End Sub

    Private Sub MenuAlbaranesCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAlbaranesCompra.Click
        ' Bit 2048 together with full permissions guards the purchase delivery-notes window, an
        ' MDI child.
        If Not ((VentanasAbiertas And 2048) = 2048) And Permisos = 255 Then
            VentanasAbiertas = VentanasAbiertas Or 2048
            Dim MiAlbaranesCompra As New AlbaranesProveedor()
            MiAlbaranesCompra.MdiParent = Me
            MiAlbaranesCompra.Show()
        End If
    End Sub

    Private Sub MenuConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConfiguracion.Click
        ' Only full-permission users reach the configuration dialog.
        If Permisos = 255 Then
            Dim MiConfiguracion As New Configuracion()

            ' After the modal dialog closes, parameters and title are reloaded so that changes
            ' take effect without a restart.
            MiConfiguracion.ShowDialog()
            CargarParametros()
            Me.Text = CargarTituloyOtros()
        End If
    End Sub

    ''' <summary>
    ''' Maps a flag to its bit value. VB converts the string to Boolean, so "True" with 256 returns
    ''' 256 and "False" with 256 returns 0; a string that cannot be converted throws
    ''' InvalidCastException.
    ''' </summary>
    Private Function ParametroDevuelto(ByVal ValorBooleano As String, ByVal Numero As Long) As Long
        If ValorBooleano Then
            Return Numero
        Else
            Return 0
        End If
    End Function

    Private Sub MenuTPV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTPV.Click
        ' Bit 65536 is set even though only a notice is shown, so the notice appears on the first
        ' click only.
        If Not ((VentanasAbiertas And 65536) = 65536) Then
            VentanasAbiertas = VentanasAbiertas Or 65536
            MsgBox("Próximamente")
        End If
    End Sub

    Private Sub MenuSecciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSecciones.Click
        MsgBox("Próximamente")
    End Sub

    Private Sub MenuInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInternet.Click
        ' Only full-permission users can open the update download page, which opens in Internet
        ' Explorer.
        If Permisos = 255 Then
            Dim Internet As New Process()
            Internet.EnableRaisingEvents = False
            Internet.StartInfo.FileName = "iexplore"
            Internet.StartInfo.Arguments = "http://www.soporte.example/descargas/actualizacion.zip"
            Internet.Start()
        End If
    End Sub

    Private Sub MenuEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEmail.Click
        If Permisos = 255 Then
            Dim Email As New Process()
            Email.EnableRaisingEvents = False
            ' With a mailto: target as FileName, Process.Start lets the shell open the default
            ' mail handler.
            Email.StartInfo.FileName = "mailto:sat@soporte.example"
            Email.Start()
        End If
    End Sub

    ''' <summary>
    ''' Shows the path stored under the current user's key. A missing key makes OpenSubKey return
    ''' Nothing, and a missing value makes GetValue return Nothing; either one throws on the next
    ''' call, which lands in the Catch that offers to create the entry.
    ''' </summary>
    Public Sub OpenDSN()
        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\MyODBCConnections", True)
            MsgBox(regKey.GetValue("Ortopedias").ToString)
        Catch e As Exception
            MsgBox(e.Message)
            If MsgBox("¿Desea crear el DSN de usuario?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                CreateDSN()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' CreateSubKey opens the key if it exists and creates it otherwise, so running this again only
    ''' overwrites the stored value with the current database path.
    ''' </summary>
    Public Sub CreateDSN()
        Dim MiDSN As String = Application.StartupPath & "\Ortopedias.accdb"
        Try
            Dim regKey As Microsoft.Win32.RegistryKey
            regKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\MyODBCConnections")
            regKey.SetValue("Ortopedias", MiDSN, RegistryValueKind.String)
        Catch e As Exception
            MsgBox(e.Message)
        End Try

    End Sub

    Private Sub MenuEliminarNulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEliminarNulos.Click
        ' Only full-permission users can run the null clean-up.
        If Permisos <> 255 Then Exit Sub
        Dim Comando2 As New OleDbCommand
        Dim NombreTabla As String = InputBox("Escriba el nombre de la tabla de la que se eliminaran los nulos: (ej: Articulos, Clientes)", "")
        ' Sólo una tabla de las definidas en Tablas; como al regenerarla, cada nulo de una columna
        ' con valor por defecto toma ese valor.
        Dim Tabla As ListaTablas = BuscarTabla(NombreTabla, DefinicionTablas())
        ' BuscarTabla signals an unknown name with a Nothing NombreTabla. The SQL is built from
        ' the found definition's table and column names, not from the typed text.
        If Tabla.NombreTabla Is Nothing Then
            MsgBox("No existe la tabla '" & NombreTabla & "'.")
            Exit Sub
        End If
        Try
            Comando2.Connection = ConexionSql
            For i As Integer = 0 To UBound(Tabla.CamposTabla.Campo)
                ' Columns without a default value (Valor is Nothing) are skipped. Each UPDATE
                ' binds the default through one positional ? parameter, which is cleared before
                ' each column. Example: a column whose default is 0 gets all its nulls turned into
                ' 0.
                If Tabla.CamposTabla.Valor(i) IsNot Nothing Then
                    Comando2.CommandText = "UPDATE " & Tabla.NombreTabla & " SET " & Tabla.CamposTabla.Campo(i) & "=? WHERE " & Tabla.CamposTabla.Campo(i) & " IS NULL"
                    Comando2.Parameters.Clear()
                    Comando2.Parameters.AddWithValue("@valor", Tabla.CamposTabla.Valor(i))
                    Comando2.ExecuteNonQuery()
                End If
            Next
            Comando2.Dispose()
        Catch ex As Exception
            ' Any failure stops the loop, but updates already run for earlier columns stay in
            ' place.
            MsgBox(ErrorToString())
        End Try
    End Sub

    Private Sub MenuResumenAnual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResumenAnual.Click
        ' The summary menus share the Beneficios form and differ only in the one-letter Tag they
        ' set before showing it modally; this one uses J.
        Dim MiResumenAnual As New Beneficios()
        MiResumenAnual.Tag = "J"
        MiResumenAnual.ShowDialog()
    End Sub

    Private Sub MenuBancos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBancos.Click
        ' Bit 16384 together with full permissions guards the modal banks form.
        If Not ((VentanasAbiertas And 16384) = 16384) And Permisos = 255 Then
            VentanasAbiertas = VentanasAbiertas Or 16384
            Dim MiBanco As New Bancos()
            MiBanco.ShowDialog()
        End If
    End Sub

    Private Sub MenuProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuProveedor.Click
        ' Sets bit 8192 without testing it, then opens the summary modally with Tag F.
        VentanasAbiertas = VentanasAbiertas Or 8192
        Dim MiResumenFacturasProveedor As New Beneficios()
        MiResumenFacturasProveedor.Tag = "F"
        MiResumenFacturasProveedor.ShowDialog()
    End Sub

    'Informes
    Private Sub MenuListaPrecios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuListaPrecios.Click
        ' Same viewer setup as the stock report, for listaprecios.rpt and with no parameters.
        Dim MiForm As New Form
        Dim CR As New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Dim MiInforme As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        MiInforme.Load(Application.StartupPath & "\listaprecios.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
        MiInforme.DataSourceConnections.Item(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)

        CR.ReportSource = MiInforme

        MiForm.AutoScroll = True
        MiForm.Show()
        MiForm.WindowState = FormWindowState.Maximized
        CR.ActiveViewIndex = -1
        CR.Location = New Point(0, 0)
        CR.Name = "CR"
        CR.Visible = False
        CR.Zoom(2)
        CR.Anchor = AnchorStyles.None
        CR.Height = MiForm.Height
        CR.Width = MiForm.Width
        MiForm.Controls.Add(CR)
        CR.Visible = True
    End Sub

    Private Sub MenuMedicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMedicos.Click
        ' Bit 8192 together with full permissions guards the modal doctors form.
        If Not ((VentanasAbiertas And 8192) = 8192) And Permisos = 255 Then
            VentanasAbiertas = VentanasAbiertas Or 8192
            Dim MiMedicos As New Medicos()
            MiMedicos.ShowDialog()
        End If
    End Sub

    Private Sub MenuImportarCatalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportarCatalogo.Click
        ImportarCatalogo()
    End Sub

    ''' <summary>
    ''' Rebuilds the catalogue tables of the main database from the separate catalogue file beside
    ''' the executable, with one connection open to each file. The families table is emptied and
    ''' seeded again, each source row replaces its article row, and articles that have no technical
    ''' sheet get one. The method shows its own completion message, so each run of
    ''' IniciarActualizando shows it as well.
    ''' </summary>
    Public Sub ImportarCatalogo()
        Me.Cursor = Cursors.WaitCursor
        Dim ConexionSql3 As New OleDbConnection
        ConexionSql3.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Catalogo2022.accdb;"
        ConexionSql3.Open()
        Dim ConexionSql4 As OleDbConnection
        ConexionSql4 = New OleDbConnection()
        ConexionSql4.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
        ConexionSql4.Open()

        ' DELETE * is Access syntax; the families table is emptied on every import.
        Dim Sql3 As New OleDbCommand("DELETE * FROM FamiliasCatalogo2013", ConexionSql4)
        Sql3.ExecuteNonQuery()

        Dim Sql6 As String = "SELECT COUNT(codigofamilia) FROM FamiliasCatalogo2013"
        Sql3.CommandText = Sql6
        ' The table was emptied just above, so the count is 0 and the six fixed families are
        ' inserted on every run.
        If Sql3.ExecuteScalar() = 0 Then
            Sql6 = "INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (1,'SILLAS','')"
            Sql3.CommandText = Sql6
            Sql3.ExecuteNonQuery()
            Sql6 = "INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (2,'PRÓTESIS','')"
            Sql3.CommandText = Sql6
            Sql3.ExecuteNonQuery()
            Sql6 = "INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (3,'ESPECIALES','')"
            Sql3.CommandText = Sql6
            Sql3.ExecuteNonQuery()
            Sql6 = "INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (4,'ORTESIS','')"
            Sql3.CommandText = Sql6
            Sql3.ExecuteNonQuery()
            Sql6 = "INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (5,'IMPLANTES COCLEARES','')"
            Sql3.CommandText = Sql6
            Sql3.ExecuteNonQuery()
            Sql6 = "INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (6,'PRESOTERAPIA','')"
            Sql3.CommandText = Sql6
            Sql3.ExecuteNonQuery()
        End If

        ' The reader stays open on the catalogue connection for the whole loop, while every write
        ' goes through ConexionSql4.
        Dim sql2 As New OleDbCommand("SELECT * FROM Catalogo", ConexionSql3)
        Dim MiRegistro As OleDbDataReader
        MiRegistro = sql2.ExecuteReader
        While MiRegistro.Read

            Dim Actualizar As Boolean
            Dim Fsql As String
            Dim miaporte, miaporte2 As Double
            Dim Miarticulo As String
            Dim Midescripcion As String
            Dim Miadaptacion As String
            Dim Mitecidoplano As String

            Dim Milateralidad As String
            Dim Miprincipal As String
            Dim Miprescriptor As String
            Dim Miprotocolo As String
            Dim Micomision As String
            Dim Miverificacion As String
            Dim Miprecioantiguo As String
            Dim MiaccesorioAC As String
            Dim Miadmitirecambio As String
            Dim MicodigoCCAA As String
            Dim MicodigoAntiguo As String

            ' The article code is the subgroup followed by the type group, with all spaces
            ' removed. For example, "12 06" and "03" give "120603".
            Dim codigocompleto As String = MiRegistro("codigosubgrupo") & MiRegistro("codigotipogrupo")
            codigocompleto = Replace(codigocompleto, " ", "")
            ' The existing row for this code is deleted first. Sql3 is a new command for each row
            ' and is disposed at the end of that row.
            Fsql = "DELETE * FROM Catalogo2013 WHERE codigoarticulo=@c"
            Sql3 = New OleDbCommand(Fsql, ConexionSql4)
            Sql3.Parameters.AddWithValue("@c", codigocompleto)
            Sql3.ExecuteNonQuery()

            If IsDBNull(MiRegistro("aportesergas")) Then
                miaporte = 0
            Else
                ' Formatting and then assigning back to Double rounds to two decimals: 12.3456
                ' becomes "12.35" and then 12.35. A null amount becomes 0, and the same applies to
                ' the user's share.
                miaporte = Strings.Format(CDbl(MiRegistro("aportesergas")), "0.00")
            End If
            If IsDBNull(MiRegistro("aporteusuario")) Then
                miaporte2 = 0
            Else
                miaporte2 = Strings.Format(CDbl(MiRegistro("aporteusuario")), "0.00")
            End If
            Dim Miduracion As Integer
            ' A null duration becomes 0. The text fields below become empty strings when null and
            ' are trimmed otherwise.
            If IsDBNull(MiRegistro("duracion")) Then
                Miduracion = 0
            Else
                Miduracion = MiRegistro("duracion")
            End If

            'Campos a eliminar el LRTrim y comprobar si son nulos
            If IsDBNull(MiRegistro("articulo")) Then
                Miarticulo = ""
            Else
                Miarticulo = Trim(MiRegistro("articulo"))
            End If
            If IsDBNull(MiRegistro("descripcion")) Then
                Midescripcion = ""
            Else
                Midescripcion = Trim(MiRegistro("descripcion"))
            End If
            If IsDBNull(MiRegistro("adaptacion")) Then
                Miadaptacion = ""
            Else
                Miadaptacion = Trim(MiRegistro("adaptacion"))
            End If
            If IsDBNull(MiRegistro("lateralidad")) Then
                Milateralidad = ""
            Else
                ' The flag columns keep at most two characters after trimming, so " NO APLICA"
                ' becomes "NO".
                Milateralidad = Strings.Left(Trim(MiRegistro("lateralidad")), 2)
            End If
            If IsDBNull(MiRegistro("productoprincipal")) Then
                Miprincipal = ""
            Else
                Miprincipal = Strings.Left(Trim(MiRegistro("productoprincipal")), 2)
            End If
            If IsDBNull(MiRegistro("prescriptor")) Then
                Miprescriptor = ""
            Else
                Miprescriptor = Strings.Left(Trim(MiRegistro("prescriptor")), 2)
            End If
            If IsDBNull(MiRegistro("necesitaprotocolo")) Then
                Miprotocolo = ""
            Else
                Miprotocolo = Strings.Left(Trim(MiRegistro("necesitaprotocolo")), 2)
            End If
            If IsDBNull(MiRegistro("comisioncentral")) Then
                Micomision = ""
            Else
                Micomision = Strings.Left(Trim(MiRegistro("comisioncentral")), 2)
            End If
            If IsDBNull(MiRegistro("verificacionadaptacion")) Then
                Miverificacion = ""
            Else
                Miverificacion = Strings.Left(Trim(MiRegistro("verificacionadaptacion")), 2)
            End If
            If IsDBNull(MiRegistro("precioantiguo")) Then
                Miprecioantiguo = ""
            Else
                Miprecioantiguo = Trim(MiRegistro("precioantiguo"))
                ' Line feeds inside the old price text become spaces.
                Miprecioantiguo = Miprecioantiguo.Replace(Chr(10), " ")
            End If
            If IsDBNull(MiRegistro("codigoCCAA")) Then
                MicodigoCCAA = ""
            Else
                MicodigoCCAA = Trim(MiRegistro("codigoCCAA"))
            End If
            If IsDBNull(MiRegistro("codigoantiguo")) Then
                MicodigoAntiguo = ""
            Else
                MicodigoAntiguo = Trim(MiRegistro("codigoantiguo"))
            End If
            If IsDBNull(MiRegistro("admiteaccesorios")) Then
                MiaccesorioAC = ""
            Else
                MiaccesorioAC = Strings.Left(Trim(MiRegistro("admiteaccesorios")), 2)
            End If
            If IsDBNull(MiRegistro("prescribircomorecambio")) Then
                Miadmitirecambio = ""
            Else
                Miadmitirecambio = Strings.Left(Trim(MiRegistro("prescribircomorecambio")), 2)
            End If
            If IsDBNull(MiRegistro("tecidoplano")) Then
                Mitecidoplano = ""
            Else
                Mitecidoplano = Strings.Left(Trim(MiRegistro("tecidoplano")), 2)
            End If


            ' The count reuses the @c parameter bound for the delete. A result of zero leads to an
            ' INSERT; any other result leads to an UPDATE.
            Fsql = "SELECT COUNT(codigoarticulo) FROM Catalogo2013 WHERE codigoarticulo=@c"
            Sql3.CommandText = Fsql
            If Sql3.ExecuteScalar = 0 Then
                Actualizar = False
                ' OleDb binds parameters by position, not by name, so the AddWithValue calls below
                ' must follow the order of the placeholders in this text. codigoiva is fixed at 10
                ' and articulopropio at 0.
                Fsql = "INSERT INTO Catalogo2013 (codigoarticulo, articulo, descripcion, codigofamilia, codigoiva, aportesergas, aporteusuario, adaptacion, lateralidad, productoprincipal, admiteaccesorios, prescribircomorecambio, prescriptor, necesitaprotocolo, comisioncentral, verificacionadaptacion, duracion, detallesimporte, articulopropio, codigoCCAA, codigoantiguo, tejidoplano) " & _
                " VALUES (@codigo, @articulo, @descripcion, @familia" & _
                ",'10', @aporte, @aporte2, @adaptacion" & _
                ", @lateralidad" & _
                ", @principal" & _
                ", @accesorio" & _
                ", @recambio" & _
                ", @prescriptor" & _
                ", @protocolo" & _
                ", @comision" & _
                ", @verificacion" & _
                ", @duracion" & _
                ", @importe" & _
                ", 0, @ccaa" & _
                ", @antiguo" & _
                ", @tejido" & _
                ")"
                ' Clearing removes the leftover @c first. Otherwise it would stay as the first
                ' parameter and shift every value by one place.
                Sql3.Parameters.Clear()
                Sql3.Parameters.AddWithValue("@codigo", codigocompleto)
                Sql3.Parameters.AddWithValue("@articulo", Miarticulo)
                Sql3.Parameters.AddWithValue("@descripcion", Midescripcion)
                Sql3.Parameters.AddWithValue("@familia", MiRegistro("codigofamilia"))
                Sql3.Parameters.AddWithValue("@aporte", CStr(miaporte))
                Sql3.Parameters.AddWithValue("@aporte2", CStr(miaporte2))
                Sql3.Parameters.AddWithValue("@adaptacion", Miadaptacion)
                Sql3.Parameters.AddWithValue("@lateralidad", Milateralidad)
                Sql3.Parameters.AddWithValue("@principal", Miprincipal)
                Sql3.Parameters.AddWithValue("@accesorio", MiaccesorioAC)
                Sql3.Parameters.AddWithValue("@recambio", Miadmitirecambio)
                Sql3.Parameters.AddWithValue("@prescriptor", Miprescriptor)
                Sql3.Parameters.AddWithValue("@protocolo", Miprotocolo)
                Sql3.Parameters.AddWithValue("@comision", Micomision)
                Sql3.Parameters.AddWithValue("@verificacion", Miverificacion)
                Sql3.Parameters.AddWithValue("@duracion", CStr(Miduracion))
                Sql3.Parameters.AddWithValue("@importe", Miprecioantiguo)
                Sql3.Parameters.AddWithValue("@ccaa", MicodigoCCAA)
                Sql3.Parameters.AddWithValue("@antiguo", MicodigoAntiguo)
                Sql3.Parameters.AddWithValue("@tejido", Mitecidoplano)
            Else
                Actualizar = True
                ' The UPDATE leaves tejidoplano untouched; the statement after the loop fills its
                ' nulls with 'NO'. @codigo is bound last because it is the last placeholder, in
                ' the WHERE clause.
                Fsql = "UPDATE Catalogo2013 Set articulo=@articulo, descripcion=@descripcion" & _
                ", codigofamilia=@familia" & _
                ", codigoiva=10" & _
                ", aportesergas=@aporte" & _
                ", aporteusuario=@aporte2" & _
                ", adaptacion=@adaptacion" & _
                ", lateralidad=@lateralidad" & _
                ", productoprincipal=@principal" & _
                ", admiteaccesorios=@accesorio" & _
                ", prescribircomorecambio=@recambio" & _
                ", prescriptor=@prescriptor" & _
                ", necesitaprotocolo=@protocolo" & _
                ", comisioncentral=@comision" & _
                ", verificacionadaptacion=@verificacion" & _
                ", duracion=@duracion" & _
                ", detallesimporte=@importe" & _
                ", articulopropio=0 " & _
                ", codigoCCAA =@ccaa" & _
                ", codigoantiguo=@antiguo" & _
                " WHERE codigoarticulo=@codigo"
                ' Same positional order as the SET list. The name, description and old price are
                ' trimmed again here.
                Sql3.Parameters.Clear()
                Sql3.Parameters.AddWithValue("@articulo", Trim(Miarticulo))
                Sql3.Parameters.AddWithValue("@descripcion", Trim(Midescripcion))
                Sql3.Parameters.AddWithValue("@familia", MiRegistro("codigofamilia"))
                Sql3.Parameters.AddWithValue("@aporte", CStr(miaporte))
                Sql3.Parameters.AddWithValue("@aporte2", CStr(miaporte2))
                Sql3.Parameters.AddWithValue("@adaptacion", Miadaptacion)
                Sql3.Parameters.AddWithValue("@lateralidad", Milateralidad)
                Sql3.Parameters.AddWithValue("@principal", Miprincipal)
                Sql3.Parameters.AddWithValue("@accesorio", MiaccesorioAC)
                Sql3.Parameters.AddWithValue("@recambio", Miadmitirecambio)
                Sql3.Parameters.AddWithValue("@prescriptor", Miprescriptor)
                Sql3.Parameters.AddWithValue("@protocolo", Miprotocolo)
                Sql3.Parameters.AddWithValue("@comision", Micomision)
                Sql3.Parameters.AddWithValue("@verificacion", Miverificacion)
                Sql3.Parameters.AddWithValue("@duracion", CStr(Miduracion))
                Sql3.Parameters.AddWithValue("@importe", Trim(Miprecioantiguo))
                Sql3.Parameters.AddWithValue("@ccaa", MicodigoCCAA)
                Sql3.Parameters.AddWithValue("@antiguo", MicodigoAntiguo)
                Sql3.Parameters.AddWithValue("@codigo", MiRegistro("codigoarticulo").ToString())
            End If
            ' Whichever statement was chosen runs with the parameters that were just bound.
            Sql3.CommandText = Fsql
            Sql3.ExecuteNonQuery()

            Dim MiFT As String
            ' A technical sheet is created only when none exists yet for the code, so the import
            ' never replaces an existing sheet.
            Sql3.Parameters.Clear()
            Sql3.Parameters.AddWithValue("@c", codigocompleto)
            Sql3.CommandText = ("SELECT COUNT(codigoarticulo) FROM FichaTecnica WHERE codigoarticulo=@c")
            If Sql3.ExecuteScalar = 0 Then 'no existe, insertar
                ' The RichTextBox turns the plain article name into RTF markup through its Rtf
                ' property, and Using disposes the control after the insert. @a is added after @c,
                ' so positional binding matches (codigoarticulo, fichatecnica).
                Using ftx As New System.Windows.Forms.RichTextBox
                    ftx.Text = Miarticulo
                    Sql3.Parameters.AddWithValue("@a", ftx.Rtf)
                    MiFT = "INSERT INTO FichaTecnica (codigoarticulo, fichatecnica) VALUES (@c, (@a))"
                    Sql3.CommandText = MiFT
                    Sql3.ExecuteNonQuery()
                End Using
            End If
            Sql3.Dispose()
        End While
        MiRegistro.Close()

        ' Any article whose tejidoplano is still null after the loop gets 'NO'.
        Sql3 = New OleDbCommand("Update Catalogo2013 SET tejidoplano='NO' WHERE isnull(tejidoplano)=True", ConexionSql4)
        Sql3.ExecuteNonQuery()
        Sql3.Dispose()
        ConexionSql4.Close()

        ConexionSql3.Close()
        sql2.Dispose()
        Me.Cursor = Cursors.Arrow
        MsgBox("Importación finalizada")
    End Sub

    Private Sub MenuImportarProgramaCaldavex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImportarProgramaCaldavex.Click
        ' Only full-permission users can open the import dialog.
        If Permisos = 255 Then
            Dim MiImportar As New Importar()
            MiImportar.ShowDialog()
        End If
    End Sub

    Private Sub MenuActualizarTablas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuActualizarTablas.Click
        ' Runs the same path as the start-up update, then reloads the title.
        IniciarActualizando()
        Me.Text = CargarTituloyOtros()
        MsgBox("Actualización finalizada.")
    End Sub

    Private Sub MenuGenerarSergas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGenerarSergas.Click
        If Permisos = 255 Then
            Dim MiGenerarSergas As New GenerarSergas()
            MiGenerarSergas.ShowDialog()
        End If
    End Sub

    Private Sub MenuImprimirEnGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImprimirEnGrupo.Click
        ' Bit 4096 guards the group printing window, which is shown modeless with Tag G.
        If Not ((VentanasAbiertas And 4096) = 4096) Then
            VentanasAbiertas = VentanasAbiertas Or 4096
            Dim MiImprimirenGrupo As New Imprimir
            MiImprimirenGrupo.Tag = "G"
            MiImprimirenGrupo.Show()
        End If
    End Sub

    Private Sub MenuAyudaActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAyudaActualizar.Click
        Dim Homepage As New Process()
        Homepage.EnableRaisingEvents = False
        Homepage.StartInfo.FileName = "iexplore"
        Homepage.StartInfo.Arguments = "http://www.soporte.example/index.php/soporte-menu/soporteactualizacion-menu"
        Homepage.Start()
    End Sub

    Private Sub MenuCatalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCatalogo.Click
        ' Bit 32768 guards the catalogue window, opened as an MDI child with no permission check.
        If Not ((VentanasAbiertas And 32768) = 32768) Then
            VentanasAbiertas = VentanasAbiertas Or 32768
            Dim MiCatalogo As New Catalogo()
            MiCatalogo.MdiParent = Me
            MiCatalogo.Show()
        End If
    End Sub

    Private Sub MenuRegenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRegenerar.Click
        If Permisos = 255 Then
            Dim MiRegeneraTablas As New RegenerarTablas()
            MiRegeneraTablas.ShowDialog()
        End If
    End Sub

    Private Sub MDIGestion_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The shared connection is closed and released first, so this process no longer holds the
        ' database file open when it is copied.
        ConexionSql.Close()
        ConexionSql.Dispose()
        ConexionSql = Nothing
        ' Bit 256 of Parametros turns on the backup copy at exit. The copy is named with the
        ' current time in the pattern yyyyMMdd_HHmmss followed by Orto.accdb, so copies made in
        ' different seconds get different names.
        If (Parametros And 256) = 256 Then
            Try
                ' A trailing backslash is added when missing, so D:\Copias becomes D:\Copias\.
                If Strings.Right(RutaCopia, 1) <> "\" Then
                    RutaCopia = RutaCopia & "\"
                End If

                FileCopy(Application.StartupPath & "\Ortopedias.accdb", RutaCopia & Strings.Format(Now, "yyyyMMdd_HHmmss") & "Orto.accdb")
            Catch ex As Exception
                ' If copying to RutaCopia fails for any reason, the copy goes to a Copias folder
                ' inside the program folder, which is created when missing.
                Dim MiCarpetaCopia As New DirectoryInfo(Application.StartupPath & "\Copias")
                If Not MiCarpetaCopia.Exists Then
                    MiCarpetaCopia.Create()
                End If
                FileCopy(Application.StartupPath & "\Ortopedias.accdb", Application.StartupPath & "\Copias\" & Strings.Format(Now, "yyyyMMdd_HHmmss") & "Orto.accdb")
            Finally
            End Try
        End If
    End Sub

    Private Sub MenuResumenIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResumenIva.Click
        ' Sets bit 8192, then opens the summary modally with Tag I.
        VentanasAbiertas = VentanasAbiertas Or 8192
        Dim MiResumenIVA As New Beneficios()
        MiResumenIVA.Tag = "I"
        MiResumenIVA.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the delivery-note headers of the old .mdb database in index order. For rows that carry
    ''' no NIF, it creates a new client in the current database and points the matching header at
    ''' that client. A failure to open either database lists each error's index, message, source and
    ''' SQLState, then ends the method before anything is changed.
    ''' </summary>
    Public Sub ReparacionImportacion()
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Dim RSql As String
        Dim ConexionSql2 As New OleDbConnection
        ConexionSql2.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
        Dim ConexionSql3 As New OleDbConnection
        ConexionSql3.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Application.StartupPath & "\Ortopedias.mdb;Jet OLEDB:Engine Type=5;Persist Security Info=False;JET OLEDB:DATABASE password=YOUR_PASSWORD"
        Try
            ConexionSql3.Open()
            ConexionSql2.Open()
        Catch Excepcion As OleDbException
            Dim message As String = ""
            For i As Integer = 0 To Excepcion.Errors.Count - 1
                message = message & _
                    "Index '" & i.ToString() & ControlChars.CrLf & _
                    "Message: " & Excepcion.Errors(i).Message & ControlChars.CrLf & _
                    "Source: " & Excepcion.Errors(i).Source & ControlChars.CrLf & _
                    "SQLState: " & Excepcion.Errors(i).SQLState & ControlChars.CrLf
            Next i
            MsgBox(message)
            ConexionSql2.Dispose()
            ConexionSql3.Dispose()
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Headers are read from the old database through Cmd2; Cmd3 works on the current database.
        Sql = "SELECT * FROM CabeceraAlbaran ORDER BY indicealbaran ASC"
        RSql = "SELECT * FROM Clientes"

        Dim Cmd3 As New OleDbCommand(RSql, ConexionSql2)
        Dim Cmd2 As New OleDbCommand(Sql, ConexionSql3)
        Dim R2 As OleDbDataReader = Cmd2.ExecuteReader
        Dim codigoinicio As String
        RSql = "SELECT COUNT(codigocliente) FROM Clientes"
        Cmd3.CommandText = RSql
        ' New client codes continue from the highest existing code, or from 0 when the table is
        ' empty. codigoinicio is a String, so + 1 converts it to a number: "57" becomes 58.
        If Cmd3.ExecuteScalar() <> 0 Then
            RSql = "SELECT MAX(codigocliente) FROM Clientes"
            Cmd3.CommandText = RSql
            codigoinicio = Cmd3.ExecuteScalar()
        Else
            codigoinicio = 0
        End If
        ' Becomes 1 at the first row whose NIF comes back empty and then stays 1.
        Dim antigualinea As Byte = 0
        Dim Nombre1 As String
        Dim Nombre2 As String
        Dim Nombre3 As String
        Dim CorporativoSN As Boolean
        While R2.Read()
            DevolverNombre(R2("cliente"), Nombre1, Nombre2, Nombre3, CorporativoSN)
            Dim Nif As String = CalculaNif(R2("nif"), False, False)
            RSql = "SELECT codigocliente FROM Clientes WHERE cif='" & Nif & "'"
            Cmd3.CommandText = RSql
            ' The test runs before the flag is set, so the first row with an empty NIF creates
            ' nothing and each later row with an empty NIF creates a client. Example: NIFs "X",
            ' "", "" create one client, for the third row.
            If antigualinea = 1 And Nif = "" Then
                ' Encontrado nuevo cliente                
                codigoinicio = codigoinicio + 1
                Dim codigo = codigoinicio
                Try
                    ' Fixed values: payment method 'CO', VAT code 21, price level 1, and empty
                    ' fax, e-mail and details. concello is filled from the provincia column, which
                    ' the final message asks the user to review. Name parts left as Nothing are
                    ' stored as empty strings.
                    Sql = "INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, calle, cp, ciudad, provincia, cif, formapago, codigoiva, telefono, fax, email, precio, detalles, concello, tarjeta) " & _
                            "VALUES (@codigo, @nombre, @apellido1, @apellido2, " & _
                            "@calle, @cp, @ciudad, @provincia, " & _
                            "@cif" & _
                             ", 'CO', 21, @telefono, '', '', 1, '', @concello, " & _
                            "@tarjeta)"
                    Cmd3.Parameters.Clear()
                    Cmd3.Parameters.AddWithValue("@codigo", codigo)
                    Cmd3.Parameters.AddWithValue("@nombre", If(Nombre1, ""))
                    Cmd3.Parameters.AddWithValue("@apellido1", If(Nombre2, ""))
                    Cmd3.Parameters.AddWithValue("@apellido2", If(Nombre3, ""))
                    Cmd3.Parameters.AddWithValue("@calle", R2("domicilio").ToString())
                    Cmd3.Parameters.AddWithValue("@cp", R2("cp").ToString())
                    Cmd3.Parameters.AddWithValue("@ciudad", R2("poblacion").ToString())
                    Cmd3.Parameters.AddWithValue("@provincia", R2("provincia").ToString())
                    Cmd3.Parameters.AddWithValue("@cif", Nif)
                    Cmd3.Parameters.AddWithValue("@telefono", R2("telefono").ToString())
                    Cmd3.Parameters.AddWithValue("@concello", R2("provincia").ToString())
                    ' The card number is cut to its first 20 characters.
                    Cmd3.Parameters.AddWithValue("@tarjeta", Strings.Left(R2("tarjeta"), 20))
                    Cmd3.CommandText = Sql
                    Cmd3.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("SQL: " & Sql & " - Error: " & ex.Message)
                End Try
                'And actualizar código albarán
                Try
                    ' The header with the old index gets the new client code in the current
                    ' database. Each of the two steps shows its own error, and the loop then
                    ' carries on with the next row.
                    Dim indicealbaran As Long = R2("indicealbaran")
                    Sql = "UPDATE CabeceraAlbaran SET codigocliente=" & codigo & " WHERE indice=" & indicealbaran
                    Cmd3.Parameters.Clear()
                    Cmd3.CommandText = Sql
                    Cmd3.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("SQL: " & Sql & " - Error: " & ex.Message)
                End Try
            End If
            If Nif = "" Then
                antigualinea = 1
            End If
        End While
        R2.Close()
        Cmd3.Dispose()
        Cmd2.Dispose()
        ConexionSql2.Close()
        ConexionSql3.Close()

        MsgBox("Importación finalizada. Revisar los concellos de los clientes y separar nombre y apellidos.")
        Me.Cursor = Cursors.Arrow
        ' Closes this main window, which runs MDIGestion_Closing.
        Me.Close()

    End Sub

    Private Sub MenuInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInventario.Click
        ' Opens the inventory form modally, with no window bit and no permission check.
        Dim MiInventario As New Stock()
        MiInventario.ShowDialog()
    End Sub

    Private Sub MenuStockErroneo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStockErroneo.Click
        Dim MiForm As New Form
        Dim CR As New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Dim MiInforme As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        MiInforme.Load(Application.StartupPath & "\stockart.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
        MiInforme.DataSourceConnections.Item(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)
        ' The typed text becomes FILTRO, and RESTRINGIR True restricts the same stock report by
        ' it.
        MiInforme.SetParameterValue("FILTRO", InputBox("Filtrar por: ", "BUSCAR PRODUCTOS CON STOCK BAJO"))
        MiInforme.SetParameterValue("RESTRINGIR", True)


        CR.ReportSource = MiInforme

        MiForm.AutoScroll = True
        MiForm.Show()
        MiForm.WindowState = FormWindowState.Maximized

        CR.ActiveViewIndex = -1
        CR.Location = New Point(0, 0)
        CR.Name = "CR"
        CR.Visible = False
        CR.Zoom(2)
        CR.Anchor = AnchorStyles.None
        CR.Height = MiForm.Height
        CR.Width = MiForm.Width
        MiForm.Controls.Add(CR)
        CR.Visible = True
    End Sub

    Private Sub MenuTablasYAnchos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTablasYAnchos.Click
        PrimerUso = True
        IniciarActualizando()
        Me.Text = CargarTituloyOtros()
        MsgBox("Actualización finalizada.")
    End Sub

    Private Sub MenuListado347_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuListado347.Click
        Dim Ano As String
        Ano = InputBox("Introduzca el año:")
        ' Only a numeric year goes on; any other input shows an error and changes nothing.
        If IsNumeric(Ano) Then
            'Nueva forma 13-6-2017
            Dim ConexionSql2 As New OleDbConnection
            ConexionSql2.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
            ConexionSql2.Open()
            Dim Sql As String
            Dim Fcommand As OleDbCommand
            ' Consulta is emptied and refilled on every run, using a separate connection that is
            ' closed before the report opens.
            Sql = "DELETE FROM Consulta"
            Fcommand = New OleDbCommand(Sql, ConexionSql2)
            Fcommand.ExecuteNonQuery()
            ' A delivery note's total is the sum of unidades*precio*(1-descuento/100) over its
            ' lines, so 2 units at 100 with a 10% discount give 180. Notes of series P and notes
            ' with client 0 are left out, and a note counts for the year if either of its invoice
            ' dates falls in it.
            Sql = "SELECT cabeceraalbaran.codigocliente AS COD, Sum(SELECCION.total) AS SumaDetotal " & _
                    "FROM cabeceraalbaran LEFT JOIN (SELECT indicealbaran as IND, Sum(unidades*precio*(1-descuento/100.0)) as total " & _
                    "FROM lineasalbaran  GROUP BY indicealbaran)  AS SELECCION ON cabeceraalbaran.indice = SELECCION.ind " & _
                    "WHERE (cabeceraalbaran.codigocliente<>0 AND cabeceraalbaran.serie<>'P' AND " & _
                    "(Year(fechafactura)=" & CInt(Ano) & " OR Year(mifechafactura)=" & CInt(Ano) & ")) " & _
                    "GROUP BY cabeceraalbaran.codigocliente HAVING Sum(SELECCION.total)>3000"
            Fcommand = New OleDbCommand(Sql, ConexionSql2)
            Dim FREAD As OleDbDataReader = Fcommand.ExecuteReader
            While FREAD.Read()
                ' Only clients whose notes add up to more than 3000 come back here: 1800 plus 1500
                ' is included, while exactly 3000 is not.
                Sql = "INSERT INTO Consulta (codigocliente) VALUES (" & FREAD(0) & ")"
                Fcommand = New OleDbCommand(Sql, ConexionSql2)
                Fcommand.ExecuteNonQuery()
            End While
            FREAD.Close()
            ConexionSql2.Close()

            Dim MiForm As New Form
            Dim CR As New CrystalDecisions.Windows.Forms.CrystalReportViewer
            Dim MiInforme As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            MiInforme.Load(Application.StartupPath & "\347.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
            MiInforme.DataSourceConnections.Item(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)
            ' The report receives the same year as parameter AÑO and reads its client codes from
            ' Consulta.
            MiInforme.SetParameterValue("AÑO", CInt(Ano))
            Threading.Thread.Sleep(1000)
            CR.ReportSource = MiInforme


            MiForm.AutoScroll = True
            MiForm.Show()
            MiForm.WindowState = FormWindowState.Maximized

            CR.ActiveViewIndex = -1
            CR.Location = New Point(0, 0)
            CR.Name = "CR"
            CR.Visible = False
            CR.Zoom(2)
            CR.Anchor = AnchorStyles.None
            CR.Height = MiForm.Height
            CR.Width = MiForm.Width
            MiForm.Controls.Add(CR)
            CR.Visible = True
        Else
            MsgBox("Año no válido.")
        End If

    End Sub

    Private Sub MenuFijarStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFijarStock.Click
        ' After confirmation, today's date is stored as the stock date and every article's current
        ' stock is copied into stockultimo. The date is placed between # delimiters as an Access
        ' date literal built by EscribirFecha.
        If MsgBox("Se recomienda almacenar el stock a última hora del día, antes del cierre de la caja. ¿Desea continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim Guardado As Boolean = True
            Dim Sql As String
            Dim Cmd As New OleDbCommand
            Sql = "UPDATE Configuracion SET fechastock=#" & EscribirFecha(Now) & "#"
            Cmd = New OleDbCommand(Sql, ConexionSql)
            Cmd.ExecuteNonQuery()
            Sql = "UPDATE Articulos SET stockultimo=stockactual"
            Cmd = New OleDbCommand(Sql, ConexionSql)
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            MsgBox("Hecho.")
        End If
    End Sub

    Private Sub MenuComprobarStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuComprobarStock.Click
        ' The stock deviation report is given the date saved by MenuFijarStock_Click as pidefecha.
        ' When no date was saved, a notice is shown and the report still opens with the null date.
        Dim MiForm As New Form
        Dim CR As New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Dim MiInforme As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        MiInforme.Load(Application.StartupPath & "\stockdesvio.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
        MiInforme.DataSourceConnections.Item(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)
        Dim Sql4 As String
        Dim Cmd4 As New OleDbCommand
        Dim Registro4 As OleDbDataReader
        Sql4 = "SELECT fechastock FROM Configuracion"
        Cmd4 = New OleDbCommand(Sql4, ConexionSql)
        Registro4 = Cmd4.ExecuteReader()
        ' Only the first row of Configuracion is read.
        Registro4.Read()
        If IsDBNull(Registro4(0)) Then
            MsgBox("No se ha hecho ningún recuento de stock. Haga clic en el menú Stock-Fijarstock a fecha de hoy. Recomendable hacerlo a última hora del día, antes del cierre de la caja.")
        End If
        ' The reader's value is passed before the reader is closed.
        MiInforme.SetParameterValue("pidefecha", (Registro4(0)))
        Cmd4.Dispose()
        Registro4.Close()

        CR.ReportSource = MiInforme

        MiForm.AutoScroll = True
        MiForm.Show()
        MiForm.WindowState = FormWindowState.Maximized

        CR.ActiveViewIndex = -1
        CR.Location = New Point(0, 0)
        CR.Name = "CR"
        CR.Visible = False
        CR.Zoom(2)
        CR.Anchor = AnchorStyles.None
        CR.Height = MiForm.Height
        CR.Width = MiForm.Width
        MiForm.Controls.Add(CR)
        CR.Visible = True
    End Sub

    Private Sub MenuIResumenEndoso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIResumenEndoso.Click
        ' These summary menus set no window bit; they pass the Tags E, R, S, C and P to
        ' Beneficios.
        Dim MiBF As New Beneficios()
        MiBF.Tag = "E"
        MiBF.ShowDialog()
    End Sub

    Private Sub MenuResumenReintegro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResumenReintegro.Click
        Dim MiBF As New Beneficios()
        MiBF.Tag = "R"
        MiBF.ShowDialog()
    End Sub

    Private Sub MenuIResumenSergas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIResumenSergas.Click
        Dim MiBF As New Beneficios()
        MiBF.Tag = "S"
        MiBF.ShowDialog()
    End Sub

    Private Sub MenuResumenClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResumenClientes.Click
        Dim MiBF As New Beneficios()
        MiBF.Tag = "C"
        MiBF.ShowDialog()
    End Sub

    Private Sub MenuExportarExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExportarExcel.Click
        ' The Excel export form opens modeless, with no window bit.
        Dim MiEXPORT As New ExportarExcel()
        MiEXPORT.Show()
    End Sub
    Private Sub MenuListadoCodigosentreFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuListadoCodigosentreFechas.Click
        Dim MiListado As New FiltroInformes()
        MiListado.ShowDialog()
    End Sub
    Private Sub MenuListadoFPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuListadoFPago.Click
        Dim MiBF As New Beneficios()
        MiBF.Tag = "P"
        MiBF.ShowDialog()
    End Sub

    Private Sub MenuITraspaso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuITraspaso.Click
        ' Copies every catalogue article into Articulos. precio is aportesergas with its VAT added
        ' and pvp2 is aportesergas itself, both as text in MiFormato; for example, 100 with
        ' codigoiva 10 gives 110. The remaining columns get fixed zeros or blanks.
        Dim SqlT As String = "SELECT * FROM Catalogo2013"
        Dim comando2 As New OleDbCommand(SqlT, ConexionSql)
        Dim comando As New OleDbCommand("", ConexionSql)
        Dim Registro As OleDbDataReader = comando2.ExecuteReader()
        Dim Sql As String
        Do While (Registro.Read())
            Sql = "INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, descripcion, precio, pvp2, pvp3, preciocompra, comision, codigoiva, codigofamilia, garantia, ganancia, stockactual, stockminimo, stockmaximo, recuento,foto,mostrarentpv,codigoseccion,duracion,adaptacion) VALUES (@codigo, '', '', '', @articulo, @descripcion, @precio, @pvp2, '0', '0', '0', @iva, 0, 0, 0, 0, 0, 0, 1,' ', 0, 0, 0, 0)"
            ' Parameters are cleared for each row and added in placeholder order, because OleDb
            ' binds them by position.
            comando.Parameters.Clear()
            comando.Parameters.AddWithValue("@codigo", Registro("codigoarticulo").ToString())
            comando.Parameters.AddWithValue("@articulo", Registro("articulo").ToString())
            comando.Parameters.AddWithValue("@descripcion", Registro("descripcion").ToString())
            comando.Parameters.AddWithValue("@precio", (CDbl(Registro("aportesergas") * (1 + (Registro("codigoiva") / 100)))).ToString(MiFormato))
            comando.Parameters.AddWithValue("@pvp2", CDbl(Registro("aportesergas")).ToString(MiFormato))
            comando.Parameters.AddWithValue("@iva", CShort(Registro("codigoiva")))

            comando.CommandText = Sql

            ' A failing insert only shows its message, and the loop carries on with the next row.
            Try
                comando.ExecuteNonQuery()
            Catch ex As OleDbException
                MsgBox(Err.Description)
            End Try

        Loop
        comando.Dispose()
        comando2.Dispose()
        Registro.Close()
        MsgBox("Finalizada la importación.")
    End Sub

    ''' <summary>
    ''' Creates a technical sheet holding the article name as RTF for every catalogue article that
    ''' has none, the same step ImportarCatalogo performs for each imported row. It then replaces
    ''' null serief values in CabeceraAlbaran with an empty string.
    ''' </summary>
    Private Sub MenuCrearFichasTc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCrearFichasTc.Click

        Dim Sql As String = "SELECT * FROM Catalogo2013"
        Dim Cmd2 As New OleDbCommand(Sql, ConexionSql)
        Dim Reg2 As OleDbDataReader = Cmd2.ExecuteReader
        Dim Cmd3 As OleDbCommand
        While Reg2.Read
            Dim Miarticulo As String
            If IsDBNull(Reg2("articulo")) Then
                Miarticulo = ""
            Else
                Miarticulo = Trim(Reg2("articulo"))
                Miarticulo = Miarticulo.Replace(Chr(10), " ")
            End If
            Sql = "SELECT COUNT(codigoarticulo) FROM FichaTecnica WHERE codigoarticulo=@c"
            ' A new command is made for each row and carries @c first, so the later @a lines up
            ' with the second column of the insert.
            Cmd3 = New OleDbCommand(Sql, ConexionSql)
            Cmd3.Parameters.AddWithValue("@c", Reg2("codigoarticulo").ToString())
            If Cmd3.ExecuteScalar = 0 Then
                ' no existía, hay que insertar
                ' Convertir de texto a richedittext
                Using ftx3 As New System.Windows.Forms.RichTextBox
                    With ftx3
                        .Text = Miarticulo
                        Cmd3.Parameters.AddWithValue("@a", ftx3.Rtf)
                        Sql = "INSERT INTO FichaTecnica (codigoarticulo, fichatecnica) VALUES (@c, (@a))"
                        Cmd3.CommandText = Sql
                        Cmd3.ExecuteNonQuery()
                    End With
                End Using
            End If

        End While
        ' Runs once after all the sheets are made; ExecuteScalar here simply executes the UPDATE.
        Sql = "UPDATE CabeceraAlbaran SET serief='' WHERE ISNULL(serief)=true "
        Cmd3 = New OleDbCommand(Sql, ConexionSql)
        Cmd3.ExecuteScalar()
        Cmd3.Dispose()
        Reg2.Close()
        Cmd2.Dispose()
        MsgBox("Fichas creadas.")
    End Sub

    
End Class
