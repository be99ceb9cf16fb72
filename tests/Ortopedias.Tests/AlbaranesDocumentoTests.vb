' Ventas > Albaranes, the header half: the list, the document, invoicing, the Sergas marks and the
' grid widths. The window is opened from MDIGestion's menu on a database made by the program as on
' its first start (BaseDatosPrueba), and driven as a user drives it; what it writes is read back
' through the window itself, or through the SQL of the screens that read it.
Imports System.Windows.Forms

Public Class AlbaranesDocumentoTests
    Implements IDisposable

    Private Principal As MDIGestion
    Private Formulario As Albaranes

    Public Sub New()
        Nueva()
        ' The document types dialog, invoices numbered by the program, this year's exercise.
        Ejecutar("UPDATE Configuracion SET usarsergaspordefecto=0, usarmifactura=0, pedirusuario=0, ejercicioactual=?", Today.Year)
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, cif, formapago, codigoiva, precio, minusvalia) VALUES (7, 'ANA', 'GARCIA', 'LOPEZ', '11111111H', 'EN', 21, 2, True)")
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, cif, formapago, codigoiva, precio, minusvalia) VALUES (9, 'LUIS', 'PEREZ', 'SOTO', '22222222J', 'CO', 21, 1, False)")
        Ejecutar("INSERT INTO Medicos (codigomedico, medico, centro, ncolegiado) VALUES (12, 'LOPEZ PEREZ', 'CHUS', '1')")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, precio, codigoiva, stockactual, recuento) VALUES ('000001', '', '', '', 'PLANTILLA', 12.1, 21, 8, True)")

        ' The main window opens the database again in its Load.
        ConexionSql.Close()
        Principal = New MDIGestion
        Principal.Show()
        Principal.MenuAlbaranesVenta.PerformClick()
        Formulario = Principal.MdiChildren.OfType(Of Albaranes).Single()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Formulario.Close()
        Principal.Close()
        Principal.Dispose()
    End Sub

    ''' <summary>
    ''' A button that opens a modal form, worked as Accion says. Inside another modal form's work
    ''' it takes a Usuario of its own: a Usuario's clock does not tick again inside its own tick.
    ''' </summary>
    Private Shared Sub Abrir(Of T As Form)(ByVal Boton As Button, ByVal Accion As Action(Of T))
        Using U As New Usuario
            U.AlAbrirse(Of T)(Accion)
            Boton.PerformClick()
        End Using
    End Sub

    ''' <summary>New document of the type chosen in DialogAlbaran.</summary>
    Private Sub Nuevo(ByVal Elegir As Action(Of DialogAlbaran))
        Abrir(Of DialogAlbaran)(Formulario.BotonNuevo, Elegir)
    End Sub

    ''' <summary>The list's rows, each as its number (column ALBARAN).</summary>
    Private Function Numeros() As List(Of String)
        Dim Tabla As DataTable = DirectCast(Formulario.DataGridAlbaranes.DataSource, Data.DataSet).Tables("TablaAlbaranes")
        Return Tabla.Rows.Cast(Of DataRow).Select(Function(r) r("serie").ToString & r("albaran").ToString).ToList()
    End Function

    ''' <summary>Moves to the list's row of the note, as a click on the list does.</summary>
    Private Sub Abrir(ByVal SerieYNumero As String)
        Dim Fila As Integer = Numeros().IndexOf(SerieYNumero)
        Assert.NotEqual(-1, Fila)
        Formulario.DataGridAlbaranes.CurrentCell = New DataGridCell(Fila, 1)
        Formulario.DataGridAlbaranes.CurrentCell = New DataGridCell(Fila, 2)
    End Sub

    <Fact>
    Public Sub AlbaranNormalSeGrabaSeAbreDesdeLaListaYSeElimina()
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, albaran, fechaalbaran, factura, mifactura, codigocliente) VALUES ('B', 57, ?, 0, '', 0)", Today)
        With Formulario
            Nuevo(Sub(d) d.BotonAlbaran.PerformClick())
            Assert.Equal("A", .TextSerie.Text)
            Assert.Equal("1", .TextAlbaran.Text)
            Assert.False(.CheckSergas.Checked)

            ' The series: unlocked, a new number for it when the box is left.
            .BotonSerie.PerformClick()
            .TextSerie.Text = "B"
            Lanzar(.TextSerie, "OnLostFocus")
            Assert.Equal("58", .TextAlbaran.Text)

            ' The client through Buscar, whose Nuevo opens Clientes; a new note takes the
            ' client's VAT, price list, payment and minusvalía.
            Dim ClientesAbierto As Boolean
            Using U As New Usuario
                U.AlAbrirse(Of Buscar)(Sub(b)
                                           Abrir(Of Clientes)(b.BotonNuevo, Sub(c) ClientesAbierto = True)
                                           b.TextBuscar.Text = "GARCIA"
                                           b.ClickGrid()
                                       End Sub)
                .BotonBuscarCliente1.PerformClick()
                Assert.True(ClientesAbierto)
                Assert.Contains(U.Mensajes, Function(m) m.Contains("certificado de minusvalía"))
            End Using
            Assert.Equal("7", .TextCodigoCliente.Text)
            Assert.Equal("ANA GARCIA LOPEZ", .LabelNombre.Text)
            Assert.True(.CheckMinusvalia.Checked)
            Assert.Equal("4", .ComboIva.Text)
            Assert.Equal("PVP2", .ComboPVP.Text)
            Assert.Equal("EN", .ComboFormaPago.Text)

            ' The doctor through Buscar, whose Nuevo opens Medicos.
            Dim MedicosAbierto As Boolean
            Abrir(Of Buscar)(.BotonMedicos, Sub(b)
                                                Abrir(Of Medicos)(b.BotonNuevo, Sub(m) MedicosAbierto = True)
                                                b.TextBuscar.Text = "LOPEZ"
                                                b.ClickGrid()
                                            End Sub)
            Assert.True(MedicosAbierto)
            Assert.Equal("012 - LOPEZ PEREZ", .ComboMedicos.Text)

            .TextDetalles.Text = "PLANTILLAS"
            .BotonGrabar.PerformClick()
            Assert.True(.GrupoLineas.Enabled)
            Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, codigoiva, descuento, lado) VALUES (?, '000001', 'PLANTILLA', 2, 12.1, 21, 0, 0)", Leer("SELECT MAX(indice) FROM CabeceraAlbaran"))

            ' A new document clears the header; the list opens the note again.
            Nuevo(Sub(d) d.BotonAlbaran.PerformClick())
            Assert.Equal("", .TextCodigoCliente.Text)
            Abrir("B58")
            Assert.Equal("B", .TextSerie.Text)
            Assert.Equal("58", .TextAlbaran.Text)
            Assert.Equal(Format(Today, "dd/MM/yyyy"), .TextFecha.Text)
            Assert.Equal("7", .TextCodigoCliente.Text)
            Assert.Equal("ANA GARCIA LOPEZ", .LabelNombre.Text)
            Assert.Equal("012 - LOPEZ PEREZ", .ComboMedicos.Text)
            Assert.Equal("EN", .ComboFormaPago.Text)
            Assert.Equal("Endoso", .ComboDoc.Text)
            Assert.Equal("PLANTILLAS", .TextDetalles.Text)
            Assert.True(.CheckMinusvalia.Checked)
            Assert.Equal("", .TextFactura.Text)
            Assert.True(.BotonFacturar.Enabled)
            Assert.Equal("TOTAL: 24,20", .BarraEstado.Panels(4).Text)

            ' The patient's history lays over the list, and hides again.
            .BotonHistorico.PerformClick()
            Assert.True(.InformeHistorico.Visible)
            Assert.Contains("Albarán: 58", .InformeHistorico.Text)
            Assert.Contains("000001 - PLANTILLA", .InformeHistorico.Text)
            .BotonHistorico.PerformClick()
            Assert.False(.InformeHistorico.Visible)

            ' Another client by code; unticking minusvalía only changes the VAT shown, ticking it
            ' writes it on the client.
            .TextCodigoCliente.Text = "9"
            Teclear(.TextCodigoCliente, ChrW(13))
            Assert.Equal("LUIS PEREZ SOTO", .LabelNombre.Text)
            Using U As New Usuario
                Lanzar(.CheckMinusvalia, "OnClick")
                Assert.False(.CheckMinusvalia.Checked)
                Assert.Equal("10", .ComboIva.Text)
                Lanzar(.CheckMinusvalia, "OnClick")
                Assert.Equal(2, U.Mensajes.Count)
            End Using
            Assert.True(CBool(Leer("SELECT minusvalia FROM Clientes WHERE codigocliente=9")))
            Assert.Equal(4, CInt(Leer("SELECT codigoiva FROM Clientes WHERE codigocliente=9")))
            .BotonGrabar.PerformClick()
            Abrir("B58")
            Assert.Equal("LUIS PEREZ SOTO", .LabelNombre.Text)

            ' Deleting gives the lines' units back to the stock.
            Using U As New Usuario
                .BotonEliminar.PerformClick()
                Assert.Equal({"¿Desea eliminar el albaran nº '58'?", "Albarán eliminado."}, U.Mensajes.Select(Function(m) m.Split("|"c)(0).Trim()))
            End Using
            Assert.DoesNotContain("B58", Numeros())
            Assert.Equal(10.0, DevolverStock("000001"))
            Assert.Equal(0, CInt(Leer("SELECT COUNT(indice) FROM LineasAlbaran")))
        End With
    End Sub

    <Fact>
    Public Sub AlbaranSergasConRepresentanteYFechasSergas()
        With Formulario
            Nuevo(Sub(d) d.BotonSergas.PerformClick())
            Assert.True(.CheckSergas.Checked)
            Assert.True(.BotonRepresentante.Enabled)

            .TextExpediente.Text = "E1"
            .TextCodigoCliente.Text = "7"
            Teclear(.TextCodigoCliente, ChrW(13))
            Assert.Equal("ANA GARCIA LOPEZ", .LabelNombre.Text)

            ' The representative through Buscar, then ticked.
            Abrir(Of Buscar)(.BotonRepresentante, Sub(b)
                                                      b.TextBuscar.Text = "PEREZ"
                                                      b.ClickGrid()
                                                  End Sub)
            Assert.Equal("9", .LabelCodRepresentante.Text)
            Assert.Equal("LUIS PEREZ SOTO", .LabelRepresentante.Text)
            Lanzar(.CheckRepresentante, "OnClick")

            ' No prescription date: a warning, and the note is saved.
            Using U As New Usuario
                .BotonGrabar.PerformClick()
                Assert.Contains(U.Mensajes, Function(m) m.Contains("30 días"))
            End Using

            ' The Sergas dates, saved and shown again.
            Abrir(Of FechasSergas)(.BotonFechas, Sub(f)
                                                     f.TextFechaCece.Text = "05/03/2026"
                                                     f.BotonGrabar.PerformClick()
                                                 End Sub)
            Dim Cesion As String = ""
            Abrir(Of FechasSergas)(.BotonFechas, Sub(f) Cesion = f.TextFechaCece.Text)
            Assert.Equal("05/03/2026", Cesion)

            ' Another Sergas note with the same expediente is refused.
            Nuevo(Sub(d) d.BotonSergas.PerformClick())
            .TextExpediente.Text = "E1"
            .TextCodigoCliente.Text = "9"
            Using U As New Usuario
                .BotonGrabar.PerformClick()
                Assert.Contains("El número de expediente ya está asociado a otra factura.", U.Mensajes.Last())
            End Using
            Assert.Equal({"A1"}, Numeros())

            Abrir("A1")
            Assert.True(.CheckSergas.Checked)
            Assert.Equal("E1", .TextExpediente.Text)
            Assert.True(.CheckRepresentante.Checked)
            Assert.Equal("9", .LabelCodRepresentante.Text)
            Assert.Equal("LUIS PEREZ SOTO", .LabelRepresentante.Text)
            Assert.True(.BotonRepresentante.Enabled)
        End With
    End Sub

    ''' <summary>A new normal note for client 9 in invoice series F, saved and then invoiced.</summary>
    Private Sub FacturarNuevoAlbaran()
        With Formulario
            Nuevo(Sub(d) d.BotonAlbaran.PerformClick())
            .BotonSerie.PerformClick()
            .TextSerieF.Text = "F"
            .TextCodigoCliente.Text = "9"
            .BotonGrabar.PerformClick()
            Assert.True(.BotonFacturar.Enabled)
            .BotonFacturar.PerformClick()
            Assert.False(.BotonFacturar.Enabled)
            Assert.Equal(Format(Today, "dd/MM/yyyy"), .TextFechaFactura.Text)
        End With
    End Sub

    <Fact>
    Public Sub FacturaNumeradaPorSerieOEnUnaSolaYPresupuestoConvertidoEnAlbaran()
        ' This year's last invoices: 12 in series F, 30 in series G.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran, fechaalbaran, factura, fechafactura, mifactura, codigocliente) VALUES ('A', 'F', 101, ?, 12, ?, '', 0)", Today, Today)
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran, fechaalbaran, factura, fechafactura, mifactura, codigocliente) VALUES ('A', 'G', 102, ?, 30, ?, '', 0)", Today, Today)
        Dim Opciones As String = Application.StartupPath & "\Opciones.txt"

        ' Opciones.txt "0": numbered within the invoice series.
        IO.File.WriteAllText(Opciones, "0" & vbCrLf)
        FacturarNuevoAlbaran()
        Assert.Equal("13", Formulario.TextFactura.Text)
        ' Otherwise one sequence for every series.
        IO.File.WriteAllText(Opciones, "1" & vbCrLf)
        FacturarNuevoAlbaran()
        Assert.Equal("31", Formulario.TextFactura.Text)
        ' The list shows both invoices.
        Dim Tabla As DataTable = DirectCast(Formulario.DataGridAlbaranes.DataSource, Data.DataSet).Tables("TablaAlbaranes")
        Assert.Equal({"A103 F13", "A104 F31"}, Tabla.Rows.Cast(Of DataRow).Where(Function(r) r("albaran") > 102).Select(Function(r) "A" & r("albaran").ToString & " " & r("serief").ToString & r("factura").ToString))

        With Formulario
            ' A quote: no invoice fields; saved, its line added, and listed among the quotes.
            Nuevo(Sub(d) d.BotonPresupuesto.PerformClick())
            Assert.Equal("P", .TextSerie.Text)
            Assert.Equal("1", .TextAlbaran.Text)
            Assert.Equal("Presup.", .LabelAlbaran.Text)
            Assert.False(.TextFactura.Enabled)
            .TextCodigoCliente.Text = "9"
            .BotonGrabar.PerformClick()
            Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, codigoiva, descuento, lado) VALUES (?, '000001', 'PLANTILLA', 2, 12.1, 21, 0, 0)", Leer("SELECT MAX(indice) FROM CabeceraAlbaran"))
            Assert.DoesNotContain("P1", Numeros())
            Lanzar(.OpcionPresup, "OnClick")
            Assert.Equal("PRESUPUESTO", .DataGridAlbaranes.TableStyles(0).GridColumnStyles(2).HeaderText)
            Assert.Equal({"P1"}, Numeros())

            ' Turned into the next note of the series, with its line and the stock taken.
            Abrir("P1")
            Using U As New Usuario
                .BotonFacturar.PerformClick()
                Assert.Contains(U.Mensajes, Function(m) m.StartsWith("Presupuesto convertido en albarán."))
            End Using
            Assert.True(.OpcionAlbaran.Checked)
            Abrir("A105")
            Assert.Equal("9", .TextCodigoCliente.Text)
            Assert.Equal("TOTAL: 24,20", .BarraEstado.Panels(4).Text)
            Assert.Equal(6.0, DevolverStock("000001"))
        End With
    End Sub

    <Fact>
    Public Sub PresupuestoConvertidoConSuLineaElegidaYElPrecioBorrado()
        Nota("P", 1, Today, 9, 0, #1/1/1900#, "", 12.1)
        With Formulario
            Lanzar(.OpcionPresup, "OnClick")
            Abrir("P1")
            ' The quote's line clicked, and the price box cleared.
            .DataGridLineas.CurrentCell = New DataGridCell(0, 2)
            .DataGridLineas.CurrentCell = New DataGridCell(0, 3)
            .TextPVP.Text = ""
            Using U As New Usuario
                .BotonFacturar.PerformClick()
                Assert.Contains(U.Mensajes, Function(m) m.StartsWith("Presupuesto convertido en albarán."))
            End Using
        End With
        Assert.Equal(7.0, DevolverStock("000001"))
    End Sub

    <Fact>
    Public Sub UnAlbaranDeUnClienteSinSegundoApellido()
        Ejecutar("UPDATE Clientes SET apellido2=NULL WHERE codigocliente=9")
        Nota("A", 1, Today, 9, 0, #1/1/1900#, "", 10)
        With Formulario
            Lanzar(.OpcionAlbaran, "OnClick")
            Abrir("A1")
            Assert.Equal("LUIS PEREZ ", .LabelNombre.Text)
            Assert.Equal("TOTAL: 10,00", .BarraEstado.Panels(4).Text)
        End With
    End Sub

    ''' <summary>A note of 2024 with one line of Importe at 21 % VAT.</summary>
    Private Shared Sub Nota(ByVal Serie As String, ByVal Numero As Integer, ByVal Fecha As Date, ByVal Cliente As Integer, ByVal Factura As Integer, ByVal FechaFactura As Date, ByVal Expediente As String, ByVal Importe As Double)
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, albaran, fechaalbaran, factura, fechafactura, mifactura, mifechafactura, codigocliente, expediente, codigopago, detalles, codigovendedor, codigomedico, fechaprescripcion, fechaentrada) VALUES (?, ?, ?, ?, ?, '', #01/01/1900#, ?, ?, 'CO', '', 0, 0, #01/01/1900#, ?)", Serie, Numero, Fecha, Factura, FechaFactura, Cliente, Expediente, Fecha)
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, aportesergas, codigoiva, lote, referencia, lado, descuento) VALUES (?, '000001', 'PLANTILLA', 1, ?, 0, 21, '', '', 0, 0)", Leer("SELECT MAX(indice) FROM CabeceraAlbaran"), Importe)
    End Sub

    <Fact>
    Public Sub ListaPorPeriodoTipoYBusquedaConLosTotalesDelMes()
        Dim SinFactura As Date = #1/1/1900#
        Nota("A", 1, #1/15/2024#, 9, 0, SinFactura, "", 100)
        Nota("A", 2, #3/10/2024#, 9, 5, #3/20/2024#, "X-ABC-1", 50)
        Nota("A", 3, #3/12/2024#, 7, 0, SinFactura, "", 20)
        Nota("P", 1, #3/5/2024#, 7, 0, SinFactura, "", 7)

        With Formulario
            ' Clearing the year box to type another one.
            .TextAño.Text = ""
            .TextAño.Text = "2024"
            .ComboMes.SelectedIndex = 2
            Assert.Equal({"A2", "A3"}, Numeros())
            ' This month's sales by note date and by invoice date, those not invoiced, and the
            ' invoiced less the purchases: the listed notes, the quote left out.
            Assert.Equal("A: 70,0000", .BarraEstado.Panels(7).Text)
            Assert.Equal("F: 50,0000", .BarraEstado.Panels(8).Text)
            Assert.Equal("S/F:20,0000", .BarraEstado.Panels(9).Text)
            Assert.Equal("DF: 50,0000", .BarraEstado.Panels(10).Text)

            ' The list types: by invoice date, by client's name, the quotes.
            Lanzar(.OpcionFactura, "OnClick")
            Assert.Equal({"A2"}, Numeros())
            Lanzar(.OpcionCliente, "OnClick")
            Assert.Equal({"A3", "A2"}, Numeros())
            Lanzar(.OpcionPresup, "OnClick")
            Assert.Equal({"P1"}, Numeros())
            Lanzar(.OpcionAlbaran, "OnClick")

            ' The whole year, then no period at all.
            Lanzar(.CheckMes, "OnClick")
            Assert.Equal({"A1", "A2", "A3"}, Numeros())
            Lanzar(.CheckAño, "OnClick")
            Assert.False(.CheckMes.Checked)
            Assert.Equal({"A1", "A2", "A3"}, Numeros())
            Lanzar(.CheckAño, "OnClick")
            Lanzar(.CheckMes, "OnClick")

            ' Search by invoice number (in the year shown), client code and expediente; Reset
            ' gives the month back.
            .TextFiltro.Text = "5"
            Teclear(.TextFiltro, ChrW(13))
            Assert.Equal({"A2"}, Numeros())
            .ComboBuscar.SelectedIndex = 1
            .TextFiltro.Text = "9"
            Teclear(.TextFiltro, ChrW(13))
            Assert.Equal({"A1", "A2"}, Numeros())
            .ComboBuscar.SelectedIndex = 2
            .TextFiltro.Text = "ABC"
            Teclear(.TextFiltro, ChrW(13))
            Assert.Equal({"A2"}, Numeros())
            .BotonReset.PerformClick()
            Assert.Equal({"A2", "A3"}, Numeros())
        End With
    End Sub

    <Fact>
    Public Sub UnAlbaranDeUnTecnicoDeBajaConservaSuTecnico()
        Ejecutar("INSERT INTO Vendedor (codigovendedor, nombre, contraseña, permisos, domicilio, cif, tecnico, nombretecnico, baja) VALUES (5, 'pepe', '', 0, '', '', True, 'PEPE', True)")
        Nota("A", 1, Today, 9, 0, #1/1/1900#, "", 10)
        Nota("A", 2, Today, 9, 0, #1/1/1900#, "", 10)
        Ejecutar("UPDATE CabeceraAlbaran SET codigovendedor=5 WHERE albaran=2")
        With Formulario
            Lanzar(.OpcionFactura, "OnClick")
            Lanzar(.OpcionAlbaran, "OnClick")
            ' A new document lists the active technicians only; the arrow key moves to the note.
            Nuevo(Sub(d) d.BotonAlbaran.PerformClick())
            .DataGridAlbaranes.CurrentCell = New DataGridCell(1, 0)
            Assert.Equal("2", .TextAlbaran.Text)
            Assert.Equal("05 - PEPE", .ComboTecnico.Text)
            .BotonGrabar.PerformClick()
            Assert.Equal(5, CInt(Leer("SELECT codigovendedor FROM CabeceraAlbaran WHERE albaran=2")))
        End With
    End Sub

    ''' <summary>A click on the SEL cell of a row of the list.</summary>
    Private Sub MarcarFila(ByVal Fila As Integer)
        Formulario.DataGridAlbaranes.CurrentCell = New DataGridCell(Fila, 4)
        Lanzar(Formulario.DataGridAlbaranes, "OnClick")
    End Sub

    <Fact>
    Public Sub FacturasSergasMarcadasParaElEnvioYDesmarcadas()
        ' Invoiced Sergas notes of any year not yet sent; one already sent, one not invoiced.
        Nota("A", 1, #3/10/2024#, 9, 5, #3/20/2024#, "E1", 50)
        Nota("A", 2, Today, 9, 6, Today, "E2", 50)
        Nota("A", 3, Today, 9, 7, Today, "E3", 50)
        Nota("A", 4, Today, 9, 0, #1/1/1900#, "E4", 50)
        Ejecutar("UPDATE CabeceraAlbaran SET sergas=True, enviada=(albaran=3)")
        ' GenerarSergas' selection.
        Const Seleccionadas As String = "SELECT COUNT(indice) FROM CabeceraAlbaran WHERE sergas=true AND enviada=false AND seleccionada=true"

        With Formulario
            .BotonMarcar.PerformClick()
            Assert.Equal(30, .DataGridAlbaranes.TableStyles(0).GridColumnStyles(4).Width)
            Assert.Equal({"A1", "A2"}, Numeros())
            MarcarFila(0)
            MarcarFila(1)
            Assert.Equal(2, CInt(Leer(Seleccionadas)))
            Assert.True(CBool(.DataGridAlbaranes(0, 4)))
            ' A second click unmarks.
            MarcarFila(0)
            Assert.False(CBool(.DataGridAlbaranes(0, 4)))
            Assert.Equal(1, CInt(Leer(Seleccionadas)))
            MarcarFila(0)

            .BotonMarcar.PerformClick()
            Assert.Equal(0, .DataGridAlbaranes.TableStyles(0).GridColumnStyles(4).Width)
            Assert.Equal({"A2", "A3", "A4"}, Numeros())

            Using U As New Usuario
                .BotonDesmarcarTodo.PerformClick()
                Assert.Equal("Hecho.", U.Mensajes.Last().Split("|"c)(0).Trim())
            End Using
            Assert.Equal(0, CInt(Leer(Seleccionadas)))
        End With
    End Sub

    <Fact>
    Public Sub AnchosDeColumnaGuardadosYPorDefecto()
        Nota("A", 1, Today, 9, 0, #1/1/1900#, "", 10)
        Lanzar(Formulario.OpcionAlbaran, "OnClick")
        With Formulario
            ' The list's widths, saved from its menu after a click on it; below 10 hides.
            Lanzar(.DataGridAlbaranes, "OnClick")
            .DataGridAlbaranes.TableStyles(0).GridColumnStyles("nombre").Width = 250
            .DataGridAlbaranes.TableStyles(0).GridColumnStyles("expediente").Width = 5
            .MenuGuardar.PerformClick()
            ' The lines' widths after a click on the lines.
            Lanzar(.DataGridLineas, "OnClick")
            .DataGridLineas.TableStyles(0).GridColumnStyles("articulo").Width = 300
            .MenuGuardar.PerformClick()
            ' Ancho por defecto sets the lines' columns to 75 on screen only.
            .MenuAnchoPorDefecto.PerformClick()
            Assert.Equal(75, .DataGridLineas.TableStyles(0).GridColumnStyles("articulo").Width)
            Lanzar(.DataGridAlbaranes, "OnClick")
            .MenuAnchoPorDefecto.PerformClick()
            Assert.Equal(75, .DataGridAlbaranes.TableStyles(0).GridColumnStyles("nombre").Width)
            Assert.Equal(75, .DataGridAlbaranes.TableStyles(0).GridColumnStyles("expediente").Width)
        End With

        ' Closed, and opened again from the menu: the saved widths.
        Formulario.Close()
        Principal.MenuAlbaranesVenta.PerformClick()
        Formulario = Principal.MdiChildren.OfType(Of Albaranes).Single(Function(f) f.Visible)
        With Formulario
            Assert.Equal(250, .DataGridAlbaranes.TableStyles(0).GridColumnStyles("nombre").Width)
            Assert.Equal(0, .DataGridAlbaranes.TableStyles(0).GridColumnStyles("expediente").Width)
            Assert.Equal(300, .DataGridLineas.TableStyles(0).GridColumnStyles("articulo").Width)
        End With
    End Sub

    <Fact>
    Public Sub OtroEjercicioFacturaAl31DeDiciembreDelAñoTecleado()
        Dim Anterior As Integer = Today.Year - 1
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran, fechaalbaran, factura, fechafactura, mifactura, codigocliente) VALUES ('A', '', 101, ?, 40, ?, '', 0)", New Date(Anterior, 6, 15), New Date(Anterior, 6, 15))
        ' The exercise stored in Configuracion is not this year.
        Ejecutar("UPDATE Configuracion SET ejercicioactual=2014")
        CargarParametros()
        IO.File.WriteAllText(Application.StartupPath & "\Opciones.txt", "1" & vbCrLf)

        With Formulario
            Nuevo(Sub(d) d.BotonAlbaran.PerformClick())
            .TextCodigoCliente.Text = "9"
            .BotonGrabar.PerformClick()
            ' The year is asked in an InputBox.
            Using U As New Usuario
                U.ResponderInputBox(Anterior.ToString)
                .BotonFacturar.PerformClick()
            End Using
            Assert.Equal("41", .TextFactura.Text)
            Assert.Equal("31/12/" & Anterior, .TextFechaFactura.Text)
        End With
        Assert.Equal(New Date(Anterior, 12, 31), CDate(Leer("SELECT fechafactura FROM CabeceraAlbaran WHERE factura=41")))
    End Sub

    <Fact>
    Public Sub IntroPasaDeCampoEnLaCabecera()
        With Formulario
            Assert.False(.BotonTicket.Visible)
            Assert.StartsWith("VEND: ", .BarraEstado.Panels(0).Text)
            Nuevo(Sub(d) d.BotonSergas.PerformClick())
            ' (Mono's MaskedTextBox raises no KeyPress while it has a mask: the date boxes are left out.)
            For Each Paso In {(.TextSerie, .TextAlbaran), (.TextAlbaran, .TextFecha), (.TextExpediente, .TextCodigoCliente),
                              (.ComboMedicos, .ComboTecnico), (.ComboTecnico, .BotonGrabar)}
                Teclear(Paso.Item1, ChrW(13))
                Assert.True(Paso.Item2.Focused, Paso.Item2.Name)
            Next
            .TextCodigoCliente.Text = "7"
            Teclear(.TextCodigoCliente, ChrW(13))
            Assert.True(.TextPrescripcion.Focused)
        End With
    End Sub

End Class
