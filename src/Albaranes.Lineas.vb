' Manages the line items of a delivery-note form (albarán): saving one line, deleting a whole note
' with its stock put back, validating header and line fields, and filling line fields from an
' article lookup. The methods share form fields: the `Sql` string, the `Comando` command, the
' `DataReaderAlbaranes` reader, and the indexes `IndiceGeneral` (header) and `IndiceGeneralLinea`
' (line). `BuscarArticulo` or `BuscarDescripcionSergas` fill the line text boxes. `GuardarLineas`
' then checks them through `BuscarErroresLineas` and only writes when that returns an empty
' message. The Sergas check box switches between the `Catalogo2013` tables, where stock follows a
' barcode stored as `codigo1`, and the `Articulos` tables, where stock follows `codigoarticulo`.
Imports System.Data.OleDb

Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates the line when its index already exists and inserts it otherwise, moving stock and
    ''' logging on each path. With `Tmp_lote` set it then builds a lot number and writes it to the
    ''' saved line; without it the grid is reloaded through `CargarLineas`.
    ''' </summary>
    Sub GuardarLineas(ByVal Tmp_lote As Boolean)
        Dim Buscar As String
        Dim IndiceTmp As Long
        ' Starts as the current line index, so on the update path a generated lot goes to that
        ' same line; the insert path replaces it with the new row's index.
        IndiceTmp = Me.IndiceGeneralLinea
        ' Besides returning an error message, this resets non-numeric price, discount, Sergas and
        ' unit fields to "0", so the `CDbl` and `CByte` conversions below get numbers from those
        ' boxes.
        Buscar = BuscarErroresLineas()
        If Buscar = "" Then
            TextCodigoArticulo.Enabled = False
            Sql = "SELECT COUNT(indice) FROM lineasAlbaran WHERE indice=" & IndiceGeneralLinea
            Comando.CommandText = Sql
            ' Only a count of exactly 1 takes the update path; a line index not yet in the table
            ' gives 0 and falls through to an insert.
            If CInt(Comando.ExecuteScalar.ToString) = 1 Then '/Si el indice ya existe, es que hay modificaciones;
                ' Series "P" moves no stock here, and `BotonEliminar_Click` likewise skips stock
                ' recovery for that series.
                If TextSerie.Text <> "P" Then
                    ActualizarStock(CDbl(TextUnidades.Text), TextCodigoArticulo.Text)
                End If
                ' OleDb binds `?` placeholders by position, not by name, so articulo, lote and
                ' referencia must be added in that order. `CByte` on the discount throws for
                ' values above 255.
                Sql = "UPDATE LineasAlbaran SET articulo=?, unidades='" & TextUnidades.Text & "', precio='" & TextPVP.Text & "', aportesergas='" & TextSergas.Text & "', aporte_u='" & TextAporte.Text & "', codigoiva=" & CByte(ComboIva.Text) & ", lote=?, referencia=?, lado=" & ComboLado.SelectedIndex & ", descuento=" & CByte(TextDescuento.Text) & " WHERE indice=" & IndiceGeneralLinea
                Comando.CommandText = Sql
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@articulo", TextArticulo.Text)
                Comando.Parameters.AddWithValue("@lote", TextLote.Text)
                Comando.Parameters.AddWithValue("@referencia", TextReferencia.Text)
                Comando.ExecuteNonQuery()
                ' Cleared again so the shared command carries no parameters into the next
                ' concatenated query.
                Comando.Parameters.Clear()
                '///CODIGO_BARRAS En caso de sergas el stock se registra por codigo de barra, si no por codigoarticulo;
                If LabelBarras.Text <> "" And CheckSergas.Checked = True Then
                    RevisarStock(LabelBarras.Text)
                    LogRegistro("C", "M", IndiceGeneral, IndiceGeneralLinea, LabelBarras.Text, CDbl(TextUnidades.Text), DevolverStock(LabelBarras.Text), DevolverStockTotal())
                ElseIf CheckSergas.Checked = False Then
                    ' Reached only for non-Sergas lines; a Sergas line with an empty barcode
                    ' matches neither branch and is neither reviewed nor logged.
                    RevisarStock(TextCodigoArticulo.Text)
                    LogRegistro("C", "M", IndiceGeneral, IndiceGeneralLinea, TextCodigoArticulo.Text, CDbl(TextUnidades.Text), DevolverStock(TextCodigoArticulo.Text), DevolverStockTotal())
                End If
            Else
                '/Gestionar el sergas
                If CheckSergas.Checked = True Then
                    '/Actualizar el stock de Sergas
                    If ActualizarStockSergas = True Then
                        ' The barcode typed here stays in `LabelBarras` even when it is rejected
                        ' below, and is saved as `codigo1` by the insert further on.
                        LabelBarras.Text = InputBox("Introduce el codigo de barras del producto, para actualizar el stock.")
                        If ContarCodigos(LabelBarras.Text, False, False) = 0 Then
                            MsgBox("No existe el código " & LabelBarras.Text)
                        ElseIf LabelBarras.Text <> "" Then
                            ' The formatted code replaces the typed one first, so the stock
                            ' update, the log and the stored `codigo1` all use the same form.
                            LabelBarras.Text = DevolverCodigoFormateado(LabelBarras.Text)
                            ActualizarStock(CDbl(TextUnidades.Text), LabelBarras.Text)
                            RevisarStock(LabelBarras.Text)
                            LogRegistro("C", "A", IndiceGeneral, 0, LabelBarras.Text, CDbl(TextUnidades.Text), DevolverStock(LabelBarras.Text), DevolverStockTotal())
                        End If
                    End If
                    '/Crear el rtf con la ficha tecnica
                    Dim RichTextFicha As New RichTextBox
                    Dim CaracteresLeidos As Long
                    Dim Sq As Integer
                    Dim LengthLeido As Integer
                    Dim Leer As Integer = 1
                    ' Fetches the technical sheet stored for the article code, to be copied into
                    ' the new line.
                    Dim BusquedaFicha As String = "SELECT fichatecnica FROM FichaTecnica WHERE codigoarticulo=?"
                    Dim ComandoFicha As New OleDbCommand(BusquedaFicha, ConexionSQL)
                    ComandoFicha.Parameters.AddWithValue("@codigo", TextCodigoArticulo.Text)
                    Dim drFicha As OleDbDataReader = ComandoFicha.ExecuteReader(CommandBehavior.SequentialAccess)
                    If drFicha.Read Then
                        If Not IsDBNull(drFicha(0)) = True Then
                            ' The char array is sized to the field's length, so one `GetChars`
                            ' call from offset 0 copies it whole; a 500-character value gives a
                            ' 500-slot array and 500 characters read.
                            LengthLeido = drFicha(0).Length
                            Dim charArray(LengthLeido - 1) As Char
                            Sq = 0
                            CaracteresLeidos = drFicha.GetChars(0, Sq, charArray, 0, charArray.Length)
                            If Not IsDBNull(drFicha("fichatecnica")) = True Then
                                RichTextFicha.Rtf = New String(charArray)
                            Else
                                RichTextFicha.Rtf = ""
                            End If
                        Else
                            RichTextFicha.Rtf = ""
                        End If
                    Else
                        ' Each missing case (no row, or a null value) assigns an empty `Rtf`, so
                        ' the insert always receives a value for `fichatecnica`.
                        RichTextFicha.Rtf = ""
                    End If
                    ' Closed before `ComandoFicha` is reused for the insert below.
                    drFicha.Close()

                    Using RichTextFicha
                        ComandoFicha.Parameters.Clear()
                        ' Six positional placeholders, bound in the order of the adds that follow:
                        ' codigoarticulo, codigo1, articulo, lote, referencia, fichatecnica. The
                        ' barcode saved as `codigo1` is the key `BotonEliminar_Click` uses to
                        ' return stock for Sergas notes.
                        BusquedaFicha = "INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, codigo1, articulo, unidades, precio, aportesergas, aporte_u, codigoiva, lote, referencia, lado, descuento, fichatecnica) VALUES (" & IndiceGeneral & ", ?, ?, ?, '" & TextUnidades.Text & "', '" & TextPVP.Text & "', '" & TextSergas.Text & "', '" & TextAporte.Text & "', " & CByte(ComboIva.Text) & ", ?, ?, " & ComboLado.SelectedIndex & ", " & CInt(TextDescuento.Text) & ", ?)"
                        ComandoFicha.Parameters.AddWithValue("@codigo", TextCodigoArticulo.Text)
                        ComandoFicha.Parameters.AddWithValue("@codigo1", LabelBarras.Text)
                        ComandoFicha.Parameters.AddWithValue("@articulo", TextArticulo.Text)
                        ComandoFicha.Parameters.AddWithValue("@lote", TextLote.Text)
                        ComandoFicha.Parameters.AddWithValue("@referencia", TextReferencia.Text)
                        ComandoFicha.Parameters.AddWithValue("@a", RichTextFicha.Rtf)
                        ComandoFicha.CommandText = BusquedaFicha
                        ComandoFicha.ExecuteNonQuery()
                    End Using
                    RichTextFicha.Dispose()
                    ' Shows the barcode's stock, or 0 when no barcode was given.
                    If LabelBarras.Text <> "" Then
                        BarraEstado.Panels(1).Text = "STOCK: " & DevolverStock(LabelBarras.Text)
                    Else
                        BarraEstado.Panels(1).Text = "STOCK: 0"
                    End If
                Else
                    If TextSerie.Text <> "P" Then
                        ActualizarStock(CDbl(TextUnidades.Text), TextCodigoArticulo.Text)
                    End If
                    ' The non-Sergas insert leaves out `codigo1`, `aporte_u` and `fichatecnica`;
                    ' its four placeholders bind as codigo, articulo, lote, referencia.
                    Sql = "INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, aportesergas, codigoiva, lote, referencia, lado, descuento) VALUES (" & IndiceGeneral & ", ?, ?, '" & TextUnidades.Text & "', '" & TextPVP.Text & "', '" & TextSergas.Text & "', " & CByte(ComboIva.Text) & ", ?, ?, " & ComboLado.SelectedIndex & ", " & CInt(TextDescuento.Text) & ")"
                    Comando.CommandText = Sql
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@codigo", TextCodigoArticulo.Text)
                    Comando.Parameters.AddWithValue("@articulo", TextArticulo.Text)
                    Comando.Parameters.AddWithValue("@lote", TextLote.Text)
                    Comando.Parameters.AddWithValue("@referencia", TextReferencia.Text)
                    Comando.ExecuteNonQuery()
                    Comando.Parameters.Clear()
                    RevisarStock(TextCodigoArticulo.Text)
                    LogRegistro("C", "A", IndiceGeneral, 0, TextCodigoArticulo.Text, CDbl(TextUnidades.Text), DevolverStock(TextCodigoArticulo.Text), DevolverStockTotal())
                    BarraEstado.Panels(1).Text = "STOCK: " & DevolverStock(TextCodigoArticulo.Text)

                End If
                ' The new line is taken to be the row with the highest indice in the table, so the
                ' lot below is written to it.
                If Tmp_lote = True Then
                    Sql = "SELECT MAX(indice) FROM LineasAlbaran"
                    Comando.CommandText = Sql
                    IndiceTmp = Comando.ExecuteScalar
                End If
            End If
            ' The lot number joins the company CIF, the note number, the note date and a running
            ' counter kept in `Configuracion`.
            If Tmp_lote = True Then
                Dim Puesto As Integer
                '///Comentar las seis lineas de generacion del LOTE, si se desea no crear Lote automaticamente.
                Sql = "SELECT puesto FROM Configuracion"
                Comando.CommandText = Sql
                DataReaderAlbaranes = Comando.ExecuteReader
                DataReaderAlbaranes.Read()
                Puesto = CInt(DataReaderAlbaranes(0))
                ' A negative counter is clamped before incrementing: a stored -3 becomes 1, and a
                ' stored 41 becomes 42.
                If Puesto < 0 Then Puesto = 0
                DataReaderAlbaranes.Close()
                Puesto += 1
                ' The UPDATE has no WHERE, so every row of `Configuracion` receives the new
                ' counter.
                Sql = "UPDATE Configuracion SET puesto=" & Puesto
                Comando.CommandText = Sql
                Comando.ExecuteNonQuery()
                '///Obtener el cif de la empresa
                Sql = "SELECT cif FROM Empresa"
                Comando.CommandText = Sql
                DataReaderAlbaranes = Comando.ExecuteReader
                DataReaderAlbaranes.Read()
                ' `Strings.Left` returns the whole note number when it is shorter than 8
                ' characters. The date always adds 8 digits and the counter is zero-padded to 6,
                ' so note "123" with counter 42 gives CIF & "123" & date digits & "000042".
                ' `CDate` throws if the date box does not parse.
                TextLote.Text = Trim(DataReaderAlbaranes(0)) & Strings.Left(TextAlbaran.Text, 8) & Format(CDate(TextFecha.Text), "ddMMyyyy") & Format(Puesto, "000000")
                DataReaderAlbaranes.Close()
                Sql = "UPDATE LineasAlbaran SET lote=? WHERE indice=" & IndiceTmp
                Comando.CommandText = Sql
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("@lote", TextLote.Text)
                Comando.ExecuteNonQuery()
                Comando.Parameters.Clear()
            Else
                ' Only the branch without a generated lot reloads the lines grid.
                Me.CargarLineas()
            End If
        Else
            ' Shows the single message `BuscarErroresLineas` kept.
            MsgBox(Buscar)
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, any series other than "P" gets its line units added back to article
    ''' stock. Then the lines are deleted before their header, and the list and form are reset.
    ''' </summary>
    Private Sub BotonEliminar_Click(sender As Object, e As EventArgs) Handles BotonEliminar.Click
        Dim Mensa As String
        Dim Recuperacion As Double
        '///Determinar el texto que saldrá por MSGBOX.
        If TextSerie.Text = "P" Then
            Mensa = "presupuesto"
        Else
            If TextFactura.Text <> "" Then
                Mensa = "factura"
            Else
                Mensa = "albaran"
            End If
        End If
        ' `vbDefaultButton2` makes No the default button, so pressing Enter does not delete.
        If MsgBox("¿Desea eliminar el " & Mensa & " nº '" & TextAlbaran.Text & "'?", vbYesNo + vbDefaultButton2) = vbYes Then
            If TextSerie.Text <> "P" Then
                ' A second command is needed because `Comando` holds the open reader while each
                ' stock update runs.
                Dim ComandoTmp As New OleDbCommand
                '///Recuperar el stock de los productos. En el caso de sergas se hace por codigo1 si no por codigoarticulo.
                If CheckSergas.Checked Then
                    ' Sergas lines are joined on `codigo1`, the barcode stored by the Sergas
                    ' insert in `GuardarLineas`. The LEFT JOIN keeps lines whose code has no
                    ' article row.
                    Sql = "SELECT LineasAlbaran.codigo1 AS codigoproducto,unidades,stockactual FROM LineasAlbaran LEFT JOIN Articulos ON LineasAlbaran.codigo1=Articulos.codigoarticulo WHERE indicealbaran=" & IndiceGeneral
                Else
                    Sql = "SELECT LineasAlbaran.codigoarticulo AS codigoproducto,unidades,stockactual FROM LineasAlbaran LEFT JOIN Articulos ON LineasAlbaran.codigoarticulo=Articulos.codigoarticulo WHERE indicealbaran=" & IndiceGeneral
                End If
                Comando.CommandText = Sql
                DataReaderAlbaranes = Comando.ExecuteReader
                ComandoTmp.Connection = ConexionSql
                While DataReaderAlbaranes.Read
                    If Not (IsDBNull(DataReaderAlbaranes("codigoproducto"))) AndAlso (DataReaderAlbaranes("codigoproducto") <> "") Then
                        ' Each line's units are added back to the article's current stock. A code with
                        ' no article row has a null stock, taken as 0 (the UPDATE below changes no row).
                        Recuperacion = If(IsDBNull(DataReaderAlbaranes("StockActual")), 0, DataReaderAlbaranes("StockActual")) + DataReaderAlbaranes("unidades")
                        ' Stock is written as text with four decimals; stock 10 plus 2.5 units
                        ' stores "12.5000". Only articles with `recuento` set to True are changed.
                        Sql = "UPDATE Articulos SET stockactual='" & Format(Recuperacion, "0.0000") & "' WHERE " & _
                                                 "(codigoarticulo=? AND " & _
                                                 "recuento=True)"
                        ComandoTmp.CommandText = Sql
                        ComandoTmp.Parameters.Clear()
                        ComandoTmp.Parameters.AddWithValue("@codigo", CStr(DataReaderAlbaranes("codigoproducto")))
                        ComandoTmp.ExecuteNonQuery()
                        LogRegistro("C", "E", IndiceGeneral, 0, CStr(DataReaderAlbaranes("codigoproducto")), CDbl(DataReaderAlbaranes("unidades")), DevolverStock(DataReaderAlbaranes("codigoproducto")), DevolverStockTotal())
                    End If
                End While
                DataReaderAlbaranes.Close()
                ComandoTmp.Dispose()
            End If

            ' Lines go first, then the header; series "P" notes are deleted the same way, just
            ' without stock recovery.
            Sql = "DELETE FROM LineasAlbaran WHERE indicealbaran=" & IndiceGeneral
            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()
            Sql = "DELETE FROM CabeceraAlbaran WHERE indice=" & IndiceGeneral
            Comando.CommandText = Sql
            Comando.ExecuteNonQuery()
            Me.CargarAlbaranes()
            MsgBox("Albarán eliminado.")
            NuevoAlbaran()
            GroupBoxAlbaran.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each failing check overwrites `Ta`, so only the last failing rule's message is returned.
    ''' Invalid dates are not errors: they are replaced with today or with 01/01/1900.
    ''' </summary>
    Private Function BuscarErrores() As String
        Dim Ta As String = ""
        If Not IsNumeric(TextAlbaran.Text) Then
            Ta = "El nº de albarán debe ser numérico."
        End If
        If Not IsDate(TextFecha.Text) Then
            TextFecha.Text = Format(Date.Today, "dd/MM/yyyy")
        End If
        If Not IsDate(TextPrescripcion.Text) Then
            TextPrescripcion.Text = "01/01/1900"
        End If
        If Not IsDate(TextFechaEnvio.Text) Then
            TextFechaEnvio.Text = "01/01/1900"
        End If
        If Not IsDate(TextFechaEntrada.Text) Then
            TextFechaEntrada.Text = Format(Date.Today, "dd/MM/yyyy")
        End If
        If Not IsNumeric(TextCodigoCliente.Text) Then
            Ta = "El nº de cliente debe ser numérico."
        End If
        If Not EsMiFactura And TextFactura.Text <> "" Then
            If Not IsNumeric(TextFactura.Text) Then
                Ta = "El nº de factura debe ser numérico."
            End If
        End If
        Dim DiasDiferencia As Long
        ' With the prescription date defaulted to 01/01/1900, the difference is tens of thousands
        ' of days, so a Sergas note without a prescription date always gets this warning. It warns
        ' only and never sets `Ta`.
        DiasDiferencia = DateDiff(DateInterval.Day, CDate(TextPrescripcion.Text), CDate(TextFechaEntrada.Text))
        If DiasDiferencia > 30 And CheckSergas.Checked = True Then
            MsgBox("Advertencia. La fecha de entrada del paciente ha superado los 30 días desde la fecha de prescripción (" & DiasDiferencia & " días).")
        End If
        If CheckTramitado.Checked Then
            ' Answering No turns the already-processed flag into a blocking error; Yes lets the
            ' save go on.
            If MsgBox("Factura ya tramitada al sergas. ¿Desea continuar con la modificación de la factura?", vbYesNo) = vbNo Then
                Ta = "Factura tramitada."
            End If
        End If
        ' Only a warning; a Sergas note with an empty expediente still passes this check.
        If CheckSergas.Checked And TextExpediente.Text = "" Then
            MsgBox("Las facturas enviadas al Sergas deben llevar cumplimentado el campo 'Expediente' (Nº de prescripción).")
        End If
        Dim Cuantos As Object
        ' An empty expediente is excluded. A stored header finds itself once, so it is rejected
        ' from two matches; a new header from the first one.
        Sql = "SELECT COUNT(indice) FROM CabeceraAlbaran WHERE expediente<>'' AND expediente=?"
        Comando.CommandText = Sql
        Comando.Parameters.Clear()
        Comando.Parameters.AddWithValue("@expediente", TextExpediente.Text)
        Cuantos = Comando.ExecuteScalar
        Comando.Parameters.Clear()
        If Cuantos > 1 Or (Cuantos = 1 And IndiceGeneral = -1) Then
            Ta = "El número de expediente ya está asociado a otra factura."
        End If
        BuscarErrores = Ta
    End Function

    ''' <summary>
    ''' A later failing check overwrites an earlier message, except the article lookup, which runs
    ''' only when nothing has failed yet. A Sergas line always has its discount forced to "0".
    ''' </summary>
    Private Function BuscarErroresLineas() As String
        Dim ta As String
        ta = ""
        ' -1 marks a header that has not been saved yet, the same value `BuscarErrores` treats as
        ' a new header.
        If Me.IndiceGeneral = -1 Then
            ta = "No se ha podido guardado el albarán. Faltan datos en la cabecera del albarán"
        End If
        If Trim(TextCodigoArticulo.Text) = "" Then
            ta = "El código del artículo no puede estar en blanco."
        End If
        If Trim(Me.TextArticulo.Text) = "" Then
            ta = "El artículo no puede estar en blanco."
        End If
        If Not IsNumeric(TextPVP.Text) Then
            TextPVP.Text = "0"
        End If
        If Not IsNumeric(TextDescuento.Text) Then
            TextDescuento.Text = "0"
        ElseIf CheckSergas.Checked Then
            TextDescuento.Text = "0"
        End If
        If Not IsNumeric(TextSergas.Text) Then
            TextSergas.Text = "0"
        End If
        If Not IsNumeric(TextUnidades.Text) Then
            TextUnidades.Text = "0"
        End If
        ' With a blank code, the "code cannot be blank" message is kept and the database lookup
        ' message is not set.
        If ContarCodigos(TextCodigoArticulo.Text, CheckSergas.Checked, False) = 0 And ta = "" Then
            ta = "El artículo " & TextCodigoArticulo.Text & " no se encuentra en la base de datos."
        End If
        BuscarErroresLineas = ta
    End Function

    Private Sub DataGridAlbaranes_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridAlbaranes.CurrentCellChanged
        If Not seleccionar_facturas Then
            ' Clears bit &H8 of `Bandera` before handling the click; a value of 12 (&HC) becomes
            ' 4.
            Bandera = Bandera And Not &H8
            ClickGrid()
        End If
    End Sub

    Private Sub BuscarDescripcionSergas(ByVal Valor As String)
        Sql = "SELECT Catalogo2013.*, fichatecnica FROM Catalogo2013 LEFT JOIN FichaTecnica ON Catalogo2013.codigoarticulo=FichaTecnica.codigoarticulo WHERE Catalogo2013.codigoarticulo=?"
        ' Replaces the shared `Comando` with a new command on the same connection, so later code
        ' using `Comando` runs this object.
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@codigo", Valor)
        DataReaderAlbaranes = Comando.ExecuteReader
        Comando.Parameters.Clear()
        If DataReaderAlbaranes.Read() Then
            TextArticulo.Text = DataReaderAlbaranes("articulo")
            ComboIva.Text = DataReaderAlbaranes("codigoiva")
            DataReaderAlbaranes.Close()
            ' Amounts are loaded for the code in the text box, not for `Valor`.
            CargarImportes(TextCodigoArticulo.Text)
        Else
            DataReaderAlbaranes.Close()
            MsgBox("No se ha encontrado el producto.")
        End If
    End Sub

    ''' <summary>
    ''' Outside Sergas, the code is counted first: no match exits, and several matches only warn
    ''' before the first row found is used. Sergas codes skip the count and are looked up in
    ''' `Catalogo2013`.
    ''' </summary>
    Private Sub BuscarArticulo(ByVal Valor As String)
        '///Funcion que se llama cuando se sale del campo codigo y nos devuelve todos los datos referentes al codigo de articulo.
        Dim Coincidencias As Integer
        Dim CodigoFormateado As String
        If CheckSergas.Checked = False Then
            Coincidencias = CInt(ContarCodigos(Valor, CheckSergas.Checked, False))
            If Coincidencias > 1 Then
                MsgBox("Existen varios productos con código " & Valor & ".")
            ElseIf Coincidencias = 0 Then
                MsgBox("No existen artículos con código " & Valor & ".")
                Exit Sub
            End If
        End If
        CodigoFormateado = CodigoArticuloFormateado(Valor)
        If CheckSergas.Checked = True Then
            Sql = "SELECT Catalogo2013.*, fichatecnica FROM Catalogo2013 LEFT JOIN FichaTecnica ON Catalogo2013.codigoarticulo=FichaTecnica.codigoarticulo WHERE Catalogo2013.codigoarticulo=?"
        Else
            ' The formatted code is matched against `codigoarticulo`, and the raw value against
            ' the three alternative codes.
            Sql = "SELECT * FROM Articulos WHERE codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?"
        End If

        Comando = New OleDbCommand(Sql, ConexionSql)
        If CheckSergas.Checked = True Then
            Comando.Parameters.AddWithValue("@codigo", Valor)
        Else
            Comando.Parameters.AddWithValue("@codigo", CodigoFormateado)
            Comando.Parameters.AddWithValue("@codigo1", Valor)
            Comando.Parameters.AddWithValue("@codigo2", Valor)
            Comando.Parameters.AddWithValue("@codigo3", Valor)
        End If
        DataReaderAlbaranes = Comando.ExecuteReader
        Comando.Parameters.Clear()
        If DataReaderAlbaranes.Read() Then
            TextCodigoArticulo.Text = DataReaderAlbaranes("codigoarticulo")
            TextArticulo.Text = DataReaderAlbaranes("articulo")
            If CheckMinusvalia.Checked = True Then
                ' A disability-rate note overrides the article's VAT code with `IvaMinusvalia`.
                ComboIva.Text = IvaMinusvalia
            Else
                ComboIva.Text = DataReaderAlbaranes("codigoiva")
            End If

            If CheckSergas.Checked = True Then
                tmp_articulo = DataReaderAlbaranes("fichatecnica").ToString
                If DataReaderAlbaranes("tejidoplano") = "SI" Then
                    If MsgBox("Este producto puede llevar asociado un 15% extra sobre el IMF (tejido plano). ¿Aplicar 15% extra?", vbYesNo) = vbYes Then
                        ' With the extra, the amount is multiplied by 1.15 and shown with two
                        ' decimals: aportesergas 100 at 10% VAT gives base 115.00 and PVP
                        ' 126.5000. Without it, four decimals are kept.
                        TextBase.Text = Format(DataReaderAlbaranes("aportesergas") * 1.15, "0.00")
                        TextSergas.Text = Format(DataReaderAlbaranes("aportesergas") * 1.15, "0.00")
                        ' VB's `/` divides as floating point, so a VAT of 10 becomes the factor
                        ' 1.10 rather than integer 0.
                        TextPVP.Text = Format(CDbl(TextBase.Text) * (1 + CInt(ComboIva.Text) / 100), "0.0000")
                    Else
                        TextBase.Text = Format(DataReaderAlbaranes("aportesergas"), "0.0000")
                        TextSergas.Text = Format(DataReaderAlbaranes("aportesergas"), "0.0000")
                        TextPVP.Text = Format(DataReaderAlbaranes("aportesergas") * (1 + CInt(ComboIva.Text) / 100), "0.0000")
                    End If
                Else
                    TextBase.Text = Format(DataReaderAlbaranes("aportesergas"), "0.0000")
                    TextSergas.Text = Format(DataReaderAlbaranes("aportesergas"), "0.0000")
                    TextPVP.Text = Format(DataReaderAlbaranes("aportesergas") * (1 + CInt(ComboIva.Text) / 100), "0.0000")
                End If
                '/Aportación Usuario
                TextAporte.Text = Format(DataReaderAlbaranes("aporteusuario"), "0.0000")
                ' Any nonzero customer share is announced with the raw catalogue amount.
                If Not CDbl(TextAporte.Text) = 0 Then
                    MsgBox("Éste producto tiene asociada una aportación de " & DataReaderAlbaranes("aporteusuario") & " euros por parte del cliente.")
                End If
                BarraEstado.Panels(1).Text = "STOCK 0"
            Else
                ' Article prices include VAT, so the base is taken back out: price 121 at 21%
                ' gives 100.0000.
                TextBase.Text = Format(DataReaderAlbaranes("precio") / (1 + CInt(ComboIva.Text) / 100), "0.0000")
                TextAporte.Text = "0"
                TextPVP.Text = Format(DataReaderAlbaranes("precio"), "0.0000")
                tmp_articulo = ""
                BarraEstado.Panels(1).Text = "STOCK " & DataReaderAlbaranes("stockactual")
            End If
            ' Every successful lookup resets the units to 1, and the reader is closed before
            ' `CargarImportes` runs.
            TextUnidades.Text = "1"
            DataReaderAlbaranes.Close()
            CargarImportes(TextCodigoArticulo.Text)
        Else
            DataReaderAlbaranes.Close()
            MsgBox("No se ha encontrado el artículo.")
        End If

    End Sub

End Class
