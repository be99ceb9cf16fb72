' AlbaranesProveedor (Compras > Albaranes) driven as a user drives it, on a database made by the
' program as on its first start (BaseDatosPrueba). What it writes is read back through the form,
' Module1's helpers and the SQL of the screens that read the purchase tables.
Imports System.Windows.Forms

Public Class AlbaranesProveedorTests
    Implements IDisposable

    Private Formulario As AlbaranesProveedor

    Public Sub New()
        BaseDatosPrueba.Nueva()

        ' One inventoried article with stock 5, and one without recuento found by its barcode.
        Ejecutar("INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, preciocompra, codigoiva, stockactual, recuento) VALUES ('000001', '', '', '', 'PLANTILLA', 12.1, 21, 5, 1)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, preciocompra, codigoiva, stockactual, recuento) VALUES ('REF-B', '8400000000001', '', '', 'RODILLERA', 10, 10, 0, 0)")

        Formulario = New AlbaranesProveedor
        Formulario.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Formulario.Close()
        Formulario.Dispose()
        ConexionSql.Close()
    End Sub

    ''' <summary>Types a new note for supplier 0 and saves it.</summary>
    Private Sub GrabarCabecera(ByVal Numeracion As String, ByVal FechaFactura As String)
        With Formulario
            .BotonNuevo.PerformClick()
            .TextNumeracion.Text = Numeracion
            .TextFecha.Text = "10/03/2026"
            .TextCodigoProveedor.Text = "0"
            .TextFactura.Text = "F-77"
            .TextFechaFactura.Text = FechaFactura
            .TextMiFactura.Text = "M-1"
            .TextMiFechaFactura.Text = "21/03/2026"
            .ComboFormaPago.Text = "CO"
            .TextDetalles.Text = "PEDIDO DE MARZO"
            .BotonGrabar.PerformClick()
        End With
    End Sub

    Private Sub GrabarLinea(ByVal Codigo As String, ByVal Articulo As String, ByVal Unidades As String, ByVal Precio As String, ByVal Descuento As String, ByVal Iva As String)
        With Formulario
            .BotonNuevaLinea.PerformClick()
            .TextCodigoArticulo.Text = Codigo
            .TextArticulo.Text = Articulo
            .TextUnidades.Text = Unidades
            .TextPrecio.Text = Precio
            .TextDescuento.Text = Descuento
            .ComboIva.Text = Iva
            .BotonGrabarLinea.PerformClick()
        End With
    End Sub

    ''' <summary>Shows the notes of March 2026 and moves to the first one, as a click on the list does.</summary>
    Private Sub ElegirAlbaranDeMarzo()
        With Formulario
            .TextAño.Text = "2026"
            .ComboMes.SelectedIndex = 2
            .DataGridAlbaranes.CurrentCell = New DataGridCell(0, 2)
            .DataGridAlbaranes.CurrentCell = New DataGridCell(0, 1)
        End With
    End Sub

    Private Sub ElegirLinea(ByVal Fila As Integer)
        Formulario.DataGridLineas.CurrentCell = New DataGridCell(Fila, 3)
        Formulario.DataGridLineas.CurrentCell = New DataGridCell(Fila, 2)
    End Sub

    <Fact>
    Public Sub AlbaranConDosLineasSeGrabaYSeLeeDeNuevo()
        GrabarCabecera("A-1", "20/03/2026")
        GrabarLinea("1", "PLANTILLA", "2", "12,10", "0", "21")
        ' The barcode is stored as the article's own code.
        GrabarLinea("8400000000001", "RODILLERA", "1,5", "10", "10", "10")

        ' Closing gives the menu its window back; a new window, opened as the menu opens it, shows
        ' the note from the month's list.
        VentanasAbiertas = 2048 Or 512
        Formulario.Close()
        Assert.Equal(512L, VentanasAbiertas)
        Dim Principal As New Form With {.IsMdiContainer = True}
        Principal.Show()
        Formulario = New AlbaranesProveedor
        Formulario.MdiParent = Principal
        Formulario.Show()
        ElegirAlbaranDeMarzo()

        With Formulario
            Assert.Equal("A-1", .TextNumeracion.Text)
            Assert.Equal("10/03/2026", .TextFecha.Text)
            Assert.Equal("0", .TextCodigoProveedor.Text)
            Assert.Equal("GENÉRICO", .LabelNombre.Text)
            Assert.Equal("F-77", .TextFactura.Text)
            Assert.Equal("20/03/2026", .TextFechaFactura.Text)
            Assert.Equal("M-1", .TextMiFactura.Text)
            Assert.Equal("21/03/2026", .TextMiFechaFactura.Text)
            Assert.Equal("CO", .ComboFormaPago.Text)
            Assert.Equal("PEDIDO DE MARZO", .TextDetalles.Text)

            ElegirLinea(1)
            Assert.Equal("REF-B", .TextCodigoArticulo.Text)
            Assert.Equal("RODILLERA", .TextArticulo.Text)
            Assert.Equal(1.5, CDbl(.TextUnidades.Text))
            Assert.Equal(10.0, CDbl(.TextPrecio.Text))
            Assert.Equal("10", .TextDescuento.Text)
            Assert.Equal("10", .ComboIva.Text)
            ElegirLinea(0)
            Assert.Equal("000001", .TextCodigoArticulo.Text)

            ' 2 x 12,10 at 21 % and 1,5 x 10 less 10 % at 10 %: base 20 + 12,27, VAT 4,20 + 1,23.
            Assert.Equal("BASE: 32,27", .BarraEstado.Panels(1).Text)
            Assert.Equal("IVA: 5,43", .BarraEstado.Panels(2).Text)
            Assert.Equal("TOTAL: 37,70", .BarraEstado.Panels(3).Text)
        End With
    End Sub

    <Fact>
    Public Sub LaLineaSumaSusUnidadesAlStockYBorrarlaLasQuita()
        GrabarCabecera("A-2", "20/03/2026")
        GrabarLinea("1", "PLANTILLA", "3", "12,10", "0", "21")
        Assert.Equal(8.0, DevolverStock("1"))

        ' Changing the units moves the stock only by the difference.
        ElegirLinea(0)
        Formulario.TextUnidades.Text = "4"
        Formulario.BotonGrabarLinea.PerformClick()
        Assert.Equal(9.0, DevolverStock("1"))

        ElegirLinea(0)
        Formulario.BotonEliminarLinea.PerformClick()
        Assert.Equal(5.0, DevolverStock("1"))
        Assert.Equal(0, CInt(Leer("SELECT COUNT(indice) FROM LineasAlbaranProveedor")))

        ' An article without recuento keeps its stock.
        GrabarLinea("REF-B", "RODILLERA", "2", "10", "0", "10")
        Assert.Equal(0.0, CDbl(Leer("SELECT stockactual FROM Articulos WHERE codigoarticulo='REF-B'")))
    End Sub

    <Fact>
    Public Sub EliminarElAlbaranBorraSusLineasYQuitaSuStock()
        GrabarCabecera("A-3", "20/03/2026")
        GrabarLinea("1", "PLANTILLA", "3", "12,10", "0", "21")
        GrabarLinea("1", "PLANTILLA", "2", "12,10", "0", "21")
        Assert.Equal(10.0, DevolverStock("1"))

        ' BotonEliminar asks first and then runs this.
        Formulario.EliminarAlbaran()

        Assert.Equal(5.0, DevolverStock("1"))
        Assert.Equal(0, CInt(Leer("SELECT COUNT(indice) FROM LineasAlbaranProveedor")))
        Assert.Equal(0, CInt(Leer("SELECT COUNT(numeracion) FROM CabeceraAlbaranProveedor")))
        Assert.Equal("", Formulario.TextNumeracion.Text)
    End Sub

    <Fact>
    Public Sub AlbaranesYBeneficiosEncuentranLaCompraPorSuFechaDeFactura()
        GrabarCabecera("A-4", "20/03/2026")
        GrabarLinea("1", "PLANTILLA", "2", "12,10", "0", "21")

        ' Albaranes.Cargar.vb's purchase total for the month, with its text as Albaranes builds it for
        ' March 2026 (ComboMes.SelectedIndex 2).
        Dim Año As String = "2026"
        Dim SelectedIndex As Integer = 2
        Dim FechaMax As String = LeerFecha(DateAdd(DateInterval.Day, -1, CDate("1/" & SelectedIndex + 2 & "/" & Año)))
        Dim Sql As String = "SELECT SUM(unidades*precio*(1-LineasAlbaranProveedor.descuento/100.0)) FROM CabeceraAlbaranProveedor LEFT JOIN LineasAlbaranProveedor ON" & _
                    " CabeceraAlbaranProveedor.numeracion=LineasAlbaranProveedor.numeracion" & _
                    " WHERE fechafactura BETWEEN #" & Año & "/" & Format(SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#"
        Assert.Equal(24.2, CDbl(Leer(Sql)), 6)

        ' Beneficios' "F" selection, daily and monthly, and the copy of numeracion into Consulta.
        Dim Calendario As New Date(2026, 3, 20)
        Assert.Equal("A-4", Leer("SELECT numeracion FROM CabeceraAlbaranProveedor WHERE fechafactura=#" & LeerFecha(Calendario) & "# ORDER BY fechafactura, factura, mifechafactura, mifactura"))
        Dim Numeracion As Object = Leer("SELECT numeracion FROM CabeceraAlbaranProveedor WHERE (year(fechafactura)=" & Calendario.Year & " AND month(fechafactura)=" & Calendario.Month & ") ORDER BY fechafactura, factura, mifechafactura, mifactura")
        Assert.Equal("A-4", Numeracion)
        Ejecutar("INSERT INTO Consulta (numeracion) VALUES (?)", Numeracion.ToString())
        Assert.Equal("A-4", Leer("SELECT numeracion FROM Consulta"))

        ' Another day finds nothing.
        Assert.Null(Leer("SELECT numeracion FROM CabeceraAlbaranProveedor WHERE fechafactura=#" & LeerFecha(Calendario.AddDays(1)) & "#"))
    End Sub

End Class
