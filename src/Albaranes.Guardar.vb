' Saves the delivery note editor's state. The two menu handlers reset or store column widths for
' either the header grid or the lines grid, chosen by bit &H8 of Bandera. GuardarAlbaranes checks
' the form, then writes one CabeceraAlbaran row through the shared Comando, choosing UPDATE or
' INSERT by whether IndiceGeneral already exists. Afterwards it enables the lines group and the
' billing and dates buttons. ComprobarExpediente is a separate helper that reduces a file
' reference to letters and digits.
Imports System.Data.OleDb

Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click
        Dim Titulos() As ColumnaGrid
        Dim n As Integer
        ' Bit &H8 of Bandera picks the header grid; when it is clear, the lines grid is used.
        If Bandera And &H8 Then
            ' CAMPOS CABECERA
            LeerCampos("CabeceraAlbaran", Titulos)
            ' ElementosMenu keeps the upper bound of the header field list, and MenuGuardar_Click
            ' reads it to know how many columns to save.
            ElementosMenu = UBound(Titulos)
            For n = 0 To ElementosMenu
                ' ASIGNO LAS CABECERAS PREDETERMINADAS
                DataGridAlbaranes.TableStyles(0).GridColumnStyles(Titulos(n).NombreCampo.ToString).Width = 75
            Next n
        Else
            ' CAMPOS LINEAS
            LeerCampos("LineasAlbaran", Titulos)
            ' ElementosMenuLineas plays the same role for the lines grid as ElementosMenu does for
            ' the header grid.
            ElementosMenuLineas = UBound(Titulos)
            For n = 0 To ElementosMenuLineas
                ' ASIGNO LAS CABECERAS PREDETERMINADAS DE LINEAS
                DataGridLineas.TableStyles(0).GridColumnStyles(Titulos(n).NombreCampo.ToString).Width = 75
            Next n
        End If
    End Sub

    ''' <summary>
    ''' Builds one ColumnaGrid per column, from 0 to ElementosMenu or ElementosMenuLineas, and hands
    ''' the array to GuardarCampos. Those counters must already be set, as in
    ''' MenuAnchoPorDefecto_Click, or the loop uses a stale bound.
    ''' </summary>
    Private Sub MenuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click
        Dim Campos() As ColumnaGrid
        Dim n As Integer = 0

        If (Bandera And &H8) Then
            ' CAMPOS DE CABECERA
            For n = 0 To ElementosMenu
                ' The array grows by one slot each pass, so it ends with exactly bound + 1 entries
                ' in column order.
                ReDim Preserve Campos(n)
                With Campos(n)
                    ' A column narrower than 10 pixels is stored as hidden with width 0. A width
                    ' of 9 saves invisible, while a width of 10 saves visible with width 10.
                    If DataGridAlbaranes.TableStyles(0).GridColumnStyles(n).Width < 10 Then
                        .CampoVisible = False
                        .AnchoCampo = 0
                    Else
                        .CampoVisible = True
                        .AnchoCampo = DataGridAlbaranes.TableStyles(0).GridColumnStyles(n).Width
                    End If
                    ' Columns are read by position, so the name is taken from MappingName to pair
                    ' each width with its field.
                    .NombreCampo = DataGridAlbaranes.TableStyles(0).GridColumnStyles(n).MappingName
                End With
            Next n
            GuardarCampos("CabeceraAlbaran", Campos)
        Else
            ' CAMPOS DE LINEAS
            For n = 0 To ElementosMenuLineas
                ReDim Preserve Campos(n)
                With Campos(n)
                    If DataGridLineas.TableStyles(0).GridColumnStyles(n).Width < 10 Then
                        .CampoVisible = False
                        .AnchoCampo = 0
                    Else
                        .CampoVisible = True
                        .AnchoCampo = DataGridLineas.TableStyles(0).GridColumnStyles(n).Width
                    End If
                    .NombreCampo = DataGridLineas.TableStyles(0).GridColumnStyles(n).MappingName
                End With
            Next n
            GuardarCampos("LineasAlbaran", Campos)
        End If
    End Sub

    ''' <summary>
    ''' Keeps only the characters A to Z (after uppercasing) and the digits, dropping everything
    ''' else. For example, "ab/12c" gives "AB12C", and an empty or all-space input gives "".
    ''' </summary>
    Function ComprobarExpediente(ByVal Texto As String) As String
        Dim T As String, ST As String
        Dim n As Integer

        ST = "" : Texto = Trim(Texto)
        For n = 1 To Len(Texto)
            T = UCase(Mid(Texto, n, 1))
            ' Codes 65 to 90 are the plain uppercase letters, so accented letters and punctuation
            ' fail this test and are removed.
            If (Asc(T) > 64) And (Asc(T) < 91) Then
                ' es una letra
                ST = ST + T
            ElseIf IsNumeric(Mid(Texto, n, 1)) Then
                ' es un numero
                ST = ST + Mid(Texto, n, 1)
            End If
        Next n
        ComprobarExpediente = ST
    End Function

    ''' <summary>
    ''' The whole save depends on BuscarErrores. Any non-empty message is shown and nothing is
    ''' written.
    ''' </summary>
    Public Sub GuardarAlbaranes()
        Dim Mensaje As String, x As Integer
        Mensaje = BuscarErrores()

        If Mensaje <> "" Then
            MsgBox(Mensaje)
        Else
            ' EL INDICE GENERAL NO ES 0 SINO QUE ES EL INDICE DEL ALBARAN QUE SE VA A MODIFICAR
            Sql = "SELECT COUNT(indice) FROM CabeceraAlbaran WHERE indice=" & IndiceGeneral
            ' The count query is only stored here; it runs further down, after the invoice fields
            ' and combos have been adjusted.
            Comando.CommandText = Sql

            ' HAY QUE VER CUAL ES MI FACTURA
            If EsMiFactura Then
                ' EsMiFactura decides which invoice pair takes the typed number and date. The
                ' other pair gets "0" or "" together with the placeholder date 01/01/1900.
                FacturaOrtopedia = TextFactura.Text
                ' A date that does not parse is replaced by 01/01/1900, so EscribirFecha always
                ' receives a date string.
                If IsDate(TextFechaFactura.Text) Then
                    FechaFacturaOrtopedia = TextFechaFactura.Text
                Else
                    FechaFacturaOrtopedia = "01/01/1900"
                End If
                FacturaPrograma = "0" : FechaFacturaPrograma = "01/01/1900"
            Else
                FacturaPrograma = TextFactura.Text
                If IsDate(TextFechaFactura.Text) Then
                    FechaFacturaPrograma = TextFechaFactura.Text
                Else
                    FechaFacturaPrograma = "01/01/1900"
                End If
                FacturaOrtopedia = "" : FechaFacturaOrtopedia = "01/01/1900"
            End If

            x = 0
            ' The representative code defaults to 0 when the label does not hold a number.
            If IsNumeric(LabelCodRepresentante.Text) Then x = LabelCodRepresentante.Text

            ' MODIFICAMOS EL MODO, SI LA FORMA DE PAGO ES EN, EL MODO DE PAGO DE LA FACTURA ES ENDOSO
            If ComboFormaPago.Text = "EN" Then ComboDoc.Text = "Endoso"

            ' MODIFICAMOS EL MODO, SI PAGA EN METALICO O CON TARJETA, YA ESTA COBRADO
            If ComboFormaPago.Text = "CO" Or ComboFormaPago.Text = "TPV" Then ComboCobrado.Text = "Sí"

            ' A count of 1 means the note at IndiceGeneral already exists and is updated; any
            ' other count leads to an insert.
            If CInt(Comando.ExecuteScalar.ToString) = 1 Then
                ' MantenerFila records which branch ran: True for update, False for insert.
                MantenerFila = True
                If TextFactura.Text = "" Then
                    ' Without an invoice number, mifactura is written empty and factura 0. Text
                    ' values have single quotes doubled and dates go between # marks. codigomedico
                    ' comes from the first 3 characters of the doctor combo and codigovendedor
                    ' from the first 2 of the technician combo, so both must start with digits or
                    ' the conversion throws.
                    Sql = "UPDATE CabeceraAlbaran SET serie='" & Replace(UCase(TextSerie.Text), "'", "''") & "', serief='" & Replace(UCase(TextSerieF.Text), "'", "''") & "', expediente='" & Replace(TextExpediente.Text, "'", "''") & "', albaran=" & CLng(TextAlbaran.Text) & ", fechaalbaran=#" & EscribirFecha(TextFecha.Text) & "#, mifactura='', mifechafactura=#" & EscribirFecha(FechaFacturaOrtopedia) & "#, factura=0, fechafactura=#" & EscribirFecha(FechaFacturaPrograma) & "#, fechaprescripcion=#" & EscribirFecha(TextPrescripcion.Text) & "#, codigocliente=" & CInt(TextCodigoCliente.Text) & ", detalles='" & Replace(TextDetalles.Text, "'", "''") & "', detallesfactura='" & Replace(TextDetallesFactura.Text, "'", "''") & "', codigopago='" & Replace(ComboFormaPago.Text, "'", "''") & "', fp_aporte='" & Replace(ComboFPAporte.Text, "'", "''") & "', pagado=" & Booleano(ComboCobrado.SelectedIndex) & ", minusvalia=" & CheckMinusvalia.Checked & ", sergas=" & CheckSergas.Checked & ", codigomedico=" & CInt(Strings.Left(ComboMedicos.Text, 3)) & ", enviada=" & CheckTramitado.Checked & ", fechaenvio=#" & EscribirFecha(TextFechaEnvio.Text) & "#, fechaentrada=#" & EscribirFecha(TextFechaEntrada.Text) & "#, codigovendedor=" & CByte(Strings.Left(ComboTecnico.Text, 2)) & ", bitrep=" & CheckRepresentante.Checked & ", codigorepresentante=" & x & ", reint_endos=" & ComboDoc.SelectedIndex & " WHERE indice=" & IndiceGeneral
                Else
                    ' EXISTE LA FACTURA Y SE ACTUALIZAN LAS CABECERAS CON LAS FECHAS DE LA NUEVA FACTURA
                    Sql = "UPDATE CabeceraAlbaran SET serie='" & Replace(UCase(TextSerie.Text), "'", "''") & "', serief='" & Replace(UCase(TextSerieF.Text), "'", "''") & "', expediente='" & Replace(TextExpediente.Text, "'", "''") & "', albaran=" & CLng(TextAlbaran.Text) & ", fechaalbaran=#" & EscribirFecha(TextFecha.Text) & "#, mifactura='" & Replace(FacturaOrtopedia, "'", "''") & "', mifechafactura=#" & EscribirFecha(FechaFacturaOrtopedia) & "#, factura=" & CLng(FacturaPrograma) & ", fechafactura=#" & EscribirFecha(FechaFacturaPrograma) & "#, fechaprescripcion=#" & EscribirFecha(TextPrescripcion.Text) & "#, codigocliente=" & CInt(TextCodigoCliente.Text) & ", detalles='" & Replace(TextDetalles.Text, "'", "''") & "', detallesfactura='" & Replace(TextDetallesFactura.Text, "'", "''") & "', codigopago='" & Replace(ComboFormaPago.Text, "'", "''") & "', fp_aporte='" & Replace(ComboFPAporte.Text, "'", "''") & "', pagado=" & Booleano(ComboCobrado.SelectedIndex) & ", minusvalia=" & CheckMinusvalia.Checked & ", sergas=" & CheckSergas.Checked & ", codigomedico=" & CInt(Strings.Left(ComboMedicos.Text, 3)) & ", enviada=" & CheckTramitado.Checked & ", fechaenvio=#" & EscribirFecha(TextFechaEnvio.Text) & "#, fechaentrada=#" & EscribirFecha(TextFechaEntrada.Text) & "#, codigovendedor=" & CByte(Strings.Left(ComboTecnico.Text, 2)) & ", bitrep=" & CheckRepresentante.Checked & ", codigorepresentante=" & x & ", reint_endos=" & ComboDoc.SelectedIndex & " WHERE indice=" & IndiceGeneral
                End If
            Else
                MantenerFila = False
                ' COMPROBAMOS EL AÑO ACTUAL QUE ES EL QUE TIENE O EL AÑO DE CREACION DEL ALBARAN
                If Year(TextFecha.Text) <> Now.Year Then
                    If MsgBox("El año de creación del albarán no concuerda con el año actual, ¿quiere asignarle una numeración correlativa al año " & Year(TextFecha.Text) & "?", vbYesNo) = vbYes Then
                        UltimoAlbaran(Year(TextFecha.Text))
                    End If
                End If

                If TextFactura.Text = "" Then
                    ' Both inserts set enviada and seleccionada to 0, whatever the Tramitado
                    ' checkbox shows. The remaining columns follow the same conversions as the
                    ' update.
                    Sql = "INSERT INTO CabeceraAlbaran (serie, serief, expediente, albaran, fechaalbaran, mifactura, mifechafactura, factura, fechafactura, codigocliente, codigopago, fp_aporte, detalles, detallesfactura, pagado, codigovendedor, fechaprescripcion, minusvalia, sergas, codigomedico, enviada, seleccionada, fechaenvio, fechaentrada, bitrep, codigorepresentante, reint_endos) VALUES ('" & Replace(UCase(TextSerie.Text), "'", "''") & "', '" & Replace(UCase(TextSerieF.Text), "'", "''") & "', '" & Replace(TextExpediente.Text, "'", "''") & "', " & CLng(TextAlbaran.Text) & ", #" & EscribirFecha(TextFecha.Text) & "#, '', #" & EscribirFecha(FechaFacturaOrtopedia) & "#, 0, #" & EscribirFecha(FechaFacturaPrograma) & "#, " & CInt(TextCodigoCliente.Text) & ", '" & Replace(ComboFormaPago.Text, "'", "''") & "', '" & Replace(ComboFPAporte.Text, "'", "''") & "', '" & Replace(TextDetalles.Text, "'", "''") & "', '" & Replace(TextDetallesFactura.Text, "'", "''") & "', " & Booleano(ComboCobrado.SelectedIndex) & ", " & CByte(Strings.Left(ComboTecnico.Text, 2)) & ", #" & EscribirFecha(TextPrescripcion.Text) & "#, " & CheckMinusvalia.Checked & ", " & CheckSergas.Checked & ", " & CInt(Strings.Left(ComboMedicos.Text, 3)) & ", 0, 0, #" & EscribirFecha(TextFechaEnvio.Text) & "#, #" & EscribirFecha(TextFechaEntrada.Text) & "#, " & CheckRepresentante.Checked & ", " & x & ", " & ComboDoc.SelectedIndex & ")"
                Else
                    Sql = "INSERT INTO CabeceraAlbaran (serie, serief, expediente, albaran, fechaalbaran, mifactura, mifechafactura, factura, fechafactura, codigocliente, codigopago, fp_aporte, detalles, detallesfactura, pagado, codigovendedor, fechaprescripcion, minusvalia, sergas, codigomedico, enviada, seleccionada, fechaenvio, fechaentrada, bitrep, codigorepresentante, reint_endos) VALUES ('" & Replace(UCase(TextSerie.Text), "'", "''") & "', '" & Replace(UCase(TextSerieF.Text), "'", "''") & "', '" & Replace(TextExpediente.Text, "'", "''") & "', " & CLng(TextAlbaran.Text) & ", #" & EscribirFecha(TextFecha.Text) & "#, '" & Replace(FacturaOrtopedia, "'", "''") & "', #" & EscribirFecha(FechaFacturaOrtopedia) & "#," & CLng(FacturaPrograma) & ", #" & EscribirFecha(FechaFacturaPrograma) & "#, " & CInt(TextCodigoCliente.Text) & ", '" & Replace(ComboFormaPago.Text, "'", "''") & "', '" & Replace(ComboFPAporte.Text, "'", "''") & "', '" & Replace(TextDetalles.Text, "'", "''") & "', '" & Replace(TextDetallesFactura.Text, "'", "''") & "', " & Booleano(ComboCobrado.SelectedIndex) & ", " & CByte(Strings.Left(ComboTecnico.Text, 2)) & ", #" & EscribirFecha(TextPrescripcion.Text) & "#, " & CheckMinusvalia.Checked & ", " & CheckSergas.Checked & ", " & CInt(Strings.Left(ComboMedicos.Text, 3)) & ", 0 ,0, #" & EscribirFecha(TextFechaEnvio.Text) & "#, #" & EscribirFecha(TextFechaEntrada.Text) & "#, " & CheckRepresentante.Checked & ", " & x & ", " & ComboDoc.SelectedIndex & ")"
                End If
                ' NuevaLinea runs before the INSERT below is executed.
                NuevaLinea()
            End If
            ' The statement that runs is whichever of the four branches set Sql.
            Comando.CommandText = Sql : Comando.ExecuteNonQuery()

            ' Billing stays possible only while the invoice box is empty or "0".
            If TextFactura.Text = "" Or TextFactura.Text = "0" Then
                BotonFacturar.Enabled = True
            Else
                BotonFacturar.Enabled = False
            End If

            ' An IndiceGeneral of -1 marks a note that has just been inserted. Its index is read
            ' back as the highest indice, which assumes no other row was added in between.
            If IndiceGeneral = -1 Then
                Sql = "SELECT MAX(indice) FROM CabeceraAlbaran"
                Comando.CommandText = Sql
                IndiceGeneral = Comando.ExecuteScalar.ToString
            End If

            ' The dates button follows the Sergas checkbox. The lines group is unlocked only after
            ' the header row has been saved.
            If CheckSergas.Checked Then BotonFechas.Enabled = True Else BotonFechas.Enabled = False
            GrupoLineas.Enabled = True
        End If
    End Sub

End Class
