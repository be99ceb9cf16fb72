' Part of a Windows Forms form for delivery notes. When the user clicks a note in the header grid,
' its columns are copied into the edit controls, and the customer, representative and doctor rows
' are looked up over the shared OleDb connection. Clicking a line loads its fields, tax base,
' stock and user contribution. Every query reuses the shared Sql, Comando and DataReaderAlbaranes
' fields, so each reader is closed before the next command runs. Bit 1 of Bandera makes
' BuscarCliente restart from the first match; value 8 is set on a header-grid click and cleared on
' a lines-grid click. Key handlers move focus on Enter and turn typed dots into commas.
Imports System.Data.Oledb
Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps through the rows matching Where, one per call: it skips PosicionReaderClientes rows
    ''' and shows the next. Where is appended after "FROM Clientes ", so it must be empty or start
    ''' with WHERE. Destino True fills the customer fields; False fills only the representative
    ''' labels. Example: with three matches and a position of 2, it reads past two rows, shows the
    ''' third and sets the position to 3. The next call finds no row, shows the message, resets the
    ''' position to 0 and sets bit 1.
    ''' </summary>
    Private Sub BuscarCliente(ByVal Where As String, ByVal Destino As Boolean) ' IN: cadena SQL (String)
        Sql = "SELECT * FROM Clientes " & Where
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderAlbaranes = Comando.ExecuteReader()

        ' Bit 1 forces the search to restart at the first match. It is cleared so that later calls
        ' continue paging from the stored position.
        If (Bandera And 1) = 1 Then
            PosicionReaderClientes = 0
            Bandera = Bandera And Not 1
        End If

        ' A data reader only moves forward, so matches shown on earlier calls are skipped by
        ' reading past them.
        For i As Integer = 0 To PosicionReaderClientes - 1
            DataReaderAlbaranes.Read()
        Next

        If DataReaderAlbaranes.Read() = True Then
            If Destino = True Then
                TextCodigoCliente.Text = DataReaderAlbaranes("codigocliente")
                LabelNombre.Text = Trim(DataReaderAlbaranes("nombre").ToString) & " " & Trim(DataReaderAlbaranes("apellido1").ToString) & " " & Trim(DataReaderAlbaranes("apellido2").ToString)
                tmp_nif = DataReaderAlbaranes("cif")

                ' ############################################################################################################
                ' Si estamos creando un nuevo albarán tendremos en cuenta los datos del cliente para el iva, pvp y forma de pago
                If IndiceGeneral = -1 Then
                    ComboIva.Text = DataReaderAlbaranes("codigoiva")
                    ' The customer's "precio" is a 1-based price tier, and the combo index is
                    ' 0-based. A precio of 2 selects the second entry.
                    ComboPVP.SelectedIndex = CByte(DataReaderAlbaranes("precio")) - 1
                    ComboFormaPago.Text = DataReaderAlbaranes("formapago")

                    ' Si está activa la minusvalía en el cliente
                    If DataReaderAlbaranes("minusvalia") = True Then
                        CheckMinusvalia.Checked = True
                        MsgBox("El cliente tiene activado el certificado de minusvalía en su ficha. Se procede a activar dicha pesaña en el albarán y el iva será el 4 %.")
                        ' The disability rate replaces the customer's own VAT code that was set a
                        ' few lines above.
                        ComboIva.Text = IvaMinusvalia
                    End If
                End If
                ' ############################################################################################################

            Else
                LabelCodRepresentante.Text = DataReaderAlbaranes("codigocliente")
                LabelRepresentante.Text = Trim(DataReaderAlbaranes("nombre").ToString) & " " & Trim(DataReaderAlbaranes("apellido1").ToString) & " " & Trim(DataReaderAlbaranes("apellido2").ToString)
            End If

            Busqueda = 2
            ' Advancing the position makes the next call, with bit 1 clear, show the following
            ' match.
            PosicionReaderClientes += 1
        Else
            MsgBox("Se ha alcanzado el último registro. Pulse 'intro' para iniciar una nueva búsqueda.")
            PosicionReaderClientes = 0
            ' Setting bit 1 makes the next search start again from the first match.
            Bandera = Bandera Or 1
        End If
        ' The reader is closed on both paths, because the shared command and connection are reused
        ' by the next query.
        DataReaderAlbaranes.Close()
    End Sub
    Private Sub TextSerie_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSerie.GotFocus
        TextSerie.SelectAll()
    End Sub
    Private Sub TextSerie_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextSerie.KeyPress
        Select Case e.KeyChar
            ' Enter chains focus from one header field to the next, so the header can be filled
            ' from the keyboard.
            Case Microsoft.VisualBasic.ChrW(Keys.Return)
                TextAlbaran.Focus()
        End Select
    End Sub
    Private Sub TextAlbaran_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAlbaran.GotFocus
        TextAlbaran.SelectAll()
    End Sub
    Private Sub TextAlbaran_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextAlbaran.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Return)
                TextFecha.Focus()
        End Select
    End Sub
    Private Sub ComboFormaPago_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFormaPago.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Return)
                ComboCobrado.Focus()
        End Select
    End Sub
    Private Sub ComboCobrado_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboCobrado.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Return)
                ' A type of 2 sends focus to the document combo instead of the doctor combo.
                ' ClickGrid itself only sets 0 or 1.
                If tmp_tipo_albaran = 2 Then
                    ComboDoc.Focus()
                Else
                    ComboMedicos.Focus()
                End If
        End Select
    End Sub
    Private Sub TextCodigoArticulo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCodigoArticulo.GotFocus
        TextCodigoArticulo.SelectAll()
    End Sub
    Private Sub TextCodigoArticulo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigoArticulo.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Return)
                ' An empty code sends the user to the search button instead of running a lookup.
                If TextCodigoArticulo.Text <> "" Then
                    BuscarArticulo(TextCodigoArticulo.Text)
                    TextArticulo.Focus()
                Else
                    BotonBuscarArticulo.Focus()
                End If
        End Select
    End Sub
    Private Sub TextArticulo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextArticulo.GotFocus
        TextArticulo.SelectAll()
    End Sub
    Private Sub TextArticulo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextArticulo.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Return)
                ' Marking the key as handled keeps the Enter out of the description box before
                ' focus moves to the units.
                e.Handled = True
                SendKeys.Send("")
                TextUnidades.Focus()
        End Select
    End Sub
    Private Sub TextUnidades_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextUnidades.GotFocus
        TextUnidades.SelectAll()
    End Sub
    Private Sub TextUnidades_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextUnidades.KeyPress
        Select Case e.KeyChar
            ' A typed dot is replaced by a comma, so 1.5 is entered as 1,5, the decimal form the
            ' form's number formats use.
            Case "."c
                e.Handled = True
                SendKeys.Send(",")
            Case Chr(Keys.Return)
                TextBase.Focus()
        End Select
    End Sub
    Private Sub TextPVP_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextPVP.GotFocus
        TextPVP.SelectAll()
    End Sub
    Private Sub TextPVP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextPVP.KeyPress
        Select Case e.KeyChar
            Case "."c
                e.Handled = True
                SendKeys.Send(",")
            Case Chr(Keys.Return)
                ComboIva.Focus()
        End Select
    End Sub
    Private Sub Albaranes_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Comando.Dispose()
        ' Bit 512 of VentanasAbiertas tracks whether this window is open, so only that bit is
        ' cleared.
        VentanasAbiertas = VentanasAbiertas And Not 512 ' Ventana cerrada, ponemos a cero el bit de Albaranes
    End Sub
    ''' <summary>
    ''' Returns the doctor in the "NNN - name" form of the combo items. For example, code 7 gives
    ''' "007 - " followed by column 1. If no row is found it returns the combo's current text, so
    ''' the combo keeps whatever it is showing.
    ''' </summary>
    Function BuscarMedico(ByVal TmpCod As Integer) As String
        Sql = "SELECT * FROM Medicos WHERE codigomedico=" & TmpCod
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderAlbaranes = Comando.ExecuteReader()
        If DataReaderAlbaranes.Read = True Then
            BuscarMedico = Format(DataReaderAlbaranes(0), "000") & " - " & DataReaderAlbaranes(1).ToString
        Else ' Si no lo encuentra cojerá el primero de la lista
            MsgBox("No se ha encontrado el médico asociado al albarán. Se cojerá el primero de la lista.")
            BuscarMedico = ComboMedicos.Text
        End If
        DataReaderAlbaranes.Close()
    End Function
    ''' <summary>
    ''' Copies the selected header row into the edit controls by column position, so these indexes
    ''' must follow the grid's column order. A current row of -1 (no row selected) does nothing.
    ''' </summary>
    Private Sub ClickGrid()
        If DataGridAlbaranes.CurrentRowIndex = -1 Then Exit Sub

        IndiceGeneral = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 0)
        TextSerie.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 1)
        ' Series "P" marks type 1. The line-delete handler also skips stock updates for series
        ' "P".
        If TextSerie.Text = "P" Then
            tmp_tipo_albaran = 1
        Else : tmp_tipo_albaran = 0
        End If
        TextAlbaran.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 2)
        TextFecha.Text = Format(CDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 3)), "dd/MM/yyyy")
        TextSerieF.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 5)
        EsMiFactura = False

        ' Al hacer click sobre una línea actualizamos la fácura y su fecha dependiendo si está facturada o no
        ' También compruebo si la factura es mía o externa, para buscarla en un lado u otro
        If DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 6) <> "0" Then
            TextFactura.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 6)
            TextFechaFactura.Text = Format(CDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 7)), "dd/MM/yyyy")
        Else
            TextFactura.Text = ""
            TextFechaFactura.Text = "__/__/____"
        End If

        ' Column 8 is checked after column 6, so when both hold an invoice, the column 8 number
        ' and date win and EsMiFactura becomes True. The default UsarMiFactura applies only when
        ' neither column holds one.
        If DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 8) <> "" Then
            TextFactura.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 8)
            TextFechaFactura.Text = Format(CDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 9)), "dd/MM/yyyy")
            EsMiFactura = True
        Else
            If TextFactura.Text = "" Then EsMiFactura = UsarMiFactura
        End If

        ' Invoicing is possible only when column 6 is "0" and column 8 is empty, so a note already
        ' invoiced either way cannot be invoiced twice.
        If DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 6) = "0" And DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 8) = "" Then
            BotonFacturar.Enabled = True
        Else
            BotonFacturar.Enabled = False
        End If

        TextCodigoCliente.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 12)

        ' Esta zona es un apaño para poder cargar los albaranes aunque tengan problemas con campos Null
        Try
            TextExpediente.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 23)
        Catch ex As Exception
            TextExpediente.Text = ""
        End Try

        TextDetalles.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 14)
        ' A DBNull cannot be assigned to Text, so a null column 24 is shown as empty.
        If IsDBNull(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 24)) = True Then
            TextDetallesFactura.Text = ""
        Else
            TextDetallesFactura.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 24)
        End If
        TextPrescripcion.Text = Format(CDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 16)), "dd/MM/yyyy")

        ' Non-date values in the dispatch and entry columns show the "__/__/____" placeholder used
        ' by the date boxes.
        If IsDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 21)) Then
            TextFechaEnvio.Text = Format(CDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 21)), "dd/MM/yyyy")
        Else
            TextFechaEnvio.Text = "__/__/____"
        End If

        If IsDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 22)) Then
            TextFechaEntrada.Text = Format(CDate(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 22)), "dd/MM/yyyy")
        Else
            TextFechaEntrada.Text = "__/__/____"
        End If

        If CBool(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 11)) Then
            ComboCobrado.Text = "Sí"
        Else
            ComboCobrado.Text = "No"
        End If

        CargarTecnico(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 15))
        ' The technician is shown in the combo's "NN - name" form. For example, code 3 gives "03 -
        ' " followed by the name.
        ComboTecnico.Text = Format(CodigoTecnicoActual, "00") & " - " & TecnicoActual
        ' If the combo did not accept the text, the technician list is reloaded with the current
        ' technician included, and the note's technician is shown again (the reload shows the default).
        If ComboTecnico.Text <> Format(CodigoTecnicoActual, "00") & " - " & TecnicoActual Then CargarTecnicos(False, CodigoTecnicoActual) : ComboTecnico.Text = Format(CodigoTecnicoActual, "00") & " - " & TecnicoActual

        ' Setting bit 1 makes BuscarCliente show the first row with this code, not a later
        ' position left over from a paged search.
        Bandera = Bandera Or 1
        ' IndiceGeneral was set from column 0 above, so unless that value is -1, BuscarCliente
        ' does not replace the stored VAT, price or payment method with the customer's defaults.
        BuscarCliente(" WHERE codigocliente=" & CInt(TextCodigoCliente.Text), True)
        ' The payment method stored on the note is applied after the customer lookup, so the
        ' note's value is the one shown.
        ComboFormaPago.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 13)

        If IsDBNull(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 34)) = False Then
            ComboFPAporte.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 34)
        End If

        ComboMedicos.Text = BuscarMedico(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 17))

        CheckSergas.Checked = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 18)
        CheckMinusvalia.Checked = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 19)
        CheckTramitado.Checked = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 20)
        CheckRepresentante.Checked = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 25)

        ' A null column 33 selects the first document entry; otherwise the stored value is used
        ' directly as the combo index.
        If IsDBNull(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 33)) = True Then
            ComboDoc.SelectedIndex = 0
        Else
            ComboDoc.SelectedIndex = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 33)
        End If


        ' The representative is another Clientes row; Destino False fills only the representative
        ' labels.
        If CheckRepresentante.Checked = True Then
            LabelCodRepresentante.Text = DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 26)
            Bandera = Bandera Or 1
            BuscarCliente(" WHERE codigocliente=" & CInt(LabelCodRepresentante.Text), False)
        Else
            LabelCodRepresentante.Text = ""
            LabelRepresentante.Text = ""
        End If

        HabilitarCampos()
        ' BuscarCliente clears bit 1 when it finds a row, so the bit is set again here. That way
        ' the next customer search starts from the first match.
        Bandera = Bandera Or 1
        CargarLineas()
        BotonFicha.Enabled = False
        GrupoLineas.Enabled = True
    End Sub
    ''' <summary>
    ''' Loads the selected line into the line controls. The article code box is disabled, so a
    ''' stored line keeps its article. Stock is read by barcode for SERGAS notes and by article code
    ''' otherwise.
    ''' </summary>
    Private Sub ClickGridLineas()

        If DataGridLineas.CurrentRowIndex = -1 Then Exit Sub
        LabelBarras.Text = ""
        BotonBarras.Visible = False
        TextCodigoArticulo.Enabled = False
        IndiceGeneralLinea = DataGridLineas(DataGridLineas.CurrentRowIndex, 0)
        TextCodigoArticulo.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 2)
        TextArticulo.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 3)
        TextUnidades.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 4)
        ComboIva.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 7)

        TextPVP.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 5)
        ' The base price is worked back from the VAT-inclusive price: PVP / (1 + VAT/100). For
        ' example, 121 with 21 % VAT gives 121 / 1.21 = "100.0000".
        TextBase.Text = Format(DataGridLineas(DataGridLineas.CurrentRowIndex, 5) / (1 + (DataGridLineas(DataGridLineas.CurrentRowIndex, 7) / 100)), "0.0000")

        TextSergas.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 6)
        TextLote.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 8)
        TextReferencia.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 9)
        ComboLado.SelectedIndex = DataGridLineas(DataGridLineas.CurrentRowIndex, 10)
        TextDescuento.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 11)

        If CheckSergas.Checked = True Then
            Sql = "SELECT codigo1 FROM LineasAlbaran WHERE indice=" & IndiceGeneralLinea
            Comando = New OleDbCommand(Sql, ConexionSql)
            ' A null codigo1 leaves LabelBarras empty. The later steps test that emptiness to
            ' decide whether the barcode button and the barcode stock apply.
            If IsDBNull(Comando.ExecuteScalar) = False Then LabelBarras.Text = Comando.ExecuteScalar

            ' The barcode button appears only when the line has a barcode and SergasPorDefecto is
            ' False.
            If LabelBarras.Text <> "" And SergasPorDefecto = False Then BotonBarras.Visible = True
            BotonFicha.Enabled = True


            BarraEstado.Panels(1).Text = "STOCK: 0" ' OJO reinicio el stock porque como no es un artículo normal no lo va a localizar

            ' Cogemos el último valor de la tabla, si aún no está ese campo lo cogemos de la tabla de SERGAS
            If IsDBNull(DataGridLineas(DataGridLineas.CurrentRowIndex, 13)) = False Then
                TextAporte.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 13)
            Else
                ' This fallback uses a parameterized query on the article code. Any exception from
                ' the query or the formatting leaves a contribution of 0.
                Sql = "SELECT aporteusuario FROM Catalogo2013 WHERE codigoarticulo=?"
                Comando.CommandText = Sql
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("?", TextCodigoArticulo.Text)
                Try
                    TextAporte.Text = Format(Comando.ExecuteScalar(), "0.0000")
                Catch ex As Exception
                    TextAporte.Text = 0
                End Try
                Comando.Parameters.Clear()
            End If

            ' With a barcode, stock is read for that code; without one it is shown as 0.
            If LabelBarras.Text <> "" Then
                BarraEstado.Panels(1).Text = "STOCK: " & DevolverStock(LabelBarras.Text)
            Else
                BarraEstado.Panels(1).Text = "STOCK: 0"
            End If

        Else
            BotonFicha.Enabled = False
            ' For non-SERGAS notes, stock is read by the article code itself.
            BarraEstado.Panels(1).Text = "STOCK: " & DevolverStock(TextCodigoArticulo.Text)
        End If

        CargarImportes(TextCodigoArticulo.Text)
    End Sub

    Private Sub DataGridAlbaranes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridAlbaranes.Click
        ' Value 8 is set to mark that the header grid was clicked last. The lines-grid handlers
        ' clear it.
        Bandera = Bandera Or 8

        ' ClickGrid runs first, so IndiceGeneral already refers to the clicked row when the
        ' selection UPDATE below runs.
        ClickGrid()

        If seleccionar_facturas Then
            If DataGridAlbaranes.CurrentRowIndex <> -1 Then
                ' La columa 4 es la selectora
                If DataGridAlbaranes.CurrentCell.ColumnNumber = 4 Then
                    ' In invoice-selection mode, a click on column 4 toggles the row's flag. The
                    ' new value is written to CabeceraAlbaran as True/False text for that note.
                    If DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 4) = False Then
                        DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 4) = True
                    Else
                        DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 4) = False
                    End If
                    Sql = "UPDATE CabeceraAlbaran SET seleccionada=" & DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 4) & " WHERE indice=" & IndiceGeneral
                    Comando.CommandText = Sql
                    Comando.ExecuteNonQuery()
                End If
                ' After any click in selection mode, the current cell moves to column 5 of the
                ' same row.
                DataGridAlbaranes.CurrentCell = New DataGridCell(DataGridAlbaranes.CurrentRowIndex, 5)
            End If
        End If

    End Sub
    Private Sub ComboMes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMes.SelectedIndexChanged
        ' A Tag of "NOCARGAR" suppresses reloading while the filters are being set. Tag must not
        ' be Nothing, because ToString is called on it.
        If Me.Tag.ToString <> "NOCARGAR" Then CargarAlbaranes()
    End Sub
    Private Sub TextAño_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAño.TextChanged
        ' A box cleared to type another year reloads nothing until it holds a number.
        If Me.Tag.ToString <> "NOCARGAR" And IsNumeric(TextAño.Text) Then CargarAlbaranes()
    End Sub
    Private Sub BotonMas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonMas.Click
        ' Changing the text raises TextChanged, which reloads the list. CInt requires the box to
        ' hold a number.
        TextAño.Text = CInt(TextAño.Text) + 1
    End Sub
    Private Sub BotonMenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonMenos.Click
        TextAño.Text = CInt(TextAño.Text) - 1
    End Sub
    Private Sub CheckAño_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAño.Click
        ' The month filter is switched off along with the year filter, then the list is reloaded.
        If CheckAño.Checked = False Then CheckMes.Checked = False
        CargarAlbaranes()
    End Sub

    Private Sub CheckMes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMes.Click
        CargarAlbaranes()
    End Sub
    ''' <summary>
    ''' Proposes the next note number: the highest number for the series within the given year, plus
    ''' one. For example, a maximum of 57 gives 58. With no notes, MAX returns null, IsNumeric fails
    ''' and the result is 1. The series goes in as a parameter; the year is concatenated into the
    ''' date literals.
    ''' </summary>
    Private Sub UltimoAlbaran(ByVal tmp_año As Integer)
        Sql = "SELECT MAX(albaran) FROM CabeceraAlbaran WHERE serie=? AND fechaalbaran BETWEEN #01/01/" & tmp_año & "# AND #31/12/" & tmp_año & "#"
        Comando.CommandText = Sql
        Comando.Parameters.Clear()
        Comando.Parameters.AddWithValue("?", TextSerie.Text)
        Dim Ultimo As Long
        If IsNumeric(Comando.ExecuteScalar) Then
            Ultimo = Comando.ExecuteScalar.ToString()
        Else
            Ultimo = 0
        End If
        Comando.Parameters.Clear()
        TextAlbaran.Text = Ultimo + 1
    End Sub
    Private Sub DataGridLineas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridLineas.Click
        ' Clearing value 8 marks that a line, not a header row, was the last thing selected.
        Bandera = Bandera And Not 8
        ClickGridLineas()
    End Sub
    Private Sub BotonEliminarLinea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminarLinea.Click
        ' IndiceGeneralLinea of -1 means no stored line is selected, so nothing is deleted.
        If IndiceGeneralLinea = -1 Then Exit Sub
        Dim StockString As String

        ' SERGAS lines keep stock under their barcode, and other lines under the article code. An
        ' empty barcode is logged as "0".
        If CheckSergas.Checked Then
            If TextSerie.Text <> "P" Then ActualizarStock(0, LabelBarras.Text) ' devolvemos las unidades al stock
            StockString = LabelBarras.Text
            If StockString = "" Then StockString = 0
        Else
            If TextSerie.Text <> "P" Then ActualizarStock(0, TextCodigoArticulo.Text) ' devolvemos las unidades al stock
            StockString = TextCodigoArticulo.Text
        End If

        Sql = "DELETE FROM LineasAlbaran WHERE indice=" & IndiceGeneralLinea
        Comando.CommandText = Sql
        Comando.ExecuteNonQuery()

        ' Units come from TextUnidades, which ClickGridLineas filled from the deleted line. The
        ' logged stock is read after ActualizarStock has already run.
        LogRegistro("C", "E", IndiceGeneral, IndiceGeneralLinea, StockString, CDbl(TextUnidades.Text), DevolverStock(StockString), DevolverStockTotal())
        CargarLineas()
    End Sub
    ''' <summary>
    ''' Keyboard moves within the lines grid also load the line, not only mouse clicks.
    ''' </summary>
    Private Sub DataGridLineas_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridLineas.CurrentCellChanged
        Bandera = Bandera And Not 8
        ClickGridLineas()
    End Sub
    ''' <summary>
    ''' Each list option reloads the grid with the new ordering or filter choice.
    ''' </summary>
    Private Sub OpcionAlbaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionAlbaran.Click
        CargarAlbaranes()
    End Sub
    Private Sub OpcionFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionFactura.Click
        CargarAlbaranes()
    End Sub
    Private Sub OpcionCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionCliente.Click
        CargarAlbaranes()
    End Sub
    Private Sub BotonNuevaLinea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonNuevaLinea.Click
        ' After NuevaLinea, focus goes to the article code box to start the new line.
        NuevaLinea()
        TextCodigoArticulo.Focus()
    End Sub
    Private Sub BotonImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonImprimir.Click
        ' Printing needs a loaded note; -1 means none is selected.
        If IndiceGeneral = -1 Then Exit Sub
        ' The print form reads these shared fields, so they are set before it opens.
        tmp_reutilizable = TextDetalles.Text
        If CheckSergas.Checked Then
            ImprimirFacturaSergas = True
        Else
            ImprimirFacturaSergas = False
        End If

        tmp_titor = False

        ' With a representative, an empty customer cif sets tmp_titor for the print form.
        If CheckRepresentante.Checked = True Then
            tmp_tiene_representante = True
            Sql = "SELECT cif FROM Clientes WHERE codigocliente=" & CLng(TextCodigoCliente.Text)
            Comando.CommandText = Sql
            If Comando.ExecuteScalar = "" Then
                tmp_titor = True
            End If
        Else
            tmp_tiene_representante = False
        End If


        Dim nuevaimpresion As New Imprimir
        ' The note index reaches the print form through its Tag. ShowDialog blocks until that form
        ' closes.
        nuevaimpresion.Tag = IndiceGeneral.ToString
        nuevaimpresion.ShowDialog()
    End Sub


End Class
