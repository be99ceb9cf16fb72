' Shared helpers and global state for a desktop sales and stock program that runs on an Access
' database through OLE DB. Public fields hold settings, the current user, technician and company
' data. CargarVersion, CargarParametros and CargarTituloyOtros fill these fields from the
' Configuracion and Empresa tables, and the title built by CargarTituloyOtros includes Version, so
' CargarVersion must run first. Every query goes through the shared ConexionSql connection.
' Lookups by article code match the six-digit padded code against codigoarticulo and the raw code
' against codigo1 to codigo3. ComprobarDatosMinimos seeds default rows into empty tables, and the
' remaining functions parse, format or check text or append to text files next to the executable.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.IO
Imports itextsharp
Imports itextsharp.text
Imports itextsharp.text.pdf

Module Module1

    ''' <summary>
    ''' Connection shared by every query in this module except ActualizarConcellos; none of these
    ''' methods opens or closes it, so it must already be open before any of them runs.
    ''' </summary>
    Public ConexionSql As OleDbConnection
    Public MiCultura As Globalization.CultureInfo
    ''' <summary>
    ''' Number pattern with four decimals, matching DecimalesUsados; the two describe the same
    ''' precision and change together.
    ''' </summary>
    Public MiFormato As String = "0.0000"
    Public DecimalesUsados As Byte = 4
    ''' <summary>
    ''' Total stock seen by the previous DevolverStockTotal call. It stays zero until that function
    ''' first runs, and while it is zero the change warning is off.
    ''' </summary>
    Public StockAnterior As Double
    ''' <summary>
    ''' Series prefixes set by CargarParametros from serie and serief; each is empty when its
    ''' usarserie or usarserief flag is off.
    ''' </summary>
    Public SerieUsada, SeriefUsada As String
    Public EjercicioActual As Integer
    ''' <summary>
    ''' IvaUsado and PorcentajeUsado come from Configuracion in CargarParametros; when that table is
    ''' empty they default to 10 and 20.
    ''' </summary>
    Public IvaUsado, PorcentajeUsado, ActividadUsada As Byte
    Public IvaMinusvalia As Byte = 4
    Public Busqueda, DevolucionBusqueda As Long
    Public FechaGeneracion, CodigoBuscado, CodigoProductoActual As String
    ''' <summary>
    ''' Parametros is a bit mask built in CargarParametros, with one bit for each Configuracion flag
    ''' from 1 (modificarfacturas) to 2048 (usarserief).
    ''' </summary>
    Public VentanasAbiertas, Parametros As Long
    Public CodigoOrtopedia As String
    Public SeccionActual As Integer
    Public SergasPorDefecto, UsarCatalogo, UsarMiFactura As Boolean
    ''' <summary>
    ''' These are Byte fields, so the user codes and permissions they hold must lie between 0 and
    ''' 255.
    ''' </summary>
    Public Permisos, CodigoUsuarioActual As Byte
    Public UsuarioActual As String
    Public CodigoClienteActual As Integer
    ''' <summary>
    ''' CodigoTecnicoActual and TecnicoActual are set together by CargarTecnico; when no technician
    ''' is found they get code 0 and the text " SIN TECNICO".
    ''' </summary>
    Public CodigoTecnicoActual As Byte, CodigoMedicoActual As Integer
    Public TecnicoActual As String
    ''' <summary>
    ''' Copied from the current technician right after CargarTituloyOtros loads the company's
    ''' codigovendedor; later CargarTecnico calls in this module do not change it.
    ''' </summary>
    Public CodigoTecnicoPorDefecto As Byte
    Public TecnicoPorDefecto As String
    Public Version As String
    Public ImprimirFacturaSergas, tmp_titor, PedirPassword As Boolean
    ''' <summary>
    ''' ProvinciaOrtopedia, AreaOrtopedia and ConcelloOrtopedia are set by CargarTituloyOtros;
    ''' AreaOrtopedia is the Concellos codigoarea of ConcelloOrtopedia.
    ''' </summary>
    Public ProvinciaOrtopedia As String
    Public AreaOrtopedia As Byte
    ''' <summary>
    ''' RutaCopia is filled from Configuracion.ruta in CargarParametros.
    ''' </summary>
    Public ConcelloOrtopedia, RutaCopia As String
    Public UsoFichaTecnica As Boolean
    Public UsarAlbaranEnBlanco As Boolean
    ''' <summary>
    ''' When True, DevolverStockTotal warns about a change of more than ten units in total stock
    ''' between calls.
    ''' </summary>
    Public ActualizarStockSergas As Boolean
    ''' <summary>
    ''' tmp_impresora_tickets holds Configuracion.impresora_t; it is empty when that column is null
    ''' or when the configuration row had to be created.
    ''' </summary>
    Public tmp_gardador, tmp_clientebuscado, tmp_bic_re, tmp_banco_re, tmp_cuenta_re, tmp_impresora_tickets, tmp_reutilizable As String
    Public tmp_Impresion, tmp_tipo_albaran As Byte
    Public tmp_tiene_representante, tmp_devolucion_re As Boolean

    ''' <summary>
    ''' A Byte enum numbered from zero, so Enero is 0 and Diciembre is 11, one less than the month
    ''' numbers ConvierteMes expects.
    ''' </summary>
    Public Enum Mes As Byte
        Enero
        Febrero
        Marzo
        Abril
        Mayo
        Junio
        Julio
        Agosto
        Septiembre
        octubre
        Noviembre
        Diciembre
    End Enum

    ''' <summary>
    ''' Splits one string of raw card data. The 14 characters from position 14 become the card
    ''' number, and up to 43 characters from position 33 hold the name and two surnames separated by
    ''' "¡". The results go back to the caller through the ByRef arguments.
    ''' </summary>
    Public Sub LeerTarjeta(ByVal tmp_datostarjeta As String, ByRef tmp_nom As String, ByRef tmp_ape1 As String, ByRef tmp_ape2 As String, ByRef tmp_tarjeta As String)
        tmp_tarjeta = Mid(tmp_datostarjeta, 14, 14)
        tmp_datostarjeta = Mid(tmp_datostarjeta, 33, 43)
        Dim car As String, tmp_tamano, x, quiero As Integer
        Dim Separador As Char = "¡"
        tmp_tamano = Len(tmp_datostarjeta)
        tmp_nom = ""
        tmp_ape1 = ""
        tmp_ape2 = ""
        quiero = 1
        ' Each separator moves to the next field, so two separators in a row leave a field empty,
        ' and characters after the third field are dropped. For "N¡A1¡A2  " the fields are "N",
        ' "A1" and "A2  ".
        For x = 1 To tmp_tamano
            car = Mid(tmp_datostarjeta, x, 1)
            If quiero = 1 And car <> Separador Then
                tmp_nom = tmp_nom & car
            ElseIf quiero = 2 And car <> Separador Then
                tmp_ape1 = tmp_ape1 & car
            ElseIf quiero = 3 And car <> Separador Then
                tmp_ape2 = tmp_ape2 & car
            Else
                quiero = quiero + 1
            End If
        Next x
        ' Only the last field is trimmed; the name and first surname keep any spaces they contain.
        tmp_ape2 = Trim(tmp_ape2)
    End Sub

    ''' <summary>
    ''' Maps an area code from 1 to 7 to the city name of that area, the same numbering
    ''' ComprobarDatosMinimos uses when it seeds Areas; any other code returns an empty string.
    ''' </summary>
    Public Function CargarXerencia(ByVal tmp_codigoarea As Integer) As String

        CargarXerencia = ""

        Select Case tmp_codigoarea
            Case 1
                CargarXerencia = "SANTIAGO"
            Case 2
                CargarXerencia = "FERROL"
            Case 3
                CargarXerencia = "A CORUÑA"
            Case 4
                CargarXerencia = "PONTEVEDRA"
            Case 5
                CargarXerencia = "VIGO"
            Case 6
                CargarXerencia = "LUGO"
            Case 7
                CargarXerencia = "OURENSE"
        End Select

    End Function

    ''' <summary>
    ''' Turns a text flag into one bit of Parametros: "True" gives Numero and "False" gives 0. CBool
    ''' also accepts numeric text, where any nonzero value counts as True; other text raises an
    ''' InvalidCastException.
    ''' </summary>
    Public Function ParametroDevuelto(ByVal ValorBooleano As String, ByVal Numero As Long) As Long

        If CBool(ValorBooleano) Then
            Return Numero
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Pads purely numeric codes of up to six characters with leading zeros, so "123" becomes
    ''' "000123". Longer codes and non-numeric codes such as "A12" come back unchanged.
    ''' </summary>
    Public Function CodigoArticuloFormateado(ByVal tmp_codigo As String) As String

        If IsNumeric(tmp_codigo) And Len(tmp_codigo) <= 6 Then
            Dim tmp_codnum As Integer = CInt(tmp_codigo)
            CodigoArticuloFormateado = Format(tmp_codnum, "000000")
        Else
            CodigoArticuloFormateado = tmp_codigo
        End If

    End Function

    ''' <summary>
    ''' Counts the articles that match a code. With Del_Sergas set, the raw code is looked up in
    ''' Catalogo2013 only. Otherwise an Articulos row matches when codigoarticulo equals the padded
    ''' code or any of codigo1 to codigo3 equals the raw code, and inventariable further limits the
    ''' count to rows with recuento set.
    ''' </summary>
    Public Function ContarCodigos(ByVal CodigoArticulo As String, ByVal Del_Sergas As Boolean, ByVal inventariable As Boolean) As Long

        Dim SQL As String
        Dim CodigoFormateado As String = CodigoArticuloFormateado(CodigoArticulo)

        If Del_Sergas Then
            SQL = "SELECT COUNT(codigoarticulo) FROM Catalogo2013 WHERE codigoarticulo=?"
        Else
            SQL = "SELECT COUNT(codigoarticulo) FROM Articulos WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?)"
            If inventariable Then
                SQL &= " AND recuento=true"
            End If

        End If

        ' OLE DB parameters are positional: each ? is filled in the order AddWithValue is called
        ' and the names are ignored, so the order below must follow the ? marks in SQL.
        Dim micomando As New OleDbCommand(SQL, ConexionSql)

        If Del_Sergas Then
            micomando.Parameters.AddWithValue("@codigoarticulo", If(CodigoArticulo, ""))
        Else
            micomando.Parameters.AddWithValue("@codigoarticulo", If(CodigoFormateado, ""))
            micomando.Parameters.AddWithValue("@codigo1", If(CodigoArticulo, ""))
            micomando.Parameters.AddWithValue("@codigo2", If(CodigoArticulo, ""))
            micomando.Parameters.AddWithValue("@codigo3", If(CodigoArticulo, ""))
        End If

        ' ExecuteScalar returns an Object, and the late-bound conversion on return turns the count
        ' into a Long.
        Return micomando.ExecuteScalar()

    End Function

    ''' <summary>
    ''' Shows one message box about the stock of the first stock-counted article (recuento true)
    ''' that matches the code: below minimum, above maximum, or otherwise the current quantity.
    ''' Nothing is shown when no such article exists.
    ''' </summary>
    Public Sub RevisarStock(ByVal CodigoArticulo As String)

        Dim SQL As String
        Dim miDReader As OleDbDataReader
        Dim CodigoFormateado As String = CodigoArticuloFormateado(CodigoArticulo)

        SQL = "SELECT stockactual, stockminimo, stockmaximo FROM Articulos WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=true"
        Dim micomando As New OleDbCommand(SQL, ConexionSql)
        micomando.Parameters.AddWithValue("@codigoarticulo", If(CodigoFormateado, ""))
        micomando.Parameters.AddWithValue("@codigo1", If(CodigoArticulo, ""))
        micomando.Parameters.AddWithValue("@codigo2", If(CodigoArticulo, ""))
        micomando.Parameters.AddWithValue("@codigo3", If(CodigoArticulo, ""))
        Dim TitleBox As String

        miDReader = micomando.ExecuteReader()

        If miDReader.Read Then

            TitleBox = "Stock actual del producto con código " & CodigoArticulo & ": "

            ' The comparisons are strict, so a stock exactly equal to the minimum or the maximum
            ' counts as in range and shows the quantity message.
            If miDReader("stockminimo") > miDReader("stockactual") Then
                MsgBox("Stock por debajo del mínimo.")
            ElseIf miDReader("stockmaximo") < miDReader("stockactual") Then
                MsgBox("Stock por encima del maximo.")
            Else
                MsgBox(TitleBox & miDReader("stockactual") & " unds.")
            End If

        End If

        miDReader.Close()
        micomando.Dispose()

    End Sub

    ''' <summary>
    ''' Resolves any of an article's codes to its main codigoarticulo, using the same match as
    ''' RevisarStock and limited to stock-counted articles. When nothing matches, the user is told
    ''' and an empty result is returned, which callers must treat as not found.
    ''' </summary>
    Public Function DevolverCodigoFormateado(ByVal CodigoArticulo As String) As String

        Dim SQL As String
        Dim miDReader As OleDbDataReader
        Dim CodigoFormateado As String = CodigoArticuloFormateado(CodigoArticulo)

        SQL = "SELECT codigoarticulo FROM Articulos WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=true"

        Dim micomando As New OleDbCommand(SQL, ConexionSql)
        micomando.Parameters.AddWithValue("@codigoarticulo", If(CodigoFormateado, ""))
        micomando.Parameters.AddWithValue("@codigo1", If(CodigoArticulo, ""))
        micomando.Parameters.AddWithValue("@codigo2", If(CodigoArticulo, ""))
        micomando.Parameters.AddWithValue("@codigo3", If(CodigoArticulo, ""))
        miDReader = micomando.ExecuteReader()

        If miDReader.Read Then
            DevolverCodigoFormateado = miDReader("codigoarticulo")
        Else
            MsgBox("Producto no encontrado. " & CodigoArticulo)
            DevolverCodigoFormateado = ""
        End If

        miDReader.Close()
        micomando.Dispose()

    End Function

    ''' <summary>
    ''' Current stock of the first stock-counted article that matches the code. A missing article
    ''' reads as 0, the same as an article with no stock.
    ''' </summary>
    Public Function DevolverStock(ByVal CodigoArticulo As String) As Double

        Dim SQL As String
        Dim miDReader As OleDbDataReader
        Dim CodigoFormateado As String = CodigoArticuloFormateado(CodigoArticulo)

        SQL = "SELECT stockactual FROM Articulos WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=true"
        Dim micomando As New OleDbCommand(SQL, ConexionSql)
        micomando.Parameters.AddWithValue("@codigoarticulo", If(CodigoFormateado, ""))
        micomando.Parameters.AddWithValue("@codigo1", If(CodigoArticulo, ""))
        micomando.Parameters.AddWithValue("@codigo2", If(CodigoArticulo, ""))
        micomando.Parameters.AddWithValue("@codigo3", If(CodigoArticulo, ""))
        miDReader = micomando.ExecuteReader()

        If miDReader.Read Then
            DevolverStock = miDReader("stockactual")
        Else
            DevolverStock = 0
        End If

        miDReader.Close()
        micomando.Dispose()

    End Function

    ''' <summary>
    ''' Sums stockactual over all stock-counted articles and keeps the total in StockAnterior. For
    ''' example, with ActualizarStockSergas on, a previous total of 100 followed by 113 shows a
    ''' change of 13, while 108 shows nothing.
    ''' </summary>
    Public Function DevolverStockTotal() As Double

        Dim SQL As String
        Dim miDReader As OleDbDataReader
        Dim Stock As Double = 0

        SQL = "SELECT SUM(stockactual) AS Total FROM Articulos WHERE recuento=true"

        Dim micomando As New OleDbCommand(SQL, ConexionSql)
        miDReader = micomando.ExecuteReader()

        If miDReader.Read Then

            ' SUM over no matching rows returns null, which IsNumeric rejects, so the total
            ' becomes 0.
            If IsNumeric(miDReader("Total")) Then
                Stock = miDReader("Total")
            Else
                Stock = 0
            End If

            DevolverStockTotal = Stock
        Else
            DevolverStockTotal = 0
        End If

        miDReader.Close()

        ' Because StockAnterior starts at 0, the first call only records the total and never
        ' warns. A jump of more than ten units in either direction triggers the message.
        If ActualizarStockSergas And StockAnterior > 0.0 Then
            If Math.Abs(Stock - StockAnterior) > 10.0 Then
                MsgBox("Ha cambiado el stock en " & CStr(Stock - StockAnterior) & " unidades después de la última operación.")
            End If
        End If

        ' Recorded whether or not a warning was shown or the flag is on, so the next comparison
        ' always uses this call's total.
        StockAnterior = Stock

        micomando.Dispose()

    End Function

    ''' <summary>
    ''' Reads version from the first Configuracion row into Version; with no row, Version keeps its
    ''' previous value.
    ''' </summary>
    Public Sub CargarVersion()
        Dim micomando As OleDbCommand
        Dim miDReader As OleDbDataReader
        Dim SQL As String

        SQL = "SELECT version FROM Configuracion"
        micomando = New OleDbCommand(SQL, ConexionSql)
        miDReader = micomando.ExecuteReader()
        If miDReader.Read Then
            Version = CStr(miDReader("version"))
        End If
        miDReader.Close()
        micomando.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the first Configuracion row into the global settings and packs its boolean columns
    ''' into the Parametros bit mask. For example, modificarfacturas and usarserie both true give 1
    ''' Or 16 = 17. If the table is empty, a default row is inserted and the matching globals are
    ''' set directly. In that branch Parametros stays 0, and EjercicioActual, RutaCopia and
    ''' SeriefUsada keep their old values.
    ''' </summary>
    Public Sub CargarParametros()
        Dim miDReader As OleDbDataReader, micomando As OleDbCommand
        Dim SQL As String

        SQL = "SELECT * FROM Configuracion"
        ' Reset first so that flags from an earlier call do not carry over into the new mask.
        Parametros = 0
        micomando = New OleDbCommand(SQL, ConexionSql)
        miDReader = micomando.ExecuteReader()
        If miDReader.Read Then
            If miDReader("usarserie") = True Then
                SerieUsada = miDReader("serie").ToString
            Else
                SerieUsada = ""
            End If
            If miDReader("usarserief") = True Then
                SeriefUsada = miDReader("serief").ToString
            Else
                SeriefUsada = ""
            End If
            ' Each flag has its own power of two, so Or never mixes them; to read a setting back,
            ' test Parametros And its value, for example Parametros And 64 for tickettpv.
            Parametros = Parametros Or ParametroDevuelto(miDReader("modificarfacturas").ToString, 1)
            Parametros = Parametros Or ParametroDevuelto(miDReader("albaranautomatico").ToString, 2)
            Parametros = Parametros Or ParametroDevuelto(miDReader("articuloautomatico").ToString, 4)
            Parametros = Parametros Or ParametroDevuelto(miDReader("facturaautomatica").ToString, 8)
            Parametros = Parametros Or ParametroDevuelto(miDReader("usarserie").ToString, 16)
            Parametros = Parametros Or ParametroDevuelto(miDReader("usarporcentaje").ToString, 32)
            Parametros = Parametros Or ParametroDevuelto(miDReader("tickettpv").ToString, 64)
            Parametros = Parametros Or ParametroDevuelto(miDReader("gridsensible").ToString, 128)
            Parametros = Parametros Or ParametroDevuelto(miDReader("seguridad").ToString, 256)
            Parametros = Parametros Or ParametroDevuelto(miDReader("pvp").ToString, 512)
            Parametros = Parametros Or ParametroDevuelto(miDReader("ivaventas").ToString, 1024)
            Parametros = Parametros Or ParametroDevuelto(miDReader("usarserief").ToString, 2048)
            ' These assignments rely on implicit conversion. Numeric text becomes an Integer or
            ' Byte, PorcentajeUsado and IvaUsado must fit 0 to 255, and a null in any Boolean
            ' column below raises an exception.
            EjercicioActual = miDReader("ejercicioactual").ToString
            RutaCopia = miDReader("ruta").ToString
            PorcentajeUsado = miDReader("porcentaje")
            IvaUsado = miDReader("codigoiva").ToString
            SergasPorDefecto = miDReader("usarsergaspordefecto")
            PedirPassword = miDReader("pedirusuario")
            UsarMiFactura = miDReader("usarmifactura")
            UsarAlbaranEnBlanco = miDReader("usarcalendarios")
            ActualizarStockSergas = miDReader("usarstocksergas")
            If Not IsDBNull(miDReader("impresora_t")) Then
                tmp_impresora_tickets = CStr(miDReader("impresora_t"))
            Else
                tmp_impresora_tickets = ""
            End If
        Else
            ' The reader must be closed before the same command runs the insert, because ADO.NET
            ' does not let a connection run another command while a reader on it is open.
            miDReader.Close()
            ' The globals set after this insert repeat its values for porcentaje, pedirusuario,
            ' usarsergaspordefecto, usarmifactura, serie, codigoiva, usarcalendarios,
            ' usarstocksergas and impresora_t, so changes to one must be made in both places.
            SQL = "INSERT INTO Configuracion  (version, serie, ejercicioactual, codigoiva, albaranautomatico, decimales, modificarfacturas, usarcalendarios, usarserie, seguridad, ruta, usarporcentaje, porcentaje, articuloautomatico, facturaautomatica, ivacompras, ivaventas, tickettpv, gridsensible, puesto, actividad, pvp, usarsergaspordefecto, pedirusuario, usarmifactura, usarstocksergas, impresora_t) VALUES   ('1.0', 'A', 2014, 10, 1, 2, 1, 0, 1, 0, 'C:\', 1, 20, 1, 0, 10, 10, 0, 0, 0, 0, 1, 1, 0, 1, 0,'')"
            micomando.CommandText = SQL
            micomando.ExecuteNonQuery()
            PorcentajeUsado = 20
            PedirPassword = False
            SergasPorDefecto = True
            UsarMiFactura = True
            SerieUsada = "A"
            IvaUsado = 10
            UsarAlbaranEnBlanco = False
            ActualizarStockSergas = False
            tmp_impresora_tickets = ""
        End If
        ' In the empty-table branch the reader is already closed, and closing it again has no
        ' effect.
        miDReader.Close()
        micomando.Dispose()
    End Sub

    Public Function NombreOrtopedia() As String
        ' Objetivo: Devolver el nombre de la Ortopedia

        Dim micomando As OleDbCommand
        Dim miDreader As OleDbDataReader
        Dim SQL As String

        SQL = "SELECT empresa FROM Empresa"
        micomando = New OleDbCommand(SQL, ConexionSql)

        miDreader = micomando.ExecuteReader

        ' Only the first Empresa row is read; with no rows the name is empty.
        If miDreader.Read Then
            NombreOrtopedia = miDreader.Item("empresa")
        Else
            NombreOrtopedia = ""
        End If

        miDreader.Close()
        micomando.Dispose()

    End Function

    ''' <summary>
    ''' Looks up a council by its exact name in Concellos and puts its area code, as two digits, in
    ''' front of it: area 5 and council X give "05 - X".
    ''' </summary>
    Public Function BuscarAreaConcello(ByVal tmp_concello As String) As String

        Dim SQL As String
        Dim tmp_codigo As String

        SQL = "SELECT codigoarea FROM Concellos WHERE concello=?"
        Dim micomando As New OleDbCommand(SQL, ConexionSql)
        micomando.Parameters.AddWithValue("@concello", If(tmp_concello, ""))

        tmp_codigo = Format(micomando.ExecuteScalar, "00")

        BuscarAreaConcello = tmp_codigo & " - " & tmp_concello

        micomando.Dispose()

    End Function

    ''' <summary>
    ''' Besides the title, this loads the company's province, council and code, sets the default
    ''' technician from codigovendedor, and finally stores the council's area in AreaOrtopedia. The
    ''' title uses razonsocial, or empresa when razonsocial is empty, followed by Version.
    ''' </summary>
    Public Function CargarTituloyOtros() As String
        ' Objetivo: Generar el título de las ventanas (NombreOrtopedia + Versión)

        Dim micomando As OleDbCommand
        Dim miDreader As OleDbDataReader
        Dim SQL As String, tmp_concello As String

        SQL = "SELECT * FROM Empresa"
        micomando = New OleDbCommand(SQL, ConexionSql)

        miDreader = micomando.ExecuteReader

        If miDreader.Read Then
            If miDreader("razonsocial") = "" Then
                CargarTituloyOtros = miDreader("empresa") & " - " & Version
            Else
                CargarTituloyOtros = miDreader("razonsocial") & " - " & Version
            End If
            ProvinciaOrtopedia = miDreader("provincia")
            tmp_concello = miDreader("concello")
            CodigoOrtopedia = miDreader("codigo")
            ' CargarTecnico sets CodigoTecnicoActual and TecnicoActual, which are then copied as
            ' the defaults; a code that is unknown or not a technician leaves " SIN TECNICO".
            CargarTecnico(miDreader("codigovendedor"))
            CodigoTecnicoPorDefecto = CodigoTecnicoActual
            TecnicoPorDefecto = TecnicoActual
            miDreader.Close()
        Else
            miDreader.Close()
            ComprobarDatosMinimos()
            CargarTituloyOtros = ""
            ProvinciaOrtopedia = "A CORUÑA"
            tmp_concello = "A CORUÑA"
            CodigoOrtopedia = "0"
            CodigoTecnicoPorDefecto = 0
            TecnicoPorDefecto = " SIN TECNICO"
        End If

        ' Runs after either branch. The scalar is converted to Byte, and a council missing from
        ' Concellos returns Nothing, which converts to area 0.
        SQL = "SELECT codigoarea FROM Concellos WHERE concello=?"
        micomando = New OleDbCommand(SQL, ConexionSql)
        micomando.Parameters.AddWithValue("@concello", If(tmp_concello, ""))
        AreaOrtopedia = micomando.ExecuteScalar

        ConcelloOrtopedia = tmp_concello

        micomando.Dispose()

    End Function

    ''' <summary>
    ''' Looks up a seller marked as technician by code and sets the current technician pair. The
    ''' code is a Long, so it is joined to the SQL as a plain number, and it must lie between 0 and
    ''' 255 to fit the Byte CodigoTecnicoActual.
    ''' </summary>
    Public Sub CargarTecnico(ByVal tmp_cod As Long)

        Dim miDReader As OleDbDataReader
        Dim SQL As String

        SQL = "SELECT nombretecnico FROM Vendedor WHERE tecnico=true AND codigovendedor=" & tmp_cod
        Dim micomando As New OleDbCommand(SQL, ConexionSql)
        miDReader = micomando.ExecuteReader

        If miDReader.Read Then
            CodigoTecnicoActual = tmp_cod
            TecnicoActual = miDReader(0)
        Else
            CodigoTecnicoActual = 0
            TecnicoActual = " SIN TECNICO"
        End If

        miDReader.Close()
        micomando.Dispose()

    End Sub

    ''' <summary>
    ''' Gives the four-digit year, then month and day. The "/" in the pattern is replaced by the
    ''' current culture's date separator.
    ''' </summary>
    Public Function LeerFecha(ByVal TmpFecha As Date) As String
        ' Objetivo: Devuelve la fecha para pasarla al ACCESS
        ' Input: Fecha
        ' Output: Cadena de Texto

        LeerFecha = Format(TmpFecha, "yyyy/MM/dd")

    End Function

    ''' <summary>
    ''' Month first, then day and four-digit year; as in LeerFecha, the separator follows the
    ''' current culture.
    ''' </summary>
    Public Function EscribirFecha(ByVal TmpFecha As Date) As String

        EscribirFecha = Format(TmpFecha, "MM/dd/yyyy")

    End Function

    ''' <summary>
    ''' The field is compared with the literal "True" only, so text such as "1" gives False.
    ''' </summary>
    Public Function ChequearCampo(ByVal Campo As String) As Boolean
        ' Objetivo: Valorar si el campo es un True o un False
        ' Input: Campo tipo VARCHAR que necesita ser chequeado
        ' Output: Valor Booleano.

        If Campo = "True" Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Converts a Boolean to 1 for True and 0 for False.
    ''' </summary>
    Public Function Booleano(ByVal A As Boolean) As Integer

        If A Then
            Booleano = 1
        Else
            Booleano = 0
        End If

    End Function

    ''' <summary>
    ''' The code in front of " - " in a family or section item; 0 when there is none.
    ''' </summary>
    Public Function CodigoCombo(ByVal Combo As ComboBox) As Integer
        ' For "12 - PLANTILLAS" the text before the first " - " is "12", which gives 12. "OTROS"
        ' has no separator and is not numeric, so it gives 0.
        Dim Texto As String = Trim(Split(Combo.Text & " - ", " - ")(0))
        If IsNumeric(Texto) Then Return CInt(Texto)
        Return 0
    End Function

    ''' <summary>
    ''' Text of a price or quantity box as a number; what is not a number counts as 0.
    ''' </summary>
    Public Function Numero(ByVal Texto As String) As Double
        ' IsNumeric and CDbl both follow the current culture, so the decimal separator in the text
        ' must be that culture's.
        If IsNumeric(Texto) Then Return CDbl(Texto)
        Return 0
    End Function

    ''' <summary>
    ''' One grid column as stored in the Grids table: field name, width and visibility.
    ''' </summary>
    Public Structure ColumnaGrid
        Dim NombreCampo As String
        Dim AnchoCampo As Short
        Dim CampoVisible As Boolean
    End Structure

    ''' <summary>
    ''' Fills Matriz with one entry per Grids row for the table and grows it by one element each
    ''' time. Columns are read by position (1 name, 2 width, 3 visibility), so the Grids column
    ''' order must match. When no row exists, Matriz is left exactly as it was passed in.
    ''' </summary>
    Public Sub LeerCampos(ByVal Tabla As String, ByRef Matriz() As ColumnaGrid)
        ' Objetivo: Leer el ancho y la visibilidad de las columnas de un grid
        ' Input: Nombre de la Tabla, Matriz ColumnaGrid que almacena el ancho y la visibilidad
        ' de los campos.  

        Dim miSqlConsultar As String
        Dim miComando As OleDbCommand
        Dim miDReader As OleDbDataReader
        Dim indice As Integer = 0

        miSqlConsultar = "SELECT * FROM Grids WHERE Tabla =?"

        miComando = New OleDbCommand(miSqlConsultar, ConexionSql)
        miComando.Parameters.AddWithValue("@tabla", Trim(Tabla))

        miDReader = miComando.ExecuteReader

        Do While miDReader.Read

            ReDim Preserve Matriz(indice)
            With Matriz(indice)
                .NombreCampo = miDReader.Item(1).ToString
                ' The width text must fit a Short, and the visibility text must be boolean or
                ' numeric; otherwise the conversion raises an exception.
                .AnchoCampo = CShort(miDReader.Item(2).ToString)
                .CampoVisible = CBool(miDReader.Item(3).ToString)
            End With

            indice = indice + 1

        Loop

        miDReader.Close()

    End Sub

    ''' <summary>
    ''' Writes each width back to Grids, matching rows by field name and table; an entry with no
    ''' Grids row changes nothing. Matriz must not be Nothing, because UBound fails on an array that
    ''' is Nothing.
    ''' </summary>
    Public Sub GuardarCampos(ByVal Tabla As String, ByRef Matriz() As ColumnaGrid)
        ' Objetivo: Grabar en la tabla GRIDS el ancho de las columnas cuando se cierra.
        ' Input: Nombre de la Tabla, Matriz ColumnaGrid que almacena el ancho de las columnas.

        Dim miSqlActualizar As String
        Dim miComando As OleDbCommand
        Dim i As Integer

        For i = 0 To UBound(Matriz)

            With Matriz(i)
                ' The width is a Short, so it is joined into the SQL text as a number, while the
                ' two strings are passed as parameters.
                miSqlActualizar = "UPDATE Grids SET Ancho=" & Matriz(i).AnchoCampo & " WHERE (Campo=? AND Tabla=?)"
            End With

            miComando = New OleDbCommand(miSqlActualizar, ConexionSql)
            miComando.Parameters.AddWithValue("@campo", If(Matriz(i).NombreCampo, ""))
            miComando.Parameters.AddWithValue("@tabla", If(Tabla, ""))

            miComando.ExecuteNonQuery()
            miComando.Dispose()

        Next i

    End Sub

    ''' <summary>
    ''' Shifts each character of Texto up by the code of the character at the same position in a
    ''' slice of Clave, taking Longitud characters from Posicion. Texto should be no longer than
    ''' that slice, because each character needs a partner. A sum of 255 or more wraps by
    ''' subtracting 255; for example "A" (65) with key "B" (66) gives Chr(131).
    ''' </summary>
    Public Function TextoEncriptado2(ByVal Clave As String, ByVal Longitud As Integer, ByVal Posicion As Integer, ByVal Texto As String) As String

        ' Clave is doubled only once. For example, a 10-character key with Posicion 8 and Longitud
        ' 5 needs 12 characters, so it becomes 20 characters long.
        If Len(Clave) < Posicion + Longitud Then Clave &= Clave

        Dim Resultado As String
        Dim i As Integer
        Dim ClaveUsada As String = Mid(Clave, Posicion, Longitud)

        Resultado = ""

        For i = 1 To Len(Texto)
            If Asc(Mid(Texto, i, 1)) + Asc(Mid(ClaveUsada, i, 1)) < 255 Then
                Resultado &= Chr(Asc(Mid(Texto, i, 1)) + Asc(Mid(ClaveUsada, i, 1)))
            Else
                Resultado &= Chr(Asc(Mid(Texto, i, 1)) + Asc(Mid(ClaveUsada, i, 1)) - 255)
            End If
        Next i

        Return Resultado

    End Function

    Public Function TextoEncriptado(ByVal Clave As String, ByVal Longitud As Integer, ByVal Posicion As Integer, ByVal Texto As String) As String

        Return Texto

    End Function

    ''' <summary>
    ''' Reverses TextoEncriptado2 when given the same Clave, Longitud and Posicion. Each key code is
    ''' subtracted, and 255 is added back when the result would be negative, so Chr(131) with key
    ''' "B" returns "A".
    ''' </summary>
    Public Function TextoDesencriptado(ByVal Clave As String, ByVal Longitud As Integer, ByVal Posicion As Integer, ByVal Texto As String) As String

        If Len(Clave) < Posicion + Longitud Then Clave &= Clave

        Dim Resultado As String
        Dim i As Integer
        Dim ClaveUsada As String = Mid(Clave, Posicion, Longitud)

        Resultado = ""

        For i = 1 To Len(Texto)
            If Asc(Mid(Texto, i, 1)) - Asc(Mid(ClaveUsada, i, 1)) >= 0 Then
                Resultado &= Chr(Asc(Mid(Texto, i, 1)) - Asc(Mid(ClaveUsada, i, 1)))
            Else
                Resultado &= Chr(Asc(Mid(Texto, i, 1)) - Asc(Mid(ClaveUsada, i, 1)) + 255)
            End If
        Next i

        Return Resultado

    End Function

    ''' <summary>
    ''' Normalises a DNI-style identity number. From non-numeric text, the letters A to Z and the
    ''' digits are collected separately, and the digits are padded to eight. If letters were given
    ''' and differ from the computed control letter, the input comes back unchanged. Otherwise the
    ''' result is the number with its letter, or the bare eight digits when tmp_numero is set.
    ''' tmp_error only decides whether the length messages are shown.
    ''' </summary>
    Public Function CalculaNif(ByVal Texto As String, ByVal tmp_error As Boolean, ByVal tmp_numero As Boolean) As String

        Dim i As Integer
        Dim Letras As String
        Dim Numeros As String = ""

        Letras = ""

        If Not IsNumeric(Texto) Then
            For i = 1 To Len(Texto)
                ' Only codes 65 to 90 after UCase count as letters, so accented letters and Ñ are
                ' dropped along with punctuation.
                If Asc(UCase(Mid(Texto, i, 1))) > 64 And Asc(UCase(Mid(Texto, i, 1))) < 91 Then
                    Letras &= UCase(Mid(Texto, i, 1))
                ElseIf IsNumeric(Mid(Texto, i, 1)) Then
                    Numeros &= Mid(Texto, i, 1)
                End If
            Next i
            ' Text with no digits becomes "0" and pads to eight zeros. Padding turns "123" into
            ' "00000123", while nine or more digits keep their length and are rejected below with
            ' an empty result.
            If Not IsNumeric(Numeros) Then Numeros = "0"
            Numeros = Format(CLng(Numeros), "00000000")
        Else
            Numeros = Format(CLng(Texto), "00000000")
            Letras = ""
        End If

        Select Case Len(Numeros)
            Case Is < 8
                If tmp_error Then MsgBox("Debe introducir al menos 8 dígitos para que el NIF sea válido.")
                Return ""
            Case Is > 8
                If tmp_error Then MsgBox("No puede introducir más de 8 dígitos para que el NIF sea válido.")
                Return ""
            Case Else
                ' For "12345678z" the letters are "Z" and Nif gives "12345678-Z"; they agree, so
                ' the formatted value is returned. "12345678A" disagrees and is returned as typed.
                ' All letters in the text count together, so "X1234567L" gives "XL", which never
                ' equals a single letter.
                If Right(Nif(Numeros), 1) <> Letras And Len(Letras) <> 0 Then
                    Return Texto
                Else
                    If Not tmp_numero Then
                        Return Nif(Numeros)
                    Else
                        Return Numeros
                    End If
                End If
        End Select

    End Function

    ''' <summary>
    ''' Splits a full name into a name and two surnames by counting space-separated words, with each
    ''' run of spaces counted once. With tmp_orden True the text reads name first. Two words give
    ''' one each to name and first surname; three words give one each to all three; four words give
    ''' the name two. Five or more words give the name two, the first surname the next two and the
    ''' second surname the rest. With tmp_orden False the pieces are taken from the other end, so
    ''' the name comes from the end of the text.
    ''' </summary>
    Public Sub DevolverNombre(ByVal Texto As String, ByRef tmp_nombre As String, ByRef tmp_apell1 As String, ByRef tmp_apell2 As String, ByVal tmp_orden As Boolean)

        Dim i, Indice As Integer
        Dim Palabras, Anterior As Byte
        ' Posiciones(0) is fixed at 1. Entries 1 to 4 hold the index of the first space of each
        ' gap, and the entry after the last gap holds the text length, so Posiciones(k) -
        ' Posiciones(k-1) measures a word plus its leading space.
        Dim Posiciones(5) As Byte

        Texto = Trim(Texto)
        Palabras = 1
        Posiciones(0) = 1
        Indice = 1

        For i = 1 To Len(Texto)
            If Asc(Mid(Texto, i, 1)) = 32 Then
                If Anterior <> 32 Then
                    Posiciones(Indice) = i
                    Indice = Indice + 1
                    Palabras = Palabras + 1
                End If
                Anterior = 32
                ' The scan stops after four gaps, so a text of six or more words is handled as
                ' five, with the remainder in the last piece.
                If Indice = 5 Then
                    Exit For
                End If
            Else
                Anterior = 0
            End If
        Next i

        Posiciones(Indice) = Len(Texto)

        Select Case Palabras
            Case Is < 2
                tmp_nombre = Trim(Texto)
                tmp_apell1 = ""
                tmp_apell2 = ""
            Case Is < 3
                If tmp_orden Then
                    tmp_nombre = Trim(Left(Texto, Posiciones(1)))
                    tmp_apell1 = Trim(Right(Texto, Posiciones(2) - Posiciones(1)))
                    tmp_apell2 = ""
                Else
                    tmp_nombre = Trim(Right(Texto, Posiciones(2) - Posiciones(1)))
                    tmp_apell1 = Trim(Left(Texto, Posiciones(1)))
                    tmp_apell2 = ""
                End If
            ' Example with tmp_orden True: "AA BB CC" has gaps at 3 and 6 and length 8, so
            ' Posiciones holds 1, 3, 6, 8. Left(Texto, 3) gives "AA", Mid(Texto, 3, 3) gives "BB"
            ' and Right(Texto, 2) gives "CC".
            Case Is < 4
                If tmp_orden Then
                    tmp_nombre = Trim(Left(Texto, Posiciones(1)))
                    tmp_apell1 = Trim(Mid(Texto, Posiciones(1), Posiciones(2) - Posiciones(1)))
                    tmp_apell2 = Trim(Right(Texto, Posiciones(3) - Posiciones(2)))
                Else
                    tmp_nombre = Trim(Right(Texto, Posiciones(3) - Posiciones(2)))
                    tmp_apell1 = Trim(Mid(Texto, Posiciones(1), Posiciones(2) - Posiciones(1)))
                    tmp_apell2 = Trim(Left(Texto, Posiciones(1)))
                End If
            Case Is < 5
                If tmp_orden Then
                    tmp_nombre = Trim(Left(Texto, Posiciones(2)))
                    tmp_apell1 = Trim(Mid(Texto, Posiciones(2), Posiciones(3) - Posiciones(2)))
                    tmp_apell2 = Trim(Right(Texto, Posiciones(4) - Posiciones(3)))
                Else
                    tmp_nombre = Trim(Right(Texto, Posiciones(4) - Posiciones(2)))
                    tmp_apell1 = Trim(Mid(Texto, Posiciones(1), Posiciones(2) - Posiciones(1)))
                    tmp_apell2 = Trim(Left(Texto, Posiciones(1)))
                End If
            Case Else
                If tmp_orden Then
                    tmp_nombre = Trim(Left(Texto, Posiciones(2)))
                    tmp_apell1 = Trim(Mid(Texto, Posiciones(2), Posiciones(4) - Posiciones(2)))
                    tmp_apell2 = Trim(Right(Texto, Posiciones(5) - Posiciones(4)))
                Else
                    tmp_nombre = Trim(Right(Texto, Posiciones(5) - Posiciones(3)))
                    tmp_apell1 = Trim(Mid(Texto, Posiciones(2), Posiciones(3) - Posiciones(2)))
                    tmp_apell2 = Trim(Left(Texto, Posiciones(2)))
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Appends a control letter, chosen by taking the number modulo 23 plus one as a position in
    ''' the letter string. For "12345678" the remainder is 14, so the fifteenth letter is taken and
    ''' the result is "12345678-Z". Dni must convert to a Long.
    ''' </summary>
    Public Function Nif(ByVal Dni As String) As String

        Return Dni & "-" & Right(Left("TRWAGMYFPDXBNJZSQVHLCKEO", CLng(Dni) Mod 23 + 1), 1)

    End Function

    ''' <summary>
    ''' Turns a month number from 1 to 12 into its upper-case Spanish name; any other value,
    ''' including 0, falls through to "DICIEMBRE".
    ''' </summary>
    Public Function ConvierteMes(ByVal I As Integer) As String

        If I = 1 Then
            Return "ENERO"
        ElseIf I = 2 Then
            Return "FEBRERO"
        ElseIf I = 3 Then
            Return "MARZO"
        ElseIf I = 4 Then
            Return "ABRIL"
        ElseIf I = 5 Then
            Return "MAYO"
        ElseIf I = 6 Then
            Return "JUNIO"
        ElseIf I = 7 Then
            Return "JULIO"
        ElseIf I = 8 Then
            Return "AGOSTO"
        ElseIf I = 9 Then
            Return "SEPTIEMBRE"
        ElseIf I = 10 Then
            Return "OCTUBRE"
        ElseIf I = 11 Then
            Return "NOVIEMBRE"
        Else
            Return "DICIEMBRE"
        End If

    End Function

    Public Structure CamposTablaX
        ' Objetivo: Estructura que almacena los campos de una tabla.
        ' Output: Matriz de cadenas de texto a utilizar a lo largo del módulo

        Dim Campo() As String
        Dim Tipo() As String
        Dim Clave() As Boolean
        Dim Nulo() As String
        Dim Autom() As Boolean
        Dim Valor() As String
        Dim Posicion() As Byte
        Dim Ancho() As Byte
        Dim Actualizado() As Boolean

    End Structure

    Public Structure ListaTablas
        ' Objetivo: Estructura que almacena en un array 2 campos:
        ' 1) Nombre Tabla 
        ' 2) Campos de la Tabla

        Dim NombreTabla As String
        Dim CamposTabla As CamposTablaX 'aquí se define el valor que se le pasár á cada una de las variables de cada campo de la tabla

    End Structure

    ''' <summary>
    ''' Rebuilds the Concellos table of Ortopedias.accdb from Concellos.accdb. Both files are opened
    ''' from the program folder with the ACE OLE DB provider, on connections of their own rather
    ''' than ConexionSql. All existing rows are deleted first, then each source row is inserted one
    ''' by one with no transaction, so a failure midway leaves the table partly filled.
    ''' </summary>
    Public Sub ActualizarConcellos()
        ' Objetivo: Actualizar tabla de Concellos.

        Dim miSQLConcellos, miSQLOrtopedias As String
        Dim miComandoConcellos, miComandoOrtopedias As OleDbCommand
        Dim miDReaderConcellos As OleDbDataReader
        Dim ConexionConcellos, ConexionOrtopedias As OleDbConnection

        ConexionConcellos = New OleDbConnection
        ConexionConcellos.ConnectionString = ("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Concellos.accdb;")
        ConexionConcellos.Open()

        ConexionOrtopedias = New OleDbConnection
        ConexionOrtopedias.ConnectionString = ("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;")
        ConexionOrtopedias.Open()

        miSQLOrtopedias = "Delete * FROM Concellos"
        miComandoOrtopedias = New OleDbCommand(miSQLOrtopedias, ConexionOrtopedias)
        miComandoOrtopedias.ExecuteNonQuery()

        miSQLConcellos = "SELECT * FROM Concellos"
        miComandoConcellos = New OleDbCommand(miSQLConcellos, ConexionConcellos)
        ' The reader stays open on the Concellos connection while the inserts run on the
        ' Ortopedias connection; on a single connection the open reader would block the inserts.
        miDReaderConcellos = miComandoConcellos.ExecuteReader

        Do While miDReaderConcellos.Read
            miSQLOrtopedias = "INSERT INTO Concellos (concello, codigoarea) VALUES (?, ?)"
            miComandoOrtopedias.CommandText = miSQLOrtopedias
            ' The same command object is reused for every row, so its parameters are cleared
            ' first; otherwise each insert would add two more positional values.
            miComandoOrtopedias.Parameters.Clear()
            miComandoOrtopedias.Parameters.AddWithValue("@concello", miDReaderConcellos.Item("concello"))
            miComandoOrtopedias.Parameters.AddWithValue("@codigoarea", miDReaderConcellos.Item("codigoarea"))
            miComandoOrtopedias.ExecuteNonQuery()
        Loop

        ConexionOrtopedias.Close()
        miDReaderConcellos.Close()
        ConexionConcellos.Close()
        miComandoConcellos.Dispose()

    End Sub

    ''' <summary>
    ''' Seeds default rows into each table that is empty. One shared command is reused: it counts
    ''' the rows and, when the count is 0, inserts fixed data. Tables that already hold rows are
    ''' left untouched, so running it again adds nothing, except that ActualizarConcellos rebuilds
    ''' the councils every time.
    ''' </summary>
    Public Sub ComprobarDatosMinimos()

        Dim miSqlConsultar As String
        Dim micomando As OleDbCommand

        miSqlConsultar = ("SELECT COUNT(codigocomision) FROM Comisiones")
        micomando = New OleDbCommand(miSqlConsultar, ConexionSql)

        ' ExecuteScalar returns an Object, so comparing it with 0 relies on late-bound conversion.
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Comisiones (codigocomision, cif, nombre, calle, cp, ciudad, provincia, telefono, comision) VALUES  (0, 'CIF', 'SIN COMISIÓN', 'CALLE', 'CP', 'CIUDAD', 'A CORUÑA', '981', 0)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If

        miSqlConsultar = ("SELECT COUNT(codigoarticulo) FROM Articulos")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            ' The seeded article uses code '_X_' and stands for a composed product. Its recuento
            ' is 0, so the stock functions in this module, which filter on recuento, ignore it.
            miSqlConsultar = ("INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, descripcion, precio, pvp2, pvp3, preciocompra, comision, codigoiva, codigofamilia, garantia, ganancia, stockactual, stockminimo, stockmaximo, recuento,foto,mostrarentpv,codigoseccion,duracion,adaptacion,stockultimo) VALUES ('_X_', '', '', '', 'COMPOSICIÓN', 'COMPOSICIÓN DE UN PRODUCTO COMPLEJO', '0', '0', '0', '0', '0', 21, 1, 0, 0, '0', '0', '0', 0,'', 0, 0, 0, 'X', 0)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Clientes
        miSqlConsultar = ("SELECT COUNT(codigocliente) FROM Clientes")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Clientes  (codigocliente, nombre, apellido1, apellido2, calle, cp, ciudad, provincia, cif, formapago, codigoiva, telefono, fax, email, precio, tarjeta, detalles, concello, banco, cuenta, bitrep, codigorepresentacion, bic, minusvalia) VALUES   (0, 'CONTADO', 'APELLIDO1', 'APELLIDO2', 'CALLE', 'CP', 'CIUDAD', 'A CORUÑA', 'CIF', 'CO', 10, '0034', '0034', '@', 1, '', '', 'A CORUÑA', '', '', 0, 3, '', 0)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Proveedores
        miSqlConsultar = ("SELECT COUNT(codigoproveedor) FROM Proveedores")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Proveedores (codigoproveedor, nombre, calle, cp, ciudad, provincia, cif, formapago, codigoiva, telefono, fax, email, web) VALUES (0, 'GENÉRICO', 'CALLE', 'CP', 'CIUDAD', 'A CORUÑA', 'CIF', 'CO',10, '0034', '0034', '@', 'HTTP://')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Empresa
        miSqlConsultar = ("SELECT COUNT(empresa) FROM Empresa")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Empresa  (empresa, cif, razonsocial, direccion, cp, poblacion, provincia, telefono, fax, web, email, cuenta, logotipo, banco, licencia, codigovendedor, concello, codigo, linea1, linea2, linea3, linea4, linea5) VALUES  ('EMPRESA', 'CIF', 'RAZÓN', 'CALLE', 'CP', 'CIUDAD', 'A CORUÑA', '0034', '0034', 'HTTP://', '@', '0000', '', 'BANCO', '', 0, 'A BAÑA', '000', '', '', '', '', '')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Configuracion
        miSqlConsultar = ("SELECT COUNT(version) FROM Configuracion")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Configuracion  (version, serie, ejercicioactual, codigoiva, albaranautomatico, decimales, modificarfacturas, usarcalendarios, usarserie, seguridad, ruta, usarporcentaje, porcentaje, articuloautomatico, facturaautomatica, ivacompras, ivaventas, tickettpv, gridsensible, puesto, actividad, pvp, usarsergaspordefecto, pedirusuario, usarmifactura, usarstocksergas, impresora_t, serief) VALUES   ('1.0', 'A', 2014, 10, 1, 2, 1, 0, 1, 0, 'C:\', 1, 20, 1, 0, 10, 10, 0, 0, 0, 0, 1, 1, 0, 1, 0,'','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Familias
        miSqlConsultar = ("SELECT COUNT(codigofamilia) FROM Familias")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Familias (codigofamilia,familia) VALUES (1,'OTROS')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'FamiliasCatalogo2013
        miSqlConsultar = ("SELECT COUNT(codigofamilia) FROM FamiliasCatalogo2013")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (1,'SILLAS','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (2,'PRÓTESIS','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (3,'ESPECIALES','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (4,'ORTESIS','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (5,'IMPLANTES COCLEARES','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO FamiliasCatalogo2013 (codigofamilia,familia, detalles) VALUES (6,'PRESOTERAPIA','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Provincias
        miSqlConsultar = ("SELECT COUNT(provincia) FROM Provincias")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Provincias (provincia) VALUES ('A CORUÑA')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO Provincias (provincia) VALUES ('LUGO')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO Provincias (provincia) VALUES ('OURENSE')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO Provincias (provincia) VALUES ('PONTEVEDRA')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Bancos
        miSqlConsultar = ("SELECT COUNT(codigobanco) FROM Bancos")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Bancos (codigobanco,banco,cuenta) VALUES (0,'NO OPERATIVO','0000')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Secciones
        miSqlConsultar = ("SELECT COUNT(codigoseccion) FROM Secciones")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Secciones (codigoseccion,seccion,foto) VALUES (0,'GENÉRICA','')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'FormaPago
        miSqlConsultar = ("SELECT COUNT(codigopago) FROM FormaPago")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO FormaPago (codigopago,descripcion,cobrado,codigobanco) VALUES ('CO','CONTADO',0,0)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO FormaPago (codigopago,descripcion,cobrado,codigobanco) VALUES ('EN','ENDOSO',0,0)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Médicos
        miSqlConsultar = ("SELECT COUNT(codigomedico) FROM Medicos")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Medicos (codigomedico,medico,centro,ncolegiado) VALUES (0,' N/D','N/D','N/D')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Vendedores
        miSqlConsultar = ("SELECT COUNT(codigovendedor) FROM Vendedor")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            ' The seeded seller 0 is a technician named " SIN TECNICO", the same text
            ' CargarTecnico sets when no technician is found, so both cases show the same label.
            miSqlConsultar = ("INSERT INTO Vendedor (codigovendedor, nombre, contraseña, permisos, domicilio, cif, tecnico, nombretecnico, baja) VALUES (0, 'sintecnico', '', 0, '', '', 1, ' SIN TECNICO', 0)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'IVA
        miSqlConsultar = ("SELECT COUNT(codigoiva) FROM Iva")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO Iva (codigoiva,descripcion) VALUES (0,'IVA AL 0%')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO Iva (codigoiva,descripcion) VALUES (4,'IVA AL 4%')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO Iva (codigoiva,descripcion) VALUES (10,'IVA AL 10%')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO Iva (codigoiva,descripcion) VALUES (21,'IVA AL 21%')")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If
        'Concellos
        ActualizarConcellos()
        ' The councils are copied before the areas are checked. Each council row carries the
        ' codigoarea that CargarTituloyOtros and BuscarAreaConcello look up.
        miSqlConsultar = ("SELECT COUNT(codigoarea) FROM Areas")
        micomando.CommandText = miSqlConsultar
        If micomando.ExecuteScalar = 0 Then
            miSqlConsultar = ("INSERT INTO  Areas  ( codigoarea ,  area ,  direccionprovincial ,  datos ,  datos2 ,  direccion ,  poblacion ,  cp ,  provincia ,  cif ,  activa ) VALUES (1, 'ÁREA DE SANTIAGO', 'XERENCIA DE XESTIÓN INTEGRADA DE SANTIAGO', 'UNIDADE DE PRESTACIÓNS', 'X', 'CHOUPANA, S/', 'SANTIAGO DE COMPOSTELA', '15706', 'A CORUÑA', 'Q1500259E', 1)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO  Areas  ( codigoarea ,  area ,  direccionprovincial ,  datos ,  datos2 ,  direccion ,  poblacion ,  cp ,  provincia ,  cif ,  activa ) VALUES (2, 'ÁREA DE FERROL', 'XERENCIA DE XESTIÓN INTEGRADA DE FERROL', 'UNIDADE DE PRESTACIÓNS', 'X', 'AVDA. DA RESIDENCIA, S/', 'FERROL', '15405', 'A CORUÑA', 'Q1500308J', 1)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO  Areas  ( codigoarea ,  area ,  direccionprovincial ,  datos ,  datos2 ,  direccion ,  poblacion ,  cp ,  provincia ,  cif ,  activa ) VALUES (3, 'ÁREA DE A CORUÑA', 'XERENCIA DE XESTIÓN INTEGRADA DE A CORUÑA', 'UNIDADE DE PRESTACIÓNS', 'HOSPITAL ABENTE Y LAGO', 'SIR JOHN MORE 2', 'A CORUÑA', '15001', 'A CORUÑA', 'Q1569009B', 1)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO  Areas  ( codigoarea ,  area ,  direccionprovincial ,  datos ,  datos2 ,  direccion ,  poblacion ,  cp ,  provincia ,  cif ,  activa ) VALUES (4, 'ÁREA DE PONTEVEDRA', 'XERENCIA DE XESTIÓN INTEGRADA DE PONTEVEDRA', 'UNIDADE DE PRESTACIÓNS', 'X', 'AVENIDA DE VIGO 16', 'PONTEVEDRA', '36003', 'PONTEVEDRA', 'Q-3677001-D', 1)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO  Areas  ( codigoarea ,  area ,  direccionprovincial ,  datos ,  datos2 ,  direccion ,  poblacion ,  cp ,  provincia ,  cif ,  activa ) VALUES (5, 'ÁREA DE VIGO', 'XERENCIA DE XESTIÓN INTEGRADA DE VIGO', 'SERVICIO DE XESTIÓN ECONÓMICA', 'CONCERTOS E PRESTACIÓNS. PABELLÓN 8. HOSPITAL NICOLÁS PEÑA', 'C/ CAMELIAS 109', 'VIGO', '36211', 'PONTEVEDRA', 'Q-3677001-D', 1)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO  Areas  ( codigoarea ,  area ,  direccionprovincial ,  datos ,  datos2 ,  direccion ,  poblacion ,  cp ,  provincia ,  cif ,  activa ) VALUES (6, 'ÁREA DE LUGO', 'XERENCIA DE XESTIÓN INTEGRADA DE LUGO, O CERVO E MONFORTE', 'UNIDADE DE PRESTACIÓNS, 4ª PLANTA', 'X', 'RÚA DOUTOR ULISES ROMERO, S/N', 'LUGO', '27003', 'LUGO', 'S-2719002-D', 1)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
            miSqlConsultar = ("INSERT INTO  Areas  ( codigoarea ,  area ,  direccionprovincial ,  datos ,  datos2 ,  direccion ,  poblacion ,  cp ,  provincia ,  cif ,  activa ) VALUES (7, 'ÁREA DE OURENSE', 'XERENCIA DE XESTIÓN INTEGRADA DE OURENSE', 'EDIFICIO ADMINISTRATIVO. SERVICIO DE CONTABILIDADE', 'COMPLEXO HOSPITALARIO UNIVERSITARIO DE OURENSE', 'RAMÓN PUGA 52', 'OURENSE', '32005', 'OURENSE', 'Q3200085C', 1)")
            micomando.CommandText = miSqlConsultar
            micomando.ExecuteNonQuery()
        End If

    End Sub

    ''' <summary>
    ''' Appends one fixed-width line per call to a monthly log file in the program folder, named log
    ''' followed by the year and month, and writes a header line first when the file is new. Numeric
    ''' product codes are padded to at least six digits; units and stock values are rounded and
    ''' zero-padded, so 12.6 units appear as "000013". Any exception is caught and ignored, so a
    ''' logging failure never reaches the caller.
    ''' </summary>
    Public Function LogRegistro(ByVal TipoApunte As String, ByVal TipoOperacion As String, ByVal tmp_indice As Long, ByVal tmp_indicelinea As Long, ByVal tmp_codpro As String, ByVal tmp_uds As Double, _
                                ByVal tmp_stockactual As Double, ByVal tmp_stocktotal As Double) As Boolean

        Try
            Dim TextWriter As StreamWriter
            Dim CodigoFormateado As String

            If IsNumeric(tmp_codpro) Then
                CodigoFormateado = Format(CDbl(tmp_codpro), "000000")
            Else
                CodigoFormateado = tmp_codpro.ToString
            End If

            ' The header is written only when the file did not exist; in append mode
            ' OpenTextFileWriter creates a missing file, so both branches open it the same way.
            If Not File.Exists(Application.StartupPath & "\log" & Format(Now(), "yyyyMM") & ".txt") Then
                TextWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\log" & Format(Now(), "yyyyMM") & ".txt", True)
                TextWriter.WriteLine("dd/MM/yyyy HH:mm:ss T T INDICE     INDICE_L CODPRO UNDS   STOCK_A STOCK_T")
            Else
                TextWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\log" & Format(Now(), "yyyyMM") & ".txt", True)
            End If

            TextWriter.WriteLine(Format(Now(), "dd/MM/yyyy HH:mm:ss") & " " & TipoApunte & " " & TipoOperacion & " " & Format(tmp_indice, "0000000000") & " " & Format(tmp_indicelinea, "00000000") & _
                                 " " & CodigoFormateado & " " & Format(tmp_uds, "000000") & " " & Format(tmp_stockactual, "0000000") & " " & Format(tmp_stocktotal, "0000000"))

            TextWriter.Close()
            TextWriter.Dispose()

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Makes sure Opciones.txt exists in the program folder, creating it with a single line "0"
    ''' when it is missing. An existing file is opened for append and closed unchanged, and any
    ''' exception is ignored.
    ''' </summary>
    Public Function CrearFicheroOpciones() As Boolean

        Try
            Dim TextWriter As StreamWriter

            If Not File.Exists(Application.StartupPath & "\Opciones.txt") Then
                TextWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\Opciones.txt", True)
                TextWriter.WriteLine("0")

            Else
                TextWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\Opciones.txt", True)

            End If

            TextWriter.Close()
            TextWriter.Dispose()

        Catch ex As Exception
        End Try

    End Function
 
End Module
