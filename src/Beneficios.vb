' Prepares and shows Crystal Reports summaries, picked by the first character of the form's Tag.
' Load sets the title and controls for that code. The print button empties and refills the
' Consulta and InformeAlbaranes tables of the Access file with the keys of matching records, then
' loads the matching .rpt. CargarFechas turns the period combo and the calendar into FechaInicio
' and FechaFin; it runs whenever the combo changes and again at print time. The Sql, Comando and
' DataReaderBeneficio fields are reused by every step. Some selects run on the shared ConexionSql,
' while inserts use a connection opened on each click.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms


Public Class Beneficios
    ''' <summary>
    ''' Single reader reused by every query in the form; each loop closes it once it ends, before
    ''' the field is assigned again.
    ''' </summary>
    Dim DataReaderBeneficio As OleDbDataReader
    Dim Comando As System.Data.OleDb.OleDbCommand    'Nos servira para la instruccion de insertar, actualizar, borrar
    Dim Sql As String       'Almacenara la instruccion Sql
    ''' <summary>
    ''' Part of the report title; it is set in CargarFechas and overwritten by the sales-summary
    ''' branch of BotonImprimir_Click before each title is built.
    ''' </summary>
    Dim tmp_texto As String
    'Variable para guardar las fechas
    Dim FechaInicio As Date
    ''' <summary>
    ''' Together with FechaInicio, this holds the range computed by CargarFechas; period index 0
    ''' leaves both unchanged, because the daily queries read Calendario directly.
    ''' </summary>
    Dim FechaFin As Date

    ''' <summary>
    ''' Fills ComboFPago with the first column of every FormaPago row through ConexionSql; the P
    ''' report later compares the chosen text with codigopago.
    ''' </summary>
    Private Sub CargarFormasPago()
        Sql = "SELECT * FROM FormaPago"
        Comando = New System.Data.OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderBeneficio = Comando.ExecuteReader
        Do While DataReaderBeneficio.Read
            ComboFPago.Items.Add(DataReaderBeneficio(0))
        Loop
        DataReaderBeneficio.Close()
    End Sub

    ''' <summary>
    ''' Takes the first character of Tag as the report code and sets the title, size and period
    ''' controls. Setting ComboPeriodo.SelectedIndex raises SelectedIndexChanged, which runs
    ''' CargarFechas, so the range follows the chosen period. Code B changes nothing here.
    ''' </summary>
    Private Sub Beneficios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim InformeString As String
        ' Preloads the series box; the P report filters by series only when this text is not empty
        ' and CheckSerie is checked.
        TextSerie.Text = SeriefUsada

        CargarFormasPago()

        ' Tag.ToString throws if Tag is Nothing, so the caller must set Tag before the form loads.
        InformeString = Microsoft.VisualBasic.Left(Me.Tag.ToString, 1)


        Select Case InformeString
            Case "A"
                Me.Text = "Comisiones"
                Me.Height = 384

            Case "B"

            Case "C"
                Me.Text = "Resumen ventas a cliente"
                ' Busqueda is set to 0 before the Buscar dialog runs; the chosen customer code
                ' comes back in DevolucionBusqueda, where -1 ends setup here and leaves the
                ' invoice check and period combo as designed.
                Busqueda = 0
                Dim Selector As New Buscar
                Selector.ShowDialog()

                If DevolucionBusqueda = -1 Then
                    Exit Sub
                Else
                    CheckFacturas.Checked = True
                    CheckFacturas.Enabled = True
                    ' Index 3 is the annual period, so CargarFechas sets the range to 1 January
                    ' through 31 December of the calendar year.
                    ComboPeriodo.SelectedIndex = 3
                    ComboPeriodo.Visible = True
                End If

            Case "D"
                Me.Text = "Márgenes familias"

            Case "E"
                Me.Text = "Resumen endosos"
                ' Endorsement, refund and Sergas summaries force invoice mode by checking
                ' CheckFacturas and locking it.
                CheckFacturas.Checked = True
                CheckFacturas.Enabled = False
                ComboPeriodo.SelectedIndex = 0
                ComboPeriodo.Visible = True


            Case "F"
                Me.Text = "Facturas Proveedor"
                ComboPeriodo.SelectedIndex = 0
                ComboPeriodo.Visible = True

            Case "G"
                Me.Text = "Caja"

            Case "J", "K", "L", "I"
                ' In Load, only these codes enable CheckSinPagar, which adds pagado=0 to the print
                ' query.
                CheckSinPagar.Enabled = True
                Me.Text = "Resumen ventas"
                ComboPeriodo.SelectedIndex = 0
                ComboPeriodo.Visible = True

            Case "P"
                Me.Text = "Resumen por forma de pago"
                CheckFacturas.Checked = True
                CheckFacturas.Enabled = False
                ComboPeriodo.SelectedIndex = 0
                ' Selects the first payment form so ComboFPago.Text has a value if CheckFPago adds
                ' the codigopago filter; with an empty FormaPago table there is no index 0 to
                ' select.
                ComboFPago.SelectedIndex = 0
                ComboFPago.Enabled = True
                ComboPeriodo.Visible = True

            Case "R"
                Me.Text = "Resumen reintegros"
                CheckFacturas.Checked = True
                CheckFacturas.Enabled = False
                ComboPeriodo.SelectedIndex = 0
                ComboPeriodo.Visible = True
            Case "S"
                Me.Text = "Resumen sergas"
                CheckFacturas.Checked = True
                CheckFacturas.Enabled = False
                ComboPeriodo.SelectedIndex = 0
                ComboPeriodo.Visible = True
        End Select

    End Sub

    'Evento que se produce cuando quieren cerrar el form
    Private Sub Beneficios_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' VentanasAbiertas is used as a bit set: And Not 8192 clears only bit 13 and keeps the
        ' others, so 8196 becomes 4.
        VentanasAbiertas = VentanasAbiertas And (Not 8192L)
    End Sub


    ''' <summary>
    ''' Recomputes the range, empties both work tables and refills them for the Tag code. It then
    ''' loads the .rpt file and shows it maximized in a new window.
    ''' </summary>
    Private Sub BotonImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonImprimir.Click
        Dim CrystalReportViewer As New CrystalReportViewer
        Dim ReportDocument As New ReportDocument
        Dim newDataSet As New DataSet
        Dim adapter As New OleDbDataAdapter
        Dim m_oConnection As OleDbConnection
        Dim descrip_impresion As String
        Dim Form As New Form
        ' Running position written as indice into InformeAlbaranes by the sales-summary branch.
        Dim contador As Long = 0

        m_oConnection = New OleDbConnection()
        ' Private connection to the database file next to the executable; the work tables are
        ' written here and the report is later pointed at the same file.
        m_oConnection.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
        m_oConnection.Open()

        ' Recomputed here so that a calendar date changed after the period was chosen is used,
        ' since this form has no Calendario handler.
        CargarFechas()

        'LIMPIAMOS LAS TABLAS DE INFORMES
        Sql = "DELETE FROM Consulta"
        ' Both work tables are emptied on every print, so rows from the previous report never mix
        ' with the new one.
        Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
        Comando.ExecuteNonQuery()

        Sql = "DELETE FROM InformeAlbaranes"
        Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
        Comando.ExecuteNonQuery()

        'COMPROBAMOS QUE TIPO DE INFORME SE QUIERE OBTENER
        '''''''''''''''''''''''''''''CON ESTO CREAMOS LOS SQLs PARA HACER EL QUERY
        Select Case Microsoft.VisualBasic.Left(Me.Tag.ToString, 1)
            Case "B"    'FACTURAs
                'INSERTAR EN FECHA DE INFORME EN FUNCION TICK 
                'QUERY PARA SELECCIONAR LAS ALBARAES CUYAS FECHAS SE ENCUENTREN EN EL RANGO 
                If CheckFacturas.Checked = False Then
                    ' Delivery-note mode: records of series P are left out and each key is stored
                    ' with its own note date.
                    Sql = "SELECT indice,fechaalbaran FROM CabeceraAlbaran WHERE serie<>'P' AND fechaalbaran BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "#"
                    Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                    DataReaderBeneficio = Comando.ExecuteReader


                    'RECORREMOS LA SELECCION Y POR CADA UNO DE ELLAS INSERTAMOS UNA LINEA EN LA TABLA DE CONSULTAS, CAMPOS INDICE, Y TICK (FECHA) Y PRECIO
                    Do While DataReaderBeneficio.Read()
                        ' indice is numeric, so it goes into the SQL unquoted; the stored date
                        ' comes from the row, not from the range limits.
                        Sql = "INSERT INTO Consulta (indice,fechafin) VALUES (" & DataReaderBeneficio("indice").ToString() & ",#" & LeerFecha(CDate(DataReaderBeneficio("fechaalbaran"))) & "#)"

                        Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                        Comando.ExecuteNonQuery()
                    Loop
                Else    'LOS CONTROLES QUE GESTIONAN LA INSERCIÓN DE LAS FECHAS SON LOS QUE RESPONDEN EN LA VARIABLE TICK (solo en Beneficio porque en informe me pide fecha y no tick)
                    ' Invoice mode here tests fechafactura only, unlike the sales summaries below,
                    ' which also accept mifechafactura.
                    Sql = "SELECT indice,fechafactura FROM CabeceraAlbaran WHERE serie<>'P' AND fechafactura BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "#"
                    Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                    DataReaderBeneficio = Comando.ExecuteReader

                    Do While DataReaderBeneficio.Read()
                        Sql = "INSERT INTO Consulta (indice,fechafin) VALUES (" & DataReaderBeneficio("indice").ToString() & ",#" & LeerFecha(CDate(DataReaderBeneficio("fechafactura"))) & "#)"

                        Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                        Comando.ExecuteNonQuery()
                    Loop
                End If
                ' A single Close serves both branches, since exactly one of them opened the
                ' reader.
                DataReaderBeneficio.Close()


                ' Supplier invoices in the same range go into the same Consulta table, keyed by
                ' numeracion instead of indice, so the report receives sales and purchase rows
                ' together.
                Sql = "SELECT numeracion,fechafactura FROM CabeceraAlbaranProveedor WHERE fechafactura BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "#"
                Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                DataReaderBeneficio = Comando.ExecuteReader

                Do While DataReaderBeneficio.Read()
                    Sql = "INSERT INTO Consulta (numeracion,fechafin) VALUES (?,#" & LeerFecha(CDate(DataReaderBeneficio("fechafactura"))) & "#)"

                    Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                    ' numeracion is bound as a parameter instead of being joined into the text, so
                    ' its value is never parsed as SQL.
                    Comando.Parameters.AddWithValue("@numeracion", DataReaderBeneficio("numeracion").ToString())
                    Comando.ExecuteNonQuery()
                Loop
                DataReaderBeneficio.Close()

                ReportDocument.Load(Application.StartupPath & "\benefici.rpt", OpenReportMethod.OpenReportByTempCopy)

            Case "C"    'RESUMEN VENTAS CLIENTE
                If CheckFacturas.Checked = False Then
                    ' DevolucionBusqueda is the customer code chosen in Load and is joined into
                    ' the SQL as a number.
                    Sql = "SELECT indice FROM CabeceraAlbaran WHERE serie<>'P' AND fechaalbaran BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "# AND codigocliente=" & DevolucionBusqueda & " ORDER BY fechaalbaran ASC, albaran ASC"
                Else
                    If CheckSinPagar.Checked = False Then
                        ' An invoice counts when either fechafactura or mifechafactura falls in
                        ' the range; CheckSinPagar further limits it to pagado=false.
                        Sql = "SELECT indice FROM CabeceraAlbaran WHERE serie<>'P' AND (fechafactura BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "# OR mifechafactura BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "#) AND codigocliente=" & DevolucionBusqueda & " ORDER BY fechafactura, factura, mifechafactura, mifactura"
                    Else
                        Sql = "SELECT indice FROM CabeceraAlbaran WHERE pagado=false AND serie<>'P' AND (fechafactura BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "# OR mifechafactura BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "#) AND codigocliente=" & DevolucionBusqueda & " ORDER BY fechafactura, factura, mifechafactura, mifactura"
                    End If

                End If

                ' The report is loaded before SetParameterValue, because parameters can only be
                ' set on a loaded document.
                ReportDocument.Load(Application.StartupPath & "\resumenCli.rpt", OpenReportMethod.OpenReportByTempCopy)
                Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                ReportDocument.SetParameterValue("CLIENTE", DevolucionBusqueda.ToString & " - " & tmp_clientebuscado) 'Para imprimir en el informe nombre y apellido
                tmp_clientebuscado = "XXXXXXXXXXXXX"    'ACTUALIZAMOS LA VARIABLE PARA QUE PASE AL SIGUIENTE CLIENTE

                DataReaderBeneficio = Comando.ExecuteReader
                'ESTO RELLENA UNA TABLA CON LOS DATOS DEL INFORME. CADA CRIRIO DE SELECCIÓN TIENE AL MENOS UNA TABLA QUE RELLENA
                Do While DataReaderBeneficio.Read()
                    ' Rows are inserted in the select's ORDER BY order; unlike the sales-summary
                    ' branch, no position number is written.
                    Sql = "INSERT INTO InformeAlbaranes (indice) VALUES (" & DataReaderBeneficio("indice").ToString() & ")"

                    Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                    Comando.ExecuteNonQuery()
                Loop
                DataReaderBeneficio.Close()

            Case "D"
                ' Keys of invoices whose fechafactura falls in the range, with series P excluded;
                ' delivery-note dates are not considered.
                Sql = "SELECT indice FROM CabeceraAlbaran WHERE serie<>'P' AND fechafactura BETWEEN #" & LeerFecha(FechaInicio) & "# AND #" & LeerFecha(FechaFin) & "#"
                Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                DataReaderBeneficio = Comando.ExecuteReader

                Do While DataReaderBeneficio.Read()
                    Sql = "INSERT INTO Consulta (indice) VALUES (" & DataReaderBeneficio("indice").ToString() & ")"
                    Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                    Comando.ExecuteNonQuery()
                Loop
                DataReaderBeneficio.Close()

                ReportDocument.Load(Application.StartupPath & "\famimarg.rpt", OpenReportMethod.OpenReportByTempCopy)

            Case "F"    'Resumen de compras
                'FECHA
                ReportDocument.Load(Application.StartupPath & "\compras.rpt", OpenReportMethod.OpenReportByTempCopy)
                ' The period index picks both the filter and the title: 0 is a single day, 1 a
                ' month, 2 a quarter, and any other value the whole year.
                Select Case ComboPeriodo.SelectedIndex
                    Case 0  'diario
                        Sql = "SELECT numeracion FROM CabeceraAlbaranProveedor WHERE fechafactura=#" & LeerFecha(Calendario.Value) & "# ORDER BY fechafactura, factura, mifechafactura, mifactura"
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE GASTOS DEL DÍA " & Calendario.Value.Date)
                    Case 1  'mensual 
                        Sql = "SELECT numeracion FROM CabeceraAlbaranProveedor WHERE (year(fechafactura)=" & Calendario.Value.Year & " AND month(fechafactura)=" & Calendario.Value.Month & ") ORDER BY fechafactura, factura, mifechafactura, mifactura"
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE GASTOS DEL MES DE " & ConvierteMes(Calendario.Value.Month))
                    Case 2  'Trimestral
                        ' Compares months within Calendario's year, using the start and end months
                        ' from CargarFechas, so a May date gives months 4 to 6.
                        Sql = "SELECT numeracion FROM CabeceraAlbaranProveedor WHERE (year(fechafactura)=" & Calendario.Value.Year & " AND month(fechafactura) BETWEEN " & FechaInicio.Month & " AND " & FechaFin.Month & ") ORDER BY fechafactura, factura, mifechafactura, mifactura"
                        ' For a quarter start month m, (2 + m) / 3 divides exactly: 1, 4, 7 and 10
                        ' give 1, 2, 3 and 4.
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE GASTOS DEL TRIMESTRE Nº " & CInt((2 + FechaInicio.Month) / 3))

                    Case Else   'anual
                        'FECHA
                        Sql = "SELECT numeracion FROM CabeceraAlbaranProveedor WHERE year(fechafactura)=" & Calendario.Value.Year & " ORDER BY fechafactura, factura, mifechafactura, mifactura"
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE GASTOS DEL AÑO " & Calendario.Value.Year)
                End Select

                ' The select runs on the shared ConexionSql, while each insert below uses
                ' m_oConnection.
                Comando = New System.Data.OleDb.OleDbCommand(Sql, ConexionSql)
                DataReaderBeneficio = Comando.ExecuteReader

                Do While DataReaderBeneficio.Read()
                    Sql = "INSERT INTO Consulta (numeracion) VALUES (?)"
                    Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                    Comando.Parameters.AddWithValue("@numeracion", DataReaderBeneficio(0).ToString())
                    Comando.ExecuteNonQuery()
                Loop
                DataReaderBeneficio.Close()

            Case "G"    'RESUMEN DE CAJA
                ' The date goes as a Date value, not as text in the culture's day and month order.
                Sql = "INSERT INTO Consulta (fechafin) VALUES (?)"
                Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                Comando.Parameters.AddWithValue("@fechafin", Calendario.Value.Date)
                Comando.ExecuteNonQuery()
                ReportDocument.Load(Application.StartupPath & "\caja.rpt", OpenReportMethod.OpenReportByTempCopy)

            Case "E", "J", "I", "R", "S", "P"
                ' Each condition ends in " AND ", so the conditions can be joined one after
                ' another in front of the date predicate; an empty string adds nothing.
                Dim cond_reint_endos As String = ""
                Dim cond_formapago As String = ""
                Dim cond_serie As String = ""
                If Microsoft.VisualBasic.Left(Me.Tag.ToString, 1) <> "P" Then
                    If Microsoft.VisualBasic.Left(Me.Tag.ToString, 1) = "J" Or Microsoft.VisualBasic.Left(Me.Tag.ToString, 1) = "I" Then
                        Dim DialogListados As New DialogListadoFacturas
                        DialogListados.ShowDialog()

                    Else    'SI NO ES FOMRA DE PAGO EVALUO EL RESTO
                        If Microsoft.VisualBasic.Left(Me.Tag.ToString, 1) = "E" Then
                            cond_reint_endos = "reint_endos=2 AND sergas=true AND "
                            descrip_impresion = " (ENDOSOS) "
                        ElseIf Microsoft.VisualBasic.Left(Me.Tag.ToString, 1) = "R" Then
                            cond_reint_endos = "reint_endos=1 AND sergas=true AND "
                            descrip_impresion = " (REINTEGROS) "
                        Else
                            cond_reint_endos = "sergas=true AND "
                            descrip_impresion = " (SERGAS) "
                        End If
                        ' 3 matches neither override below, so the endorsement, refund or Sergas
                        ' filter set above is kept.
                        tmp_Impresion = 3
                    End If
                End If

                If Microsoft.VisualBasic.Left(Me.Tag.ToString, 1) = "P" Then
                    tmp_Impresion = 3

                    ' The series filter needs both a non-empty TextSerie and CheckSerie; its
                    ' placeholder comes before the payment one, the same order in which the values
                    ' are added later.
                    If TextSerie.Text <> "" Then
                        If CheckSerie.Checked Then
                            cond_serie = " serief=? AND "
                        End If

                        cond_reint_endos = cond_reint_endos & cond_serie

                    End If
                    If CheckFPago.Checked Then
                        cond_formapago = "codigopago=? AND "
                    End If
                    cond_reint_endos = cond_reint_endos & cond_formapago
                End If


                ' These overrides replace cond_reint_endos instead of appending to it, so they
                ' only take effect when tmp_Impresion is left at 1 or 2.
                If tmp_Impresion = 1 Then
                    cond_reint_endos = "codigocliente=0 AND "
                ElseIf tmp_Impresion = 2 Then
                    cond_reint_endos = "codigocliente<>0 AND "
                End If
                Dim vende_sin_pagar As String = ""
                ' When checked, pagado=0 comes first in every WHERE clause built below.
                If CheckSinPagar.Checked Then
                    vende_sin_pagar = "pagado=0 AND "
                Else
                    vende_sin_pagar = ""
                End If

                If Microsoft.VisualBasic.Left(Me.Tag.ToString, 1) = "I" Then
                    descrip_impresion = " CON DESGLOSE DE IVA "
                    ReportDocument.Load(Application.StartupPath & "\resumenIva.rpt", OpenReportMethod.OpenReportByTempCopy)
                Else    'solo si no es listado SERGAS o ENDOSO o IVA
                    ' Invoice and delivery-note summaries use different layouts, and CheckFacturas
                    ' chooses between them.
                    If CheckFacturas.Checked Then
                        ReportDocument.Load(Application.StartupPath & "\resumenFac.rpt", OpenReportMethod.OpenReportByTempCopy)
                    Else    'ALBARANES
                        ReportDocument.Load(Application.StartupPath & "\resumenAlb.rpt", OpenReportMethod.OpenReportByTempCopy)
                    End If
                End If
                Select Case ComboPeriodo.SelectedIndex
                    Case 0  'capturamos el valor del combo y, en funcion de el, montamos el query para rellenar la tabla de consultasalbaran
                        If CheckFacturas.Checked Then
                            ' Invoice queries match either fechafactura or mifechafactura and keep
                            ' series P; the delivery-note queries below exclude it.
                            Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "(fechafactura=#" & LeerFecha(Calendario.Value) & "# OR mifechafactura=#" & LeerFecha(Calendario.Value) & "#) ORDER BY fechafactura, factura, mifechafactura, mifactura"
                            tmp_texto = "FACTURAS DE VENTA"
                        Else
                            ' Only delivery-note mode asks this; answering No keeps only notes
                            ' with factura=0 and an empty mifactura, that is, notes not yet
                            ' invoiced.
                            If MsgBox("¿Imprimir también lo que esté facturado?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND fechaalbaran=#" & LeerFecha(Calendario.Value) & "# AND factura=0 AND mifactura='' ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA SIN FACTURAR"
                            Else
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND fechaalbaran=#" & LeerFecha(Calendario.Value) & "# ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA"
                            End If
                        End If
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE " & tmp_texto & descrip_impresion & " DEL DÍA " & Calendario.Value.Date)

                    Case 1 'mensual 
                        If CheckFacturas.Checked Then
                            Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "((year(fechafactura)=" & Calendario.Value.Year & " AND month(fechafactura)=" & Calendario.Value.Month & ") OR(year(mifechafactura)=" & Calendario.Value.Year & " AND month(mifechafactura)=" & Calendario.Value.Month & ")) ORDER BY fechafactura, factura, mifechafactura, mifactura"
                            tmp_texto = "FACTURAS DE VENTA"
                        Else
                            If MsgBox("¿Imprimir también lo que esté facturado?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND year(fechaalbaran)=" & Calendario.Value.Year & " AND month(fechaalbaran)=" & Calendario.Value.Month & " AND factura=0 AND mifactura='' ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA SIN FACTURAR"
                            Else
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND year(fechaalbaran)=" & Calendario.Value.Year & " AND month(fechaalbaran)=" & Calendario.Value.Month & " ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA"
                            End If
                        End If
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE " & tmp_texto & descrip_impresion & " DEL MES DE " & ConvierteMes(Calendario.Value.Month))

                    Case 2  'Trimestral
                        If CheckFacturas.Checked Then
                            ' Same month window as the supplier query: the year comes from
                            ' Calendario and the months run from FechaInicio to FechaFin, applied
                            ' to either invoice date.
                            Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "((year(fechafactura)=" & Calendario.Value.Year & " AND (month(fechafactura) BETWEEN " & FechaInicio.Month & " AND " & FechaFin.Month & ")) OR ( year(mifechafactura)=" & Calendario.Value.Year & " AND (month(mifechafactura) BETWEEN " & FechaInicio.Month & " AND " & FechaFin.Month & "))) ORDER BY fechafactura, factura, mifechafactura, mifactura"
                            tmp_texto = "FACTURAS DE VENTA"
                        Else
                            If MsgBox("¿Imprimir también lo que esté facturado?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND year(fechaalbaran)=" & Calendario.Value.Year & " AND (month(fechaalbaran) BETWEEN " & FechaInicio.Month & " AND " & FechaFin.Month & ") AND factura=0 AND mifactura='' ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA SIN FACTURAR"
                            Else
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND year(fechaalbaran)=" & Calendario.Value.Year & " AND (month(fechaalbaran) BETWEEN " & FechaInicio.Month & " AND " & FechaFin.Month & ") ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA"
                            End If
                        End If
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE " & tmp_texto & descrip_impresion & " DEL TRIMESTRE Nº " & CInt((2 + FechaInicio.Month) / 3))

                    Case Else   'anual
                        'FECHA 
                        If CheckFacturas.Checked Then
                            Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & " (year(fechafactura)=" & Calendario.Value.Year & " OR year(mifechafactura)=" & Calendario.Value.Year & ") ORDER BY fechafactura, factura, mifechafactura, mifactura"
                            tmp_texto = "FACTURAS DE VENTA"
                        Else
                            If MsgBox("¿Imprimir también lo que esté facturado?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND year(fechaalbaran)=" & Calendario.Value.Year & " AND factura=0 AND mifactura='' ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA SIN FACTURAR"
                            Else
                                Sql = "SELECT indice FROM CabeceraAlbaran WHERE " & vende_sin_pagar & cond_reint_endos & "serie<>'P' AND year(fechaalbaran)=" & Calendario.Value.Year & " ORDER BY fechaalbaran, albaran"
                                tmp_texto = "ALBARANES DE VENTA"
                            End If
                        End If
                        ReportDocument.SetParameterValue("Titulo", "RESUMEN DE " & tmp_texto & descrip_impresion & " DEL AÑO " & Calendario.Value.Year)
                End Select


                ' OleDb binds ? placeholders by position, so the series value must be added before
                ' the payment form, matching their order in the SQL.
                Comando = New System.Data.OleDb.OleDbCommand(Sql, ConexionSql)
                If cond_serie <> "" Then Comando.Parameters.AddWithValue("@serie", TextSerie.Text)
                ' The text chosen in ComboFPago, a FormaPago first-column value, is compared with
                ' codigopago.
                If cond_formapago <> "" Then Comando.Parameters.AddWithValue("@formapago", ComboFPago.Text)
                DataReaderBeneficio = Comando.ExecuteReader

                Do While DataReaderBeneficio.Read()
                    ' contador numbers the rows 0, 1, 2 and so on in the select's ORDER BY order
                    ' and is stored as indice beside the record key, so the sort order survives in
                    ' the work table.
                    Sql = "INSERT INTO InformeAlbaranes (indice, indicealbaran) VALUES (" & contador & ", ?)"
                    Comando = New System.Data.OleDb.OleDbCommand(Sql, m_oConnection)
                    Comando.Parameters.AddWithValue("@indicealbaran", DataReaderBeneficio(0).ToString())
                    Comando.ExecuteNonQuery()
                    contador = contador + 1
                Loop
                DataReaderBeneficio.Close()

        End Select


        'GENERAMOS EL DATASET QUE CONECTA CON EL REPORT

        Comando.Parameters.Clear()
        ' Reuses whichever command ran last; its parameters were cleared just above, so no
        ' leftover ? value goes with this select.
        Comando.CommandText = "SELECT * FROM Consulta"
        adapter.SelectCommand = Comando
        adapter.Fill(newDataSet)
        Comando.Dispose()
        ' Disposing the private connection here leaves the report unaffected, because the report
        ' is pointed at the database file separately below.
        m_oConnection.Dispose()


        ' Passes the file path as server, an empty database name and no integrated security to the
        ' report's first data source.
        ReportDocument.DataSourceConnections(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)
        CrystalReportViewer.ReportSource = ReportDocument
        ' The report and its temp copy are released when its window closes.
        AddHandler Form.FormClosed, Sub() ReportDocument.Dispose()

        Form.AutoScroll = True
        ' The window is shown and maximized before the viewer is sized, so Form.Height and
        ' Form.Width below hold the maximized size.
        Form.Show()
        Form.WindowState = FormWindowState.Maximized

        With CrystalReportViewer
            ' The viewer stays hidden while it is set up and is made visible only after it has
            ' been added and sized to the form.
            .ActiveViewIndex = -1
            .Location = New System.Drawing.Point(0, 0)
            .Name = "CR"
            .Visible = False
            .Zoom(2)
            .Anchor = AnchorStyles.None
            .Height = Form.Height
            .Width = Form.Width
            Form.Controls.Add(CrystalReportViewer)
            .Visible = True

        End With

    End Sub


    Private Sub CargarFechas()
        ' tmp_texto is reset here only when CheckFacturas is unchecked.
        If CheckFacturas.Checked = False Then
            tmp_texto = "FACTURAS"
        End If
        ' Index 0 (daily) has no case, so FechaInicio and FechaFin keep their previous values.
        Select Case ComboPeriodo.SelectedIndex
            Case 1 'mensual 
                ' Dates are built as day/month/year text and read back with CDate.
                FechaInicio = CDate("1/" & Calendario.Value.Month & "/" & Calendario.Value.Year)
                ' Month 12 would put 13 in the next-month string, so December's end is written
                ' out. Otherwise the end is the first of the next month minus one day; for March,
                ' 1/4 less one day is 31/3.
                If Calendario.Value.Month < 12 Then
                    FechaFin = DateAdd(DateInterval.Day, -1, CDate("1/" & Calendario.Value.Month + 1 & "/" & Calendario.Value.Year))
                Else
                    FechaFin = CDate("31/12/" & Calendario.Value.Year)
                End If


            Case 2  'Trimestral
                ' Quarter start month is ((month + 2) \ 3) * 3 - 2, so May gives 7 \ 3 = 2 and 2 * 3
                ' - 2 = 4, which is April. The end is the first day of the next quarter minus one
                ' day: 2 * 3 + 1 = 7, so 1 July minus one day is 30 June.
                FechaInicio = CDate("1/" & ((Calendario.Value.Month + 2) \ 3) * 3 - 2 & "/" & Calendario.Value.Year)
                ' Quarter 4 would need month 13, so its end is fixed at 31 December.
                If (Calendario.Value.Month + 2) \ 3 < 4 Then
                    FechaFin = DateAdd(DateInterval.Day, -1, CDate("1/" & ((Calendario.Value.Month + 2) \ 3) * 3 + 1 & "/" & Calendario.Value.Year))
                Else
                    FechaFin = CDate("31/12/" & Calendario.Value.Year)
                End If

            Case 3 'anual
                'FECHA
                FechaInicio = CDate("1/1/" & Calendario.Value.Year)
                FechaFin = CDate("31/12/" & Calendario.Value.Year)

        End Select

    End Sub

    ''' <summary>
    ''' Keeps FechaInicio and FechaFin in step with the combo, including when Load sets
    ''' SelectedIndex.
    ''' </summary>
    Private Sub ComboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPeriodo.SelectedIndexChanged
        CargarFechas()
    End Sub
End Class
