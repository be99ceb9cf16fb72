' The Listados and Stock menus of the main window, run as the menu runs them: MDIGestion shown on
' a new database (BaseDatosPrueba.Nueva), a click on the menu item, the window it opens worked
' through Usuario, then the scratch table (InformeAlbaranes, Consulta) and the report the viewer
' ("CR" in the report window) was handed.
Imports System.Windows.Forms

Public Class ListadosTests
    Implements IDisposable

    Private Principal As MDIGestion
    Private Shared ReadOnly Nada As New Date(1900, 1, 1)

    Public Sub New()
        Nueva()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
            Ventana.Dispose()
        Next
        ConexionSql.Close()
    End Sub

    ''' <summary>The main window on the test database, as the program starts it.</summary>
    Private Sub Arrancar()
        ' Its Load opens ConexionSql anew.
        ConexionSql.Close()
        Principal = New MDIGestion()
        Principal.Show()
    End Sub

    ''' <summary>The text of the last report window the program opened, which it then closes.</summary>
    Private Shared Function Informe() As String
        Dim Visor = Visores().Last
        Informe = Visor.Text
        Visor.FindForm.Close()
    End Function

    ''' <summary>The first column of each row a query gives, joined by spaces.</summary>
    Private Shared Function Filas(ByVal Sql As String) As String
        Return String.Join(" ", LeerFilas(Sql).Select(Function(Fila) Convert.ToString(Fila(0))))
    End Function

    ''' <summary>The text the report stand-in shows for a report file in the program's folder and its parameters.</summary>
    Private Shared Function Esperado(ByVal Fichero As String, ByVal ParamArray Parametros() As String) As String
        Return "INFORME: " & Application.StartupPath & "\" & Fichero & vbCrLf & "CONEXION: " & Application.StartupPath & "\Ortopedias.accdb" & vbCrLf &
            String.Concat(Parametros.Select(Function(p) p & vbCrLf))
    End Function

    ''' <summary>A sales header (serie A, payment CO unless given); gives back its indice.</summary>
    Private Shared Function Cabecera(ByVal FechaAlbaran As Date, ByVal Cliente As Long, ByVal Factura As Long, ByVal FechaFactura As Date, ByVal MiFactura As String, ByVal MiFechaFactura As Date,
                                     Optional ByVal Sergas As Boolean = False, Optional ByVal ReintEndos As Integer = 0, Optional ByVal Pago As String = "CO", Optional ByVal Serie As String = "A") As Long
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, albaran, fechaalbaran, factura, fechafactura, mifactura, mifechafactura, codigocliente, codigopago, pagado, sergas, reint_endos) " &
                 "VALUES (?, 1, ?, ?, ?, ?, ?, ?, ?, False, ?, ?)", Serie, FechaAlbaran, Factura, FechaFactura, MiFactura, MiFechaFactura, Cliente, Pago, Sergas, ReintEndos)
        Return CLng(Leer("SELECT MAX(indice) FROM CabeceraAlbaran"))
    End Function

    ''' <summary>
    ''' Clicks a Listados menu item that opens Beneficios, sets its date, period (combo index) and
    ''' "Solo facturas", then prints once per filter given (the answer to DialogListadoFacturas for
    ''' J and I, Nothing where none opens), keeping after each print the InformeAlbaranes rows as
    ''' "n:indicealbaran" and the report's text. A question is answered No.
    ''' </summary>
    Private Function Imprimir(ByVal Menu As MenuItem, ByVal Dia As Date, ByVal Periodo As Integer, ByVal SoloFacturas As Boolean,
                              ByVal ParamArray Filtros() As Action(Of DialogListadoFacturas)) As List(Of String)
        Dim Vistos As New List(Of String)
        Using U As New Usuario
            U.AlAbrirse(Of Beneficios)(
                Sub(Ventana)
                    Ventana.Calendario.Value = Dia
                    Ventana.ComboPeriodo.SelectedIndex = Periodo
                    Ventana.CheckFacturas.Checked = SoloFacturas
                    ' U's clock is busy working this window: a second user answers what it opens.
                    Using U2 As New Usuario With {.Respuesta = DialogResult.No}
                        For Each Filtro In If(Filtros, {CType(Nothing, Action(Of DialogListadoFacturas))})
                            If Filtro IsNot Nothing Then U2.AlAbrirse(Of DialogListadoFacturas)(Filtro)
                            Ventana.BotonImprimir.PerformClick()
                            Vistos.Add(Filas("SELECT indice & ':' & indicealbaran FROM InformeAlbaranes ORDER BY indice"))
                            Vistos.Add(Informe())
                        Next
                    End Using
                End Sub)
            Menu.PerformClick()
        End Using
        Return Vistos
    End Function

    <Fact>
    Public Sub VentasDiarioMensualTrimestralAnualListaLasFacturasOLosAlbaranesDelPeriodoEnOrden()
        Dim Segunda As Long = Cabecera(New Date(2026, 3, 20), 5, 2, New Date(2026, 3, 20), "", Nada)
        Dim Primera As Long = Cabecera(New Date(2026, 3, 5), 0, 1, New Date(2026, 3, 5), "", Nada)
        ' An invoice with the shop's own number only: its fechafactura is the 1900 filler, so it sorts first.
        Dim Propia As Long = Cabecera(New Date(2026, 3, 5), 0, 0, Nada, "M1", New Date(2026, 3, 10))
        Cabecera(New Date(2026, 4, 1), 0, 3, New Date(2026, 4, 1), "", Nada)
        Dim SinFacturar As Long = Cabecera(New Date(2026, 3, 5), 0, 0, Nada, "", Nada)
        ' A quote of the same day is no sale.
        Cabecera(New Date(2026, 3, 5), 0, 0, Nada, "", Nada, Serie:="P")
        Arrancar()

        ' March, all clients and then cash sales only.
        Dim Mes As String = Esperado("resumenFac.rpt", "Titulo = RESUMEN DE FACTURAS DE VENTA DEL MES DE MARZO")
        Assert.Equal({"0:" & Propia & " 1:" & Primera & " 2:" & Segunda, Mes, "0:" & Propia & " 1:" & Primera, Mes},
                     Imprimir(Principal.MenuResumenAnual, New Date(2026, 3, 15), 1, True, Sub(Filtro) Filtro.BotonTodo.PerformClick(), Sub(Filtro) Filtro.BotonContado.PerformClick()).ToArray)
        ' The delivery notes of a day, answering No to printing the invoiced ones too.
        Assert.Equal({"0:" & SinFacturar, Esperado("resumenAlb.rpt", "Titulo = RESUMEN DE ALBARANES DE VENTA SIN FACTURAR DEL DÍA " & CStr(New Date(2026, 3, 5)))},
                     Imprimir(Principal.MenuResumenAnual, New Date(2026, 3, 5), 0, False, Sub(Filtro) Filtro.BotonTodo.PerformClick()).ToArray)
    End Sub

    <Fact>
    Public Sub IvaListaLasFacturasNominativasDelTrimestreConDesglose()
        Dim Nominativa As Long = Cabecera(New Date(2026, 2, 10), 5, 1, New Date(2026, 2, 10), "", Nada)
        Cabecera(New Date(2026, 3, 5), 0, 2, New Date(2026, 3, 5), "", Nada)
        Cabecera(New Date(2026, 4, 1), 5, 3, New Date(2026, 4, 1), "", Nada)
        Arrancar()

        Assert.Equal({"0:" & Nominativa, Esperado("resumenIva.rpt", "Titulo = RESUMEN DE FACTURAS DE VENTA CON DESGLOSE DE IVA  DEL TRIMESTRE Nº 1")},
                     Imprimir(Principal.MenuResumenIva, New Date(2026, 3, 15), 2, True, Sub(Filtro) Filtro.BotonNominativo.PerformClick()).ToArray)
    End Sub

    <Fact>
    Public Sub Listado347GuardaLosClientesQuePasanDe3000EnElAño()
        ' Client 5: 2 x 2000 less 10% = 3600; client 6: 2 x 1000 = 2000; cash sales (client 0) never count.
        For Each Venta In {({5, 2000, 10}), ({6, 1000, 0}), ({0, 5000, 0})}
            Dim Indice As Long = Cabecera(New Date(2025, 6, 1), Venta(0), 1, New Date(2025, 6, 1), "", Nada)
            Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, unidades, precio, descuento) VALUES (?, '000001', 2, ?, ?)", Indice, Venta(1), Venta(2))
        Next
        Arrancar()

        Using U As New Usuario
            U.ResponderInputBox("dos mil")
            Principal.MenuListado347.PerformClick()
            Assert.Equal("Año no válido.", U.Mensajes.Single.Split("|"c)(0).Trim())
            U.ResponderInputBox("2025")
            Principal.MenuListado347.PerformClick()
        End Using

        Assert.Equal("5", Filas("SELECT codigocliente FROM Consulta"))
        Assert.Equal(Esperado("347.rpt", "AÑO = 2025"), Informe())
    End Sub

    <Fact>
    Public Sub ClientesListaLasFacturasDelAñoDelClienteBuscado()
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, tarjeta, cif) VALUES (5, 'ANA', 'LOPEZ', 'RUIZ', '', '')")
        Dim Enero As Long = Cabecera(New Date(2026, 1, 10), 5, 1, New Date(2026, 1, 10), "", Nada)
        Dim Junio As Long = Cabecera(New Date(2026, 6, 10), 5, 2, New Date(2026, 6, 10), "", Nada)
        Cabecera(New Date(2026, 6, 10), 0, 3, New Date(2026, 6, 10), "", Nada)
        Cabecera(New Date(2025, 6, 10), 5, 4, New Date(2025, 6, 10), "", Nada)
        ' Invoiced with the shop's own number only: its date is in mifechafactura.
        Dim Propia As Long = Cabecera(New Date(2026, 4, 2), 5, 0, Nada, "M1", New Date(2026, 4, 3))
        Arrancar()

        Dim Listado As String = "", Texto As String = ""
        Using U As New Usuario
            ' Beneficios shows as its Load opens the search: it is worked once the client is chosen.
            U.AlAbrirse(Of Buscar)(
                Sub(Busca)
                    Busca.TextBuscar.Text = "LOPEZ"
                    Busca.ClickGrid()
                    U.AlAbrirse(Of Beneficios)(
                        Sub(Ventana)
                            Ventana.Calendario.Value = New Date(2026, 3, 1)
                            Ventana.BotonImprimir.PerformClick()
                            Listado = Filas("SELECT indice FROM InformeAlbaranes")
                            Texto = Informe()
                        End Sub)
                End Sub)
            Principal.MenuResumenClientes.PerformClick()
        End Using

        Assert.Equal(Propia & " " & Enero & " " & Junio, Listado)
        Assert.Equal(Esperado("resumenCli.rpt", "CLIENTE = 5 - ANA LOPEZ RUIZ"), Texto)
    End Sub

    <Fact>
    Public Sub PorFormaDePagoListaSoloLaFormaElegida()
        Cabecera(New Date(2026, 3, 5), 0, 1, New Date(2026, 3, 5), "", Nada)
        Dim Entidad As Long = Cabecera(New Date(2026, 3, 6), 5, 2, New Date(2026, 3, 6), "", Nada, Pago:="EN")
        Arrancar()

        Dim Vistos As New List(Of String)
        Using U As New Usuario
            U.AlAbrirse(Of Beneficios)(
                Sub(Ventana)
                    Ventana.Calendario.Value = New Date(2026, 3, 15)
                    Ventana.ComboPeriodo.SelectedIndex = 1
                    ' No invoice series in use (serief ''), so the serie box is empty.
                    Assert.Equal("", Ventana.TextSerie.Text)
                    Ventana.ComboFPago.SelectedItem = "EN"
                    Ventana.BotonImprimir.PerformClick()
                    Vistos.Add(Filas("SELECT indicealbaran FROM InformeAlbaranes"))
                    Vistos.Add(Informe())
                End Sub)
            Principal.MenuListadoFPago.PerformClick()
        End Using

        Assert.Equal({CStr(Entidad), Esperado("resumenFac.rpt", "Titulo = RESUMEN DE FACTURAS DE VENTA DEL MES DE MARZO")}, Vistos.ToArray)
    End Sub

    <Fact>
    Public Sub SergasEndosoReintegroYTodoSeleccionanPorReintEndos()
        Dim Endoso As Long = Cabecera(New Date(2026, 3, 5), 5, 1, New Date(2026, 3, 5), "", Nada, True, 2)
        Dim Reintegro As Long = Cabecera(New Date(2026, 3, 6), 5, 2, New Date(2026, 3, 6), "", Nada, True, 1)
        Cabecera(New Date(2026, 3, 7), 5, 3, New Date(2026, 3, 7), "", Nada)
        Arrancar()

        Dim Titulo As String = "Titulo = RESUMEN DE FACTURAS DE VENTA {0}  DEL MES DE MARZO"
        Assert.Equal({"0:" & Endoso, Esperado("resumenFac.rpt", String.Format(Titulo, "(ENDOSOS)"))},
                     Imprimir(Principal.MenuIResumenEndoso, New Date(2026, 3, 15), 1, True, Nothing).ToArray)
        Assert.Equal({"0:" & Reintegro, Esperado("resumenFac.rpt", String.Format(Titulo, "(REINTEGROS)"))},
                     Imprimir(Principal.MenuResumenReintegro, New Date(2026, 3, 15), 1, True, Nothing).ToArray)
        Assert.Equal({"0:" & Endoso & " 1:" & Reintegro, Esperado("resumenFac.rpt", String.Format(Titulo, "(SERGAS)"))},
                     Imprimir(Principal.MenuIResumenSergas, New Date(2026, 3, 15), 1, True, Nothing).ToArray)
    End Sub

    <Fact>
    Public Sub ComprasProveedoresGuardaLasFacturasDelTrimestre()
        Ejecutar("UPDATE Configuracion SET usarsergaspordefecto=False")
        For Each Compra In {({"P1", "05/03/2026"}), ({"P2", "20/04/2026"}), ({"P3", "10/01/2026"})}
            Ejecutar("INSERT INTO CabeceraAlbaranProveedor (numeracion, codigoproveedor, factura, fechafactura, mifactura, mifechafactura, fechaalbaran) VALUES (?, 0, '1', ?, '', ?, ?)",
                     Compra(0), CDate(Compra(1)), Nada, CDate(Compra(1)))
        Next
        Arrancar()

        Dim Vistos As New List(Of String)
        Using U As New Usuario
            U.AlAbrirse(Of Beneficios)(
                Sub(Ventana)
                    Ventana.Calendario.Value = New Date(2026, 3, 15)
                    Ventana.ComboPeriodo.SelectedIndex = 2
                    Ventana.BotonImprimir.PerformClick()
                    Vistos.Add(Filas("SELECT numeracion FROM Consulta"))
                    Vistos.Add(Informe())
                End Sub)
            Principal.MenuProveedor.PerformClick()
        End Using

        Assert.Equal({"P3 P1", Esperado("compras.rpt", "Titulo = RESUMEN DE GASTOS DEL TRIMESTRE Nº 1")}, Vistos.ToArray)
    End Sub

    <Fact>
    Public Sub ArticulosStockPreciosBajoMinimoYUnidadesAbrenSusInformes()
        Ejecutar("UPDATE Configuracion SET usarsergaspordefecto=False")
        Arrancar()
        Dim Vistos As New List(Of String)

        Principal.MenuStock.PerformClick()
        Vistos.Add(Informe())
        Principal.MenuListaPrecios.PerformClick()
        Vistos.Add(Informe())
        Using U As New Usuario
            U.ResponderInputBox("FAJA")
            Principal.MenuStockErroneo.PerformClick()
            Vistos.Add(Informe())
            U.AlAbrirse(Of FiltroInformes)(
                Sub(Filtro)
                    Filtro.TextCodigo.Text = "000123"
                    Filtro.TextFechaI.Text = "01/01/2026"
                    ' An end date left empty is taken as today.
                    Filtro.BotonImprimir.PerformClick()
                    Vistos.Add(Informe())
                End Sub)
            Principal.MenuListadoCodigosentreFechas.PerformClick()
        End Using

        Assert.Equal({Esperado("stockart.rpt", "RESTRINGIR = False"), Esperado("listaprecios.rpt"), Esperado("stockart.rpt", "FILTRO = FAJA", "RESTRINGIR = True"),
                      Esperado("codigos.rpt", "CODIGO = 000123", "FECHAI = 01/01/2026", "FECHAF = " & Format(Today, "dd/MM/yyyy"))}, Vistos.ToArray)
    End Sub

    <Fact>
    Public Sub FijarStockGuardaElStockYLaFechaQueComprobarErroresUsa()
        Ejecutar("UPDATE Configuracion SET usarsergaspordefecto=False")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, stockactual, stockultimo, recuento) VALUES ('000123', 'MULETA', 5, 0, True)")
        Arrancar()
        Dim Vistos As New List(Of String)

        Using U As New Usuario
            ' No count fixed yet: a warning, and the report gets no date.
            Principal.MenuComprobarStock.PerformClick()
            Vistos.Add(Informe())
            Principal.MenuFijarStock.PerformClick()
            Principal.MenuComprobarStock.PerformClick()
            Vistos.Add(Informe())
            Vistos.AddRange(U.Mensajes.Select(Function(m) m.Split("|"c)(0).Trim()))
        End Using

        Assert.Equal({Esperado("stockdesvio.rpt", "pidefecha = "), Esperado("stockdesvio.rpt", "pidefecha = " & Convert.ToString(Today)),
                      "No se ha hecho ningún recuento de stock. Haga clic en el menú Stock-Fijarstock a fecha de hoy. Recomendable hacerlo a última hora del día, antes del cierre de la caja.",
                      "Se recomienda almacenar el stock a última hora del día, antes del cierre de la caja. ¿Desea continuar?", "Hecho."}, Vistos.ToArray)
        Assert.Equal(5.0, CDbl(Leer("SELECT stockultimo FROM Articulos WHERE codigoarticulo='000123'")))
        Assert.Equal(Today, CDate(Leer("SELECT fechastock FROM Configuracion")))
    End Sub

End Class
