Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Prints through the reports. With Tag "G" (Ventas > Imprimir > Albaranes o facturas en grupo) a
''' range of notes as delivery notes or invoices; otherwise Tag is the CabeceraAlbaran.indice of the
''' note Albaranes shows, and the documents that apply to it are offered to tick.
''' </summary>
Public Class Imprimir

    Dim Sql As String
    Dim Comando As OleDbCommand

    Dim EnGrupo As Boolean
    Dim IndiceAlbaran As Long
    Dim ReintEndos As Integer

    Private Sub Imprimir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CStr(Me.Tag) = "G" Then
            EnGrupo = True
            GroupDocumentos.Visible = False
            Me.Text = "Imprimir albaranes o facturas en grupo"
            Inicializar()
        Else
            GroupGrupo.Visible = False
            IndiceAlbaran = CLng(Me.Tag)
            CargarDocumentos()
        End If
    End Sub

    Private Sub Imprimir_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        VentanasAbiertas = VentanasAbiertas And Not 4096L
    End Sub

    Private Sub Inicializar()
        ' Every series and number, from the first of January to today.
        TextSerieI.Text = ""
        TextSerieF.Text = "ZZZ"
        TextAlbaranI.Text = "0"
        TextAlbaranF.Text = "999999"
        TextFechaI.Text = "01/01/" & Date.Today.Year.ToString
        TextFechaF.Text = Format(Date.Today, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Enables the documents that apply to the note: the invoice once it is invoiced (the Sergas one
    ''' when Albaranes set ImprimirFacturaSergas), the Sergas document its reint_endos names and the
    ''' representation when the client is represented.
    ''' </summary>
    Private Sub CargarDocumentos()
        Dim DataReader As OleDbDataReader
        Dim Facturado As Boolean = False

        Sql = "SELECT factura, mifactura, reint_endos FROM CabeceraAlbaran WHERE indice=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@indice", IndiceAlbaran)
        DataReader = Comando.ExecuteReader
        If DataReader.Read Then
            ' As everywhere in the program, a number in either factura or mifactura means invoiced.
            Facturado = CLng(DataReader("factura")) <> 0 Or DataReader("mifactura").ToString <> ""
            If Not IsDBNull(DataReader("reint_endos")) Then ReintEndos = CInt(DataReader("reint_endos"))
        End If
        DataReader.Close()

        CheckFactura.Enabled = Facturado
        If ImprimirFacturaSergas Then CheckFactura.Text = "Factura Sergas"
        Select Case ReintEndos
            Case 1
                CheckSergas.Text = "Reintegro"
            Case 2
                CheckSergas.Text = "Endoso"
            Case Else
                CheckSergas.Text = "Endoso / reintegro"
                CheckSergas.Enabled = False
        End Select
        CheckRepresentacion.Enabled = tmp_tiene_representante
    End Sub

    Private Sub BotonImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonImprimir.Click
        If EnGrupo Then
            ImprimirGrupo()
        Else
            ImprimirAlbaran()
        End If
    End Sub

    ''' <summary>
    ''' Asks what the ticked Sergas forms need (blank, data or both; the reimbursement's bank data;
    ''' representative or guardian), puts the note in InformeAlbaranes and opens one report window
    ''' per document, and one declaration of conformity per line.
    ''' </summary>
    Private Sub ImprimirAlbaran()
        If CheckSergas.Checked Or CheckRepresentacion.Checked Then
            Dim Dialogo As New DialogImprimir
            Dialogo.ShowDialog()
        End If
        If CheckSergas.Checked And ReintEndos = 1 Then
            Dim DatosReintegro As New PedirDatosReintegro
            DatosReintegro.ShowDialog()
        End If
        If CheckRepresentacion.Checked Then
            Dim Gardador As New DialogGardador
            Gardador.ShowDialog()
        End If

        LlenarInforme(New List(Of Long)(New Long() {IndiceAlbaran}))

        If CheckAlbaran.Checked Then
            Dim InformeAlbaran As New albaran
            InformeAlbaran.SetParameterValue("DETALLES", tmp_reutilizable)
            EnviaralInforme(InformeAlbaran)
        End If
        If CheckFactura.Checked Then
            If ImprimirFacturaSergas Then
                EnviaralInforme(New facturasergas)
            Else
                EnviaralInforme(New factura)
            End If
        End If
        If CheckSergas.Checked Then
            Dim InformeSergas As ReportDocument
            If ReintEndos = 2 Then
                InformeSergas = New endoso
                InformeSergas.SetParameterValue("IMPRESION", tmp_Impresion)
            Else
                ' The reimbursement has no typed report: it is loaded from its file, as the other
                ' launchers load theirs.
                InformeSergas = New ReportDocument
                InformeSergas.Load(Application.StartupPath & "\reintegro.rpt", OpenReportMethod.OpenReportByTempCopy)
                InformeSergas.SetParameterValue("IMPRESION", tmp_Impresion)
                InformeSergas.SetParameterValue("BIC", tmp_bic_re)
                InformeSergas.SetParameterValue("BANCO", tmp_banco_re)
                InformeSergas.SetParameterValue("CUENTA", tmp_cuenta_re)
                InformeSergas.SetParameterValue("DEVOLUCION", tmp_devolucion_re)
            End If
            EnviaralInforme(InformeSergas)
        End If
        If CheckRepresentacion.Checked Then
            Dim InformeRepresentacion As ReportDocument
            If tmp_gardador = "2" Then
                InformeRepresentacion = New gardador
            Else
                InformeRepresentacion = New representad
            End If
            InformeRepresentacion.SetParameterValue("IMPRESION", tmp_Impresion)
            ' A represented client without NIF is a minor or ward: the guardian signs.
            InformeRepresentacion.SetParameterValue("TITOR", tmp_titor)
            EnviaralInforme(InformeRepresentacion)
        End If
        If CheckLopd.Checked Then
            EnviaralInforme(New lopd)
        End If
        If CheckConforme.Checked Then
            ImprimirConformes()
        End If
    End Sub

    Private Sub ImprimirConformes()
        Dim Lineas As New DataTable
        Dim Adaptador As OleDbDataAdapter

        Sql = "SELECT lote, codigoarticulo, articulo FROM LineasAlbaran WHERE indicealbaran=? ORDER BY indice"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@indicealbaran", IndiceAlbaran)
        Adaptador = New OleDbDataAdapter
        Adaptador.SelectCommand = Comando
        Adaptador.Fill(Lineas)

        For Each Linea As DataRow In Lineas.Rows
            Dim InformeConforme As New conforme
            InformeConforme.SetParameterValue("LOTE", Linea("lote").ToString)
            InformeConforme.SetParameterValue("CODIGO", Linea("codigoarticulo").ToString)
            InformeConforme.SetParameterValue("PRODUCTO", Linea("articulo").ToString)
            EnviaralInforme(InformeConforme)
        Next
    End Sub

    ''' <summary>
    ''' The notes in the range, quotes (serie 'P') left out and, for invoices, only the invoiced ones,
    ''' go into InformeAlbaranes; then the delivery note or invoice report shows them.
    ''' </summary>
    Private Sub ImprimirGrupo()
        Dim DataReader As OleDbDataReader
        Dim Indices As New List(Of Long)

        If Not IsNumeric(TextAlbaranI.Text) Or Not IsNumeric(TextAlbaranF.Text) Then
            MsgBox("El nº de albarán debe ser numérico.")
            Exit Sub
        End If
        If Not IsDate(TextFechaI.Text) Or Not IsDate(TextFechaF.Text) Then
            MsgBox("La fecha no es correcta.")
            Exit Sub
        End If

        ' The ? are bound by position: series, number and date, each from and to.
        Sql = "SELECT indice FROM CabeceraAlbaran WHERE serie<>'P' AND (serie BETWEEN ? AND ?) AND (albaran BETWEEN ? AND ?) AND (fechaalbaran BETWEEN ? AND ?)"
        If OpcionFacturas.Checked Then Sql = Sql & " AND (factura<>0 OR mifactura<>'')"
        Sql = Sql & " ORDER BY serie, albaran"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@serieI", TextSerieI.Text)
        Comando.Parameters.AddWithValue("@serieF", TextSerieF.Text)
        Comando.Parameters.AddWithValue("@albaranI", CLng(TextAlbaranI.Text))
        Comando.Parameters.AddWithValue("@albaranF", CLng(TextAlbaranF.Text))
        Comando.Parameters.AddWithValue("@fechaI", CDate(TextFechaI.Text))
        Comando.Parameters.AddWithValue("@fechaF", CDate(TextFechaF.Text))
        DataReader = Comando.ExecuteReader
        Do While DataReader.Read
            Indices.Add(CLng(DataReader("indice")))
        Loop
        DataReader.Close()

        LlenarInforme(Indices)

        If OpcionFacturas.Checked Then
            EnviaralInforme(New factura)
        Else
            EnviaralInforme(New albaran)
        End If
    End Sub

    ''' <summary>
    ''' Empties InformeAlbaranes and writes one row per note, numbered from 0 in indice and with the
    ''' note's CabeceraAlbaran.indice in indicealbaran, as Beneficios fills it for its reports.
    ''' </summary>
    Private Sub LlenarInforme(ByVal Indices As List(Of Long))
        Dim Contador As Long = 0

        Comando = New OleDbCommand("DELETE FROM InformeAlbaranes", ConexionSql)
        Comando.ExecuteNonQuery()
        For Each Indice As Long In Indices
            Comando = New OleDbCommand("INSERT INTO InformeAlbaranes (indice, indicealbaran) VALUES (?, ?)", ConexionSql)
            Comando.Parameters.AddWithValue("@indice", Contador)
            Comando.Parameters.AddWithValue("@indicealbaran", Indice)
            Comando.ExecuteNonQuery()
            Contador = Contador + 1
        Next
    End Sub

    ''' <summary>
    ''' Points the report at the database beside the executable and shows it in a maximised window,
    ''' as FichaTecnicaProducto.EnviaralInforme does. Parameters are set by the caller beforehand.
    ''' </summary>
    Private Sub EnviaralInforme(ByVal Informe As ReportDocument)
        Dim MiForm As New Form
        Dim CR As New CrystalDecisions.Windows.Forms.CrystalReportViewer

        Informe.DataSourceConnections(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)
        CR.ReportSource = Informe

        MiForm.AutoScroll = True
        MiForm.Show()
        MiForm.WindowState = FormWindowState.Maximized

        CR.ActiveViewIndex = -1
        CR.Location = New Point(0, 0)
        CR.Name = "CR"
        CR.Visible = False
        CR.Zoom(2)
        CR.Anchor = AnchorStyles.None
        CR.Height = MiForm.Height
        CR.Width = MiForm.Width
        MiForm.Controls.Add(CR)
        CR.Visible = True
    End Sub

End Class
