' The forms Stock (Stock > Introducir stock), FechasSergas (Albaranes' Sergas dates button) and
' ExportarExcel (Ventas > Exportar facturas a Excel), each on a new database made as the first start
' makes it (BaseDatosPrueba.Nueva: Iva 0, 4, 10 and 21 among the seed rows).
Imports System.IO
Imports System.Windows.Forms

Public Class StockFechasExportarTests
    Implements IDisposable

    Public Sub New()
        Nueva()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ConexionSql.Close()
    End Sub

    <Fact>
    Public Sub StockGrabaLasUnidadesContadasYApuntaElMovimiento()
        Ejecutar("INSERT INTO Articulos (codigoarticulo, codigo1, articulo, stockactual, stockminimo, stockmaximo, recuento) VALUES ('000123', 'BAR123', 'MULETA', '5', '0', '100', True)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, stockactual, recuento) VALUES ('000124', 'FAJA', '3', False)")
        Dim Log As String = Path.Combine(Application.StartupPath, "log" & Format(Now, "yyyyMM") & ".txt")

        Using Formulario As New Stock()
            Formulario.Show()
            ' Only the inventoried article is listed.
            Dim Filas As DataTable = CType(Formulario.DataGridStock.DataSource, DataSet).Tables("TablaStock")
            Assert.Equal(1, Filas.Rows.Count)

            ' Typed by its barcode (codigo1), as at the counter.
            Formulario.TextCodigo.Text = "BAR123"
            Formulario.TextUnidades.Text = "12"
            ' RevisarStock tells the stock in a message box after the write.
            Using U As New Usuario
                Formulario.BotonGrabar.PerformClick()
                Assert.Equal(1, U.Mensajes.Count)
            End Using

            Assert.Equal(12.0, DevolverStock("000123"))
            Assert.Equal(12.0, DevolverStockTotal())
            Assert.Equal("12", Formulario.DataGridStock.Item(0, 2).ToString)
            Assert.Equal("", Formulario.TextCodigo.Text)
        End Using

        ' Inventory entry, 7 units added, stock 12 after, 12 in all.
        Assert.EndsWith(" I M 0000000000 00000000 000123 000007 0000012 0000012", File.ReadAllLines(Log).Last())
    End Sub

    <Fact>
    Public Sub StockNoGrabaUnArticuloSinRecuentoNiUnasUnidadesQueNoSonNumero()
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, stockactual, stockminimo, stockmaximo, recuento) VALUES ('000123', 'MULETA', '5', '0', '100', True)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, stockactual, recuento) VALUES ('000124', 'FAJA', '3', False)")

        Using Formulario As New Stock()
            Formulario.Show()
            Formulario.TextCodigo.Text = "124"
            Formulario.TextUnidades.Text = "8"
            Using U As New Usuario
                Formulario.BotonGrabar.PerformClick()
                Assert.Equal(1, U.Mensajes.Count)
            End Using
            Formulario.TextCodigo.Text = "123"
            Formulario.TextUnidades.Text = "ocho"
            Using U As New Usuario
                Formulario.BotonGrabar.PerformClick()
                Assert.Equal(1, U.Mensajes.Count)
            End Using
            ' What was typed stays in the boxes to be corrected.
            Assert.Equal("123", Formulario.TextCodigo.Text)
        End Using

        Assert.Equal(3.0, CDbl(Leer("SELECT stockactual FROM Articulos WHERE codigoarticulo='000124'")))
        Assert.Equal(5.0, DevolverStock("000123"))
    End Sub

    <Fact>
    Public Sub FechasSergasGrabaLasFechasYUnaVaciaQuedaComo1900()
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, albaran, fechaalbaran, factura, mifactura, sergas) VALUES ('A', 1, #03/02/2026#, 0, '', True)")
        Dim Indice As Long = CLng(Leer("SELECT MAX(indice) FROM CabeceraAlbaran"))

        Using Formulario As New FechasSergas()
            Formulario.Tag = Indice.ToString
            Formulario.Show()
            ' A new note has no dates yet (NULL): the boxes show empty.
            Assert.False(Formulario.TextFechaCece.MaskCompleted)
            Formulario.TextFechaCece.Text = "05/03/2026"
            Formulario.TextFechaDeclaracion.Text = "20/04/2026"
            Formulario.BotonGrabar.PerformClick()
            Assert.False(Formulario.Visible)
        End Using

        Assert.Equal(New Date(2026, 3, 5), CDate(Leer("SELECT fechacece FROM CabeceraAlbaran WHERE indice=" & Indice)))
        Assert.Equal(New Date(2026, 4, 20), CDate(Leer("SELECT fechadeclaracion FROM CabeceraAlbaran WHERE indice=" & Indice)))
        Assert.Equal(New Date(1900, 1, 1), CDate(Leer("SELECT fechaceor FROM CabeceraAlbaran WHERE indice=" & Indice)))
        Assert.Equal(New Date(1900, 1, 1), CDate(Leer("SELECT fechareinor FROM CabeceraAlbaran WHERE indice=" & Indice)))

        Using Formulario As New FechasSergas()
            Formulario.Tag = Indice.ToString
            Formulario.Show()
            Assert.Equal("05/03/2026", Formulario.TextFechaCece.Text)
            Assert.Equal("20/04/2026", Formulario.TextFechaDeclaracion.Text)
            Assert.False(Formulario.TextFechaCeor.MaskCompleted)
            Assert.Equal("", Formulario.TextFechaCeor.Text.Replace("/", "").Trim())
        End Using
    End Sub

    <Fact>
    Public Sub ExportarExcelEscribeUnaFilaPorFacturaConBaseEIvaDeCadaTipo()
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, cif) VALUES (1, 'ANA', 'LOPEZ', 'RUIZ', '12345678-Z')")
        ' A program invoice at 21%: 2 x 60,50 = 121 with VAT.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran, fechaalbaran, factura, fechafactura, mifactura, mifechafactura, codigocliente, codigopago) " &
                 "VALUES ('A', 'F', 1, #03/10/2026#, 1, #03/10/2026#, '', #01/01/1900#, 1, 'CO')")
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, descuento, codigoiva) VALUES (?, '000123', 'MULETA', '2', '60,5', 0, 21)",
                 CLng(Leer("SELECT MAX(indice) FROM CabeceraAlbaran")))
        ' An invoice with the shop's own number at 10%: 110 less 10% = 99 with VAT.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran, fechaalbaran, factura, fechafactura, mifactura, mifechafactura, codigocliente, codigopago) " &
                 "VALUES ('A', 'F', 2, #03/12/2026#, 0, #01/01/1900#, 'T-7', #03/12/2026#, 1, 'TPV')")
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, descuento, codigoiva) VALUES (?, '000124', 'FAJA', '1', '110', 10, 10)",
                 CLng(Leer("SELECT MAX(indice) FROM CabeceraAlbaran")))
        ' A quote with a number in the range is not an invoice.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran, fechaalbaran, factura, fechafactura, mifactura, mifechafactura, codigocliente, codigopago) " &
                 "VALUES ('P', 'F', 3, #03/11/2026#, 2, #03/11/2026#, '', #01/01/1900#, 1, 'CO')")
        Dim Fichero As String = Path.Combine(Path.GetTempPath(), "Facturas" & Guid.NewGuid.ToString("N") & ".csv")

        Try
            Using Formulario As New ExportarExcel()
                Formulario.Show()
                Formulario.TextFechaDesde.Text = "01/03/2026"
                ' The last day of the range is included.
                Formulario.TextFechaHasta.Text = "12/03/2026"
                Assert.Equal(2, Formulario.ExportarFacturas(Fichero))
            End Using

            ' In the listings' order (fechafactura, factura, mifechafactura, mifactura): the shop's own
            ' numbers, whose fechafactura is 01/01/1900, come first.
            Assert.Equal({"Serie;Factura;Fecha;Cliente;NIF;Base 0%;IVA 0%;Base 4%;IVA 4%;Base 10%;IVA 10%;Base 21%;IVA 21%;Total;Forma de pago",
                          "F;T-7;12/03/2026;ANA LOPEZ RUIZ;12345678-Z;0,00;0,00;0,00;0,00;90,00;9,00;0,00;0,00;99,00;TPV",
                          "F;1;10/03/2026;ANA LOPEZ RUIZ;12345678-Z;0,00;0,00;0,00;0,00;0,00;0,00;100,00;21,00;121,00;CO"},
                         File.ReadAllLines(Fichero))
        Finally
            File.Delete(Fichero)
        End Try
    End Sub

End Class
