Imports System.Windows.Forms

' Imprimir driven as a user does: opened as Albaranes and the Ventas menu open it, boxes ticked or
' filled, Imprimir pressed. The dialogs it opens with ShowDialog are answered by Usuario, as a
' user would click them; the reports are read back from the viewer windows it opens.
Public Class ImprimirTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Nueva runs before every test and
    ''' each one starts from the data Nueva leaves.
    ''' </summary>
    Public Sub New()
        Nueva()
    End Sub

    ''' <summary>
    ''' Runs after each test. Every open window is closed so that viewers left by one test are not
    ''' counted by Visores in the next. ToList copies OpenForms first, because closing a form
    ''' removes it from that collection while the loop is still walking it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList
            Ventana.Close()
        Next
        ConexionSql.Close()
    End Sub

    ''' <summary>
    ''' Imprimir pressed, and a user's answers to the dialogs it opens: blank/data/both, guardian,
    ''' bank data.
    ''' </summary>
    Private Shared Sub PulsarImprimir(ByVal Ventana As Imprimir)
        ' The answers are registered before the click because each dialog is opened with
        ' ShowDialog, which blocks inside PerformClick until it is answered.
        Using U As New Usuario
            U.AlAbrirse(Of DialogImprimir)(Sub(Dialogo) Dialogo.BotonDatos.PerformClick())
            U.AlAbrirse(Of DialogGardador)(Sub(Dialogo) Dialogo.BotonGardador.PerformClick())
            U.AlAbrirse(Of PedirDatosReintegro)(Sub(Datos)
                                                    With Datos
                                                        .TextBic.Text = "CAGLESMMXXX"
                                                        .TextBanco.Text = "ABANCA"
                                                        .TextCuenta.Text = "ES7620800000000000000000"
                                                        .CheckDevolucion.Checked = True
                                                        .BotonReintegro.PerformClick()
                                                    End With
                                                End Sub)
            ' The click stays inside the Using so that U is still answering while the dialogs
            ' open.
            Ventana.BotonImprimir.PerformClick()
        End Using
    End Sub

    Private Function NuevoAlbaran(ByVal Albaran As Long, ByVal Fecha As Date, ByVal Factura As Long, ByVal MiFactura As String, ByVal ReintEndos As Integer) As Long
        ' The ? placeholders are positional, so the arguments follow the column list. Fecha
        ' appears twice because it fills both fechaalbaran and fechafactura. Every note is serie
        ' and serief B, client 1, with sergas and bitrep True.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran, fechaalbaran, factura, fechafactura, mifactura, codigocliente, sergas, bitrep, reint_endos) VALUES ('B', 'B', ?, ?, ?, ?, ?, 1, True, True, ?)",
                 Albaran, Fecha, Factura, Fecha, MiFactura, ReintEndos)
        ' The new row is taken to be the one with the largest indice. This holds because the tests
        ' run one at a time.
        Return CLng(Leer("SELECT MAX(indice) FROM CabeceraAlbaran"))
    End Function

    Private Function Informe() As List(Of Long)
        ' Gives the notes Imprimir left in the InformeAlbaranes table, in the order of their
        ' indice, as albaran indices.
        Return LeerFilas("SELECT indicealbaran FROM InformeAlbaranes ORDER BY indice").Select(Function(Fila) CLng(Fila(0))).ToList
    End Function

    ''' <summary>
    ''' The Tag carries what the opener passes: a header indice for one note, or "G" for the group
    ''' print. Show is used instead of ShowDialog so the test keeps control of the window.
    ''' </summary>
    Private Function Abrir(ByVal Tag As String) As Imprimir
        Dim Ventana As New Imprimir
        Ventana.Tag = Tag
        Ventana.Show()
        Return Ventana
    End Function

    <Fact>
    Public Sub EndosoDeUnRepresentadoLlegaAlInformeConLoElegido()
        ' With factura 12 the note is invoiced. With reint_endos 2 it gets the endoso report,
        ' where the next test's 1 gets the reintegro report.
        Dim Indice As Long = NuevoAlbaran(7, New Date(2026, 3, 9), 12, "", 2)
        ' What Albaranes sets before opening it for a Sergas note of a represented client without NIF.
        ImprimirFacturaSergas = True
        tmp_tiene_representante = True
        tmp_titor = True

        Dim Ventana As Imprimir = Abrir(Indice.ToString)
        Assert.Equal("Factura Sergas", Ventana.CheckFactura.Text)
        Assert.Equal("Endoso", Ventana.CheckSergas.Text)
        Ventana.CheckFactura.Checked = True
        Ventana.CheckSergas.Checked = True
        Ventana.CheckRepresentacion.Checked = True
        PulsarImprimir(Ventana)

        ' Three reports print, but only one note reaches InformeAlbaranes.
        Assert.Equal({Indice}, Informe())
        Dim Informes = Visores()
        ' The invoice, endoso and guardian reports, in the order Visores lists them.
        Assert.Equal(3, Informes.Count)
        Assert.IsType(Of facturasergas)(Informes(0).ReportSource)
        Assert.IsType(Of endoso)(Informes(1).ReportSource)
        Assert.IsType(Of gardador)(Informes(2).ReportSource)
        Assert.Contains("CONEXION: " & Application.StartupPath & "\Ortopedias.accdb", Informes(0).Text)
        Assert.Contains("IMPRESION = 2", Informes(1).Text)
        Assert.Contains("IMPRESION = 2", Informes(2).Text)
        Assert.Contains("TITOR = True", Informes(2).Text)
    End Sub

    <Fact>
    Public Sub ReintegroPideLosDatosYHayUnaConformidadPorLinea()
        ' With factura 0 the note is not invoiced, which is why CheckFactura is disabled below.
        Dim Indice As Long = NuevoAlbaran(8, New Date(2026, 3, 9), 0, "", 1)
        ' Two lines, so two conforme reports, each showing its own lote, code and product.
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, lote) VALUES (?, 'EO 11 00A', 'PLANTILLA', 'L1')", Indice)
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, lote) VALUES (?, 'EO 22 00B', 'RODILLERA', 'L2')", Indice)
        ImprimirFacturaSergas = True
        tmp_tiene_representante = False
        tmp_titor = False

        Dim Ventana As Imprimir = Abrir(Indice.ToString)
        ' Not invoiced and not represented: neither document can be ticked.
        Assert.False(Ventana.CheckFactura.Enabled)
        Assert.False(Ventana.CheckRepresentacion.Enabled)
        Ventana.CheckSergas.Checked = True
        Ventana.CheckConforme.Checked = True
        PulsarImprimir(Ventana)

        Dim Informes = Visores()
        Assert.Equal(3, Informes.Count)
        ' This is an exact match, so the bank answers typed in PulsarImprimir must arrive as BIC,
        ' BANCO, CUENTA and DEVOLUCION in that order, with no other parameter.
        Assert.Equal("INFORME: " & Application.StartupPath & "\reintegro.rpt" & vbCrLf &
                     "CONEXION: " & Application.StartupPath & "\Ortopedias.accdb" & vbCrLf &
                     "IMPRESION = 2" & vbCrLf & "BIC = CAGLESMMXXX" & vbCrLf & "BANCO = ABANCA" & vbCrLf &
                     "CUENTA = ES7620800000000000000000" & vbCrLf & "DEVOLUCION = True" & vbCrLf, Informes(0).Text)
        Assert.IsType(Of conforme)(Informes(1).ReportSource)
        Assert.Contains("LOTE = L1" & vbCrLf & "CODIGO = EO 11 00A" & vbCrLf & "PRODUCTO = PLANTILLA", Informes(1).Text)
        Assert.Contains("LOTE = L2" & vbCrLf & "CODIGO = EO 22 00B" & vbCrLf & "PRODUCTO = RODILLERA", Informes(2).Text)
    End Sub

    <Fact>
    Public Sub FacturasEnGrupoSoloLasFacturadasDelIntervalo()
        ' Feb 2 is invoiced (factura 5), Feb 10 is not invoiced, and Feb 20 has only its own
        ' number F-33. Mar 1 is invoiced but falls outside 01/02–28/02. Only the first and third
        ' are expected in the report.
        Dim Facturada As Long = NuevoAlbaran(1, New Date(2026, 2, 2), 5, "", 0)
        NuevoAlbaran(2, New Date(2026, 2, 10), 0, "", 0)
        Dim FacturaPropia As Long = NuevoAlbaran(3, New Date(2026, 2, 20), 0, "F-33", 0)
        NuevoAlbaran(4, New Date(2026, 3, 1), 6, "", 0)

        Dim Ventana As Imprimir = Abrir("G")
        Ventana.TextFechaI.Text = "01/02/2026"
        Ventana.TextFechaF.Text = "28/02/2026"
        Ventana.OpcionFacturas.Checked = True
        ' Pressed without Usuario, because this path is expected to print without asking anything.
        Ventana.BotonImprimir.PerformClick()

        Assert.Equal({Facturada, FacturaPropia}, Informe())
        ' Assert.Single means the whole group gets one invoice report, not one per note.
        Assert.IsType(Of factura)(Assert.Single(Visores()).ReportSource)
    End Sub

    <Fact>
    Public Sub EnGrupoUnNumeroOUnaFechaMalTecleadosAvisanYNoImprimen()
        Dim Ventana As Imprimir = Abrir("G")
        Using U As New Usuario
            ' "abc" fails the number check. Then "0" passes it, so the second press fails only on
            ' 31/02/2026. The text before '|' in each message is compared.
            Ventana.TextAlbaranI.Text = "abc"
            Ventana.BotonImprimir.PerformClick()
            Ventana.TextAlbaranI.Text = "0"
            Ventana.TextFechaF.Text = "31/02/2026"
            Ventana.BotonImprimir.PerformClick()
            Assert.Equal({"El nº de albarán debe ser numérico.", "La fecha no es correcta."}, U.Mensajes.Select(Function(m) m.Split("|"c)(0).Trim()))
        End Using
        ' After both failures the window stays open and no viewer has been opened.
        Assert.True(Ventana.Visible)
        Assert.Empty(Visores())
    End Sub

End Class
