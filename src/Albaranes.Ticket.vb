' Prints a ticket for the selected delivery note and, if the note has no invoice number yet, first
' assigns it the next invoice number of the current year. If the configured ticket printer name
' starts with the checked prefix and BXLAPI connects to it, the ticket is drawn on the device page
' by page coordinates. Otherwise it is built as plain 40-column text and handed to PrintHelper.
' Both paths run the same three queries in order (company header, note header joined to its
' client, note lines), reusing one command object and the shared DataReaderAlbaranes field. The
' remaining handlers react to printer status codes, open a search dialog, save a batch code on a
' line and move focus on Enter.
Imports System.Data.OleDb

Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    ' imprimir ticket
    Private Sub BotonTicket_Click(sender As System.Object, e As System.EventArgs) Handles BotonTicket.Click
        Dim ComandoSQL As OleDb.OleDbCommand
        ' Longitud and i are Byte, but each padding loop bound such as 36 - Longitud is computed
        ' as Integer, so a value longer than its column gives a bound below 1 and the loop adds
        ' nothing, which leaves the column wider.
        Dim Longitud As Byte
        Dim i As Byte
        Dim Articulo As String
        Dim Unidades As String
        Dim Iva As String
        Dim PVP As String
        ' Total accumulates line amounts with VAT included and TotalBase the same amounts net of
        ' VAT; the printed IVA is their difference.
        Dim Total As Double
        Dim TotalBase As Double
        Dim CadenaBase As String
        Dim CadenaIva As String
        Dim CadenaTotal As String

        ' IndiceGeneral is -1 when no delivery note is selected or the current one has not been
        ' saved, and then nothing is invoiced or printed.
        If IndiceGeneral <> -1 Then
            ' facturar logicamente
            If BotonFacturar.Enabled = True Then
                If TextFactura.Text = "" Then
                    ' The next number comes from the highest invoice number among notes whose
                    ' invoice date falls in the current year, so numbering restarts each year.
                    Sql = "SELECT MAX(factura) FROM CabeceraAlbaran WHERE fechafactura BETWEEN #01/01/" & Today.Year & "# AND #31/12/" & Today.Year & "#"
                    ComandoSQL = New OleDb.OleDbCommand(Sql, ConexionSql)
                    Dim MiFactura As Long

                    ' With no invoices yet this year MAX returns a null, IsNumeric fails and the
                    ' count starts from 0, so the first invoice becomes 1.
                    If IsNumeric(ComandoSQL.ExecuteScalar) Then
                        MiFactura = ComandoSQL.ExecuteScalar
                    Else
                        MiFactura = 0
                    End If

                    TextFactura.Text = MiFactura + 1
                    TextFechaFactura.Text = Format(Today.Date, "dd/MM/yyyy")

                    ' The new number and today's date are written to the form fields before
                    ' saving, so GuardarAlbaranes stores them and CargarAlbaranes reloads the
                    ' note.
                    GuardarAlbaranes()
                    CargarAlbaranes()
                Else
                    ' An already numbered note keeps its number and the ticket is still printed
                    ' below.
                    MsgBox("Albarán ya facturado.")
                End If
            End If

            ' imprimir ticket
            Total = 0
            ' Both totals are reset here because the device path and the text path each accumulate
            ' into them.
            TotalBase = 0

            ' VB's And does not short-circuit, so ConnectPrinter is called even when the name
            ' lacks the prefix; any failure sends control to the plain-text path.
            If Strings.Left(tmp_impresora_tickets, 7) = "BIXOLON" And BXLAPI.ConnectPrinter(tmp_impresora_tickets) = True Then
                ' parametros impresion
                Const PosicionX As Integer = 0
                ' PosicionY is the running vertical position; AltoLinea holds the value returned
                ' by the last PrintDeviceFont call and starts at 0, so the first advance adds
                ' nothing.
                Dim AltoLinea As Integer = 0
                Dim PosicionY As Integer = 0
                ' Separacion is the normal gap between printed rows and SeparacionGrande the wider
                ' gap after the company header.
                Const Separacion As Integer = 25
                Const SeparacionGrande As Integer = 40

                ' conectar con la tabla empresa
                Sql = "SELECT * FROM Empresa"
                ComandoSQL = New OleDb.OleDbCommand(Sql, ConexionSql)
                ' The company reader is kept open until the header lines have been printed from
                ' it, then closed before the same field is reused.
                DataReaderAlbaranes = ComandoSQL.ExecuteReader

                If DataReaderAlbaranes.Read Then

                End If

                ' prueba
                If BXLAPI.Start_Doc("Print Receipt") = True Then
                    ' Each row is placed by advancing PosicionY by the previous row's height plus
                    ' a gap, then recording the new height in AltoLinea.
                    BXLAPI.Start_Page()
                    PosicionY = PosicionY + AltoLinea
                    ' Short strings sent in "FontControl" are passed to the device as they are;
                    ' their effect is set by the printer, not by this code.
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontControl", FontEnumStyle.FONT_NORMAL, "x")
                    PosicionY = PosicionY + AltoLinea
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontA11", FontEnumStyle.FONT_NORMAL, DataReaderAlbaranes.Item("linea1"))

                    If DataReaderAlbaranes.Item("linea2") <> "" Then
                        PosicionY = PosicionY + (AltoLinea + Separacion)
                        AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, DataReaderAlbaranes.Item("linea2"))
                    End If

                    If DataReaderAlbaranes.Item("linea3") <> "" Then
                        PosicionY = PosicionY + (AltoLinea + Separacion)
                        AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, DataReaderAlbaranes.Item("linea3"))
                    End If

                    If DataReaderAlbaranes.Item("linea4") <> "" Then
                        PosicionY = PosicionY + (AltoLinea + Separacion)
                        AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, DataReaderAlbaranes.Item("linea4"))
                    End If

                    If DataReaderAlbaranes.Item("linea5") <> "" Then
                        PosicionY = PosicionY + (AltoLinea + Separacion)
                        AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, DataReaderAlbaranes.Item("linea5"))
                    End If

                    If DataReaderAlbaranes.Item("linea6") <> "" Then
                        PosicionY = PosicionY + (AltoLinea + Separacion)
                        AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, DataReaderAlbaranes.Item("linea6"))
                    End If

                    PosicionY = PosicionY + (AltoLinea + SeparacionGrande)
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontControl", FontEnumStyle.FONT_NORMAL, "w")

                    DataReaderAlbaranes.Close()

                    ' leer cabeceras y lineas facturas
                    Sql = "SELECT * FROM CabeceraAlbaran LEFT JOIN Clientes ON CabeceraAlbaran.codigocliente=Clientes.codigocliente WHERE indice=" & IndiceGeneral
                    ' The same command object is reused by changing only its CommandText, and the
                    ' company reader is closed first.
                    ComandoSQL.CommandText = Sql
                    DataReaderAlbaranes = ComandoSQL.ExecuteReader

                    If DataReaderAlbaranes.Read Then
                        ' buscamos número factura
                        PosicionY = PosicionY + AltoLinea
                        ' EsMiFactura selects the mifactura and mifechafactura columns instead of
                        ' factura and fechafactura for the number and date shown.
                        If EsMiFactura = True Then
                            AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "TICKET: " & DataReaderAlbaranes.Item("mifactura") & _
                                                           "     " & "FECHA: " & DataReaderAlbaranes.Item("mifechafactura"))
                        Else
                            AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "TICKET: " & DataReaderAlbaranes.Item("factura") & _
                                                           "     " & "FECHA: " & DataReaderAlbaranes.Item("fechafactura"))
                        End If

                        PosicionY = PosicionY + (AltoLinea + Separacion)
                        ' Client code 0 prints the code alone; otherwise the joined Clientes name
                        ' fields are added, and ToString turns the nulls of a missing client row
                        ' into empty strings.
                        If DataReaderAlbaranes.Item("CabeceraAlbaran.codigocliente") = 0 Then
                            AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "CLIENTE: " & DataReaderAlbaranes.Item("CabeceraAlbaran.codigocliente"))
                        Else
                            AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "CLIENTE: " & DataReaderAlbaranes.Item("CabeceraAlbaran.codigocliente") & " - " & _
                                                           Trim(DataReaderAlbaranes.Item("nombre").ToString) & " " & Trim(DataReaderAlbaranes.Item("apellido1").ToString) & " " & _
                                                           Trim(DataReaderAlbaranes.Item("apellido2").ToString))
                        End If
                    End If
                    DataReaderAlbaranes.Close()

                    ' A double gap separates the client block from the column heading.
                    PosicionY = PosicionY + (AltoLinea + (2 * Separacion))
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "ARTICULOS                           %IVA     UDS     PVP")

                    ' busco lineas de facturas
                    Sql = "SELECT * FROM LineasAlbaran WHERE indicealbaran=" & IndiceGeneral
                    ComandoSQL.CommandText = Sql
                    DataReaderAlbaranes = ComandoSQL.ExecuteReader

                    While DataReaderAlbaranes.Read
                        ' Device rows use fixed columns of 36 + 1 + 3 + 1 + 7 + 1 + 7 = 56
                        ' characters: name padded on the right, VAT, units and price padded on the
                        ' left. For example, price 12.1 formats as "12.10", gets 2 leading spaces
                        ' and becomes "  12.10".
                        Articulo = Strings.Left(DataReaderAlbaranes.Item("articulo"), 36)
                        Longitud = Len(Articulo)
                        For i = 1 To 36 - Longitud
                            Articulo = Articulo & " "
                        Next
                        Unidades = Format(DataReaderAlbaranes.Item("unidades"), "0.00")
                        Longitud = Len(Unidades)
                        For i = 1 To 7 - Longitud
                            Unidades = " " & Unidades
                        Next
                        ' codigoiva is printed as the VAT percentage and is also divided by 100 in
                        ' the totals below.
                        Iva = DataReaderAlbaranes.Item("codigoiva")
                        Longitud = Len(Iva)
                        For i = 1 To 3 - Longitud
                            Iva = " " & Iva
                        Next
                        PVP = Format(DataReaderAlbaranes.Item("precio"), "0.00")
                        Longitud = Len(PVP)
                        For i = 1 To 7 - Longitud
                            PVP = " " & PVP
                        Next

                        ' Prices include VAT, so each line's discounted amount is divided by 1 +
                        ' VAT/100. For example, 2 units at 12.10 with a 10% discount and 21% VAT
                        ' give 21.78 to Total and 21.78 / 1.21 = 18.00 to TotalBase, so the IVA
                        ' shown is 3.78.
                        TotalBase = TotalBase + (DataReaderAlbaranes.Item("unidades") * DataReaderAlbaranes.Item("precio") * (1 - DataReaderAlbaranes.Item("descuento") / 100)) / (1 + (DataReaderAlbaranes.Item("codigoiva") / 100))
                        Total = Total + (DataReaderAlbaranes.Item("unidades") * DataReaderAlbaranes.Item("precio") * (1 - DataReaderAlbaranes.Item("descuento") / 100))

                        PosicionY = PosicionY + (AltoLinea + Separacion)
                        AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, Articulo & " " & Iva & " " & Unidades & " " & PVP)
                    End While

                    PosicionY = PosicionY + AltoLinea
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontControl", FontEnumStyle.FONT_NORMAL, "y")

                    DataReaderAlbaranes.Close()
                    DataReaderAlbaranes.Close()

                    ' imprimir totales
                    PosicionY = PosicionY + (AltoLinea + Separacion)
                    ' Each total is formatted with two decimals and right-aligned in 8 characters,
                    ' so "18.00" gets 3 leading spaces.
                    CadenaBase = Format(TotalBase, "0.00")
                    Longitud = Len(CadenaBase)
                    For i = 1 To 8 - Longitud
                        CadenaBase = " " & CadenaBase
                    Next
                    CadenaIva = Format(Total - TotalBase, "0.00")
                    Longitud = Len(CadenaIva)
                    For i = 1 To 8 - Longitud
                        CadenaIva = " " & CadenaIva
                    Next
                    CadenaTotal = Format(Total, "0.00")
                    Longitud = Len(CadenaTotal)
                    For i = 1 To 8 - Longitud
                        CadenaTotal = " " & CadenaTotal
                    Next

                    ' The three total rows are stacked with the normal gap, base first, then IVA,
                    ' then total.
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "BASE  (€):" & CadenaBase)
                    PosicionY = PosicionY + (AltoLinea + Separacion)
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "IVA   (€):" & CadenaIva)
                    PosicionY = PosicionY + (AltoLinea + Separacion)
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "TOTAL (€):" & CadenaTotal)

                    PosicionY = PosicionY + (AltoLinea + Separacion)
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontControl", FontEnumStyle.FONT_NORMAL, "x")

                    PosicionY = PosicionY + AltoLinea
                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontB11", FontEnumStyle.FONT_NORMAL, "Gracias por su visita")
                    PosicionY = PosicionY + (AltoLinea + Separacion)

                    AltoLinea = BXLAPI.PrintDeviceFont(PosicionX, PosicionY, "FontControl", FontEnumStyle.FONT_NORMAL, "7")

                    ' The page and document are closed before the printer is disconnected, so
                    ' everything drawn above is sent as one receipt.
                    BXLAPI.End_Page()
                    BXLAPI.End_Doc()
                    BXLAPI.DisconnectPrinter()

                    BXLAPI.BidiCloseMonPrinter()
                Else
                    ' A failed Start_Doc leaves the sub here, without falling back to the
                    ' plain-text ticket, once the company reader is closed and the printer released.
                    DataReaderAlbaranes.Close()
                    BXLAPI.DisconnectPrinter()
                    Exit Sub
                End If
            Else
                ' The plain-text path builds the whole ticket in tmp_ticket and sends it in a
                ' single call at the end.
                tmp_ticket = ""

                ' imprimir ticket (solo si es factufado)
                If IndiceGeneral <> -1 And tmp_impresora_tickets <> "" And BotonFacturar.Enabled = False Then
                    ' This path prints only when BotonFacturar is disabled at this point, so its
                    ' outcome depends on the form state left by the save and reload above;
                    ' otherwise the message below is shown.
                    Dim Impresora As New PrintHelper

                    ' conectar con la tabla empresa
                    Sql = "SELECT * FROM Empresa"
                    ComandoSQL = New OleDb.OleDbCommand(Sql, ConexionSql)
                    DataReaderAlbaranes = ComandoSQL.ExecuteReader

                    If DataReaderAlbaranes.Read Then
                        tmp_ticket = DataReaderAlbaranes.Item("linea1") & vbCrLf
                        tmp_ticket = tmp_ticket & DataReaderAlbaranes.Item("linea2") & vbCrLf & Strings.Left(DataReaderAlbaranes.Item("linea3"), 40) & vbCrLf & DataReaderAlbaranes.Item("linea4") & " " & DataReaderAlbaranes.Item("linea5") & vbCrLf & DataReaderAlbaranes.Item("linea6") & vbCrLf
                    End If
                    DataReaderAlbaranes.Close()

                    ' leer cabeceras y lineas facturas
                    Sql = "SELECT * FROM CabeceraAlbaran LEFT JOIN Clientes ON CabeceraAlbaran.codigocliente=Clientes.codigocliente WHERE indice=" & IndiceGeneral
                    ComandoSQL.CommandText = Sql
                    DataReaderAlbaranes = ComandoSQL.ExecuteReader

                    If DataReaderAlbaranes.Read Then
                        ' buscamos número factura
                        If EsMiFactura = True Then
                            ' The same number and date column choice as the device path applies
                            ' here.
                            tmp_ticket = tmp_ticket & vbCrLf & "TICKET: " & DataReaderAlbaranes.Item("mifactura") & _
                                         "     " & "FECHA: " & DataReaderAlbaranes.Item("mifechafactura") & vbCrLf
                        Else
                            tmp_ticket = tmp_ticket & vbCrLf & "TICKET: " & DataReaderAlbaranes.Item("factura") & _
                                         "     " & "FECHA: " & DataReaderAlbaranes.Item("fechafactura") & vbCrLf
                        End If

                        If DataReaderAlbaranes.Item("CabeceraAlbaran.codigocliente") = 0 Then
                            tmp_ticket = tmp_ticket & "CLIENTE: " & DataReaderAlbaranes.Item("CabeceraAlbaran.codigocliente") & vbCrLf
                        Else
                            tmp_ticket = tmp_ticket & "CLIENTE: " & DataReaderAlbaranes.Item("CabeceraAlbaran.codigocliente") & " - " & _
                                         Trim(DataReaderAlbaranes.Item("nombre").ToString) & " " & Trim(DataReaderAlbaranes.Item("apellido1").ToString) & " " & _
                                         Trim(DataReaderAlbaranes.Item("apellido2").ToString) & vbCrLf
                        End If

                        tmp_ticket = tmp_ticket & vbCrLf
                    End If
                    ' The column heading is added even when the note header row was not found.
                    tmp_ticket = tmp_ticket & "ARTICULOS           %IVA     UDS     PVP" & vbCrLf
                    DataReaderAlbaranes.Close()

                    ' busco lineas de facturas
                    Sql = "SELECT * FROM LineasAlbaran WHERE indicealbaran=" & IndiceGeneral
                    ComandoSQL.CommandText = Sql
                    DataReaderAlbaranes = ComandoSQL.ExecuteReader

                    While DataReaderAlbaranes.Read
                        ' Text rows use 21 + 1 + 2 + 1 + 7 + 1 + 7 = 40 characters, matching the
                        ' 40-character heading above.
                        Articulo = Strings.Left(DataReaderAlbaranes.Item("articulo"), 21)
                        Longitud = Len(Articulo)
                        For i = 1 To 21 - Longitud
                            Articulo = Articulo & " "
                        Next
                        Unidades = Format(DataReaderAlbaranes.Item("unidades"), "0.00")
                        Longitud = Len(Unidades)
                        For i = 1 To 7 - Longitud
                            Unidades = " " & Unidades
                        Next
                        Iva = DataReaderAlbaranes.Item("codigoiva")
                        Longitud = Len(Iva)
                        For i = 1 To 2 - Longitud
                            Iva = " " & Iva
                        Next
                        PVP = Format(DataReaderAlbaranes.Item("precio"), "0.00")
                        Longitud = Len(PVP)
                        For i = 1 To 7 - Longitud
                            PVP = " " & PVP
                        Next

                        ' Same per-line formula as the device path: Total takes the discounted
                        ' amount including VAT and TotalBase that amount divided by 1 + VAT/100.
                        Total = Total + (DataReaderAlbaranes.Item("unidades") * DataReaderAlbaranes.Item("precio") * (1 - DataReaderAlbaranes.Item("descuento") / 100))
                        TotalBase = TotalBase + (DataReaderAlbaranes.Item("unidades") * DataReaderAlbaranes.Item("precio") * (1 - DataReaderAlbaranes.Item("descuento") / 100)) / (1 + (DataReaderAlbaranes.Item("codigoiva") / 100))

                        tmp_ticket = tmp_ticket & Articulo & " " & Iva & " " & Unidades & " " & PVP & vbCrLf
                    End While
                    DataReaderAlbaranes.Close()

                    ' imprimir totales
                    CadenaBase = Format(TotalBase, "0.00")
                    Longitud = Len(CadenaBase)
                    For i = 1 To 8 - Longitud
                        CadenaBase = " " & CadenaBase
                    Next
                    CadenaIva = Format(Total - TotalBase, "0.00")
                    Longitud = Len(CadenaIva)
                    For i = 1 To 8 - Longitud
                        CadenaIva = " " & CadenaIva
                    Next
                    CadenaTotal = Format(Total, "0.00")
                    Longitud = Len(CadenaTotal)
                    For i = 1 To 8 - Longitud
                        CadenaTotal = " " & CadenaTotal
                    Next

                    tmp_ticket = tmp_ticket & vbCrLf
                    ' The labels are indented so that the 8-character totals end near the right
                    ' edge of the text ticket.
                    tmp_ticket = tmp_ticket & "                      BASE:  (€)" & CadenaBase & vbCrLf
                    tmp_ticket = tmp_ticket & "                      IVA:   (€)" & CadenaIva & vbCrLf
                    tmp_ticket = tmp_ticket & "                      TOTAL: (€)" & CadenaTotal & vbCrLf
                    tmp_ticket = tmp_ticket & vbCrLf & "          Gracias por su visita" & vbCrLf

                    ' The finished text and the ticket printer name go to PrintHelper.prt, which
                    ' does the actual printing.
                    Impresora.prt(tmp_ticket, tmp_impresora_tickets, 1)
                Else
                    MsgBox("Revise que el albarán esté facturado.")
                End If
            End If

            ' ComandoSQL stays Nothing only if no query ran, so it is disposed only when it was
            ' created.
            If ComandoSQL IsNot Nothing Then ComandoSQL.Dispose()
        Else
            ' Shown when IndiceGeneral is -1.
            MsgBox("No ha sido seleccionado ningún albarán o no ha sido guardado el actual.")
        End If
    End Sub

    ''' <summary>
    ''' Turns a printer status bit mask into message boxes. An exact normal value or the offline bit
    ''' returns at once. Otherwise each other set bit is reported, and the mask is returned
    ''' unchanged.
    ''' </summary>
    Public Function InterpretASBCommand(ByVal nStatus As Integer) As Integer
        If nStatus = PRN_STATUS_NORMAL Then
            MessageBox.Show("PRN_STATUS_NORMAL", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return PRN_STATUS_NORMAL
        End If
        ' Offline is checked before the other bits and returns early, so a mask that also has door
        ' open or paper out set shows only the offline message.
        If ((nStatus And PRN_STATUS_OFFLINE) <> 0) Then
            MessageBox.Show("PRN_STATUS_OFFLINE", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return PRN_STATUS_OFFLINE
        End If
        '-- A. Print cannot be proceeded because Printer door is open.
        If ((nStatus And PRN_STATUS_DOOR_OPEN) <> 0) Then
            MessageBox.Show("PRN_STATUS_DOOR_OPEN", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If ((nStatus And PRN_STATUS_CASHDRAWER_OPEN) <> 0) Then
            MessageBox.Show("PRN_STATUS_CASHDRAWER_OPEN", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Mechanical, autocutter and unrecoverable errors form one ElseIf chain, so only the first
        ' set bit of the three is reported.
        If ((nStatus And PRN_STATUS_MECHANICAL_ERR) <> 0) Then
            MessageBox.Show("PRN_STATUS_MECHANICAL_ERR", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf ((nStatus And PRN_STATUS_AUTOCUTTER_ERR) <> 0) Then
            MessageBox.Show("PRN_STATUS_AUTOCUTTER_ERR", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf ((nStatus And PRN_STATUS_UN_RECOVERABLE_ERR) <> 0) Then
            MessageBox.Show("PRN_STATUS_UN_RECOVERABLE_ERR", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        '-- If any error occurred,It occured Printing sharply so that a feeding was not enough.
        ' In this case,The data remaining in a iternal buffer will be transmitted to the Printer by Near-End error.
        If ((nStatus And PRN_STATUS_NEAR_END_ERR) <> 0) Then
            MessageBox.Show("PRN_STATUS_NEAR_END_ERR", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf ((nStatus And PRN_STATUS_PAPER_OUT) <> 0) Then
            MessageBox.Show("PRN_STATUS_PAPER_OUT", "BIXOLON", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Door open and cash drawer bits do not stop the checks, so several messages can appear
        ' for one mask before it is returned.
        Return nStatus
    End Function

    ''' <summary>
    ''' Passes the status straight to InterpretASBCommand and returns its result.
    ''' </summary>
    Public Function CallBackServiceMethod(ByVal nStatus As Integer) As Integer
        Return InterpretASBCommand(nStatus)
    End Function

    ''' <summary>
    ''' Only for a note not marked Sergas that already has an article code; otherwise the user is
    ''' told what to select.
    ''' </summary>
    Private Sub SeleccionarDescripciónSergasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarDescripciónSergasToolStripMenuItem.Click
        If CheckSergas.Checked = False And TextCodigoArticulo.Text <> "" Then
            Busqueda = 5
            ' The sentinel is set before the modal search dialog opens; if Buscar leaves it
            ' unchanged no description is applied, while a chosen code replaces it.
            CodigoBuscado = "Nohacernada"

            Dim f4 As New Buscar
            ' Busqueda = 5 is read by the Buscar form, and CodigoBuscado carries the result back,
            ' so both must be set before ShowDialog.
            f4.ShowDialog()

            If CodigoBuscado <> "Nohacernada" Then BuscarDescripcionSergas(CodigoBuscado)
            TextUnidades.Focus()
        Else
            MsgBox("Debe seleccionar una albarán que no sea del sergas y un producto.")
        End If
    End Sub

    Private Sub BotonLote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonLote.Click
        ' IndiceGeneralLinea is -1 until the line is saved, so a batch cannot be generated for an
        ' unsaved product.
        If IndiceGeneralLinea <> -1 Then
            If TextLote.Text <> "" Then
                ' An existing batch code is overwritten only after a Yes answer; with no code
                ' GuardarLineas(True) runs without asking.
                If MsgBox("El producto ya tiene asignado un lote. ¿Desea sobreescribirlo?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then GuardarLineas(True)
            Else
                GuardarLineas(True)
            End If
        Else
            MsgBox("Guarde el producto en el albarán antes de generar el lote.")
        End If
    End Sub

    Private Sub ComboDoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboDoc.KeyPress
        Dim Key As Char = e.KeyChar

        ' On Enter, focus jumps to the contribution payment combo for note type 2 and to the
        ' doctors combo for every other type.
        If Key = Microsoft.VisualBasic.ChrW(13) Then
            If tmp_tipo_albaran = 2 Then
                ComboFPAporte.Focus()
            Else
                ComboMedicos.Focus()
            End If
        End If
    End Sub

End Class
