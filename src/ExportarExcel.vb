Imports System.Data.OleDb
Imports System.Globalization

''' <summary>
''' Writes the invoices of a date range to a CSV file that Spanish Excel opens as it is: ';'
''' between columns and the decimal comma. One row per invoice, with base and VAT per rate of the
''' Iva table, computed from the lines as the delivery notes do (prices include VAT).
''' </summary>
Public Class ExportarExcel

    Dim Sql As String
    Dim Comando As OleDbCommand
    Dim CulturaExcel As New CultureInfo("es-ES")

    Private Sub ExportarExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ComprobarFechas()

    End Sub

    Public Sub ComprobarFechas()

        If IsDate(TextFechaDesde.Text) = False Then
            TextFechaDesde.Text = Format(DateSerial(Now.Year, Now.Month, 1), "dd/MM/yyyy")
        End If

        If IsDate(TextFechaHasta.Text) = False Then
            TextFechaHasta.Text = Format(Now.Date, "dd/MM/yyyy")
        End If

    End Sub

    Private Sub BotonExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonExportar.Click

        Dim Facturas As Integer

        ComprobarFechas()

        ' The dialog only chooses the file; ExportarFacturas writes it.
        If SaveFileDialogExcel.ShowDialog() = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Facturas = ExportarFacturas(SaveFileDialogExcel.FileName)
            Me.Cursor = Cursors.Arrow
            MsgBox("Se han exportado " & Facturas & " facturas al fichero " & SaveFileDialogExcel.FileName & ".")
        End If

    End Sub

    ''' <summary>
    ''' Writes the invoices dated between the two boxes (program invoices by fechafactura, the
    ''' shop's own numbering by mifechafactura; quotes, series P, never) and returns how many.
    ''' </summary>
    Public Function ExportarFacturas(ByVal NombreFichero As String) As Integer

        Dim Fichero As IO.StreamWriter
        Dim Tipos As New List(Of Integer)
        Dim Linea, Numero, Fecha As String
        Dim Bases(), Ivas() As Double
        Dim Total As Double
        Dim Posicion As Integer
        Dim DataReaderIva, DataReaderFacturas, DataReaderLineas As OleDbDataReader
        Dim ComandoLineas As OleDbCommand

        ExportarFacturas = 0

        ' One base and VAT column pair for each rate of the Iva table.
        Sql = "SELECT codigoiva FROM Iva ORDER BY codigoiva"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderIva = Comando.ExecuteReader
        While DataReaderIva.Read
            Tipos.Add(CInt(DataReaderIva(0)))
        End While
        DataReaderIva.Close()

        Fichero = My.Computer.FileSystem.OpenTextFileWriter(NombreFichero, False)

        Linea = "Serie;Factura;Fecha;Cliente;NIF"
        For Each Tipo As Integer In Tipos
            Linea = Linea & ";Base " & Tipo & "%;IVA " & Tipo & "%"
        Next
        Fichero.WriteLine(Linea & ";Total;Forma de pago")

        Sql = "SELECT CabeceraAlbaran.indice, CabeceraAlbaran.serief, CabeceraAlbaran.factura, CabeceraAlbaran.fechafactura, CabeceraAlbaran.mifactura, CabeceraAlbaran.mifechafactura, " & _
              "CabeceraAlbaran.codigopago, Clientes.nombre, Clientes.apellido1, Clientes.apellido2, Clientes.cif " & _
              "FROM CabeceraAlbaran LEFT JOIN Clientes ON CabeceraAlbaran.codigocliente=Clientes.codigocliente " & _
              "WHERE CabeceraAlbaran.serie<>'P' AND ((CabeceraAlbaran.factura<>0 AND CabeceraAlbaran.fechafactura BETWEEN ? AND ?) " & _
              "OR (CabeceraAlbaran.mifactura<>'' AND CabeceraAlbaran.mifechafactura BETWEEN ? AND ?)) " & _
              "ORDER BY CabeceraAlbaran.fechafactura, CabeceraAlbaran.factura, CabeceraAlbaran.mifechafactura, CabeceraAlbaran.mifactura"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@desde", CDate(TextFechaDesde.Text))
        Comando.Parameters.AddWithValue("@hasta", CDate(TextFechaHasta.Text))
        Comando.Parameters.AddWithValue("@desde2", CDate(TextFechaDesde.Text))
        Comando.Parameters.AddWithValue("@hasta2", CDate(TextFechaHasta.Text))

        ' Base, VAT and total per rate of each invoice, as CargarLineas in Albaranes computes them.
        Sql = "SELECT codigoiva, SUM(unidades*precio*(1-descuento/100.0)/(1+codigoiva/100.0)), SUM(unidades*precio*(1-descuento/100.0)*codigoiva/(codigoiva+100.0)), " & _
              "SUM(unidades*precio*(1-descuento/100.0)) FROM LineasAlbaran WHERE indicealbaran=? GROUP BY codigoiva"
        ComandoLineas = New OleDbCommand(Sql, ConexionSql)

        DataReaderFacturas = Comando.ExecuteReader

        While DataReaderFacturas.Read

            ' An invoice carries either the program's number or the shop's own, as GenerarSergas
            ' reads them.
            If DataReaderFacturas("mifactura").ToString = "" Then
                Numero = DataReaderFacturas("factura").ToString
                Fecha = Format(CDate(DataReaderFacturas("fechafactura")), "dd/MM/yyyy")
            Else
                Numero = DataReaderFacturas("mifactura").ToString
                Fecha = Format(CDate(DataReaderFacturas("mifechafactura")), "dd/MM/yyyy")
            End If

            ReDim Bases(Tipos.Count - 1), Ivas(Tipos.Count - 1)
            Total = 0

            ComandoLineas.Parameters.Clear()
            ComandoLineas.Parameters.AddWithValue("@indicealbaran", DataReaderFacturas("indice"))
            DataReaderLineas = ComandoLineas.ExecuteReader
            While DataReaderLineas.Read
                Posicion = Tipos.IndexOf(CInt(DataReaderLineas(0)))
                If Posicion >= 0 Then
                    Bases(Posicion) = CDbl(DataReaderLineas(1))
                    Ivas(Posicion) = CDbl(DataReaderLineas(2))
                End If
                Total = Total + CDbl(DataReaderLineas(3))
            End While
            DataReaderLineas.Close()

            Linea = DataReaderFacturas("serief").ToString & ";" & Numero & ";" & Fecha & ";" & _
                    Trim(DataReaderFacturas("nombre").ToString & " " & DataReaderFacturas("apellido1").ToString & " " & DataReaderFacturas("apellido2").ToString) & ";" & _
                    DataReaderFacturas("cif").ToString
            For i = 0 To Tipos.Count - 1
                Linea = Linea & ";" & Bases(i).ToString("0.00", CulturaExcel) & ";" & Ivas(i).ToString("0.00", CulturaExcel)
            Next
            Fichero.WriteLine(Linea & ";" & Total.ToString("0.00", CulturaExcel) & ";" & DataReaderFacturas("codigopago").ToString)

            ExportarFacturas = ExportarFacturas + 1

        End While

        DataReaderFacturas.Close()
        ComandoLineas.Dispose()
        Comando.Dispose()

        Fichero.Close()
        Fichero.Dispose()

    End Function

End Class
