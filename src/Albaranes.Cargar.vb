' Lists delivery notes, quotes and invoices from an OleDb database in a Windows Forms grid, fills
' the lookup combos, resets the entry fields for a new document and sets which fields can be
' edited for each document type. On load, the combos are filled, the list is queried, column
' widths are applied and the form is reset. The New button resets the form and then enables
' fields, and the Save button stores the document and reloads the list. The methods share
' form-level fields: Sql, Comando, DataReaderAlbaranes, DataAdapterAlbaranes, IndiceGeneral and
' tmp_tipo_albaran. A method that runs later often reuses the command left behind by an earlier
' one.
Imports System.Data.OleDb

Partial Public Class Albaranes
    Inherits System.Windows.Forms.Form

    Private Sub BotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        ' Type 2 is the default, and NuevoAlbaran uses it to tick CheckSergas. When
        ' SergasPorDefecto is False, DialogAlbaran runs modally first, so anything it sets is
        ' already in place before NuevoAlbaran reads tmp_tipo_albaran.
        tmp_tipo_albaran = 2
        If SergasPorDefecto = False Then
            Dim Elegir As New DialogAlbaran
            Elegir.ShowDialog()
        End If

        ' NuevoAlbaran must run before HabilitarCampos. NuevoAlbaran disables BotonFechas and sets
        ' CheckSergas, and HabilitarCampos then enables controls based on that CheckSergas value
        ' and the type.
        NuevoAlbaran()
        HabilitarCampos()
        TextAlbaran.Focus()
    End Sub

    Private Sub Albaranes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tag stays "NOCARGAR" while the controls are filled below and is set back to empty as the
        ' last step of the load.
        Me.Tag = "NOCARGAR"

        ComboLado.Items.Clear()
        ComboLado.Items.Add("NO APLICABLE")
        ComboLado.Items.Add("DERECHO")
        ComboLado.Items.Add("IZQUIERDO")
        ComboLado.Text = "NO APLICABLE"

        ComboBuscar.SelectedIndex = 0

        seleccionar_facturas = False
        parpadeo = False

        IndiceGeneral = -1

        TextAño.Text = Today.Year.ToString

        ' Month indexes are zero-based, so January selects index 0 and December selects index 11.
        ComboMes.SelectedIndex = Today.Month - 1

        ' The lookups are loaded before NuevoAlbaran runs. NuevoAlbaran sets SelectedIndex = 0 on
        ' ComboFormaPago, ComboFPAporte and ComboMedicos, and NuevaLinea reads the IVA list, so
        ' empty combos would fail there.
        CargarIvas()
        CargarMedicos()
        CargarFormasPago()
        CargarAlbaranes()

        ConfigurarGrid()

        ' These width overrides come after ConfigurarGrid, so they win over the saved widths.
        ' Column 4 is always hidden, and UsarMiFactura decides whether columns 6–7 or columns 8–9
        ' are hidden as well.
        DataGridAlbaranes.TableStyles(0).GridColumnStyles(4).Width = 0
        If UsarMiFactura Then
            BotonFacturar.Enabled = False
            DataGridAlbaranes.TableStyles(0).GridColumnStyles(6).Width = 0
            DataGridAlbaranes.TableStyles(0).GridColumnStyles(7).Width = 0
        Else
            DataGridAlbaranes.TableStyles(0).GridColumnStyles(8).Width = 0
            DataGridAlbaranes.TableStyles(0).GridColumnStyles(9).Width = 0
        End If

        NuevoAlbaran()
        GroupBoxAlbaran.Enabled = False

        ' The bit value 2 that NuevaLinea ORs into Bandera is already part of 23.
        Bandera = 23

        ' Bit 64 of Parametros controls whether the ticket button is shown.
        If (Parametros And 64) <> 64 Then
            BotonTicket.Visible = False
        End If

        Me.Tag = ""
    End Sub

    Private Sub CargarFormasPago()
        ComboFormaPago.Items.Clear()
        ComboFPAporte.Items.Clear()

        ' Both payment combos get the same list, built from the first column of each FormaPago
        ' row.
        Sql = "SELECT * FROM FormaPago"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderAlbaranes = Comando.ExecuteReader

        While DataReaderAlbaranes.Read
            ComboFormaPago.Items.Add(DataReaderAlbaranes(0))
            ComboFPAporte.Items.Add(DataReaderAlbaranes(0))
        End While

        DataReaderAlbaranes.Close()
    End Sub

    Private Sub CargarMedicos()
        ComboMedicos.Items.Clear()
        ' Index 0 is the "not defined" entry. The query leaves out codigomedico 0, so that code
        ' cannot appear twice. Codes are padded to three digits, for example 7 becomes "007 -
        ' name".
        ComboMedicos.Items.Add("000 -  N/D")

        Sql = "SELECT codigomedico,medico FROM Medicos WHERE codigomedico<>0 ORDER BY medico ASC"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderAlbaranes = Comando.ExecuteReader

        While DataReaderAlbaranes.Read
            ComboMedicos.Items.Add(Format(DataReaderAlbaranes(0), "000") & " - " & DataReaderAlbaranes(1))
        End While

        ComboMedicos.SelectedIndex = 0
        DataReaderAlbaranes.Close()
    End Sub


    Private Sub CargarAlbaranes()
        Dim TablaAlbaranes As DataSet = New DataSet()
        Dim FechaMax As String
        Dim FechaFac As Date
        Dim Año As String

        Dim SiguienteRegistro As Integer

        SiguienteRegistro = 0

        ' MantenerFila is a one-shot request to keep the current grid row across the reload. It is
        ' cleared on every call, so a caller must set it again before each reload where the row
        ' should stay selected.
        If Not IsDBNull(DataGridAlbaranes.CurrentRowIndex) And MantenerFila Then
            If DataGridAlbaranes.CurrentRowIndex <> -1 Then
                SiguienteRegistro = DataGridAlbaranes.CurrentRowIndex
            End If
        End If

        MantenerFila = False

        Me.Cursor = Cursors.WaitCursor

        Año = TextAño.Text
        ' The year text is normalised through Integer.Parse, so "02024" becomes "2024". This
        ' happens only in the modes that put Año straight into dates or year() comparisons.
        ' Non-numeric text makes Integer.Parse throw.
        If Not seleccionar_facturas AndAlso (TextFiltro.Text = "" OrElse ComboBuscar.SelectedIndex = 0) Then
            Año = Integer.Parse(Año).ToString()
        End If

        ' This day-first December end date is used by year mode, by December in month mode and by
        ' the totals further down.
        FechaMax = "31/12/" & Año

        If seleccionar_facturas Then
            ' Invoice-selection mode ignores the year, the month and the filter. It lists every
            ' header with a numeric or text invoice number, with sergas true and enviada false, in
            ' invoice order.
            Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                " WHERE (factura<>0 OR mifactura<>'') AND sergas=true AND enviada=false" & _
                " ORDER BY fechafactura,factura"
        Else
            If TextFiltro.Text = "" Then
                If CheckMes.Checked Then    'MES

                    ' For any month before December, the end date is the day before the 1st of the
                    ' next month. For example, index 1 (February) builds "1/3/2024", which read
                    ' day-first is 1 March. One day earlier gives 29 Feb 2024, which LeerFecha
                    ' turns into the range end.
                    If ComboMes.SelectedIndex < 11 Then
                        FechaFac = DateAdd(DateInterval.Day, -1, CDate("1/" & ComboMes.SelectedIndex + 2 & "/" & Año))
                        FechaMax = LeerFecha(FechaFac)
                    End If

                    ' The options choose the date column and the sort order: by delivery-note
                    ' date, by invoice date, or by the customer name built from the joined
                    ' Clientes row. The remaining option lists only serie 'P', the series
                    ' NuevoAlbaran gives to quotes.
                    If OpcionAlbaran.Checked Then
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P' AND fechaalbaran BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#" & _
                            " ORDER BY fechaalbaran,albaran"
                    ElseIf OpcionFactura.Checked Then
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P' AND fechafactura BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#" & _
                            " ORDER BY fechafactura,factura"
                    ElseIf OpcionCliente.Checked Then
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P' AND fechaalbaran BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#" & _
                            " ORDER BY nombre"
                    Else
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie='P' AND fechaalbaran BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#" & _
                            " ORDER BY fechaalbaran,albaran"
                    End If
                ElseIf CheckAño.Checked Then    'AÑO COMPLETO
                    If OpcionAlbaran.Checked Then
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P' AND fechaalbaran BETWEEN #" & Año & "/01/01# AND #" & Año & "/12/31#" & _
                            " ORDER BY fechaalbaran,albaran"
                    ElseIf OpcionFactura.Checked Then
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P' AND fechafactura BETWEEN #" & Año & "/01/01# AND #" & Año & "/12/31#" & _
                            " ORDER BY fechafactura,factura"
                    ElseIf OpcionCliente.Checked Then
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P' AND fechaalbaran BETWEEN #" & Año & "/01/01# AND #" & Año & "/12/31#" & _
                            " ORDER BY nombre"
                    Else
                        Sql = "SELECT CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie='P' AND fechaalbaran BETWEEN #" & Año & "/01/01# AND #" & Año & "/12/31#" & _
                            " ORDER BY fechaalbaran,albaran"
                    End If
                Else
                    If OpcionAlbaran.Checked Then
                        ' With neither month nor year ticked, there is no date filter. TOP 1500
                        ' with an ascending ORDER BY returns the first 1500 rows in that order.
                        Sql = "SELECT TOP 1500 CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P'" & _
                            " ORDER BY fechaalbaran,albaran"
                    ElseIf OpcionFactura.Checked Then
                        Sql = "SELECT TOP 1500 CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P'" & _
                            " ORDER BY fechafactura,factura"
                    ElseIf OpcionCliente.Checked Then
                        Sql = "SELECT TOP 1500 CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie<>'P'" & _
                            " ORDER BY nombre"
                    Else
                        Sql = "SELECT TOP 1500 CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                            " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                            " WHERE serie='P'" & _
                            " ORDER BY fechaalbaran,albaran"
                    End If
                End If

                ' The two date/number columns are shared by delivery notes and quotes. Only their
                ' headers change with the option.
                If OpcionPresup.Checked Then
                    DataGridAlbaranes.TableStyles(0).GridColumnStyles(2).HeaderText = "PRESUPUESTO"
                    DataGridAlbaranes.TableStyles(0).GridColumnStyles(3).HeaderText = "F.PRESUP."
                Else
                    DataGridAlbaranes.TableStyles(0).GridColumnStyles(2).HeaderText = "ALBARAN"
                    DataGridAlbaranes.TableStyles(0).GridColumnStyles(3).HeaderText = "F.ALBARAN"
                End If
            Else
                ' ComboBuscar picks the search: index 0 is the invoice number, index 1 is the
                ' customer code, and any other index is a substring of the expediente. Each search
                ' returns at most 50 rows and ignores the month and year ticks.
                If ComboBuscar.SelectedIndex = 0 Then
                    Dim FiltroTexto As String
                    'FACTURA
                    If UsarMiFactura = False Then
                        If Not IsNumeric(TextFiltro.Text) Then
                            FiltroTexto = -1
                        Else
                            FiltroTexto = Strings.Left(TextFiltro.Text, 5)
                        End If
                    Else
                        If IsNumeric(TextFiltro.Text) Then
                            FiltroTexto = TextFiltro.Text
                        Else
                            FiltroTexto = -1
                        End If
                    End If
                    Sql = "SELECT TOP 50 CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                        " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                        " WHERE (factura=" & FiltroTexto & " OR mifactura='" & Replace(TextFiltro.Text, "'", "''") & "') AND (year(fechafactura)=" & Año & " OR year(mifechafactura)=" & Año & ")" & _
                        " ORDER BY fechaalbaran, nombre"
                ElseIf ComboBuscar.SelectedIndex = 1 Then
                    'CLIENTE
                    Dim FiltroTexto As String
                    ' Customer codes go into the SQL unquoted. Non-numeric text becomes -1, and
                    ' numeric text is cut to its first five characters.
                    If Not IsNumeric(TextFiltro.Text) Then
                        FiltroTexto = -1
                    Else
                        FiltroTexto = Strings.Left(TextFiltro.Text, 5)
                    End If
                    Sql = "SELECT TOP 50 CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                        " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                        " WHERE CabeceraAlbaran.codigocliente=" & FiltroTexto & _
                        " ORDER BY fechaalbaran, nombre"
                Else
                    'EXPEDIENTE
                    Dim FiltroTexto As String
                    FiltroTexto = Replace(TextFiltro.Text, "'", "''")

                    Sql = "SELECT TOP 50 CabeceraAlbaran.*, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre" & _
                        " FROM CabeceraAlbaran LEFT JOIN Clientes ON (CabeceraAlbaran.codigocliente=Clientes.codigocliente)" & _
                        " WHERE CabeceraAlbaran.expediente LIKE'%" & FiltroTexto & "%'" & _
                        " ORDER BY fechaalbaran, nombre"
                End If
            End If
        End If

        Comando = New OleDbCommand(Sql, ConexionSql)
        DataAdapterAlbaranes = New OleDbDataAdapter

        ' Fill names its first table "Table" by default. The mapping renames it to
        ' "TablaAlbaranes" so the data member passed to SetDataBinding exists.
        DataAdapterAlbaranes.TableMappings.Add("Table", "TablaAlbaranes")

        DataAdapterAlbaranes.SelectCommand = Comando

        DataAdapterAlbaranes.Fill(TablaAlbaranes)

        DataGridAlbaranes.SetDataBinding(TablaAlbaranes, "TablaAlbaranes")

        ' Row 0 is never restored explicitly. Only a kept row above 0 is reselected after
        ' rebinding.
        If SiguienteRegistro <> 0 Then
            DataGridAlbaranes.CurrentRowIndex = SiguienteRegistro
        End If

        TablaAlbaranes.Dispose()

        ' The status-bar totals are computed only when the list is not in invoice-selection mode
        ' and no search text is typed. Each total runs from the 1st of ComboMes's month to
        ' FechaMax, so in year mode they cover that month through 31 December.
        If seleccionar_facturas = False And TextFiltro.Text = "" Then
            Dim TotalPre1 As Double = 0
            Dim TotalFac1 As Double = 0

            ' P is the discounted total of supplier lines by supplier invoice date. For example, 2
            ' units at 50 with a 10% discount add 90.
            Sql = "SELECT SUM(unidades*precio*(1-LineasAlbaranProveedor.descuento/100.0)) FROM CabeceraAlbaranProveedor LEFT JOIN LineasAlbaranProveedor ON" & _
                    " CabeceraAlbaranProveedor.numeracion=LineasAlbaranProveedor.numeracion" & _
                    " WHERE fechafactura BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#"
            ' The list has already been filled, so the same command and connection are reused by
            ' swapping CommandText.
            Comando.CommandText = Sql
            ' SUM over no matching lines returns NULL. Its text is empty and not numeric, so the
            ' panel shows 0.00.
            If IsNumeric(Comando.ExecuteScalar().ToString()) Then
                BarraEstado.Panels(6).Text = "P: " & CDbl(Comando.ExecuteScalar()).ToString(MiFormato)
                ' TotalPre1 keeps the P total converted by CLng to a whole number. It only feeds
                ' DF.
                TotalPre1 = CLng(Comando.ExecuteScalar().ToString())
            Else
                BarraEstado.Panels(6).Text = "P: " & "0.00"
            End If

            ' A is sales by delivery-note date; F below is sales by invoice date. Like the list, A, F
            ' and S/F leave quotes (serie P) out.
            Sql = "SELECT SUM(unidades*precio*(1-LineasAlbaran.descuento/100.0)) FROM CabeceraAlbaran LEFT JOIN LineasAlbaran ON" & _
                    " CabeceraAlbaran.indice=LineasAlbaran.indicealbaran" & _
                    " WHERE serie<>'P' AND fechaalbaran BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#"
            Comando.CommandText = Sql
            If IsNumeric(Comando.ExecuteScalar().ToString()) Then
                BarraEstado.Panels(7).Text = "A: " & CDbl(Comando.ExecuteScalar()).ToString(MiFormato)
            Else
                BarraEstado.Panels(7).Text = "A: " & "0.00"
            End If

            Sql = "SELECT SUM(unidades*precio*(1-LineasAlbaran.descuento/100.0)) FROM CabeceraAlbaran LEFT JOIN LineasAlbaran ON" & _
                    " CabeceraAlbaran.indice=LineasAlbaran.indicealbaran" & _
                    " WHERE serie<>'P' AND fechafactura BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#"
            Comando.CommandText = Sql
            If IsNumeric(Comando.ExecuteScalar().ToString()) Then
                BarraEstado.Panels(8).Text = "F: " & CDbl(Comando.ExecuteScalar()).ToString(MiFormato)
                TotalFac1 = CLng(Comando.ExecuteScalar().ToString())
            Else
                BarraEstado.Panels(8).Text = "F: " & "0.00"
            End If

            ' S/F sums the lines of non-quote headers whose factura is 0, by delivery-note date.
            Sql = "SELECT SUM(unidades*precio*(1-LineasAlbaran.descuento/100.0)) FROM CabeceraAlbaran LEFT JOIN LineasAlbaran ON" & _
                    " CabeceraAlbaran.indice=LineasAlbaran.indicealbaran" & _
                    " WHERE serie<>'P' AND factura=0 AND fechaalbaran BETWEEN #" & Año & "/" & Format(ComboMes.SelectedIndex + 1, "00") & "/01# AND #" & FechaMax & "#"
            Comando.CommandText = Sql
            If IsNumeric(Comando.ExecuteScalar().ToString()) Then
                BarraEstado.Panels(9).Text = "S/F:" & CDbl(Comando.ExecuteScalar()).ToString(MiFormato)
            Else
                BarraEstado.Panels(9).Text = "S/F: " & "0.00"
            End If

            ' DF is F minus P, both as whole numbers after CLng. For example, F 1500.40 and P
            ' 900.60 give 1500 − 901 = 599. When F or P has no rows, its side counts as 0.
            BarraEstado.Panels(10).Text = "DF: " & (TotalFac1 - TotalPre1).ToString(MiFormato)
        End If

        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub CargarLineas()
        Dim TablaLineas As DataSet = New DataSet()

        Me.Cursor = Cursors.WaitCursor

        ' Line prices include VAT, so the base divides the discounted amount by 1 + rate/100,
        ' where codigoiva holds the rate as a percentage. One unit at 121 with 21% gives base 100.
        ' The lines of IndiceGeneral are read, and -1 after NuevoAlbaran yields an empty sum. This
        ' step reuses Comando, so an earlier method must already have created it.
        Sql = "SELECT SUM(unidades*precio*(1-descuento/100.0)/(1+codigoiva/100.0)) FROM LineasAlbaran WHERE indicealbaran=" & IndiceGeneral
        Comando.CommandText = Sql
        ' An empty sum gives DBNull, whose text is "", so the panel shows 0 instead of formatting
        ' a null.
        If Comando.ExecuteScalar().ToString = "" Then
            BarraEstado.Panels(2).Text = "BASE: 0"
        Else
            BarraEstado.Panels(2).Text = "BASE: " & Format(Comando.ExecuteScalar(), "0.00")
        End If

        ' The VAT part is amount × rate/(rate+100). For the same line of 121 at 21%, that is 121 ×
        ' 21/121 = 21, so base plus VAT equals the 121 total below.
        Sql = "SELECT SUM(unidades*precio*(1-descuento/100.0)*codigoiva/(codigoiva+100.0)) FROM LineasAlbaran WHERE indicealbaran=" & IndiceGeneral
        Comando.CommandText = Sql
        If Comando.ExecuteScalar().ToString = "" Then
            BarraEstado.Panels(3).Text = "IVA: 0"
        Else
            BarraEstado.Panels(3).Text = "IVA: " & Format(Comando.ExecuteScalar(), "0.00")
        End If

        Sql = "SELECT SUM(unidades*precio*(1-descuento/100.0)) FROM LineasAlbaran WHERE indicealbaran=" & IndiceGeneral
        Comando = New OleDbCommand(Sql, ConexionSql)
        If Comando.ExecuteScalar().ToString = "" Then
            BarraEstado.Panels(4).Text = "TOTAL: 0"
        Else
            BarraEstado.Panels(4).Text = "TOTAL: " & Format(Comando.ExecuteScalar(), "0.00")
        End If

        Sql = "SELECT * FROM LineasAlbaran WHERE indicealbaran=" & IndiceGeneral & " ORDER BY indice"
        Comando.CommandText = Sql

        DataAdapterAlbaranes = New OleDbDataAdapter

        ' The adapter is new, so the mapping is added once. It renames the first result table to
        ' "TablaLineas" for SetDataBinding.
        DataAdapterAlbaranes.TableMappings.Add("Table", "TablaLineas")

        DataAdapterAlbaranes.SelectCommand = Comando

        DataAdapterAlbaranes.Fill(TablaLineas)

        DataGridLineas.SetDataBinding(TablaLineas, "TablaLineas")

        TablaLineas.Dispose()

        ' Loading the lines also clears the line-entry fields, so the editor never keeps a line
        ' from the previous document.
        NuevaLinea()

        Me.Cursor = Cursors.Arrow
    End Sub

    Sub HabilitarCampos()
        ' Quotes (type 1) get no invoice, shipping, representative, dates, document or
        ' prescription fields, but they keep the escandallo button. Other types depend on
        ' CheckSergas. Sergas documents lock the discount and open the tramitado, envío,
        ' representative, document and FP-aporte fields. Plain delivery notes do the reverse.
        If tmp_tipo_albaran = 1 Then        'PRESUPUESTO
            LabelAlbaran.Text = "Presup."
            TextFactura.Enabled = False
            TextFechaFactura.Enabled = False
            CheckTramitado.Enabled = False
            TextFechaEnvio.Enabled = False

            BotonRepresentante.Enabled = False
            LabelRepresentante.Enabled = False

            BotonFechas.Enabled = False


            ComboDoc.Enabled = False
            TextPrescripcion.Enabled = False
            ComboFPAporte.Enabled = False

            BotonEscandallo.Enabled = True

        Else
            LabelAlbaran.Text = "Albarán"

            TextFactura.Enabled = True
            TextFechaFactura.Enabled = True

            If CheckSergas.Checked Then
                TextDescuento.Enabled = False
                CheckTramitado.Enabled = True
                TextFechaEnvio.Enabled = True
                CheckRepresentante.Enabled = True

                BotonRepresentante.Enabled = True
                LabelRepresentante.Enabled = True

                BotonFechas.Enabled = True

                ComboDoc.Enabled = True
                TextPrescripcion.Enabled = True
                ComboFPAporte.Enabled = True
                BotonEscandallo.Enabled = False
            Else
                TextDescuento.Enabled = True
                CheckTramitado.Enabled = False
                TextFechaEnvio.Enabled = False
                CheckRepresentante.Enabled = False
                BotonRepresentante.Enabled = False
                LabelRepresentante.Enabled = False

                BotonFechas.Enabled = False

                ComboDoc.Enabled = False
                TextPrescripcion.Enabled = False
                ComboFPAporte.Enabled = False

                BotonEscandallo.Enabled = True
            End If
        End If

        ' Both series boxes are always locked. They are filled only by NuevoAlbaran, from the
        ' quote letter P or from the Parametros defaults.
        TextSerie.Enabled = False
        TextSerieF.Enabled = False

        GroupBoxAlbaran.Enabled = True
    End Sub

    Private Sub NuevoAlbaran()
        tmp_ticket = ""

        ' -1 marks a document not yet stored. CargarLineas uses this index to load lines and
        ' totals.
        IndiceGeneral = -1

        InformeHistorico.Visible = False
        TextSerieF.Text = ""
        ' Type 1 is a quote: serie P, no Sergas tick and an editable discount. For other types,
        ' bit 16 of Parametros pre-fills the serie from SerieUsada and bit 2048 pre-fills the
        ' invoice serie from SeriefUsada. Type 2 then ticks Sergas and locks the discount, and any
        ' other type unticks it.
        If tmp_tipo_albaran = 1 Then            'PRESUPUESTO
            TextSerie.Text = "P"
            CheckSergas.Checked = False
            TextDescuento.Enabled = True
        Else
            If (Parametros And 16) = 16 Then
                TextSerie.Text = SerieUsada
            Else
                TextSerie.Text = ""
            End If

            If (Parametros And 2048) = 2048 Then
                TextSerieF.Text = SeriefUsada
            Else
                TextSerieF.Text = ""
            End If

            If tmp_tipo_albaran = 2 Then
                CheckSergas.Checked = True
                TextDescuento.Enabled = False
            Else
                CheckSergas.Checked = False
                TextDescuento.Enabled = True
            End If
        End If

        UltimoAlbaran(Now.Year)

        ' The technician combo is emptied first so CargarTecnicos does not add its entries on top
        ' of the previous document's list.
        ComboTecnico.Items.Clear()
        CargarTecnicos(True, 0)
        TextFecha.Text = Format(Now.Date, "dd/MM/yyyy")

        TextFactura.Text = ""
        ' The masked "__/__/____" text leaves these dates blank. The entry and delivery dates
        ' default to today in day-first form.
        TextFechaFactura.Text = "__/__/____"

        TextPrescripcion.Text = "__/__/____"

        TextFechaEnvio.Text = "__/__/____"
        TextFechaEntrada.Text = Format(Now.Date, "dd/MM/yyyy")

        TextCodigoCliente.Text = ""
        LabelNombre.Text = ""
        ComboFormaPago.SelectedIndex = 0
        ComboFPAporte.SelectedIndex = 0

        ComboMedicos.SelectedIndex = 0
        ComboDoc.SelectedIndex = 0
        ComboCobrado.Text = "No"
        ComboPVP.Text = "PVP"

        TextDetalles.Text = ""
        TextDetallesFactura.Text = ""
        TextExpediente.Text = ""

        ' MiFactura invoices are text up to 20 characters. Otherwise the invoice number is limited
        ' to five characters, matching the five-character cut used by the invoice search.
        If UsarMiFactura Then
            EsMiFactura = True
            TextFactura.MaxLength = 20
        Else
            EsMiFactura = False
            TextFactura.MaxLength = 5
        End If

        CheckMinusvalia.Checked = False
        CheckTramitado.Checked = False
        CheckRepresentante.Checked = False
        LabelCodRepresentante.Text = ""
        LabelRepresentante.Text = ""

        BotonFacturar.Enabled = True

        BarraEstado.Panels(0).Text = "VEND: " & Format(CodigoUsuarioActual, "00") & " - " & UsuarioActual
        BarraEstado.Panels(1).Text = "STOCK: 0"
        BarraEstado.Panels(2).Text = "BASE: 0"
        BarraEstado.Panels(3).Text = "IVA: 0"
        BarraEstado.Panels(4).Text = "TOTAL: 0"

        ' Unbinding the lines grid stops the previous document's lines from staying visible while
        ' IndiceGeneral is -1.
        DataGridLineas.SetDataBinding(Nothing, "")
        DataGridLineas.Refresh()

        NuevaLinea()

        ' Both BotonFechas and the lines group start disabled for a new document. HabilitarCampos,
        ' run after this by the New button, can enable BotonFechas again for Sergas documents.
        BotonFechas.Enabled = False

        GrupoLineas.Enabled = False
    End Sub

    Private Sub NuevaLinea()
        ' -1 means the line being edited is new, not an existing LineasAlbaran row.
        IndiceGeneralLinea = -1

        TextCodigoArticulo.Text = ""
        TextArticulo.Text = ""
        TextReferencia.Text = ""
        TextLote.Text = ""
        TextUnidades.Text = "1"
        TextBase.Text = "0"
        TextPVP.Text = "0"
        TextAporte.Text = "0"
        TextDescuento.Text = "0"
        TextSergas.Text = "0"
        tmp_articulo = ""
        LabelBarras.Text = ""
        BotonBarras.Visible = False

        ' The default VAT depends on the header's CheckMinusvalia tick, so ticking it before
        ' adding a line gives the line IvaMinusvalia instead of IvaUsado.
        If CheckMinusvalia.Checked Then
            ComboIva.Text = IvaMinusvalia
        Else
            ComboIva.Text = IvaUsado
        End If

        ComboLado.SelectedIndex = 0

        Bandera = Bandera Or 2

        BarraEstado.Panels(1).Text = "0"

        TextCodigoArticulo.Enabled = True
    End Sub

    Private Sub CargarIvas()
        ' The current rate is remembered so a reload does not change the shown VAT. 255 marks "no
        ' numeric rate", and the Byte type holds rates from 0 to 254 here.
        Dim IvaAnt As Byte

        If IsNumeric(ComboIva.Text) Then
            IvaAnt = ComboIva.Text
        Else
            IvaAnt = 255
        End If

        ComboIva.Items.Clear()

        Sql = "SELECT * FROM Iva"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderAlbaranes = Comando.ExecuteReader

        While DataReaderAlbaranes.Read
            ComboIva.Items.Add(DataReaderAlbaranes(0))
        End While
        DataReaderAlbaranes.Close()

        ' The remembered rate is restored only when the combo held a number before the items were
        ' reloaded.
        If IvaAnt <> 255 Then
            ComboIva.Text = IvaAnt.ToString
        End If
    End Sub
    Private Sub BotonGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarAlbaranes()

        ' The header is always saved. A line is saved only when an article code is typed, and the
        ' list is then reloaded so the grid shows the saved values.
        If TextCodigoArticulo.Text <> "" Then
            GuardarLineas(False)
        End If

        CargarAlbaranes()

        TextCodigoArticulo.Focus()

        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub ConfigurarGrid()
        Dim Campos() As ColumnaGrid
        Dim i As Integer

        ' LeerCampos fills Campos with the stored settings for each column. Columns are found by
        ' name, and hidden ones get width 0. UBound gives the last index, so each loop runs
        ' inclusively from 0.
        Call LeerCampos("CabeceraAlbaran", Campos)

        ElementosMenu = UBound(Campos)

        For i = 0 To ElementosMenu
            If Campos(i).CampoVisible.Equals(True) Then
                DataGridAlbaranes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString()).Width = Campos(i).AnchoCampo
            Else
                DataGridAlbaranes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString()).Width = 0
            End If

        Next

        ' The same procedure is applied to the lines grid. The last index is kept in
        ' ElementosMenuLineas.
        Call LeerCampos("LineasAlbaran", Campos)

        ElementosMenuLineas = UBound(Campos)

        For i = 0 To ElementosMenuLineas
            If Campos(i).CampoVisible.Equals(True) Then
                DataGridLineas.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString()).Width = Campos(i).AnchoCampo
            Else
                DataGridLineas.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString()).Width = 0
            End If

        Next
    End Sub

End Class
