Imports System.Data.OleDb
Partial Public Class Albaranes
    Inherits Form

    ''' <summary>
    ''' Two paths share this button. A series "P" note is copied into a new note of series
    ''' SerieUsada with all its lines, and each copied line's units leave stock. Any other note
    ''' without an invoice number gets the next invoice number and date, and a note that already has
    ''' one only gets a message.
    ''' </summary>
    Private Sub BotonFacturar_Click(sender As Object, e As EventArgs) Handles BotonFacturar.Click
        Dim Ejercicio As Integer
        Dim Contador As Long
        Dim IndiceActual As Long
        Dim cmd As OleDbCommand
        Dim readerP1 As OleDbDataReader
        Dim SqlInsert As String

        If TextSerie.Text = "P" Then

            ' Note numbers restart each calendar year within the series, so only this year's notes
            ' of SerieUsada count.
            Sql = "SELECT MAX(albaran) FROM CabeceraAlbaran WHERE serie='" & SerieUsada & "' AND fechaalbaran BETWEEN #01/01/" & Today.Year & "# AND #31/12/" & Today.Year & "#"

            Comando.CommandText = Sql
            ' MAX over no rows returns null, which is not numeric, so the first note of the year
            ' gets number 1. With a highest number of 57, the copy gets 58.
            If IsNumeric(Comando.ExecuteScalar()) Then
                Contador = Comando.ExecuteScalar().ToString()
            Else
                Contador = 0
            End If

            ' IndiceGeneral still holds the quote's header index here. It is kept because
            ' IndiceGeneral is overwritten with the new header's index below, and the quote's
            ' lines are read by the old index afterwards.
            IndiceActual = IndiceGeneral

            ' Bit 2048 of Parametros decides whether the invoice series box shows SeriefUsada or
            ' stays empty; the insert below stores SeriefUsada either way.
            If (Parametros And 2048) = 2048 Then
                TextSerieF.Text = SeriefUsada
            Else
                TextSerieF.Text = ""
            End If

            ' The four ? placeholders are, in order, expediente, codigopago, detalles and
            ' detallesfactura. Invoice 0, an empty own-invoice number and 01/01/1900 dates leave
            ' the new note without an invoice. The technician and doctor codes come from the first
            ' two and three characters of their combos, whose text looks like "05 - name" and "007
            ' - name". A non-numeric client code or a date box left as __/__/____ makes a
            ' conversion throw before anything is written.
            Sql = "INSERT INTO CabeceraAlbaran (serie, serief, expediente, albaran, fechaalbaran, mifactura, mifechafactura, factura, fechafactura, codigocliente, codigopago, detalles, detallesfactura, pagado, codigovendedor, fechaprescripcion, minusvalia, sergas, codigomedico, enviada, seleccionada, fechaenvio, fechaentrada, bitrep, codigorepresentante, reint_endos) VALUES (" & _
                      "'" & SerieUsada & "'," & _
                       "'" & SeriefUsada & "',  " & _
                       "?, " & _
                       Contador + 1 & ", " & _
                       "#" & EscribirFecha(Today.Date) & "#, " & _
                        "'', " & _
                       "#01/01/1900#, 0, " & _
                        "#01/01/1900#, " & _
                       CInt(TextCodigoCliente.Text) & ", " & _
                       "?, " & _
                       "?, " & _
                       "?, " & _
                       Booleano(ComboCobrado.SelectedIndex) & ", " & _
                       CByte(Strings.Left(ComboTecnico.Text, 2)) & ", " & _
                       "#" & EscribirFecha(CDate(TextPrescripcion.Text)) & "#, " & _
                       CheckMinusvalia.Checked & ", " & _
                       "False, " & _
                       CInt(Strings.Left(ComboMedicos.Text, 3)) & ", " & _
                       "0, " & _
                       "0, " & _
                       "#01/01/1900#, " & _
                       "#" & EscribirFecha(CDate(TextFechaEntrada.Text)) & "#, " & _
                       "False,0,0)"

            Comando.CommandText = Sql
            Comando.Parameters.Clear()
            ' OleDb binds ? by position, not by name, so these must be added in the order of the
            ' placeholders in the statement.
            Comando.Parameters.AddWithValue("?", TextExpediente.Text)
            Comando.Parameters.AddWithValue("?", ComboFormaPago.Text)
            Comando.Parameters.AddWithValue("?", TextDetalles.Text)
            Comando.Parameters.AddWithValue("?", TextDetallesFactura.Text)
            Comando.ExecuteNonQuery()
            Comando.Parameters.Clear()

            ' The highest header index is taken as the index of the note just inserted, and the
            ' copied lines are attached to it.
            Sql = "SELECT MAX(indice) FROM CabeceraAlbaran"

            Comando.CommandText = Sql
            IndiceGeneral = Comando.ExecuteScalar().ToString()

            '-----------------------Insert de la línea---------------------------

            cmd = New OleDbCommand
            ' Comando stays bound to the reader opened below while rows are read, so the line
            ' inserts run on this second command over the same connection.
            cmd.Connection = ConexionSql

            ' IndiceActual selects the quote's lines, not the new note's.
            Sql = "SELECT * FROM LineasAlbaran WHERE indicealbaran=" & IndiceActual

            Comando.CommandText = Sql

            readerP1 = Comando.ExecuteReader

            ' The copied lines are new lines: ActualizarStock must not add back the units of a quote
            ' line chosen in the grid.
            IndiceGeneralLinea = -1
            Do While readerP1.Read

                ' Numeric fields come from the quote's row as text: unidades, precio and
                ' aportesergas are quoted, while codigoiva, lado and descuento are not. The ?
                ' placeholders are, in order, codigoarticulo, articulo, lote and referencia,
                ' matching the parameters added below.
                SqlInsert = "INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, aportesergas, codigoiva, lote, referencia, lado, descuento) VALUES (" &
                                              IndiceGeneral & ", ?, ?, '" &
                                              readerP1.Item("unidades") & "', '" &
                                              readerP1.Item("precio") & "', '" &
                                              readerP1.Item("aportesergas") & "', " &
                                              readerP1.Item("codigoiva") & ", ?, ?, " &
                                              readerP1.Item("lado") & ", " &
                                              readerP1.Item("descuento") & ")"

                cmd.CommandText = SqlInsert
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", readerP1.Item("codigoarticulo").ToString())
                cmd.Parameters.AddWithValue("?", readerP1.Item("articulo").ToString())
                cmd.Parameters.AddWithValue("?", readerP1.Item("lote").ToString())
                cmd.Parameters.AddWithValue("?", readerP1.Item("referencia").ToString())
                cmd.ExecuteNonQuery()

                ' With IndiceGeneralLinea at -1, ActualizarStock subtracts the line's units from
                ' current stock, so 10 in stock and a line of 3 leaves 7. The article code passed
                ' is used only when the SERGAS box is unchecked.
                ActualizarStock(readerP1.Item("unidades"), readerP1.Item("codigoarticulo"))
                RevisarStock(readerP1.Item("codigoarticulo"))

                ' Each copied line is logged against the new note with line index 0 and the stock
                ' figures after the subtraction.
                LogRegistro("P", "A", IndiceGeneral, 0, readerP1.Item("codigoarticulo"), readerP1.Item("unidades"), DevolverStock(readerP1.Item("codigoarticulo")), DevolverStockTotal())

            Loop

            Comando.Dispose()
            cmd.Dispose()
            readerP1.Close()

            MsgBox("Presupuesto convertido en albarán.")
            ' Setting Checked in code does not raise OpcionAlbaran_Click, so the list is reloaded
            ' explicitly.
            OpcionAlbaran.Checked = True
            CargarAlbaranes()

        Else
            ' An empty invoice box is the only case that numbers an invoice.
            If TextFactura.Text = "" Then

                Ejercicio = Year(Now)

                Dim HuecoEjercicio As Boolean = False
                Dim EjercicioIntroducido As String
                ' The user is asked for a year only when the stored year differs from the clock's
                ' year.
                If EjercicioActual <> Year(Now) Then

                    EjercicioIntroducido = InputBox("El ejercicio actual no concuerda con el almacenado en la configuración de programa. Teclee el año en el que facturará el albarán (p.e. " & Year(Now) & "').", , )

                    ' Non-numeric input leaves Ejercicio at the current year but still triggers
                    ' the out-of-range message.
                    If IsNumeric(EjercicioIntroducido) = False Then
                        HuecoEjercicio = True
                    Else
                        Ejercicio = CInt(EjercicioIntroducido)
                    End If

                    ' Only the current year and the one before are accepted. With the current year
                    ' N, typing N-1 passes, while N+1 or N-2 fall back to N.
                    If Year(Now) < Ejercicio Then
                        HuecoEjercicio = True
                    End If

                    If Year(Now) - Ejercicio > 1 Then
                        HuecoEjercicio = True
                    End If

                    If HuecoEjercicio Then
                        MsgBox("Valor tecleado fuera de rango. Se usará el año actual.")
                        Ejercicio = Year(Now)
                    End If

                End If

                ' An invoice for the previous year is dated on that year's last day; one for the
                ' current year is dated today.
                If Ejercicio <> Year(Now) Then
                    TextFechaFactura.Text = "31/12/" & Ejercicio
                Else
                    TextFechaFactura.Text = Format(Today.Date, "dd/MM/yyyy")
                End If

                ' The first line of Opciones.txt picks the numbering scheme. "0" numbers invoices
                ' separately per invoice series, and any other value numbers them across all
                ' series. A missing file throws, and an empty one reads as Nothing and so takes
                ' the scheme across all series.
                Dim ReaderOpciones As New IO.StreamReader(Application.StartupPath & "\Opciones.txt")
                Dim OpcionTmp1 As String = ReaderOpciones.ReadLine
                ReaderOpciones.Close()

                If OpcionTmp1 = "0" Then
                    Sql = "SELECT MAX(factura) FROM CabeceraAlbaran WHERE serief=? AND fechafactura BETWEEN #01/01/" & Ejercicio & "# AND #31/12/" & Ejercicio & "#"
                Else
                    Sql = "SELECT MAX(factura) FROM CabeceraAlbaran WHERE fechafactura BETWEEN #01/01/" & Ejercicio & "# AND #31/12/" & Ejercicio & "#"
                End If

                ' Comando is replaced by a new command here, so later code on Comando uses this
                ' one.
                Comando = New OleDbCommand(Sql, ConexionSql)
                If OpcionTmp1 = "0" Then Comando.Parameters.AddWithValue("?", TextSerieF.Text)

                ' A null MAX becomes an empty string, which is not numeric, so the first invoice
                ' of the year is 1.
                If IsNumeric(Comando.ExecuteScalar.ToString) Then
                    Contador = Comando.ExecuteScalar.ToString
                Else
                    Contador = 0
                End If
                TextFactura.Text = Contador + 1
                Comando.Parameters.Clear()

                ' This branch writes nothing to the database itself; it only fills TextFactura and
                ' TextFechaFactura before calling GuardarAlbaranes.
                GuardarAlbaranes()
                CargarAlbaranes()

                Exit Sub

            End If

            MsgBox("Albarán ya facturado.")
        End If

    End Sub

    ''' <summary>
    ''' New stock is current stock minus UnidadesAñadidas, plus the units already stored on the
    ''' selected line when IndiceGeneralLinea is 0 or more. Editing a line from 2 to 5 units with 10
    ''' in stock gives 10 - 5 + 2 = 7. BotonEliminarLinea passes 0, so 10 + 2 = 12 returns the
    ''' line's units.
    ''' </summary>
    Private Sub ActualizarStock(ByVal UnidadesAñadidas As Double, ByVal CodigoArticulo As String)
        Dim Cmd As OleDbCommand
        Dim CodigoArticuloTmp As String
        Dim UnidadesTmp As Double
        Dim UnidadesTmpLinea As Double
        Dim Unidades1 As Double
        Dim Unidades2 As Double

        ' An empty code changes nothing, not even the status bar.
        If CodigoArticulo <> "" Then
            Cmd = New OleDbCommand
            Cmd.Connection = ConexionSql
            ' Without SERGAS the given article code is used. With SERGAS the barcode in
            ' LabelBarras is used instead, and CodigoArticulo only has to be non-empty.
            If CheckSergas.Checked = False Then
                ' When ContarCodigos returns 0 for the code, stock is left untouched.
                If ContarCodigos(CodigoArticulo, False, True) = 0 Then Exit Sub
                CodigoArticuloTmp = CodigoArticuloFormateado(CodigoArticulo)

                ' The formatted code is matched against codigoarticulo, and the code as given
                ' against codigo1 to codigo3. Only articles with recuento set are counted, and the
                ' four parameters follow that order.
                Sql = "SELECT stockactual FROM Articulos WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=true"

                Cmd.CommandText = Sql
                Cmd.Parameters.AddWithValue("?", CodigoArticuloTmp)
                Cmd.Parameters.AddWithValue("?", CodigoArticulo)
                Cmd.Parameters.AddWithValue("?", CodigoArticulo)
                Cmd.Parameters.AddWithValue("?", CodigoArticulo)
                ' When no counted article matches, the empty result converts to 0 and the update
                ' below changes no row. An error in the query is ignored and also leaves 0.
                Try
                    UnidadesTmp = Cmd.ExecuteScalar
                Catch
                End Try

                ' IndiceGeneralLinea is -1 for a new or copied line, so no stored units are added
                ' back.
                If IndiceGeneralLinea >= 0 Then
                    Sql = "SELECT unidades FROM LineasAlbaran WHERE indice=" & IndiceGeneralLinea
                    Cmd.CommandText = Sql
                    Cmd.Parameters.Clear()
                    Unidades1 = UnidadesTmp - UnidadesAñadidas + Cmd.ExecuteScalar
                Else
                    Unidades1 = UnidadesTmp - UnidadesAñadidas
                End If

                ' With bit 512 of Parametros and a positive price in TextPVP, the article's sale
                ' price is updated too. Its parameter is added first because precio comes before
                ' the WHERE placeholders.
                If (Parametros And 512) = 512 AndAlso IsNumeric(TextPVP.Text) AndAlso TextPVP.Text > 0 Then
                    Sql = "UPDATE Articulos SET stockactual='" & Unidades1 & "',precio=? WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=true"
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("?", TextPVP.Text)
                Else
                    Sql = "UPDATE Articulos SET stockactual='" & Unidades1 & "' WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=true"
                    Cmd.Parameters.Clear()
                End If
                ' The status bar shows the computed stock even when no article row was updated.
                BarraEstado.Panels(1).Text = "STOCK: " & Unidades1
                Cmd.CommandText = Sql
                Cmd.Parameters.AddWithValue("?", CodigoArticuloTmp)
                Cmd.Parameters.AddWithValue("?", CodigoArticulo)
                Cmd.Parameters.AddWithValue("?", CodigoArticulo)
                Cmd.Parameters.AddWithValue("?", CodigoArticulo)
                Cmd.ExecuteNonQuery()
            Else
                ' SERGAS stock moves only when ActualizarStockSergas is on and the line has a
                ' barcode; otherwise nothing is written and the bar shows 0.
                If ActualizarStockSergas = True And LabelBarras.Text <> "" Then
                    If ContarCodigos(LabelBarras.Text, False, True) = 0 Then Exit Sub
                    Dim CodigoArticuloTmp1 As String = CodigoArticuloFormateado(LabelBarras.Text)

                    Sql = "SELECT stockactual FROM Articulos WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=True"
                    Cmd.CommandText = Sql
                    Cmd.Parameters.AddWithValue("?", CodigoArticuloTmp1)
                    Cmd.Parameters.AddWithValue("?", LabelBarras.Text)
                    Cmd.Parameters.AddWithValue("?", LabelBarras.Text)
                    Cmd.Parameters.AddWithValue("?", LabelBarras.Text)
                    Try
                        UnidadesTmpLinea = Cmd.ExecuteScalar
                    Catch
                    End Try

                    If IndiceGeneralLinea >= 0 Then
                        Sql = "SELECT unidades FROM LineasAlbaran WHERE indice=" & IndiceGeneralLinea
                        Cmd.CommandText = Sql
                        Cmd.Parameters.Clear()
                        Unidades2 = UnidadesTmpLinea - UnidadesAñadidas + Cmd.ExecuteScalar
                    Else
                        Unidades2 = UnidadesTmpLinea - UnidadesAñadidas
                    End If

                    Sql = "UPDATE Articulos SET stockactual='" & Unidades2 & "' WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=True"
                    BarraEstado.Panels(1).Text = "STOCK: " & Unidades2
                    Cmd.CommandText = Sql
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("?", CodigoArticuloTmp1)
                    Cmd.Parameters.AddWithValue("?", LabelBarras.Text)
                    Cmd.Parameters.AddWithValue("?", LabelBarras.Text)
                    Cmd.Parameters.AddWithValue("?", LabelBarras.Text)
                    Cmd.ExecuteNonQuery()
                Else
                    BarraEstado.Panels(1).Text = "STOCK: 0"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the history report before opening the client search, then moves on to the prescription
    ''' date.
    ''' </summary>
    Private Sub BotonBuscarCliente1_Click(sender As Object, e As EventArgs) Handles BotonBuscarCliente1.Click
        InformeHistorico.Visible = False

        BuscarCliente1(True)
        TextPrescripcion.Focus()

    End Sub

    Private Sub TextCodigoCliente_GotFocus(sender As Object, e As EventArgs) Handles TextCodigoCliente.GotFocus
        TextCodigoCliente.SelectAll()
    End Sub

    Private Sub TextCodigoCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextCodigoCliente.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            Case ChrW(13)

                ' The name is looked up directly by code, without the search dialog. A code with
                ' no client yields no name, and the empty label triggers the message.
                If IsNumeric(TextCodigoCliente.Text) Then

                    Sql = "SELECT (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre FROM Clientes WHERE codigocliente=" & TextCodigoCliente.Text

                    Comando.CommandText = Sql

                    LabelNombre.Text = ""
                    LabelNombre.Text = Comando.ExecuteScalar

                    ' SERGAS notes continue to the prescription date, and others continue to the
                    ' invoice number.
                    If LabelNombre.Text <> "" Then
                        If CheckSergas.Checked = True Then
                            TextPrescripcion.Focus()
                        Else
                            TextFactura.Focus()
                        End If
                    Else
                        MsgBox("No existe cliente con ese código.")
                    End If
                ElseIf TextCodigoCliente.Text = "" Then
                    BuscarCliente1(True)
                    If CheckSergas.Checked = True Then
                        TextPrescripcion.Focus()
                    Else
                        TextFactura.Focus()
                    End If
                Else
                    MsgBox("El código de cliente debe ser numérico.")
                End If

        End Select

    End Sub

    ''' <summary>
    ''' CodigoClienteActual holds the typed code, or 0 when it is not numeric, only while the Buscar
    ''' dialog is open. It is reset afterwards together with PosicionReaderClientes, and bit 1 of
    ''' Bandera is set so that BuscarCliente returns the first match.
    ''' </summary>
    Public Sub BuscarCliente1(ByVal tmp_destino As Boolean)
        Dim Buscando As Buscar

        Busqueda = 0
        If IsNumeric(TextCodigoCliente.Text) Then
            CodigoClienteActual = CInt(TextCodigoCliente.Text)
        Else
            CodigoClienteActual = 0
        End If

        Buscando = New Buscar
        Buscando.ShowDialog()

        CodigoClienteActual = 0
        PosicionReaderClientes = 0

        Bandera = Bandera Or 1

        ' -1 from the dialog leaves the client fields as they were.
        If DevolucionBusqueda <> -1 Then
            BuscarCliente("WHERE codigocliente=" & DevolucionBusqueda, tmp_destino)
        End If

    End Sub

    Private Sub BotonBuscarArticulo_Click(sender As Object, e As EventArgs) Handles BotonBuscarArticulo.Click
        Dim Buscando As Buscar

        If CheckSergas.Checked = True Then
            Busqueda = 3
        Else
            Busqueda = 1
        End If

        ' "Nohacernada" is a marker: if the dialog leaves CodigoBuscado unchanged, no article is
        ' loaded.
        CodigoBuscado = "Nohacernada"
        Buscando = New Buscar
        Buscando.ShowDialog()

        PosicionReaderArticulos = 0

        Bandera = Bandera Or 2

        If CodigoBuscado <> "Nohacernada" Then
            BuscarArticulo(CodigoBuscado)
        End If

        TextArticulo.Focus()

    End Sub

    Private Sub TextFecha_GotFocus(sender As Object, e As EventArgs) Handles TextFecha.GotFocus
        TextFecha.SelectAll()
    End Sub

    Private Sub TextFecha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextFecha.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            ' Enter on each of these fields moves focus to the next field of the entry sequence;
            ' other keys are ignored by these handlers.
            Case ChrW(13)

                TextFechaEntrada.Focus()

        End Select

    End Sub

    Private Sub TextFechaFactura_GotFocus(sender As Object, e As EventArgs) Handles TextFechaFactura.GotFocus
        TextFechaFactura.SelectAll()
    End Sub

    Private Sub TextFechaFactura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextFechaFactura.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            Case ChrW(13)

                ComboCobrado.Focus()

        End Select

    End Sub

    Private Sub TextPrescripcion_GotFocus(sender As Object, e As EventArgs) Handles TextPrescripcion.GotFocus
        TextPrescripcion.SelectAll()
    End Sub

    Private Sub TextPrescripcion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextPrescripcion.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            Case ChrW(13)

                ' tmp_tipo_albaran is 1 for series "P" notes loaded from the grid, which go on to
                ' the payment method; others go to the invoice number.
                If tmp_tipo_albaran = 1 Then
                    ComboFormaPago.Focus()
                Else
                    TextFactura.Focus()
                End If

        End Select

    End Sub

    Private Sub TextLote_GotFocus(sender As Object, e As EventArgs) Handles TextLote.GotFocus
        TextLote.SelectAll()
    End Sub

    Private Sub TextLote_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextLote.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            Case ChrW(13)
                TextReferencia.Focus()


        End Select

    End Sub

    Private Sub TextReferencia_GotFocus(sender As Object, e As EventArgs) Handles TextReferencia.GotFocus
        TextReferencia.SelectAll()
    End Sub

    Private Sub TextReferencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextReferencia.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            Case ChrW(13)

                BotonGrabar.Focus()

        End Select

    End Sub

    Private Sub ComboIva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboIva.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            Case ChrW(13)

                TextLote.Focus()

        End Select

    End Sub

    Private Sub TextDescuento_GotFocus(sender As Object, e As EventArgs) Handles TextDescuento.GotFocus
        TextDescuento.SelectAll()
    End Sub

    Private Sub TextDescuento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextDescuento.KeyPress

        Dim teclapulsada As Char = e.KeyChar

        Select Case teclapulsada

            Case ChrW(13)

                TextReferencia.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Only SERGAS notes with an article code get amounts; otherwise every label keeps its old
    ''' value. The first three labels split the discounted price: with PVP 121, no discount and IVA
    ''' 21, LabelTO is 121.0000, LabelBO 100.0000 and LabelIO 21.0000.
    ''' </summary>
    Public Sub CargarImportes(ByVal TmpCod As String)

        If TmpCod <> "" And CheckSergas.Checked = True Then

            LabelIva.Text = "Iva (" & ComboIva.Text & "%)"

            If IsNumeric(TextPVP.Text) = True Then
                ' CDbl of TextDescuento or ComboIva throws if either is not numeric; only TextPVP
                ' is checked.
                LabelBO.Text = Format(CDbl(TextPVP.Text) * (1 - CDbl(TextDescuento.Text) / 100) / (1 + CDbl(ComboIva.Text) / 100), "0.0000")
                ' The IVA part is the total minus the rounded base as shown, so base and IVA add
                ' up to the displayed total.
                LabelIO.Text = Format(CDbl(TextPVP.Text) * (1 - CDbl(TextDescuento.Text) / 100) - CDbl(LabelBO.Text), "0.0000")
                LabelTO.Text = Format(CDbl(TextPVP.Text) * (1 - CDbl(TextDescuento.Text) / 100), "0.0000")
            Else
                LabelBO.Text = "0.0000"
                LabelIO.Text = "0.0000"
                LabelTO.Text = "0.0000"
            End If

            ' Reader(0) is aportesergas and Reader(1) is aporteusuario, taken from the catalogue
            ' row for the article's code. Comando is replaced by this command.
            Sql = "SELECT aportesergas, aporteusuario FROM Catalogo2013 WHERE codigoarticulo=?"

            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("?", TmpCod)

            Dim Reader As OleDbDataReader = Comando.ExecuteReader
            If Reader.Read Then

                ' aportesergas is treated as a base amount with IVA added on top: 80 at 21 % gives
                ' 16.8000 and 96.8000.
                LabelBS.Text = Format(Reader(0), "0.0000")
                LabelIS.Text = Format(Reader(0) * CDbl(ComboIva.Text) / 100, "0.0000")
                LabelTS.Text = Format(Reader(0) * (1 + CDbl(ComboIva.Text) / 100), "0.0000")

                ' aporteusuario is treated as a total that includes IVA, and it is split back into
                ' base and IVA, with the IVA again taken from the rounded base.
                LabelTAC.Text = Format(Reader(1), "0.0000")
                LabelBAC.Text = Format(Reader(1) / (1 + CDbl(ComboIva.Text) / 100), "0.0000")
                LabelIAC.Text = Format(CDbl(LabelTAC.Text) - CDbl(LabelBAC.Text), "0.0000")

                ' This total is aporteusuario plus the discounted price minus the SERGAS total: 10
                ' + 121 - 96.8 = 34.2000. It is then split into base and IVA as above.
                LabelTOC.Text = Format(Reader(1) + CDbl(LabelTO.Text) - CDbl(LabelTS.Text), "0.0000")
                LabelBOC.Text = Format(CDbl(LabelTOC.Text) / (1 + CDbl(ComboIva.Text) / 100), "0.0000")
                LabelIOC.Text = Format(CDbl(LabelTOC.Text) - CDbl(LabelBOC.Text), "0.0000")

            Else

                ' An article missing from Catalogo2013 shows zeros for every catalogue-derived
                ' amount, while the price labels above keep their values.
                LabelBS.Text = "0.0000"
                LabelIS.Text = "0.0000"
                LabelTS.Text = "0.0000"

                LabelTAC.Text = "0.0000"
                LabelBAC.Text = "0.0000"
                LabelIAC.Text = "0.0000"

                LabelBOC.Text = "0.0000"
                LabelIOC.Text = "0.0000"
                LabelTOC.Text = "0.0000"

            End If
            ' The reader is closed before any other command runs on ConexionSql.
            Reader.Close()
            Comando.Parameters.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Every key released in the price box recalculates through CalcularPVP("T") and then refreshes
    ''' the amounts, so the labels follow the price as it is typed.
    ''' </summary>
    Private Sub TextPVP_KeyUp(sender As Object, e As KeyEventArgs) Handles TextPVP.KeyUp

        CalcularPVP("T")
        CargarImportes(TextCodigoArticulo.Text)

    End Sub


End Class
