' The Access engine stand-in (stubs/AccessEngine, SQLite underneath), reached as the program
' reaches it: Module1's helpers on ConexionSql, opened with the program's connection string on
' Ortopedias.accdb beside the program, and Inicio's button for DAO. Each test makes a new database
' with Inicio and its own tables with Access DDL.
Imports System.IO
Imports System.Windows.Forms

Public Class MotorAccessTests
    Implements IDisposable

    ''' <summary>
    ''' The database file the program opens beside its executable; the constructor deletes it before
    ''' each test and Dispose deletes it after, so no rows pass from one test to the next.
    ''' </summary>
    Private Shared ReadOnly Ruta As String = Path.Combine(Application.StartupPath, "Ortopedias.accdb")
    ''' <summary>
    ''' ActualizarConcellos reads this file, and Dispose deletes it together with the database.
    ''' </summary>
    Private Shared ReadOnly RutaConcellos As String = Path.Combine(Application.StartupPath, "Concellos.accdb")

    Public Sub New()
        PrepararCarpeta()
        ' Deleted first so that Inicio's button finds no file and creates one; the next line
        ' expects that click to write nothing to the console.
        File.Delete(Ruta)
        Assert.Equal("", PulsarCrearBaseDeDatos())
        ' Opens ConexionSql on the new file; every Module1 helper in these tests goes through that
        ' one shared connection.
        AbrirConexion()
        ' A shared setting of the program, set here so each test starts from the same value
        ' whatever an earlier test left in it.
        ActualizarStockSergas = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closed before the delete so that the database file is no longer held open.
        ConexionSql.Close()
        File.Delete(Ruta)
        File.Delete(RutaConcellos)
    End Sub

    ''' <summary>Clicks Inicio's button with the console redirected, and gives back what it wrote.</summary>
    Private Shared Function PulsarCrearBaseDeDatos() As String
        Dim Salida As New StringWriter
        Dim Antes As TextWriter = Console.Out, AntesIn As TextReader = Console.In
        Console.SetOut(Salida)
        ' Console.In gets an empty reader, so any read the click makes sees end of input at once
        ' instead of waiting for a key.
        Console.SetIn(New StringReader(""))
        Try
            Using Formulario As New Inicio()
                ' Shown first because PerformClick raises Click only on a button that can be
                ' selected, and that needs its form to be visible.
                Formulario.Show()
                Formulario.BotonCrearBaseDatos.PerformClick()
            End Using
        Finally
            ' Restored in Finally so a click that throws still leaves the real console for the
            ' tests that follow.
            Console.SetOut(Antes)
            Console.SetIn(AntesIn)
        End Try
        Return Salida.ToString
    End Function

    Private Shared Sub CrearArticulos()
        ' The test's own Articulos table in Access DDL: a TEXT(20) key, three more codes, DOUBLE
        ' stocks defaulting to 0 and a YESNO recuento.
        Ejecutar("CREATE TABLE Articulos (codigoarticulo TEXT(20) PRIMARY KEY, codigo1 TEXT(20), codigo2 TEXT(20), codigo3 TEXT(20), " &
                 "articulo TEXT(100), stockactual DOUBLE DEFAULT 0, stockminimo DOUBLE DEFAULT 0, stockmaximo DOUBLE DEFAULT 0, recuento YESNO)")
    End Sub

    <Fact>
    Public Sub InicioCreaLaBaseDeDatosUnaVezYLaRechazaLaSegunda()
        Assert.True(File.Exists(Ruta))
        ' The size is kept so the second click can be shown to leave the file untouched rather
        ' than rebuild it.
        Dim Tamano As Long = New FileInfo(Ruta).Length
        Assert.Equal("Database already exists.", PulsarCrearBaseDeDatos())
        Assert.Equal(Tamano, New FileInfo(Ruta).Length)
    End Sub

    <Fact>
    Public Sub AbrirUnFicheroQueNoExisteLanzaOleDbExceptionYNoLoCrea()
        File.Delete(RutaConcellos)
        ' The exception class named System.Data.OleDb.OleDbException is declared in Module1's
        ' assembly, so it is caught as any Exception and then checked by full name and by
        ' assembly.
        Dim Excepcion As Exception = Assert.ThrowsAny(Of Exception)(Sub() ActualizarConcellos())
        Assert.Equal("System.Data.OleDb.OleDbException", Excepcion.GetType.FullName)
        Assert.Same(GetType(Module1).Assembly, Excepcion.GetType.Assembly)
        ' The failed open must not leave a new, empty Concellos.accdb behind.
        Assert.False(File.Exists(RutaConcellos))
    End Sub

    <Fact>
    Public Sub DevolverStockTotalSumaStocksEscritosComoTextoEsEsYSoloLosDeRecuentoTrue()
        CrearArticulos()
        ' With no rows the total is 0, not an error.
        Assert.Equal(0.0, DevolverStockTotal())
        ' As the program writes them: text with a decimal comma, VB Booleans and 0/1 as Yes/No.
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, stockactual, recuento) VALUES ('000001', 'MULETA', '12,5000', " & True & ")")
        ' Positional ? parameters take the code, the name and CStr(2.25), whose decimal separator
        ' follows the current culture; recuento is written as 1.
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, stockactual, recuento) VALUES (?, ?, ?, 1)", "000002", "FAJA", CStr(2.25))
        ' Row 000003 has recuento False, so its 100 must stay out of the total.
        Ejecutar("INSERT INTO Articulos (codigoarticulo, articulo, stockactual, recuento) VALUES ('000003', 'SILLA', '100', " & False & ")")
        ' The stock is overwritten with the text '3,5000', which must be read back as 3.5.
        Ejecutar("UPDATE Articulos SET stockactual='3,5000' WHERE codigoarticulo='000001'")
        ' Only rows with recuento true count: 3.5 from 000001 plus 2.25 from 000002 gives 5.75,
        ' and the 100 of 000003 is left out.
        Assert.Equal(5.75, DevolverStockTotal())
        ' The short code "1" finds the row stored as 000001, and its updated stock 3.5 comes back.
        Assert.Equal(3.5, DevolverStock("1"))
    End Sub

    <Fact>
    Public Sub ContarCodigosYDevolverStockAtanParametrosPorPosicionSinDistinguirMayusculasNiAcentos()
        CrearArticulos()
        Ejecutar("INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, stockactual, recuento) VALUES ('000123', 'X', 'AB-1', '', 'RODILLERA', 4, True)")
        Ejecutar("INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, stockactual, recuento) VALUES ('000124', '', '', 'CÓDIGO Ñ', 'TOBILLERA', 9, False)")
        ' "123" finds the row 000123; the second argument is False here, while at the end of the
        ' test True makes the count find a row that exists only in Catalogo2013.
        Assert.Equal(1L, ContarCodigos("123", False, True))
        ' Lowercase "ab-1" still matches codigo2 'AB-1'.
        Assert.Equal(1L, ContarCodigos("ab-1", False, True))
        ' "codigo ñ" matches codigo3 'CÓDIGO Ñ': the accented Ó compares equal to a plain o.
        Assert.Equal(1L, ContarCodigos("codigo ñ", False, False))
        ' Ñ and N are not treated as equal, so "codigo n" counts nothing.
        Assert.Equal(0L, ContarCodigos("codigo n", False, False))
        Assert.Equal(0L, ContarCodigos("124", False, True))
        ' The stock of 000123 is found through codigo2 regardless of case.
        Assert.Equal(4.0, DevolverStock("Ab-1"))
        ' A code that matches no row gives 0 rather than an error.
        Assert.Equal(0.0, DevolverStock("999"))
        Ejecutar("CREATE TABLE Catalogo2013 (codigoarticulo TEXT(20) PRIMARY KEY, articulo TEXT(255))")
        Ejecutar("INSERT INTO Catalogo2013 (codigoarticulo, articulo) VALUES ('OTC000A', 'SOPORTE')")
        ' OTC000A exists only in Catalogo2013, so this count of 1 comes from that table, found
        ' with a lowercase code.
        Assert.Equal(1L, ContarCodigos("otc000a", True, False))
    End Sub

    <Fact>
    Public Sub LeerCamposYGuardarCamposLeenPorPosicionYBuscanLaTablaSinMayusculas()
        ' One row per table and field, keyed on both columns.
        Ejecutar("CREATE TABLE Grids (Tabla TEXT(50), Campo TEXT(50), Ancho SHORT, Visible YESNO, PRIMARY KEY (Tabla, Campo))")
        Ejecutar("INSERT INTO Grids (Tabla, Campo, Ancho, Visible) VALUES ('FormaPago', 'codigopago', 75, True)")
        ' Ancho is written as the text '120' and Visible is left null; LeerCampos must turn them
        ' into 120S and False.
        Ejecutar("INSERT INTO Grids (Tabla, Campo, Ancho) VALUES ('FormaPago', 'descripcion', '120')")
        Dim Campos() As ColumnaGrid = Nothing
        ' The table name in lowercase and with a trailing space still finds the 'FormaPago' rows.
        LeerCampos("formapago ", Campos)
        Assert.Equal(2, Campos.Length)
        ' The fields come back in the order shown: codigopago, then descripcion.
        Assert.Equal({"codigopago", "descripcion"}, Campos.Select(Function(c) c.NombreCampo))
        Assert.Equal({75S, 120S}, Campos.Select(Function(c) c.AnchoCampo))
        Assert.Equal({True, False}, Campos.Select(Function(c) c.CampoVisible))
        Campos(1).AnchoCampo = 200
        ' Saved under the name in capitals and read back under a third spelling, so the update has
        ' to reach the same rows.
        GuardarCampos("FORMAPAGO", Campos)
        Campos = Nothing
        LeerCampos("FormaPago", Campos)
        Assert.Equal(200S, Campos(1).AnchoCampo)
    End Sub

    <Fact>
    Public Sub CargarParametrosLeeSiNoEscritosComoNumerosYComoTrueFalse()
        ' Only the Configuracion columns are made, and the table starts empty, so the first load
        ' must insert the default row.
        Ejecutar("CREATE TABLE Configuracion (version TEXT(20), serie TEXT(2), serief TEXT(2), ejercicioactual SHORT, codigoiva BYTE, " &
                 "albaranautomatico YESNO, modificarfacturas YESNO, usarcalendarios YESNO, usarserie YESNO, usarserief YESNO, seguridad YESNO, " &
                 "usarporcentaje YESNO, articuloautomatico YESNO, facturaautomatica YESNO, tickettpv YESNO, gridsensible YESNO, pvp YESNO, " &
                 "usarsergaspordefecto YESNO, pedirusuario YESNO, usarmifactura YESNO, usarstocksergas YESNO, ivaventas YESNO, " &
                 "decimales BYTE, ruta TEXT(100), porcentaje BYTE, ivacompras BYTE, puesto LONG, actividad BYTE, impresora_t TEXT(100), fechastock DATETIME)")
        ' The first call finds no row and writes the default one with 0, 1 and 10 in the Yes/No columns.
        CargarParametros()
        ' The second call reads the row that the first call wrote.
        CargarParametros()
        ' The Yes/No settings come back as one bit set: 1 + 2 + 4 + 16 + 32 + 512 + 1024 = 1591.
        Assert.Equal(1L Or 2 Or 4 Or 16 Or 32 Or 512 Or 1024, Parametros)
        ' These five values are the ones the default row is read back with.
        Assert.Equal("A", SerieUsada)
        Assert.Equal("", SeriefUsada)
        Assert.Equal("C:\", RutaCopia)
        Assert.Equal(2014, EjercicioActual)
        Assert.Equal(CByte(20), PorcentajeUsado)
        Assert.True(SergasPorDefecto)
        Assert.False(PedirPassword)
        ' Configuracion's form writes VB Booleans into the text of its UPDATE.
        Ejecutar("UPDATE Configuracion SET seguridad=" & True & ", pvp=" & False & ", usarserief=" & True & ", serief='B'")
        ' After the update the expected set loses 512 and gains 256 and 2048: 1 + 2 + 4 + 16 + 32
        ' + 256 + 1024 + 2048 = 3383.
        CargarParametros()
        Assert.Equal(1L Or 2 Or 4 Or 16 Or 32 Or 256 Or 1024 Or 2048, Parametros)
        Assert.Equal("B", SeriefUsada)
    End Sub

    <Fact>
    Public Sub ActualizarConcellosCopiaConcellosAccdbYBuscarAreaConcelloIgnoraMayusculasYAcentos()
        ' A row of the test's own, VELLO, which the copy from Concellos.accdb must remove.
        Ejecutar("CREATE TABLE Concellos (concello TEXT(100) PRIMARY KEY, codigoarea BYTE)")
        Ejecutar("INSERT INTO Concellos (concello, codigoarea) VALUES ('VELLO', 9)")
        ActualizarConcellos()
        ' A second run empties the table first (DELETE * FROM), so nothing is copied twice.
        ActualizarConcellos()
        ' VELLO has no area any more, so the area part is empty and only " - " and the name come
        ' back.
        Assert.Equal(" - VELLO", BuscarAreaConcello("VELLO"))
        ' The area 01 is found for A BAÑA in capitals or in lower case, and the name is returned
        ' as it was given, not as it is stored.
        Assert.Equal("01 - A BAÑA", BuscarAreaConcello("A BAÑA"))
        Assert.Equal("01 - a baña", BuscarAreaConcello("a baña"))
        Assert.Equal("01 - Arzua", BuscarAreaConcello("Arzua"))
        ' A BANA, with N in place of Ñ, finds nothing.
        Assert.Equal(" - A BANA", BuscarAreaConcello("A BANA"))
        ' One concello of each of the seven areas.
        Dim Concellos() As String = {"SANTIAGO DE COMPOSTELA", "FERROL", "A CORUÑA", "PONTEVEDRA", "VIGO", "LUGO", "OURENSE"}
        For Area As Integer = 1 To 7
            ' Format(Area, "00") pads to two digits, and index Area - 1 picks the name: Area 3
            ' gives "03 - A CORUÑA".
            Assert.Equal(Format(Area, "00") & " - " & Concellos(Area - 1), BuscarAreaConcello(Concellos(Area - 1)))
        Next
    End Sub

End Class
