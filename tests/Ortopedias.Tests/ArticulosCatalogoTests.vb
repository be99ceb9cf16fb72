' Articulos and Catalogo driven as a user drives them, with the forms they open (Estadisticas,
' Ordenar, FichaTecnicaProducto). Each test makes a new program database (BaseDatosPrueba), whose
' default Configuracion row, as Nueva loads it, turns on automatic article codes (bit 4) and the
' price from cost plus 20 % (bit 32), and leaves the Sergas stock off.
Imports System.Windows.Forms

''' <summary>
''' Drives the article and catalogue screens end to end. The constructor builds a new database for
''' each test, and each test adds its rows with Ejecutar, works the forms through their controls and
''' button clicks, and reads the results back with Leer or DevolverStock. Every form is opened
''' inside a Using together with a Usuario, whose Mensajes hold the messages checked after a refused
''' delete. AlAbrirse takes an action for a window the form opens, and the work on that window is
''' done inside the action, which copies what it read into locals that are checked after the Using
''' ends. VentanasAbiertas starts at zero, and after a form closes, the test checks that its bit is
''' clear.
''' </summary>
Public Class ArticulosCatalogoTests
    Implements IDisposable

    Public Sub New()
        BaseDatosPrueba.Nueva()
        ' VentanasAbiertas is shared state, so it is reset here. That way the bit checks at the
        ' end of the tests (16 after Articulos, 32768 after Catalogo) see only what the test's own
        ' form left behind.
        VentanasAbiertas = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the connection to this test's database; the next test's constructor makes a new
        ' one with BaseDatosPrueba.Nueva.
        ConexionSql.Close()
    End Sub

    ''' <summary>A delivery note of the given date with one line of the article.</summary>
    Private Shared Sub Vender(ByVal Codigo As String, ByVal Fecha As Date, ByVal Unidades As Double)
        ' Every call writes serie 'A' and albaran 1, so several sales make several headers with
        ' the same number and different indice values.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, albaran, fechaalbaran, codigocliente) VALUES ('A', 1, ?, 0)", Fecha)
        ' The header's indice is read right after the insert, and the line is tied to it through
        ' indicealbaran, with a fixed price of 10.
        Dim Indice = Leer("SELECT MAX(indice) FROM CabeceraAlbaran")
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio) VALUES (?, ?, 'X', ?, 10)", Indice, Codigo, Unidades)
    End Sub

    <Fact>
    Public Sub ArticuloSeCreaSeModificaYNoSeBorraMientrasLoUsaUnaLinea()
        ' In a Using with two resources, the form is disposed before Pantalla.
        Using Pantalla As New Usuario, Formulario As New Articulos
            Formulario.Show()
            ' Automatic numbering proposes the next numeric code ('_X_' is not one).
            Assert.Equal("000001", Formulario.TextCodigo.Text)
            Formulario.TextArticulo.Text = "MULETA"
            Formulario.ComboIva.Text = "21"
            ' Focus moves into the cost field and then out of it, as a user tabbing through would.
            ' The price check below is made only after the cost box has lost focus: 50 plus 20 %
            ' is 60, and 60 plus 21 % VAT is 72,60.
            Formulario.TextPrecioCompra.Focus()
            Formulario.TextPrecioCompra.Text = "50"
            Formulario.TextComision.Focus()
            ' Cost 50 plus 20 % plus VAT 21 %.
            Assert.Equal("72,60", Formulario.TextPrecio.Text)
            Formulario.CheckRecuento.Checked = True
            Formulario.TextStockActual.Text = "4"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("MULETA", Leer("SELECT articulo FROM Articulos WHERE codigoarticulo='000001'"))
            Assert.Equal(72.6, CDbl(Leer("SELECT precio FROM Articulos WHERE codigoarticulo='000001'")), 6)
            Assert.Equal(4.0, DevolverStock("1"))

            ' A code typed as a short number is the same zero-padded article: it is changed.
            Formulario.TextCodigo.Text = "1"
            Formulario.TextArticulo.Text = "MULETA DE ALUMINIO"
            Formulario.TextPrecio.Text = "80,5"
            Formulario.BotonGrabar.PerformClick()
            ' Two rows means the seeded '_X_' article and 000001, so the code "1" changed the
            ' existing article instead of adding a third one.
            Assert.Equal(2L, CLng(Leer("SELECT COUNT(*) FROM Articulos")))
            Assert.Equal("MULETA DE ALUMINIO", Leer("SELECT articulo FROM Articulos WHERE codigoarticulo='000001'"))
            Assert.Equal(80.5, CDbl(Leer("SELECT precio FROM Articulos WHERE codigoarticulo='000001'")), 6)

            ' Refused, after the user says Yes: the article is on a delivery note line...
            Vender("000001", Today, 1)
            Formulario.BotonEliminar.PerformClick()
            ' The refusal names the LineasAlbaran table, which holds the line Vender has just
            ' written for 000001.
            Assert.Contains("LineasAlbaran", Pantalla.Mensajes.Last)
            Assert.Equal(1L, CLng(Leer("SELECT COUNT(*) FROM Articulos WHERE codigoarticulo='000001'")))
            ' ...and the seeded COMPOSICIÓN is never deleted.
            Formulario.TextCodigo.Text = "_X_"
            Formulario.BotonEliminar.PerformClick()
            Assert.Contains("COMPOSICIÓN", Pantalla.Mensajes.Last)
            Assert.Equal(1L, CLng(Leer("SELECT COUNT(*) FROM Articulos WHERE codigoarticulo='_X_'")))
            Formulario.Close()
        End Using
        ' Articulos uses bit 16 of VentanasAbiertas, and closing the form must leave it clear.
        Assert.Equal(0L, VentanasAbiertas And 16L)
    End Sub

    <Fact>
    Public Sub CatalogoCreaUnArticuloPropioYNoBorraUnoOficial()
        ' The official article is added with articulopropio False, as the imported catalogue rows
        ' have it.
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, codigofamilia, codigoiva, aportesergas, articulopropio, tejidoplano) " &
                 "VALUES ('OTC000A', 'SOPORTE PLANTAR', 4, 10, 60, False, 'NO')")
        Using Pantalla As New Usuario, Formulario As New Catalogo
            Formulario.Show()
            Formulario.TextCodigo.Text = "PROPIO1"
            Formulario.TextArticulo.Text = "PLANTILLA A MEDIDA"
            Formulario.ComboIva.Text = "10"
            Formulario.TextAporteSergas.Text = "45,5"
            Formulario.ComboTejidoPlano.Text = "SI"
            Formulario.BotonGrabar.PerformClick()
            ' The form never sets articulopropio, yet a row typed on this screen must be saved as
            ' the shop's own (True).
            Assert.True(CBool(Leer("SELECT articulopropio FROM Catalogo2013 WHERE codigoarticulo='PROPIO1'")))
            Assert.Equal(45.5, CDbl(Leer("SELECT aportesergas FROM Catalogo2013 WHERE codigoarticulo='PROPIO1'")), 6)
            Assert.Equal("SI", Leer("SELECT tejidoplano FROM Catalogo2013 WHERE codigoarticulo='PROPIO1'"))
            ' The new article has its technical sheet, as the imported ones do.
            Assert.Contains("PLANTILLA A MEDIDA", CStr(Leer("SELECT fichatecnica FROM FichaTecnica WHERE codigoarticulo='PROPIO1'")))

            ' The official article is not deleted; the own one is.
            Formulario.TextCodigo.Text = "OTC000A"
            Formulario.BotonEliminar.PerformClick()
            ' The refusal mentions "propios", and the official row stays; only the own article
            ' PROPIO1 is deleted below.
            Assert.Contains("propios", Pantalla.Mensajes.Last)
            Assert.Equal(1L, CLng(Leer("SELECT COUNT(*) FROM Catalogo2013 WHERE codigoarticulo='OTC000A'")))
            Formulario.TextCodigo.Text = "PROPIO1"
            Formulario.BotonEliminar.PerformClick()
            Assert.Equal(0L, CLng(Leer("SELECT COUNT(*) FROM Catalogo2013 WHERE codigoarticulo='PROPIO1'")))
            Formulario.Close()
        End Using
        ' Catalogo uses bit 32768, which must be clear once the form is closed.
        Assert.Equal(0L, VentanasAbiertas And 32768L)
    End Sub

    <Fact>
    Public Sub EstadisticasDesdeArticulosMuestraLasUnidadesDeLosMesesVendidos()
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, precio, codigoiva) VALUES ('000007', 'FAJA', 30, 21)")
        Dim EsteMes As New Date(Today.Year, Today.Month, 1)
        Dim HaceDosMeses As Date = EsteMes.AddMonths(-2)
        ' Adding three days to the first of the month keeps the sale inside the month two months
        ' back.
        Vender("000007", HaceDosMeses.AddDays(3), 3)
        Vender("000007", EsteMes, 2)
        Vender("000007", EsteMes, 3)
        ' These 50 units are for another code, so they must not reach 000007's chart. The current
        ' month therefore adds up 2 + 3 = 5, not 55.
        Vender("000099", EsteMes, 50)
        Dim Puntos As New List(Of String)
        Using Pantalla As New Usuario, Formulario As New Articulos
            Pantalla.AlAbrirse(Of Estadisticas)(
                Sub(Grafico)
                    ' Each point becomes "MM.yyyy=units", with its X value read as an OLE date. An
                    ' empty point gives "MM.yyyy=" with nothing after the sign.
                    For Each Punto In Grafico.ChartAnual.Series("Ventas").Points
                        Puntos.Add(Date.FromOADate(Punto.XValue).ToString("MM.yyyy") & "=" & If(Punto.IsEmpty, "", CStr(Punto.YValues(0))))
                    Next
                End Sub)
            Formulario.Show()
            Formulario.TextCodigo.Text = "7"
            Formulario.BotonEstadisticas.PerformClick()
            Formulario.Close()
        End Using
        ' The last twelve months, the ones without sales empty.
        Assert.Equal(12, Puntos.Count)
        Assert.Equal(EsteMes.ToString("MM.yyyy") & "=5", Puntos(11))
        Assert.Equal(HaceDosMeses.ToString("MM.yyyy") & "=3", Puntos(9))
        ' Of the twelve months, only this month and the one two months back have sales, which
        ' leaves 10 empty points.
        Assert.Equal(10, Puntos.Where(Function(p) p.EndsWith("=")).Count)
    End Sub

    <Fact>
    Public Sub EstadisticasDeUnAñoQueNoDaFechaMuestraElAñoEnCurso()
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, precio, codigoiva) VALUES ('000007', 'FAJA', 30, 21)")
        ' The only sale is 4 units in January of the current year, so the first point of the
        ' yearly chart should hold 4.
        Vender("000007", New Date(Today.Year, 1, 10), 4)
        Dim Año As String = "", Enero As Double
        Using Pantalla As New Usuario, Formulario As New Articulos
            Pantalla.AlAbrirse(Of Estadisticas)(
                Sub(Grafico)
                    Grafico.RadioAño.Checked = True
                    ' A year typed with one digit too many.
                    Grafico.TextAño.Text = "20245"
                    Grafico.BotonRefrescar.PerformClick()
                    Año = Grafico.TextAño.Text
                    Enero = Grafico.ChartAnual.Series("Ventas").Points(0).YValues(0)
                End Sub)
            Formulario.Show()
            Formulario.TextCodigo.Text = "7"
            Formulario.BotonEstadisticas.PerformClick()
            Formulario.Close()
        End Using
        Assert.Equal(CStr(Today.Year), Año)
        Assert.Equal(4.0, Enero)
    End Sub

    ''' <summary>Articulos > Ordenar on section 003 - RODILLA, the Ordenar window worked as Accion says.</summary>
    Private Shared Sub OrdenarRodilla(ByVal Accion As Action(Of Ordenar))
        Using Pantalla As New Usuario, Formulario As New Articulos
            Pantalla.AlAbrirse(Of Ordenar)(Accion)
            Formulario.Show()
            ' FindString gives the index of the first item starting with "003 - RODILLA", or -1 if
            ' there is none. This is why each test using this helper first adds section 3 RODILLA
            ' to Secciones.
            Formulario.ComboSeccion.SelectedIndex = Formulario.ComboSeccion.FindString("003 - RODILLA")
            Formulario.BotonOrdenar.PerformClick()
            Formulario.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OrdenarDesdeArticulosSubeUnArticuloDeLaSeccion()
        Ejecutar("INSERT INTO Secciones (codigoseccion, seccion, foto) VALUES (3, 'RODILLA', '')")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, codigoseccion, orden) VALUES ('000001', 'A', 3, 1)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, codigoseccion, orden) VALUES ('000002', 'B', 3, 2)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, codigoseccion, orden) VALUES ('000003', 'C', 3, 3)")
        ' 000004 has orden 1 but is in section 0, so it must not appear in the list for section 3,
        ' which has 3 rows.
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, codigoseccion, orden) VALUES ('000004', 'D', 0, 1)")
        Dim Filas As Integer
        OrdenarRodilla(Sub(Orden)
                           Filas = Orden.DataGridArticulos.BindingContext(Orden.DataGridArticulos.DataSource, Orden.DataGridArticulos.DataMember).Count
                           ' Row 2 is C (orden 3). Up swaps it with B: C gets 2, B gets 3, and A
                           ' keeps 1.
                           Orden.DataGridArticulos.CurrentRowIndex = 2
                           Orden.BotonUp.PerformClick()
                       End Sub)
        Assert.Equal(3, Filas)
        Assert.Equal(1, CInt(Leer("SELECT orden FROM Articulos WHERE codigoarticulo='000001'")))
        Assert.Equal(2, CInt(Leer("SELECT orden FROM Articulos WHERE codigoarticulo='000003'")))
        Assert.Equal(3, CInt(Leer("SELECT orden FROM Articulos WHERE codigoarticulo='000002'")))
    End Sub

    <Fact>
    Public Sub OrdenarBajaUnArticuloMasAllaDeLasFilasQueSeVen()
        Ejecutar("INSERT INTO Secciones (codigoseccion, seccion, foto) VALUES (3, 'RODILLA', '')")
        ' Codes and orden values are equal, 1 to 40, so 000036 has orden 36.
        For i As Integer = 1 To 40
            Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, codigoseccion, orden) VALUES (?, ?, 3, ?)", Format(i, "000000"), "ART " & Format(i, "00"), i)
        Next
        Dim Visibles As Integer
        OrdenarRodilla(Sub(Orden)
                           Visibles = Orden.DataGridArticulos.VisibleRowCount
                           ' Zero-based row 35 is 000036, which lies beyond the rows the grid
                           ' shows. Down swaps it with 000037, giving orden 37 and 36.
                           Orden.DataGridArticulos.CurrentRowIndex = 35
                           Orden.BotonDown.PerformClick()
                       End Sub)
        Assert.True(Visibles < 36)
        Assert.Equal(37, CInt(Leer("SELECT orden FROM Articulos WHERE codigoarticulo='000036'")))
        Assert.Equal(36, CInt(Leer("SELECT orden FROM Articulos WHERE codigoarticulo='000037'")))
    End Sub

    <Fact>
    Public Sub FichaTecnicaDesdeCatalogoGuardaSuTexto()
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, articulopropio, tejidoplano) VALUES ('OTC000A', 'SOPORTE PLANTAR', False, 'NO')")
        Using Ficha As New RichTextBox
            ' The sheet is stored as the Rtf of a RichTextBox holding the article's name, while
            ' Leido below takes the plain Text of the sheet window's box.
            Ficha.Text = "SOPORTE PLANTAR"
            Ejecutar("INSERT INTO FichaTecnica (codigoarticulo, fichatecnica) VALUES ('OTC000A', ?)", Ficha.Rtf)
        End Using
        Dim Leido As String = ""
        Using Pantalla As New Usuario, Formulario As New Catalogo
            Pantalla.AlAbrirse(Of FichaTecnicaProducto)(
                Sub(Hoja)
                    Leido = Hoja.RichFichaTecnica.Text
                    Hoja.RichFichaTecnica.Text = "SOPORTE PLANTAR TALLA 42"
                    Hoja.BotonGrabar.PerformClick()
                End Sub)
            Formulario.Show()
            Formulario.TextCodigo.Text = "OTC000A"
            Formulario.BotonFicha.PerformClick()
            Formulario.Close()
        End Using
        Assert.Contains("SOPORTE PLANTAR", Leido)
        Assert.Contains("TALLA 42", CStr(Leer("SELECT fichatecnica FROM FichaTecnica WHERE codigoarticulo='OTC000A'")))
    End Sub

    <Fact>
    Public Sub NuevoDeBuscarAbreArticulosYElArticuloGrabadoSeEncuentra()
        ' Busqueda is set before Buscar is created; the test then expects Nuevo to open Articulos.
        Busqueda = 1
        Using Pantalla As New Usuario, Formulario As New Buscar
            Pantalla.AlAbrirse(Of Articulos)(
                Sub(Ficha)
                    Ficha.TextArticulo.Text = "RODILLERA ARTICULADA"
                    Ficha.BotonGrabar.PerformClick()
                End Sub)
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            Formulario.TextBuscar.Text = "RODILLERA"
            ' ClickGrid acts as a click on the result list. CodigoBuscado must then hold 000001,
            ' the first automatic code on a new database, given to the article saved in the
            ' Articulos window.
            Formulario.ClickGrid()
        End Using
        Assert.Equal("000001", CodigoBuscado)
    End Sub

End Class
