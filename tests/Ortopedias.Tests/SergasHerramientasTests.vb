' Ventas > Generar fichero Sergas (GenerarSergas, FicherosGenerados) and the Herramientas tools,
' run from the menus of a shown MDIGestion on a new database made as the first start makes it.
' The invoices marked for the submission (seleccionada) are set up with SQL.
Imports System.IO
Imports System.Windows.Forms

Public Class SergasHerramientasTests
    Implements IDisposable

    ''' <summary>
    ''' The main window, shown once per test; its menus are clicked to reach each tool.
    ''' </summary>
    Private ReadOnly Principal As MDIGestion
    ''' <summary>
    ''' Written by Generar fichero Sergas beside the program; atog.txt is its encrypted copy.
    ''' </summary>
    Private ReadOnly Fichero As String = Path.Combine(Application.StartupPath, "fichero.txt")
    Private ReadOnly Atog As String = Path.Combine(Application.StartupPath, "atog.txt")

    Public Sub New()
        Nueva()
        ' The main window opens the database again in its Load.
        ConexionSql.Close()
        ' A Usuario is alive while the window shows, so any box its Load opens has something to
        ' answer it.
        Using U As New Usuario
            Principal = New MDIGestion
            Principal.Show()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every other open form is disposed; the list is copied with ToList first, because
        ' disposing a form removes it from Application.OpenForms while that collection is being
        ' walked.
        For Each Ventana As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Principal).ToList
            Ventana.Dispose()
        Next
        ConexionSql.Close()
        Principal.Dispose()
    End Sub

    ''' <summary>A Sergas invoice of client 1 marked for the submission, with one line.</summary>
    Private Function FacturaSergas(ByVal Factura As Long, ByVal Codigo As String, ByVal Unidades As Double, ByVal Aporte As Double) As Long
        ' Every date of the invoice is 20/02/2024 except mifechafactura and fechaenvio, which get
        ' 01/01/1900; unmarking a submission later puts fechaenvio back to that value.
        Dim Fecha As New Date(2024, 2, 20)
        ' The nine ? take, in order, expediente, albaran, fechaalbaran, mifechafactura, factura,
        ' fechafactura, fechaprescripcion, fechaentrada and fechaenvio; sergas and seleccionada
        ' are written True.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, expediente, albaran, fechaalbaran, mifactura, mifechafactura, factura, fechafactura, codigocliente, fechaprescripcion, fechaentrada, fechaenvio, sergas, seleccionada) VALUES ('A', 'A', ?, ?, ?, '', ?, ?, ?, 1, ?, ?, ?, True, True)",
                 "EXP" & Factura, Factura, Fecha, New Date(1900, 1, 1), Factura, Fecha, Fecha, Fecha, New Date(1900, 1, 1))
        ' The row just inserted has the highest indice, so MAX gives the key its line has to point
        ' to.
        Dim Indice As Long = CLng(Leer("SELECT MAX(indice) FROM CabeceraAlbaran"))
        ' The line's codigoiva is 10, and its articulo is made from the code so the file can be
        ' searched for it.
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, aportesergas, codigoiva) VALUES (?, ?, ?, ?, ?, 10)",
                 Indice, Codigo, "ARTICULO " & Codigo, Unidades, Aporte)
        Return Indice
    End Function
    ''' <summary>
    ''' Opens Ventas > Generar fichero Sergas, sets its date and works the window; the user inside
    ''' answers the boxes and windows it opens. Gives back the messages shown inside.
    ''' </summary>
    Private Function Sergas(ByVal Fecha As String, ByVal Accion As Action(Of GenerarSergas, Usuario)) As List(Of String)
        Dim Mensajes As New List(Of String)
        Using U As New Usuario
            ' The callback runs when the menu click opens GenerarSergas; the date is typed before
            ' the action, so every button the action presses uses it.
            U.AlAbrirse(Of GenerarSergas)(Sub(Ventana)
                                              Using Dentro As New Usuario
                                                  Ventana.TextFechaFactura.Text = Fecha
                                                  Accion(Ventana, Dentro)
                                                  ' The messages returned are only those the inner
                                                  ' Usuario saw while the window was open.
                                                  Mensajes.AddRange(Dentro.Mensajes)
                                              End Using
                                          End Sub)
            Principal.MenuGenerarSergas.PerformClick()
        End Using
        Return Mensajes
    End Function

    <Fact>
    Public Sub FicheroAtogDeDosFacturasSeleccionadas()
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, tarjeta) VALUES (1, 'ANA', 'PEREZ', 'LOPEZ', 'GA123')")
        FacturaSergas(7, "OTC000A", 2, 10.5)
        FacturaSergas(8, "OMI020A", 3, 7.25)
        ' Not selected: it stays out of the file and unsent.
        Dim Otra As Long = FacturaSergas(9, "PRE010A", 1, 120.75)
        ' Unmarked after it was created, so invoice 9 must be missing from the file and stay
        ' unsent.
        Ejecutar("UPDATE CabeceraAlbaran SET seleccionada=False WHERE indice=?", Otra)

        Dim Mensajes = Sergas("05/03/2024", Sub(Ventana, Dentro) Ventana.BotonGenerar.PerformClick())

        ' Assert.Contains on this array needs a whole line equal to the value, so each value
        ' checked below sits on a line of its own.
        Dim Lineas = File.ReadAllLines(Fichero)
        Assert.StartsWith("ATOG ", Lineas(0))
        ' The second line is 1/3/2024, the first day of the month of the date typed, 05/03/2024.
        Assert.Equal("1/3/2024", Lineas(1))
        ' The twelfth line is 2, as many as the invoices selected.
        Assert.Equal("2", Lineas(11))
        Assert.Equal("FIN ARCHIVO", Lineas.Last)
        ' Amounts are written with a decimal comma: 10.5 becomes 10,5.
        For Each Valor In {"EXP7", "EXP8", "GA123", "OTC000A", "ARTICULO OTC000A", "10,5", "OMI020A", "ARTICULO OMI020A", "7,25"}
            Assert.Contains(Valor, Lineas)
        Next
        Assert.DoesNotContain("EXP9", Lineas)
        ' atog.txt is fichero.txt through DES: the next multiple of 8 bytes, not the plain text.
        Dim Plano = File.ReadAllBytes(Fichero)
        Dim Cifrado = File.ReadAllBytes(Atog)
        ' Block padding makes the encrypted length the next multiple of 8 above the plain length,
        ' a whole block more even when it is already a multiple: 100 bytes give 104, and 104 give
        ' 112.
        Assert.Equal((Plano.Length \ 8 + 1) * 8, Cifrado.Length)
        Assert.NotEqual(Plano, Cifrado.Take(Plano.Length).ToArray)
        ' Both invoices sent are marked enviada, with the date typed as fechaenvio.
        Assert.Equal(2, CInt(Leer("SELECT COUNT(*) FROM CabeceraAlbaran WHERE enviada=True AND fechaenvio=?", New Date(2024, 3, 5))))
        ' The single message's amount is units times Sergas share: 2 × 10,5 + 3 × 7,25 = 21 +
        ' 21,75 = 42,75.
        Assert.Contains("importe esperado del Sergas es de 42,75 €", Mensajes.Single)

        ' The same date again is refused.
        Mensajes = Sergas("05/03/2024", Sub(Ventana, Dentro) Ventana.BotonGenerar.PerformClick())
        ' A date that already has a file is refused before anything is written.
        Assert.Contains("Fichero ya generado", Mensajes.Single)

        ' Another date, with nothing left selected, is refused too.
        Mensajes = Sergas("06/03/2024", Sub(Ventana, Dentro) Ventana.BotonGenerar.PerformClick())
        Assert.Contains("No existen facturas seleccionadas", Mensajes.Single)
        ' The refused runs mark nothing more: still only the two invoices sent.
        Assert.Equal(2, CInt(Leer("SELECT COUNT(*) FROM CabeceraAlbaran WHERE enviada=True")))
    End Sub

    <Fact>
    Public Sub ResumenFechaElegidaDeLosGeneradosYDesmarcarEnvio()
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre) VALUES (1, 'ANA')")
        ' Three invoices sent on two dates: this one alone on 01/02/2024, and invoices 9 and 8 on
        ' 05/03/2024.
        Dim Febrero As Long = FacturaSergas(7, "OTC000A", 1, 45.08)
        Dim Marzo1 As Long = FacturaSergas(9, "OTC000A", 1, 45.08)
        Dim Marzo2 As Long = FacturaSergas(8, "OMI020A", 1, 155.3)
        Ejecutar("UPDATE CabeceraAlbaran SET enviada=True, fechaenvio=? WHERE indice=?", New Date(2024, 2, 1), Febrero)
        Ejecutar("UPDATE CabeceraAlbaran SET enviada=True, fechaenvio=? WHERE indice IN (?, ?)", New Date(2024, 3, 5), Marzo1, Marzo2)

        Dim Mensajes = Sergas("05/03/2024",
            Sub(Ventana, Dentro)
                ' The dates generated, newest first; a double-click on February picks it.
                Dim Fechas As New List(Of Date)
                Dentro.AlAbrirse(Of FicherosGenerados)(
                    Sub(Lista)
                        ' FicherosGenerados shows its dates through the TablaFechas table of the
                        ' DataSet bound to its grid; they are read before one is picked.
                        Dim Tabla = CType(Lista.DataGridFechas.DataSource, DataSet).Tables("TablaFechas")
                        Fechas.AddRange(Tabla.Rows.Cast(Of DataRow).Select(Function(Fila) CDate(Fila(0))))
                        ' Row 1 is the second date, 01/02/2024, since the dates come newest first.
                        Lista.DataGridFechas.CurrentRowIndex = 1
                        Lanzar(Lista.DataGridFechas, "OnDoubleClick")
                    End Sub)
                Ventana.BotonBuscarGenerados.PerformClick()
                Assert.Equal({New Date(2024, 3, 5), New Date(2024, 2, 1)}, Fechas)
                ' Picking a date writes it, day first, into the date box of GenerarSergas.
                Assert.Equal("01/02/2024", Ventana.TextFechaFactura.Text)

                ' The summary of 05/03/2024: its invoices in the report's table, by invoice number.
                Ventana.TextFechaFactura.Text = "05/03/2024"
                Ventana.BotonImprimirResumen.PerformClick()
                ' Only indices are read from InformeAlbaranes, the table the report is filled
                ' from.
                Dim Informe = LeerFilas("SELECT indice FROM InformeAlbaranes").Select(Function(Fila) CLng(Fila(0))).ToList
                ' Ordered by invoice number, Marzo2 (invoice 8) comes before Marzo1 (invoice 9)
                ' although it was inserted later.
                Assert.Equal({Marzo2, Marzo1}, Informe)
                ' Exactly one report viewer is open; its text names the report file and the title
                ' passed to it.
                Dim Visor = Visores().Single
                Assert.Contains("resumenSer.rpt", Visor.Text)
                Assert.Contains("Titulo = RESUMEN DE FACTURAS ENVIADAS AL SERGAS EL DÍA 05/03/2024", Visor.Text)

                ' Unmarking that date lets its invoices be sent again.
                Ventana.BotonDesmarcar.PerformClick()
            End Sub)

        ' Both March invoices are no longer sent and their fechaenvio is back to 01/01/1900, while
        ' the February invoice, sent on another date, stays sent.
        Assert.Contains("con fecha 05/03/2024 se pueden volver a enviar", Mensajes.Last)
        Assert.Equal(0, CInt(Leer("SELECT COUNT(*) FROM CabeceraAlbaran WHERE enviada=True AND indice IN (?, ?)", Marzo1, Marzo2)))
        Assert.Equal(New Date(1900, 1, 1), CDate(Leer("SELECT fechaenvio FROM CabeceraAlbaran WHERE indice=?", Marzo1)))
        Assert.True(CBool(Leer("SELECT enviada FROM CabeceraAlbaran WHERE indice=?", Febrero)))
    End Sub

    ''' <summary>Herramientas > Ejecutar consulta SQL, Texto typed in its InputBox.</summary>
    Private Function ConsultaSql(ByVal Texto As String) As List(Of String)
        Using U As New Usuario
            ' The answer is set before the click so that the InputBox the menu shows receives
            ' Texto.
            U.ResponderInputBox(Texto)
            Principal.MenuEliminarNulos.PerformClick()
            Return U.Mensajes
        End Using
    End Function

    <Fact>
    Public Sub EliminarNulosDeLaTablaEscrita()
        ' Price and codigo1 are written null so the tool has nulls to fill.
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, precio, codigo1) VALUES ('OTC000A', 'FAJA', NULL, NULL)")
        ' The table the prompt asks for: each null of a column with a default takes that default.
        Assert.Empty(ConsultaSql("Articulos"))
        ' On success no message is shown, and the null price now reads 0.
        Assert.Equal(0.0, CDbl(Leer("SELECT precio FROM Articulos WHERE codigoarticulo='OTC000A'")))
        Assert.Equal("", CStr(Leer("SELECT codigo1 FROM Articulos WHERE codigoarticulo='OTC000A'")))
        ' A name that is no table of the program is answered with a message.
        Assert.Contains("No existe la tabla 'Articulo'", ConsultaSql("Articulo").Single)
    End Sub

    ''' <summary>
    ''' Herramientas > Importar de la versión anterior (its menu is off): the old program's
    ''' Ortopedias.mdb beside the program, made with the old tables and the rows given.
    ''' </summary>
    Private Function ImportarVersionAnterior(ByVal ParamArray Filas() As String) As List(Of String)
        ' The program's connection string is kept so the code can switch back to it once the old
        ' file is filled.
        Dim Programa As String = ConexionSql.ConnectionString
        ' Any file left by an earlier run is deleted, so CreateDatabase starts with no file there.
        File.Delete(Path.Combine(Application.StartupPath, "Ortopedias.mdb"))
        Dim Motor As New Microsoft.Office.Interop.Access.Dao.DBEngine
        ' DAO creates an empty Jet 4.0 database and closes it at once; the tables are then made
        ' through ConexionSql.
        Motor.CreateDatabase(Application.StartupPath & "\Ortopedias.mdb", ";LANGID=0x0409;CP=1252;COUNTRY=0", Microsoft.Office.Interop.Access.Dao.DatabaseTypeEnum.dbVersion40).Close()
        ConexionSql.Close()
        ' Ejecutar works on ConexionSql, so pointing that connection at the .mdb with the Jet
        ' provider sends the old tables and rows there.
        ConexionSql.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Application.StartupPath & "\Ortopedias.mdb;"
        ConexionSql.Open()
        Ejecutar("CREATE TABLE Medicos (codigomedico LONG, medico TEXT(50), centro TEXT(50), ncolegiado TEXT(20))")
        Ejecutar("CREATE TABLE Articulos (codigo TEXT(25), articulo TEXT(100), descripcion TEXT(100), precio DOUBLE, aportesergas DOUBLE, iva SHORT, codigofamilia SHORT, duracion SHORT, adaptacion TEXT(50))")
        Ejecutar("CREATE TABLE CabeceraAlbaran (indicealbaran LONG, cliente TEXT(100), nif TEXT(20), domicilio TEXT(100), cp TEXT(5), poblacion TEXT(50), provincia TEXT(50), telefono TEXT(20), tarjeta TEXT(30), " &
                 "albaran TEXT(20), factura TEXT(20), fechafactura DATETIME, cobrado YESNO, fecha DATETIME, prescripcion DATETIME, minusvalia YESNO, codigomedico LONG)")
        Ejecutar("CREATE TABLE LineasAlbaran (indicealbaran LONG, lado TEXT(1), codigo TEXT(25), articulo TEXT(100), unidades DOUBLE, aportesergas DOUBLE, iva SHORT, lote TEXT(20), referencia TEXT(20))")
        For Each Fila As String In Filas
            Ejecutar(Fila)
        Next
        ' Back on the program's database before Importar runs, since the import writes there.
        ConexionSql.Close()
        ConexionSql.ConnectionString = Programa
        ConexionSql.Open()

        Using U As New Usuario, Ventana As New Importar
            Ventana.Show()
            ' Only the delivery-notes box is ticked before the import starts.
            Ventana.CheckAlbaranes.Checked = True
            Ventana.BotonComenzar.PerformClick()
            Return U.Mensajes
        End Using
    End Function

    <Fact>
    Public Sub ImportarDeLaVersionAnterior()
        ' Two articles, one of them without a price, and two notes of the same doctor: the first
        ' with a prescription on #03/02/2024#, the second paid and with null tarjeta and
        ' prescripcion.
        Dim Mensajes = ImportarVersionAnterior(
            "INSERT INTO Medicos VALUES (1, 'DR. PEREZ', 'CENTRO', '123')",
            "INSERT INTO Articulos VALUES ('OTC000A', 'FAJA', '', 100, 90, 10, 4, 2, '')",
            "INSERT INTO Articulos VALUES ('PRE010A', 'PRENDA', '', NULL, 50, 10, 4, 2, '')",
            "INSERT INTO CabeceraAlbaran VALUES (1, 'ANA LOPEZ RUIZ', '12345678', 'CALLE', '15001', 'A CORUÑA', 'A CORUÑA', '981', 'GA1', '7', '5', #03/09/2024#, False, #03/09/2024#, #03/02/2024#, False, 1)",
            "INSERT INTO CabeceraAlbaran VALUES (2, 'LUIS PEREZ GOMEZ', '87654321', 'RUA', '15002', 'A CORUÑA', 'A CORUÑA', '982', NULL, '8', '6', #03/10/2024#, True, #03/10/2024#, NULL, False, 1)",
            "INSERT INTO LineasAlbaran VALUES (1, 'N', 'OTC000A', 'FAJA', 1, 90, 10, '', '')")

        ' An article with no price is reported and left out; the rest goes on.
        Assert.Equal(2, Mensajes.Count)
        ' The first of the two messages is the report on the article with no price.
        Assert.StartsWith("Importación finalizada.", Mensajes.Last)
        ' Only OTC000A enters Articulos; PRE010A, whose price is null, is left out.
        Assert.Equal({"OTC000A"}, LeerFilas("SELECT codigoarticulo FROM Articulos").Select(Function(Fila) CStr(Fila(0))))
        ' Each note keeps its client, its paid state and its prescription date (none: 01/01/1900).
        Assert.Equal({"ANA", "LUIS"}, LeerFilas("SELECT nombre FROM CabeceraAlbaran INNER JOIN Clientes ON CabeceraAlbaran.codigocliente=Clientes.codigocliente ORDER BY albaran").Select(Function(Fila) CStr(Fila(0))))
        ' The old cobrado column comes back as pagado: False for albaran 7 and True for albaran 8.
        Assert.False(CBool(Leer("SELECT pagado FROM CabeceraAlbaran WHERE albaran=7")))
        Assert.True(CBool(Leer("SELECT pagado FROM CabeceraAlbaran WHERE albaran=8")))
        ' The # date literal is month first, so #03/02/2024# is 2 March 2024.
        Assert.Equal(New Date(2024, 3, 2), CDate(Leer("SELECT fechaprescripcion FROM CabeceraAlbaran WHERE albaran=7")))
        Assert.Equal(New Date(1900, 1, 1), CDate(Leer("SELECT fechaprescripcion FROM CabeceraAlbaran WHERE albaran=8")))
    End Sub

    Private Function Herramienta(ByVal Menu As MenuItem) As List(Of String)
        ' The Usuario gathers the messages shown during the click and returns them once the click
        ' is done.
        Using U As New Usuario
            Menu.PerformClick()
            Return U.Mensajes
        End Using
    End Function

    <Fact>
    Public Sub TraspasarCatalogoAArticulos()
        ' Catalogue rows with their IVA code and Sergas share, which the traspaso turns into
        ' Articulos rows.
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, descripcion, codigoiva, aportesergas) VALUES ('OTC000A', 'SOPORTE LUMBOSACRO', 'Faja', 10, 100)")
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, descripcion, codigoiva, aportesergas) VALUES ('PRE010A', 'PRENDA', 'Manga', 21, 120.75)")

        Assert.Contains("Finalizada la importación.", Herramienta(Principal.MenuITraspaso).Single)
        ' precio is aportesergas plus its IVA, 100 × 1,10 = 110, while pvp2 keeps the 100.
        Assert.Equal(110.0, CDbl(Leer("SELECT precio FROM Articulos WHERE codigoarticulo='OTC000A'")))
        Assert.Equal(100.0, CDbl(Leer("SELECT pvp2 FROM Articulos WHERE codigoarticulo='OTC000A'")))
        ' 120,75 × 1,21 = 146,1075, compared to 4 decimal places.
        Assert.Equal(146.1075, CDbl(Leer("SELECT precio FROM Articulos WHERE codigoarticulo='PRE010A'")), 4)
        Assert.Equal("PRENDA", CStr(Leer("SELECT articulo FROM Articulos WHERE codigoarticulo='PRE010A'")))
        Assert.Equal(21, CInt(Leer("SELECT codigoiva FROM Articulos WHERE codigoarticulo='PRE010A'")))
        ' Articles brought over are written with recuento true.
        Assert.True(CBool(Leer("SELECT recuento FROM Articulos WHERE codigoarticulo='PRE010A'")))

        ' Again: each article already there is refused with its own message; nothing doubles.
        Assert.Equal(3, Herramienta(Principal.MenuITraspaso).Count)
        ' The second run gave two refusals and the closing message, and each code is still in the
        ' table only once.
        Assert.Equal(2, CInt(Leer("SELECT COUNT(*) FROM Articulos WHERE codigoarticulo IN ('OTC000A', 'PRE010A')")))
    End Sub

    <Fact>
    Public Sub CrearFichasTecnicas()
        ' The name holds a line feed, which the new ficha must show as a space.
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo) VALUES ('OTC000A', ?)", "SOPORTE" & vbLf & "LUMBOSACRO")
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo) VALUES ('PRE010A', 'PRENDA')")
        ' PRE010A already has a ficha of its own, which must be kept as it is.
        Ejecutar("INSERT INTO FichaTecnica (codigoarticulo, fichatecnica) VALUES ('PRE010A', 'PROPIA')")
        ' A null serief, which the tool has to turn into an empty text, as the last check of this
        ' test shows.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, serief, albaran) VALUES ('A', NULL, 1)")

        Assert.Contains("Fichas creadas.", Herramienta(Principal.MenuCrearFichasTc).Single)
        Dim Ficha As String = CStr(Leer("SELECT fichatecnica FROM FichaTecnica WHERE codigoarticulo='OTC000A'"))
        ' The new ficha is RTF text.
        Assert.StartsWith("{\rtf", Ficha)
        Assert.Contains("SOPORTE LUMBOSACRO", Ficha)
        Assert.Equal("PROPIA", CStr(Leer("SELECT fichatecnica FROM FichaTecnica WHERE codigoarticulo='PRE010A'")))
        Assert.Equal("", CStr(Leer("SELECT serief FROM CabeceraAlbaran WHERE albaran=1")))
    End Sub

    <Fact>
    Public Sub ImportarCatalogo2022()
        ' The families are emptied first, so the count after the import holds only what the import
        ' wrote.
        Ejecutar("DELETE FROM FamiliasCatalogo2013")
        ' An OTC000A row already present with aportesergas 1, which the import has to replace.
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo, aportesergas) VALUES ('OTC000A', 'ANTIGUO', 1)")

        Assert.Contains("Importación finalizada", Herramienta(Principal.MenuImportarCatalogo).Single)
        ' The import writes 6 families, 10 catalogue rows and one ficha for each of those rows.
        Assert.Equal(6, CInt(Leer("SELECT COUNT(*) FROM FamiliasCatalogo2013")))
        Assert.Equal(10, CInt(Leer("SELECT COUNT(*) FROM Catalogo2013")))
        Assert.Equal(10, CInt(Leer("SELECT COUNT(*) FROM FichaTecnica")))
        ' The code is subgrupo and tipogrupo without spaces; the row there before is replaced.
        Assert.Equal("SOPORTE LUMBOSACRO ELÁSTICO", CStr(Leer("SELECT articulo FROM Catalogo2013 WHERE codigoarticulo='OTC000A'")))
        ' The replaced row now has the imported share, 45,08.
        Assert.Equal(45.08, CDbl(Leer("SELECT aportesergas FROM Catalogo2013 WHERE codigoarticulo='OTC000A'")))
        Assert.Equal(10, CInt(Leer("SELECT codigoiva FROM Catalogo2013 WHERE codigoarticulo='SRM020A'")))
        Assert.Equal(30.0, CDbl(Leer("SELECT aporteusuario FROM Catalogo2013 WHERE codigoarticulo='SRM020A'")))
        Assert.Equal("SI", CStr(Leer("SELECT tejidoplano FROM Catalogo2013 WHERE codigoarticulo='OTC010B'")))
        ' detallesimporte is stored as text with a dot for thousands, a decimal comma and the euro
        ' sign.
        Assert.Equal("1.100,00 €", CStr(Leer("SELECT detallesimporte FROM Catalogo2013 WHERE codigoarticulo='PMS010B'")))
        Assert.Contains("ORTESIS DE RODILLA ARTICULADA", CStr(Leer("SELECT fichatecnica FROM FichaTecnica WHERE codigoarticulo='OMI020A'")))
    End Sub
End Class
