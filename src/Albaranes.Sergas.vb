' Handlers for the albaranes form. They build a combined history report for the current customer
' from two database files and toggle an invoice-selection mode whose button blinks. They also move
' focus on Enter, convert between base price and PVP with the chosen IVA rate, and open dialogs
' for the loaded note or line. The handlers share form-level state: IndiceGeneral and
' IndiceGeneralLinea (-1 when nothing is loaded), seleccionar_facturas, and the open ConexionSql
' connection. Most of them end by calling CargarAlbaranes or CargarImportes, so the grid and
' amounts are reloaded after each change.
Imports System.Data.OleDb

Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles a text report laid over the grid. While the report is hidden, a click fills it with
    ''' the customer's history and shows it. While it is visible, a click only hides it. The numeric
    ''' check matters because the code is concatenated into the WHERE clauses as a bare number.
    ''' </summary>
    Private Sub BotonHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonHistorico.Click

        If IsNumeric(TextCodigoCliente.Text) Then
            If InformeHistorico.Visible = False Then

                ' The report starts empty and takes the grid's exact bounds, so it covers the grid
                ' completely while visible.
                InformeHistorico.Text = ""
                InformeHistorico.Left = DataGridAlbaranes.Left
                InformeHistorico.Top = DataGridAlbaranes.Top
                InformeHistorico.Width = DataGridAlbaranes.Width
                InformeHistorico.Height = DataGridAlbaranes.Height

                Dim reader As OleDbDataReader
                Dim readerprov As OleDbDataReader
                Dim Comando As OleDbCommand
                Dim Comandoprov As OleDbCommand
                Dim Sql As String
                Dim Sqlprov As String

                ' Records whether the second file opened. If it did not, only its query is skipped
                ' and the report still shows rows from the first file.
                Dim CorrectoConexion As Boolean = True

                Dim MiConexion As New System.Data.OleDb.OleDbConnection
                MiConexion.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"

                ' This open has no Try around it, so a failure here leaves the handler with an
                ' exception and the report is not shown.
                MiConexion.Open()

                Dim MiConexionProv As New System.Data.OleDb.OleDbConnection
                MiConexionProv.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Application.StartupPath & "\Ortopedias.mdb;Jet OLEDB:Engine Type=5;Persist Security Info=False;JET OLEDB:DATABASE password=YOUR_DB_PASSWORD"
                Try
                    MiConexionProv.Open()
                Catch MyEx As OleDbException
                    Dim m As String = ""
                    For i As Integer = 0 To MyEx.Errors.Count - 1
                        m += "Index '" & i.ToString & vbCrLf & _
                          "Message: " & MyEx.Errors(i).Message & vbCrLf & _
                          "Source: " & MyEx.Errors(i).Source & vbCrLf & _
                          "SQLState: " & MyEx.Errors(i).SQLState & vbCrLf
                    Next
                    ' A failed open of the second file ends here. The handler carries on and uses
                    ' this flag to skip the second query.
                    CorrectoConexion = False
                End Try

                ' Each result row is one article line, so a note with three lines is listed three
                ' times. LEFT JOINs keep a header that has no lines, and its article fields come
                ' out empty. The newest prescription comes first.
                Sql = "SELECT albaran, fechaalbaran, fechaprescripcion, factura, fechafactura, codigoarticulo, articulo, unidades FROM  (CabeceraAlbaran LEFT JOIN LineasAlbaran ON CabeceraAlbaran.indice=LineasAlbaran.indicealbaran) LEFT JOIN Clientes ON CabeceraAlbaran.codigocliente=Clientes.codigocliente " & _
                    " WHERE CabeceraAlbaran.codigocliente = " & TextCodigoCliente.Text & " ORDER BY fechaprescripcion DESC"

                Comando = New OleDbCommand(Sql, MiConexion)
                reader = Comando.ExecuteReader
                While reader.Read
                    ' Every row adds two Chr(13)-separated lines (header data, then code and
                    ' article) followed by a blank line.
                    InformeHistorico.Text = InformeHistorico.Text & " Albarán: " & reader(0) & " - " & reader(1) & " - F.Presc.:" & reader(2) & " - Factura: " & reader(3) & " - " & reader(4) & Chr(13) & _
                    "     " & reader(5) & " - " & reader(6) & _
                    Chr(13) & Chr(13)
                End While
                reader.Close()

                'Añadimos mas albaranes por protesis
                tmp_nif = ""
                ' Comando is reused for the customer's cif. ExecuteScalar runs twice: once to test
                ' for DBNull and once to take the value. A null cif leaves tmp_nif empty, which
                ' skips the second file below.
                Sql = "SELECT cif FROM Clientes WHERE codigocliente=" & TextCodigoCliente.Text
                Comando.CommandText = Sql
                If IsDBNull(Comando.ExecuteScalar) = False Then
                    tmp_nif = Comando.ExecuteScalar
                End If
                Comando.Dispose()

                ' The second lookup needs both an open second connection and a cif to match on.
                If CorrectoConexion And tmp_nif <> "" Then

                    ' The second file uses its own column names, and its join is on indicealbaran
                    ' on both sides. OleDb binds the ? placeholder by position, so the "@nif" name
                    ' given below does not matter.
                    Sqlprov = "SELECT albaran, fecha, prescripcion, factura, fechafactura, codigo, articulo, unidades FROM CabeceraAlbaran  LEFT JOIN LineasAlbaran ON CabeceraAlbaran.indicealbaran=LineasAlbaran.indicealbaran WHERE nif LIKE ? ORDER BY prescripcion DESC"
                    Comandoprov = New OleDbCommand(Sqlprov, MiConexionProv)
                    ' The % wildcards match the CalculaNif result anywhere in the nif column. For
                    ' example, 12345678 matches a stored 12345678Z.
                    Comandoprov.Parameters.AddWithValue("@nif", "%" & CalculaNif(tmp_nif, False, True) & "%")
                    readerprov = Comandoprov.ExecuteReader
                    While readerprov.Read
                        InformeHistorico.Text = InformeHistorico.Text & " Albarán: " & readerprov(0) & " - " & readerprov(1) & " - F.Presc.:" & readerprov(2) & " - Factura: " & readerprov(3) & " - " & readerprov(4) & Chr(13) & _
                        "     " & readerprov(5) & " - " & readerprov(6) & _
                        Chr(13) & Chr(13)
                    End While
                    readerprov.Close()
                    Comandoprov.Dispose()
                End If

                ' Both connections are closed even if the second never opened, because closing an
                ' OleDbConnection that is already closed raises no error.
                MiConexion.Close()
                MiConexionProv.Close()
                InformeHistorico.Visible = True
            Else
                InformeHistorico.Visible = False
            End If
        Else
            MsgBox("El código de cliente debe ser numérico.")
        End If

    End Sub

    ''' <summary>
    ''' Switches invoice-selection mode. Grid column 4 is shown at width 30 or hidden at width 0. A
    ''' blinking button signals that the mode is on. The grid is reloaded in both cases.
    ''' </summary>
    Private Sub BotonMarcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonMarcar.Click
        If seleccionar_facturas = False Then
            DataGridAlbaranes.TableStyles(0).GridColumnStyles(4).Width = 30
            seleccionar_facturas = True
            ' Set so that the first timer tick paints the button red.
            parpadeo = True
            Timer1.Start()
        Else
            DataGridAlbaranes.TableStyles(0).GridColumnStyles(4).Width = 0
            seleccionar_facturas = False
            Timer1.Stop()
            ' The timer can stop while the button is red, so the colour is reset here.
            BotonMarcar.BackColor = Control.DefaultBackColor
        End If
        CargarAlbaranes()
    End Sub

    ''' <summary>
    ''' Each tick flips parpadeo and alternates the button between red and the default colour.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If parpadeo Then
            BotonMarcar.BackColor = Color.Red
            parpadeo = False
        Else
            BotonMarcar.BackColor = Control.DefaultBackColor
            parpadeo = True
        End If
    End Sub

    Private Sub CheckSergas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSergas.Click
        HabilitarCampos()
    End Sub

    Private Sub TextFechaEntrada_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFechaEntrada.GotFocus
        TextFechaEntrada.SelectAll()
    End Sub

    Private Sub TextFechaEntrada_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFechaEntrada.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                ' TextExpediente is only visited when CheckSergas is checked. Otherwise Enter goes
                ' straight to the customer code.
                If CheckSergas.Checked Then
                    TextExpediente.Focus()
                Else
                    TextCodigoCliente.Focus()
                End If
        End Select
    End Sub

    Private Sub TextFactura_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFactura.GotFocus
        TextFactura.SelectAll()
    End Sub

    Private Sub TextFactura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFactura.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                TextFechaFactura.Focus()
        End Select
    End Sub

    Private Sub TextFiltro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFiltro.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                CargarAlbaranes()
        End Select
    End Sub

    ''' <summary>
    ''' Appends "NN - name" entries to ComboTecnico. With tmp_activos, every technician not marked
    ''' baja is added; otherwise only the technician whose code is tmp_codigo. The list is never
    ''' cleared here, so calling it twice without clearing duplicates the entries.
    ''' </summary>
    Public Sub CargarTecnicos(ByVal tmp_activos As Boolean, ByVal tmp_codigo As Long)
        Dim reader As OleDbDataReader
        Dim Comando As OleDbCommand
        Dim Sql As String

        If tmp_activos Then
            Sql = "SELECT codigovendedor, nombretecnico FROM Vendedor WHERE tecnico=true AND baja=false"
        Else
            Sql = "SELECT codigovendedor, nombretecnico FROM Vendedor WHERE tecnico=true AND codigovendedor=" & tmp_codigo
        End If


        Comando = New OleDbCommand(Sql, ConexionSql)
        reader = Comando.ExecuteReader
        While reader.Read
            ' Format(reader(0), "00") pads the code, so 3 becomes "03 - name".
            ComboTecnico.Items.Add(Format(reader(0), "00") & " - " & reader(1))
        End While
        reader.Close()
        Comando.Dispose()

        ' With no technicians found, a placeholder is added and the shared defaults are reset to
        ' match it. Otherwise the combo text is set to the current defaults, which need not match
        ' any listed item.
        If ComboTecnico.Items.Count = 0 Then
            ComboTecnico.Items.Add("00 -  SIN TECNICOS")
            CodigoTecnicoPorDefecto = 0
            TecnicoPorDefecto = " SIN TECNICOS"
            ComboTecnico.SelectedIndex = 0
        Else
            ComboTecnico.Text = Format(CodigoTecnicoPorDefecto, "00") & " - " & TecnicoPorDefecto
        End If

    End Sub

    Private Sub BotonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonReset.Click
        TextFiltro.Text = ""
        CargarAlbaranes()
    End Sub

    Private Sub TextSerie_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSerie.LostFocus
        ' Only when no note is loaded (IndiceGeneral = -1) does leaving the series field call
        ' UltimoAlbaran for the current year.
        If IndiceGeneral = -1 Then
            UltimoAlbaran(Date.Now.Year)
        End If
    End Sub

    Private Sub ComboPVP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPVP.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                ComboFormaPago.Focus()
        End Select
    End Sub

    Private Sub ComboMedicos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboMedicos.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                ComboTecnico.Focus()
        End Select
    End Sub

    Private Sub ComboTecnico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboTecnico.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub TextExpediente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextExpediente.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                TextCodigoCliente.Focus()
        End Select
    End Sub

    Private Sub BotonDesmarcarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonDesmarcarTodo.Click

        Dim Comando As OleDbCommand
        Dim Sql As String

        If MsgBox("Va a desmarcar las facturas que tenga seleccionadas. ¿Está seguro de continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Unmarks every selected invoice in the table, not just the rows the grid is showing.
            Sql = "UPDATE CabeceraAlbaran SET seleccionada=False WHERE seleccionada=True"
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.ExecuteNonQuery()
            MsgBox("Hecho.")
            CargarAlbaranes()
        End If

    End Sub

    Private Sub BotonMedicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonMedicos.Click
        Dim reader As OleDbDataReader
        Dim Comando As OleDbCommand
        Dim Sql As String

        ' The Buscar dialog reports its choice through CodigoMedicoActual. Resetting it to 0 first
        ' means a dialog closed without a choice leaves it at 0, and nothing changes.
        Busqueda = 6
        CodigoMedicoActual = 0
        Dim Formu As Buscar = New Buscar
        Formu.ShowDialog()

        If CodigoMedicoActual <> 0 Then
            CargarMedicos()
            Sql = "SELECT medico FROM Medicos WHERE codigomedico=" & CodigoMedicoActual & ""
            Comando = New OleDbCommand(Sql, ConexionSql)
            reader = Comando.ExecuteReader
            reader.Read()
            ' The doctor code is padded to three digits, so 7 becomes "007 - name". CargarMedicos
            ' runs first so the combo list includes the chosen doctor.
            ComboMedicos.Text = Format(CodigoMedicoActual, "000") & " - " & reader(0)
            reader.Close()
            Comando.Dispose()
        End If

        ComboTecnico.Focus()

    End Sub

    Private Sub TextDetalles_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextDetalles.KeyPress
        Select Case UCase(e.KeyChar)
            Case Chr(Keys.Enter)
                ' Handled swallows the Enter, so no new line is typed into the box, and focus
                ' jumps to the save button.
                e.Handled = True
                SendKeys.Send("")
                BotonGrabar.Focus()
        End Select
    End Sub

    Private Sub TextBase_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBase.GotFocus
        TextBase.SelectAll()
    End Sub

    Private Sub TextBase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBase.KeyPress
        Select Case e.KeyChar
            ' A typed "." is replaced with ",", so values entered with a point end up with the
            ' comma separator that the CDbl calls here parse.
            Case "."
                e.Handled = True
                SendKeys.Send(",")
            Case Chr(Keys.Enter)
                TextPVP.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' KeyUp is used because the text box already holds the new character by then, so the
    ''' recalculation sees the current value.
    ''' </summary>
    Private Sub TextBase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBase.KeyUp
        CalcularPVP("B")
        CargarImportes(TextCodigoArticulo.Text)
    End Sub
    ''' <summary>
    ''' "B" derives PVP from the base and "T" derives the base from PVP, both with ComboIva as a
    ''' percentage and four decimals. With IVA 21, a base of 100 gives 121.0000, and a PVP of 121
    ''' gives 100.0000. Any other argument, or non-numeric source text, changes nothing. ComboIva
    ''' must hold a number or CDbl raises.
    ''' </summary>
    Public Sub CalcularPVP(ByVal i As String)
        If i = "B" And IsNumeric(TextBase.Text) Then
            TextPVP.Text = Format(CDbl(TextBase.Text) * (1 + CDbl(ComboIva.Text) / 100), "0.0000")
        ElseIf i = "T" And IsNumeric(TextPVP.Text) Then
            TextBase.Text = Format((CDbl(TextPVP.Text) / (1 + CDbl(ComboIva.Text) / 100)), "0.0000")
        End If
    End Sub

    Private Sub ComboIva_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIva.SelectedIndexChanged
        CalcularPVP("B")
        CargarImportes(TextCodigoArticulo.Text)
    End Sub

    ''' <summary>
    ''' Opens the technical sheet for the loaded line, passing its index through Tag. Nothing opens
    ''' while IndiceGeneralLinea is -1, but UsoFichaTecnica is set to False either way.
    ''' </summary>
    Private Sub BotonFicha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonFicha.Click
        Dim form_ficha As FichaTecnicaProducto
        UsoFichaTecnica = False
        If Not IndiceGeneralLinea = -1 Then
            form_ficha = New FichaTecnicaProducto
            form_ficha.Tag = IndiceGeneralLinea
            form_ficha.ShowDialog()
        End If
    End Sub

    Private Sub BotonRepresentante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonRepresentante.Click
        BuscarCliente1(False)
        BotonGrabar.Focus()
    End Sub

    Private Sub BotonFechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonFechas.Click
        Dim formfecha As FechasSergas
        ' The dates dialog receives the loaded note's index as a string in Tag, and only opens
        ' when a note is loaded.
        If Not IndiceGeneral = -1 Then
            formfecha = New FechasSergas
            formfecha.Tag = IndiceGeneral.ToString
            formfecha.ShowDialog()
        End If
    End Sub

    Private Sub OpcionPresup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionPresup.Click
        CargarAlbaranes()
    End Sub

    Private Sub BotonBarras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonBarras.Click
        If MsgBox("Si cambia el código de producto también variará su stock, ¿desea continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim CodigoReal As String = InputBox("Introduce el codigo del producto real, para actualizar el stock.")
            ' Cancel, an empty answer (it would match any article whose other codes are empty) or an
            ' unknown product leaves the line and the stock as they were.
            If CodigoReal <> "" Then CodigoReal = DevolverCodigoFormateado(CodigoReal)
            If CodigoReal = "" Then Exit Sub
            ' The order matters: the stock call for the old code runs while LabelBarras still
            ' holds it. Only then is the label overwritten and the stock call for the new code
            ' made.
            ActualizarStock(0, LabelBarras.Text)
            LabelBarras.Text = CodigoReal
            ' Uses the shared Sql and Comando rather than locals, so Comando must already be bound
            ' to an open connection. Parameters are cleared before and after, so leftover
            ' parameters cannot shift the positional binding.
            Sql = "UPDATE LineasAlbaran SET codigo1=? WHERE indice=" & IndiceGeneralLinea
            Comando.CommandText = Sql
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@codigo1", LabelBarras.Text)
            Comando.ExecuteNonQuery()
            Comando.Parameters.Clear()
            ' The amount passed for the new code is twice the line's units, so 3 units passes 6.
            ActualizarStock(2 * CDbl(TextUnidades.Text), LabelBarras.Text)
        End If
    End Sub

 End Class
