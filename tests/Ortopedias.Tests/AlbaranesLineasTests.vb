' Albaranes (Ventas > Albaranes) driven as a user drives it, on a database made by the program as
' on its first start: the lines of a note and the stock they move, the Sergas catalogue and the
' real product's barcode, the lot, the composite line, the technical sheet, print and the ticket.
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Each test starts from a database newly made by BaseDatosPrueba.Nueva with one client and two
''' articles. The tests open the main window and reach the Albaranes child through the menu. Stock
''' starts at 10 for 000123 (VAT 21 %, 12,10) and at 4 for 000200 (VAT 10 %, 50), so each later
''' stock assertion can be traced from those figures.
''' </summary>
Public Class AlbaranesLineasTests
    Implements IDisposable

    ''' <summary>
    ''' Kept so that Dispose can close it last, after every other open form.
    ''' </summary>
    Private ReadOnly Principal As MDIGestion
    ''' <summary>
    ''' The Albaranes child opened in the constructor. Tests that close it must look up the new
    ''' instance in MdiChildren rather than reuse this field.
    ''' </summary>
    Private ReadOnly Ventana As Albaranes

    Public Sub New()
        BaseDatosPrueba.Nueva()
        ' Sergas is off by default, so DialogAlbaran decides the kind of each note, and the ticket
        ' path is enabled. Tests that need a ticket printer change impresora_t afterwards and call
        ' CargarParametros.
        Ejecutar("UPDATE Configuracion SET usarsergaspordefecto=False, usarmifactura=False, usarstocksergas=True, tickettpv=True")
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, cif, formapago, codigoiva) VALUES (1, 'ANA', 'PEREZ', 'LOPEZ', '11111111H', 'CO', 21)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, precio, codigoiva, stockactual, stockmaximo, recuento) VALUES ('000123', 'PLANTILLA', 12.1, 21, 10, 100, True)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, precio, codigoiva, stockactual, stockmaximo, recuento) VALUES ('000200', 'RODILLERA ARTICULADA', 50, 10, 4, 100, True)")
        ' The main window opens the database again in its Load.
        ConexionSql.Close()
        Principal = New MDIGestion
        Principal.Show()
        ' Clicking the menu item, as a user would, creates the child. Single then fails if the
        ' menu opens none or more than one Albaranes window.
        Principal.MenuAlbaranesVenta.PerformClick()
        Ventana = Principal.MdiChildren.OfType(Of Albaranes).Single
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied with ToList because closing a form removes it from
        ' Application.OpenForms while the loop runs. The main window is left out so it can be
        ' closed after its children.
        For Each Abierta As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Principal).ToList
            Abierta.Close()
        Next
        Principal.Close()
        Principal.Dispose()
    End Sub

    ''' <summary>New note of the kind chosen in DialogAlbaran, for client 1, saved.</summary>
    Private Sub NuevoAlbaran(ByVal Sergas As Boolean)
        Using U As New Usuario
            ' The handler is registered before BotonNuevo is clicked, because that click opens
            ' DialogAlbaran, and the choice of button sets the kind of note.
            U.AlAbrirse(Of DialogAlbaran)(Sub(d) If Sergas Then d.BotonSergas.PerformClick() Else d.BotonAlbaran.PerformClick())
            Ventana.BotonNuevo.PerformClick()
            Ventana.TextCodigoCliente.Text = "1"
            ' Enter in the client code box loads client 1 into the header before it is saved.
            Teclear(Ventana.TextCodigoCliente, ChrW(13))
            Ventana.TextExpediente.Text = "EXP-1"
            Ventana.BotonGrabar.PerformClick()
        End Using
    End Sub

    ''' <summary>The program's log lines written since the given count, for the month.</summary>
    Private Shared Function LineasDelLog(ByVal Desde As Integer) As String()
        ' The monthly log is named from the current year and month. File.ReadAllLines throws if
        ' the file does not exist, so callers read it only after an action has written to it.
        Dim Log As String = Path.Combine(Application.StartupPath, "log" & Format(Now, "yyyyMM") & ".txt")
        Return File.ReadAllLines(Log).Skip(Desde).ToArray
    End Function

    ''' <summary>
    ''' Number of lines already in the log, or 0 when the month's file does not exist yet. Tests
    ''' take this count before acting so that only the new lines are compared.
    ''' </summary>
    Private Shared Function LineasDelLog() As Integer
        Dim Log As String = Path.Combine(Application.StartupPath, "log" & Format(Now, "yyyyMM") & ".txt")
        Return If(File.Exists(Log), File.ReadAllLines(Log).Length, 0)
    End Function

    ''' <summary>A new line: the code typed and Enter, then the units and discount, saved.</summary>
    Private Sub AñadirLinea(ByVal Codigo As String, ByVal Unidades As String, Optional ByVal Descuento As String = "0")
        Ventana.BotonNuevaLinea.PerformClick()
        Ventana.TextCodigoArticulo.Text = Codigo
        ' Enter after the short code makes the form fill in the article. The code "123" becomes
        ' the stored code 000123.
        Teclear(Ventana.TextCodigoArticulo, ChrW(13))
        Ventana.TextUnidades.Text = Unidades
        Ventana.TextDescuento.Text = Descuento
        Ventana.BotonGrabar.PerformClick()
    End Sub

    ''' <summary>Clicks a row of the lines grid.</summary>
    Private Sub ElegirLinea(ByVal Fila As Integer)
        ' The cell is moved to column 2 and then to column 3 of the same row. The second move is
        ' always a change, even if the cell already sat on that row, so the form reacts as it does
        ' to a click and loads the line.
        Ventana.DataGridLineas.CurrentCell = New DataGridCell(Fila, 2)
        Ventana.DataGridLineas.CurrentCell = New DataGridCell(Fila, 3)
    End Sub

    Private Shared Function Stock(ByVal Codigo As String) As Double
        ' Reads the live stock straight from Articulos. A missing article makes CDbl fail, so a
        ' wrong code shows up as an error, not as zero.
        Return CDbl(Leer("SELECT stockactual FROM Articulos WHERE codigoarticulo=?", Codigo))
    End Function

    <Fact>
    Public Sub DosLineasGrabadasYRecargadasConSusTotales()
        NuevoAlbaran(False)
        Dim Log As Integer = LineasDelLog()
        Using U As New Usuario
            ' Stock 10 less 3 units leaves 7. The form reports this in a message, and the test
            ' compares only the text before the first "|".
            AñadirLinea("123", "3")
            Assert.Equal("Stock actual del producto con código 000123: 7 unds.", U.Mensajes.Last.Split("|"c)(0).Trim)
            ' The second article through Buscar, with a discount and a side.
            U.AlAbrirse(Of Buscar)(Sub(b)
                                       b.TextBuscar.Text = "RODILLERA"
                                       Teclear(b.TextBuscar, ChrW(13))
                                   End Sub)
            ' Buscar opens on the search button, so its handler must already be registered. Typing
            ' RODILLERA and pressing Enter picks article 000200.
            Ventana.BotonNuevaLinea.PerformClick()
            Ventana.BotonBuscarArticulo.PerformClick()
            Assert.Equal("000200", Ventana.TextCodigoArticulo.Text)
            Assert.Equal("50,0000", Ventana.TextPVP.Text)
            ' A price of 50 with VAT included at 10 % gives 50 / 1,10 = 45,4545 as the base.
            Assert.Equal("45,4545", Ventana.TextBase.Text)
            Ventana.TextDescuento.Text = "10"
            Ventana.ComboLado.Text = "DERECHO"
            Ventana.BotonGrabar.PerformClick()
        End Using
        Assert.Equal(7.0, Stock("000123"))
        Assert.Equal(3.0, Stock("000200"))
        Dim Apuntes = LineasDelLog(Log)
        Assert.Equal(2, Apuntes.Length)
        ' Each saved line writes one log entry: an A for the addition, the article code, the units
        ' and the stock left. Here that is 000123, 3 units, 7 left, and then 000200, 1 unit, 3
        ' left.
        Assert.Matches(" C A \d{10} 00000000 000123 000003 0000007 ", Apuntes(0))
        Assert.Matches(" C A \d{10} 00000000 000200 000001 0000003 ", Apuntes(1))

        ' Closed and opened again from the menu, the note is clicked in the list.
        Ventana.Close()
        Principal.MenuAlbaranesVenta.PerformClick()
        Dim Otra As Albaranes = Principal.MdiChildren.OfType(Of Albaranes).Single
        Otra.DataGridAlbaranes.CurrentCell = New DataGridCell(0, 2)
        ' As in ElegirLinea, moving from column 2 to column 1 guarantees a cell change, so the
        ' first note in the list is loaded together with its lines.
        Otra.DataGridAlbaranes.CurrentCell = New DataGridCell(0, 1)
        Assert.Equal(2, CType(Otra.DataGridLineas.DataSource, DataSet).Tables(0).Rows.Count)
        ' 3 x 12,10 at 21 % and 50 less 10 % at 10 %.
        Assert.Equal("BASE: 70,91", Otra.BarraEstado.Panels(2).Text)
        Assert.Equal("IVA: 10,39", Otra.BarraEstado.Panels(3).Text)
        Assert.Equal("TOTAL: 81,30", Otra.BarraEstado.Panels(4).Text)
        Otra.DataGridLineas.CurrentCell = New DataGridCell(1, 2)
        Assert.Equal("RODILLERA ARTICULADA", Otra.TextArticulo.Text)
        Assert.Equal("10", Otra.TextDescuento.Text)
        Assert.Equal("DERECHO", Otra.ComboLado.Text)
        ' After reloading, the status bar shows the article's current stock of 3, not the stock at
        ' the time the line was saved.
        Assert.Equal("STOCK: 3", Otra.BarraEstado.Panels(1).Text)
    End Sub

    <Fact>
    Public Sub LineaCambiadaYBorradaDevuelveElStock()
        NuevoAlbaran(False)
        Using U As New Usuario
            AñadirLinea("123", "3")
            ' The log is counted after the line is added, so only the modify and delete entries
            ' are examined below.
            Dim Log As Integer = LineasDelLog()
            ElegirLinea(0)
            ' On a line that has been saved, the article code is locked, so only units, discount
            ' and similar fields can change.
            Assert.False(Ventana.TextCodigoArticulo.Enabled)
            Ventana.TextUnidades.Text = "5"
            Ventana.BotonGrabar.PerformClick()
            ' Changing the line from 3 to 5 units leaves a stock of 10 − 5 = 5. The stock is not
            ' recalculated from the 7 left after the first save.
            Assert.Equal(5.0, Stock("000123"))
            Assert.Equal(5.0, Leer("SELECT unidades FROM LineasAlbaran"))
            ElegirLinea(0)
            Ventana.BotonEliminarLinea.PerformClick()
            ' Deleting the line gives back its 5 units, which returns the stock to the starting
            ' 10.
            Assert.Equal(10.0, Stock("000123"))
            Assert.Equal(0, Leer("SELECT COUNT(*) FROM LineasAlbaran"))
            Dim Apuntes = LineasDelLog(Log)
            ' The modify entry (M) and delete entry (E) carry an 8-digit field where additions
            ' write zeros. They also carry the stock left after each step: 5, then 10.
            Assert.Matches(" C M \d{10} \d{8} 000123 000005 0000005 ", Apuntes(0))
            Assert.Matches(" C E \d{10} \d{8} 000123 000005 0000010 ", Apuntes(1))
        End Using
    End Sub

    <Fact>
    Public Sub LineaSergasTomaElCatalogoYMueveElStockDelProductoReal()
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, codigoiva, aportesergas, aporteusuario, tejidoplano) VALUES ('SC01', 'MEDIA DE COMPRESION', 10, 100, 10, 'SI')")
        ' codigo1 holds this real product's barcode, which is how the Sergas line below reaches
        ' article 000300 and its stock of 6.
        Ejecutar("INSERT INTO Articulos (codigoarticulo, codigo1, articulo, precio, codigoiva, stockactual, stockmaximo, recuento) VALUES ('000300', '8400000000001', 'MEDIA TALLA M', 110, 10, 6, 100, True)")
        NuevoAlbaran(True)
        Dim Log As Integer = LineasDelLog()
        Using U As New Usuario
            ' Buscar lists the catalogue on a Sergas note. Flat fabric: yes to the 15 % extra.
            U.AlAbrirse(Of Buscar)(Sub(b)
                                       b.TextBuscar.Text = "MEDIA DE"
                                       Teclear(b.TextBuscar, ChrW(13))
                                   End Sub)
            Ventana.BotonBuscarArticulo.PerformClick()
            Assert.Equal("SC01", Ventana.TextCodigoArticulo.Text)
            ' The catalogue contribution of 100 plus 15 % for flat fabric gives 115,00. Adding 10
            ' % VAT gives a retail price of 126,50.
            Assert.Equal("115,00", Ventana.TextSergas.Text)
            Assert.Equal("126,5000", Ventana.TextPVP.Text)
            Assert.Equal("10,0000", Ventana.TextAporte.Text)
            Assert.Equal("110,0000", Ventana.LabelTS.Text)
            Assert.Equal("26,5000", Ventana.LabelTOC.Text)
            ' The live totals as the price is typed.
            Ventana.TextPVP.Text = "130"
            ' KeyUp recalculates the totals while the price is typed. The new price of 130 at 10 %
            ' gives a base of 130 / 1,10 = 118,1818, and LabelTOC goes up by the same 3,50 as the
            ' price.
            Lanzar(Ventana.TextPVP, "OnKeyUp", New KeyEventArgs(Keys.D0))
            Assert.Equal("118,1818", Ventana.TextBase.Text)
            Assert.Equal("30,0000", Ventana.LabelTOC.Text)
            Ventana.TextUnidades.Text = "1"
            ' The answer is queued before saving because saving a Sergas line asks for the real
            ' product's barcode in an InputBox.
            U.ResponderInputBox("8400000000001")
            Ventana.BotonGrabar.PerformClick()
        End Using
        Assert.Equal(5.0, Stock("000300"))
        ' The barcode has been resolved to the article, so the line stores code 000300 in codigo1
        ' and stock 6 drops to 5, while aportesergas keeps the 115 including the extra.
        Assert.Equal("000300", Leer("SELECT codigo1 FROM LineasAlbaran"))
        Assert.Equal(115.0, Leer("SELECT aportesergas FROM LineasAlbaran"))
        Assert.Equal(10.0, Leer("SELECT aporte_u FROM LineasAlbaran"))
        Assert.Matches(" C A \d{10} 00000000 000300 000001 0000005 ", Assert.Single(LineasDelLog(Log)))

        ' The real product changed through the barcode button.
        Using U As New Usuario
            ElegirLinea(0)
            Assert.True(Ventana.BotonBarras.Visible)
            ' The answer "200" is a short article code. The line moves to 000200, its old product
            ' 000300 gets its unit back (5 becomes 6), and 000200 goes from 4 to 3.
            U.ResponderInputBox("200")
            Ventana.BotonBarras.PerformClick()
        End Using
        Assert.Equal(6.0, Stock("000300"))
        Assert.Equal(3.0, Stock("000200"))
        Assert.Equal("000200", Leer("SELECT codigo1 FROM LineasAlbaran"))

        ' No code, or an unknown one, at the button's prompt: the line and the stock stay as they were.
        For Each Respuesta In {"", "999"}
            Using U As New Usuario
                ElegirLinea(0)
                U.ResponderInputBox(Respuesta)
                Ventana.BotonBarras.PerformClick()
            End Using
        Next
        Assert.Equal(3.0, Stock("000200"))
        Assert.Equal("000200", Leer("SELECT codigo1 FROM LineasAlbaran"))
    End Sub

    <Fact>
    Public Sub AlbaranSergasConUnCodigoDeBarrasSinArticuloSeElimina()
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, codigoiva, aportesergas, aporteusuario) VALUES ('SC02', 'FAJA LUMBAR', 10, 40, 0)")
        NuevoAlbaran(True)
        Using U As New Usuario
            ' A barcode that no article has is kept on the line.
            U.ResponderInputBox("8400000000009")
            AñadirLinea("SC02", "1")
            Assert.Equal("8400000000009", Leer("SELECT codigo1 FROM LineasAlbaran"))
            Ventana.BotonEliminar.PerformClick()
            Assert.Equal("Albarán eliminado.", U.Mensajes.Last.Split("|"c)(0).Trim)
        End Using
        ' Deleting the note removes its header and all of its lines.
        Assert.Equal(0, Leer("SELECT COUNT(*) FROM CabeceraAlbaran"))
        Assert.Equal(0, Leer("SELECT COUNT(*) FROM LineasAlbaran"))
    End Sub

    <Fact>
    Public Sub FichaTecnicaDeLaLineaSergas()
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, codigoiva, aportesergas, aporteusuario) VALUES ('SC02', 'FAJA LUMBAR', 10, 40, 0)")
        Ejecutar("INSERT INTO FichaTecnica (codigoarticulo, fichatecnica) VALUES ('SC02', ?)", "{\rtf1\ansi Talla M, compresion media}")
        NuevoAlbaran(True)
        Using U As New Usuario
            ' No barcode given for the real product.
            U.ResponderInputBox("")
            AñadirLinea("SC02", "1")
            ElegirLinea(0)
            Dim Ficha As String = ""
            ' DialogFicha opens while the sheet is being worked: a second hand answers it.
            Dim U2 As New Usuario
            U2.AlAbrirse(Of DialogFicha)(Sub(d) d.BotonBlanco.PerformClick())
            U.AlAbrirse(Of FichaTecnicaProducto)(Sub(f)
                                                     Ficha = f.RichFichaTecnica.Text
                                                     f.BotonImprimir.PerformClick()
                                                 End Sub)
            Ventana.BotonFicha.PerformClick()
            U2.Dispose()
            Assert.Contains("Talla M, compresion media", Ficha)
        End Using
        ' Printing the sheet copies the line's indice into InformeAlbaranes, which is where the
        ' report reads it from.
        Dim Indice As Object = Leer("SELECT indice FROM LineasAlbaran")
        Assert.Equal(Indice, Leer("SELECT indice FROM InformeAlbaranes"))
        ' Exactly one report viewer should be open, and its title names the technical sheet
        ' report.
        Dim Visor = Visores().Single
        Assert.Contains("fichatecnica.rpt", Visor.Text)
    End Sub

    <Fact>
    Public Sub LineasQueNoSePuedenGrabar()
        Using U As New Usuario
            ' No note chosen yet.
            Ventana.BotonTicket.PerformClick()
            Assert.Equal("No ha sido seleccionado ningún albarán o no ha sido guardado el actual.", U.Mensajes.Last.Split("|"c)(0).Trim)
            NuevoAlbaran(False)
            Ventana.TextCodigoArticulo.Text = "999"
            Teclear(Ventana.TextCodigoArticulo, ChrW(13))
            Assert.Equal("No existen artículos con código 999.", U.Mensajes.Last.Split("|"c)(0).Trim)
            Ventana.TextArticulo.Text = "SIN FICHA"
            ' The unknown code 999 is kept even with a description typed in, and saving refuses
            ' the line.
            Ventana.BotonGrabar.PerformClick()
            Assert.Equal("El artículo 999 no se encuentra en la base de datos.", U.Mensajes.Last.Split("|"c)(0).Trim)
            Ventana.BotonNuevaLinea.PerformClick()
            ' A lot needs a saved line. On a new, empty line the button only shows a warning.
            Ventana.BotonLote.PerformClick()
            Assert.Equal("Guarde el producto en el albarán antes de generar el lote.", U.Mensajes.Last.Split("|"c)(0).Trim)
        End Using
        ' None of the refused steps above stored a line.
        Assert.Equal(0, Leer("SELECT COUNT(*) FROM LineasAlbaran"))
    End Sub

    <Fact>
    Public Sub LoteDeUnaLineaGrabada()
        NuevoAlbaran(False)
        Using U As New Usuario
            AñadirLinea("123", "2")
            ElegirLinea(0)
            Ventana.BotonLote.PerformClick()
        End Using
        ' The expected lot is the literal prefix, the note number, today's date as ddMMyyyy and a
        ' six-digit counter. The counter is then stored in Configuracion.puesto as 1.
        Dim Lote As String = "CIF" & Ventana.TextAlbaran.Text & Format(Today, "ddMMyyyy") & "000001"
        Assert.Equal(Lote, Leer("SELECT lote FROM LineasAlbaran"))
        Assert.Equal(1, CInt(Leer("SELECT puesto FROM Configuracion")))
        ' Generating the lot moves no stock: only the 2 units of the line leave 10 − 2 = 8.
        Assert.Equal(8.0, Stock("000123"))
    End Sub

    <Fact>
    Public Sub LineaDeEscandalloYDescripcionDelCatalogo()
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, codigoiva, aportesergas, aporteusuario) VALUES ('SC01', 'MEDIA DE COMPRESION', 10, 100, 0)")
        NuevoAlbaran(False)
        Using U As New Usuario
            Ventana.BotonEscandallo.PerformClick()
            ' The composite button fills a placeholder code and description on a new line, and the
            ' description and price are then typed over them.
            Assert.Equal("_X_", Ventana.TextCodigoArticulo.Text)
            Assert.Equal("COMPOSICIÓN", Ventana.TextArticulo.Text)
            Ventana.TextArticulo.Text = "FERULA A MEDIDA"
            Ventana.TextPVP.Text = "80"
            Ventana.BotonGrabar.PerformClick()
            ' A normal line takes the catalogue's description and keeps its code.
            Ventana.BotonNuevaLinea.PerformClick()
            Ventana.TextCodigoArticulo.Text = "123"
            Teclear(Ventana.TextCodigoArticulo, ChrW(13))
            U.AlAbrirse(Of Buscar)(Sub(b)
                                       b.TextBuscar.Text = "MEDIA DE"
                                       Teclear(b.TextBuscar, ChrW(13))
                                   End Sub)
            ' The menu item opens Buscar on the Sergas catalogue. It replaces only the description
            ' and keeps the line's article code, so stock still moves for 000123.
            Ventana.SeleccionarDescripciónSergasToolStripMenuItem.PerformClick()
            Assert.Equal("MEDIA DE COMPRESION", Ventana.TextArticulo.Text)
            Assert.Equal("000123", Ventana.TextCodigoArticulo.Text)
            Ventana.BotonGrabar.PerformClick()
        End Using
        Assert.Equal(80.0, Leer("SELECT precio FROM LineasAlbaran WHERE codigoarticulo='_X_' AND articulo='FERULA A MEDIDA'"))
        Assert.Equal("MEDIA DE COMPRESION", Leer("SELECT articulo FROM LineasAlbaran WHERE codigoarticulo='000123'"))
        ' The composite line moves no stock. The normal line, saved with the units the form
        ' leaves, takes 10 down to 9.
        Assert.Equal(9.0, Stock("000123"))
    End Sub

    <Fact>
    Public Sub TicketBixolonFacturaAlVueloConLineasYTotales()
        Ejecutar("UPDATE Empresa SET linea1='ORTOPEDIA CALDAS', linea2='RUA NOVA 1'")
        ' The ticket printer as Configuración saves it and reloads the parameters.
        Ejecutar("UPDATE Configuracion SET impresora_t='BIXOLON SRP-350'")
        ' The printer setting is read only by CargarParametros, so the parameters are reloaded
        ' before the note is made.
        CargarParametros()
        NuevoAlbaran(False)
        Using U As New Usuario
            AñadirLinea("123", "2")
            AñadirLinea("200", "1", "10")
            Ventana.BotonTicket.PerformClick()
        End Using
        ' Printing the ticket gives the note invoice number 1.
        Assert.Equal(1, CInt(Leer("SELECT factura FROM CabeceraAlbaran")))
        ' The Bixolon path writes the ticket as text in the program folder. The test reads fixed
        ' line positions from it.
        Dim Ticket = File.ReadAllLines(Path.Combine(Application.StartupPath, "TicketBixolon.txt"))
        Assert.Equal("ORTOPEDIA CALDAS", Ticket(1))
        Assert.Equal("RUA NOVA 1", Ticket(2))
        Assert.StartsWith("TICKET: 1     FECHA: " & Format(Today, "dd/MM/yyyy"), Ticket(4))
        Assert.Equal("CLIENTE: 1 - ANA PEREZ LOPEZ", Ticket(5))
        ' Each line shows description, VAT rate, units and price, in fixed-width columns.
        Assert.Equal("PLANTILLA                             21    2,00   12,10", Ticket(7))
        Assert.Equal("RODILLERA ARTICULADA                  10    1,00   50,00", Ticket(8))
        ' 2 x 12,10 at 21 % and 50 less 10 % at 10 %.
        Assert.Equal({"BASE  (€):   60,91", "IVA   (€):    8,29", "TOTAL (€):   69,20"}, Ticket.Skip(10).Take(3).ToArray)
        Assert.Equal("Gracias por su visita", Ticket(14))
    End Sub

    <Fact>
    Public Sub TicketEnLaImpresoraCups()
        Dim Carpeta As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' The files that already exist are taken before printing, so the new PDF is the only extra
        ' file in the folder.
        Dim Antes = Directory.GetFiles(Carpeta)
        Ejecutar("UPDATE Configuracion SET impresora_t='PDF'")
        CargarParametros()
        NuevoAlbaran(False)
        Using U As New Usuario
            AñadirLinea("123", "2")
            Ventana.BotonTicket.PerformClick()
        End Using
        Dim Pdf As String = Nothing
        ' Polls for up to 100 × 200 ms, about 20 seconds, because the print queue writes the file
        ' asynchronously.
        For i = 1 To 100
            Pdf = Directory.GetFiles(Carpeta).Except(Antes).FirstOrDefault
            If Pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.NotNull(Pdf)
        ' A short wait after the file appears lets it be fully written before pdftotext reads it.
        Threading.Thread.Sleep(500)
        Dim Texto = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False}).StandardOutput.ReadToEnd
        Assert.Contains("TICKET: 1", Texto)
        Assert.Contains("PLANTILLA", Texto)
        ' 2 x 12,10 = 24,20. This printer's layout places the label and currency differently from
        ' the Bixolon text.
        Assert.Contains("TOTAL: (€)   24,20", Texto)
    End Sub

    <Fact>
    Public Sub ImprimirAbreImprimirConElAlbaranYLosGlobales()
        ' The client's cif is emptied before the Sergas note is made.
        Ejecutar("UPDATE Clientes SET cif='' WHERE codigocliente=1")
        NuevoAlbaran(True)
        Ventana.TextDetalles.Text = "ENTREGA EN DOMICILIO"
        Ventana.CheckRepresentante.Checked = True
        Dim Tag As Object = Nothing
        Using U As New Usuario
            ' Only the Tag of the Imprimir form is captured, and it must be the new note's indice
            ' as a string.
            U.AlAbrirse(Of Imprimir)(Sub(f) Tag = f.Tag)
            Ventana.BotonImprimir.PerformClick()
        End Using
        Assert.Equal(Leer("SELECT MAX(indice) FROM CabeceraAlbaran").ToString, Tag)
        ' The print path passes the details text and the flags through these shared globals.
        Assert.Equal("ENTREGA EN DOMICILIO", tmp_reutilizable)
        Assert.True(ImprimirFacturaSergas)
        Assert.True(tmp_tiene_representante)
        Assert.True(tmp_titor)
    End Sub

    <Fact>
    Public Sub FichaTecnicaDeUnaLineaSinCodigoDeArticulo()
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, codigoiva, aportesergas, aporteusuario) VALUES ('SC02', 'FAJA LUMBAR', 10, 40, 0)")
        Ejecutar("INSERT INTO FichaTecnica (codigoarticulo, fichatecnica) VALUES ('SC02', ?)", "{\rtf1\ansi Talla M, compresion media}")
        NuevoAlbaran(True)
        Dim Ficha As String = "", Ficheros As Integer = -1
        Using U As New Usuario
            U.ResponderInputBox("")
            AñadirLinea("SC02", "1")
            ' The stored line has lost its article code.
            Ejecutar("UPDATE LineasAlbaran SET codigoarticulo=NULL")
            ElegirLinea(0)
            U.AlAbrirse(Of FichaTecnicaProducto)(Sub(f)
                                                     Ficha = f.RichFichaTecnica.Text
                                                     Ficheros = f.ComboFicha.Items.Count
                                                 End Sub)
            Ventana.BotonFicha.PerformClick()
        End Using
        Assert.Contains("Talla M, compresion media", Ficha)
        ' The sheet text is still found, but the file list of the form is empty.
        Assert.Equal(0, Ficheros)
    End Sub

End Class
