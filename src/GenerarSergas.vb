' Exports the Sergas delivery notes that are selected but not yet sent (CabeceraAlbaran rows with
' sergas=true, enviada=false and seleccionada=true) to a line-per-field text file, encrypts it
' with DES into atog.txt, and then marks those rows as sent with the form's date. Every
' date-driven action first runs ComprobarFecha, so TextFechaFactura holds a valid date and
' FechaGeneracion mirrors it. Export is refused when notes were already sent on that date.
' BotonDesmarcar undoes a batch so it can be generated again. The summary button copies the
' indices sent on that date into InformeAlbaranes and shows them in a Crystal report.
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms


Public Class GenerarSergas


    Dim Clave As String
    ''' <summary>
    ''' Running total of unidades × aportesergas over every exported line, reset at the start of
    ''' each CrearFichero and shown in its final message.
    ''' </summary>
    Dim ImporteFacturado As Double
    ''' <summary>
    ''' Set by CargarUltimoDia to the last day of the month of the form date, stored as text.
    ''' </summary>
    Dim Ultimo As String
    
    Private Sub BotonGenerar_Click(sender As Object, e As EventArgs) Handles BotonGenerar.Click

        CrearFichero()

    End Sub

    ''' <summary>
    ''' Returns True only after the file has been written, encrypted and the rows marked; both early
    ''' exits leave it False. Because the writer opens with append False before the checks run, an
    ''' early exit leaves fichero.txt empty.
    ''' </summary>
    Public Function CrearFichero() As Boolean
        
        Dim SQL As String
        Dim Fichero As IO.StreamWriter
        
        ' Must run first, because Month, Year and LeerFecha below all parse TextFechaFactura.
        ComprobarFecha()

        Dim ComandoSql, ComandoArt, ComandoFactura, ComandoCliente As New OleDbCommand(SQL, ConexionSql)
        
        'Abrimos el archivo para escritura.'
        Fichero = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\fichero.txt", False)

        ImporteFacturado = 0

        Clave = ""
        CrearFichero = False

        ' Any Sergas note already sent with this fechaenvio means a batch for this date exists,
        ' since the final UPDATE stamps exported rows with the form date.
        ComandoSql.CommandText = "SELECT COUNT(indice) FROM CabeceraAlbaran WHERE sergas=true AND enviada=true AND fechaenvio=#" & LeerFecha(TextFechaFactura.Text) & "#"

        'Si ya generamos fichero para esa fecha, salimos.'
        If ComandoSql.ExecuteScalar <> 0 Then
            MsgBox("Advertencia. Fichero ya generado. Existen facturas enviadas en esa fecha. Si quiere añadir o quitar facturas a las enviadas en dicha fecha, utilice el botón 'Desmarcar envío' para inicializar la selección de facturas que se quieren enviar.")
            Fichero.Close()
            Fichero.Dispose()
            Exit Function
        End If

        ComandoSql.CommandText = "SELECT COUNT(indice) FROM CabeceraAlbaran WHERE sergas=true AND enviada=false AND seleccionada=true"

        If ComandoSql.ExecuteScalar = 0 Then
            
            MsgBox(" No existen facturas seleccionadas. Selecciónelas usando el botón con el icono de un lápiz en la ventana de 'Albaranes'.")
            Fichero.Close()
            Fichero.Dispose()
            Exit Function
            
        End If
        
        ComandoSql.CommandText = "SELECT * FROM Empresa"

        ' The header uses whatever row Read returns first from Empresa.
        Dim LectorEmpresa As OleDbDataReader = ComandoSql.ExecuteReader

        LectorEmpresa.Read()

        ' Header layout is a tag with the application version, then the first day of the form
        ' date's month. A date in March gives "1/3/" followed by the year, then the company fields
        ' in fixed order.
        Fichero.WriteLine("ATOG " & Application.ProductVersion)
        Fichero.WriteLine("1/" & Month(TextFechaFactura.Text) & "/" & Year(TextFechaFactura.Text))
        Fichero.WriteLine(LectorEmpresa.Item("cif"))
        Fichero.WriteLine(LectorEmpresa.Item("concello"))
        Fichero.WriteLine(LectorEmpresa.Item("razonsocial"))
        Fichero.WriteLine(LectorEmpresa.Item("direccion"))
        Fichero.WriteLine(LectorEmpresa.Item("cp"))
        Fichero.WriteLine(LectorEmpresa.Item("poblacion"))
        Fichero.WriteLine(LectorEmpresa.Item("provincia"))
        Fichero.WriteLine(LectorEmpresa.Item("telefono"))
        Fichero.WriteLine(LectorEmpresa.Item("email"))

        'Cerramos el lector anterior
        LectorEmpresa.Close()

        'Sumamos los albaranes para saber a cuantos clientes debemos ATOGAR.'
        ComandoSql.CommandText = "SELECT COUNT(indice) FROM CabeceraAlbaran WHERE sergas=true AND enviada=false AND seleccionada=true"

        ComandoSql.ExecuteScalar()

        ' Writes the note count before the records so a reader knows how many follow. It uses the
        ' same WHERE as the record query, so the count matches what is written.
        Fichero.WriteLine(CStr(ComandoSql.ExecuteScalar))
        ' The LEFT JOIN keeps notes with no matching client; their Clientes columns come back
        ' null. minusvalia is qualified below because both tables supply that column.
        ComandoSql.CommandText = "SELECT CabeceraAlbaran.*, Clientes.* FROM CabeceraAlbaran LEFT JOIN Clientes ON CabeceraAlbaran.codigocliente=Clientes.codigocliente WHERE sergas=true AND enviada=false AND seleccionada=true"

        Dim LectorEnviosSergas As OleDbDataReader = ComandoSql.ExecuteReader

        ' Each record is a fixed sequence of lines in this exact order, and the consumer of the
        ' file depends on that order.
        While LectorEnviosSergas.Read

            Fichero.WriteLine(LectorEnviosSergas.Item("expediente"))
            Fichero.WriteLine(LectorEnviosSergas.Item("serie"))
            Fichero.WriteLine(LectorEnviosSergas.Item("albaran"))
            Fichero.WriteLine(LectorEnviosSergas.Item("fechaalbaran"))

            'seguimos escribiendo'
            If LectorEnviosSergas.Item("mifactura") = "" Then
                Fichero.WriteLine(LectorEnviosSergas.Item("factura"))
                Fichero.WriteLine(LectorEnviosSergas.Item("fechafactura"))
            Else
                Fichero.WriteLine(LectorEnviosSergas.Item("mifactura"))
                Fichero.WriteLine(LectorEnviosSergas.Item("mifechafactura"))
            End If

            Fichero.WriteLine(LectorEnviosSergas.Item("nombre"))
            Fichero.WriteLine(LectorEnviosSergas.Item("apellido1"))
            Fichero.WriteLine(LectorEnviosSergas.Item("apellido2"))
            Fichero.WriteLine(LectorEnviosSergas.Item("calle"))
            Fichero.WriteLine(LectorEnviosSergas.Item("cp"))
            Fichero.WriteLine(LectorEnviosSergas.Item("ciudad"))
            Fichero.WriteLine(LectorEnviosSergas.Item("provincia"))
            Fichero.WriteLine(LectorEnviosSergas.Item("concello"))
            Fichero.WriteLine(LectorEnviosSergas.Item("cif"))
            Fichero.WriteLine(LectorEnviosSergas.Item("tarjeta"))
            Fichero.WriteLine(LectorEnviosSergas.Item("CabeceraAlbaran.minusvalia"))
            Fichero.WriteLine(CStr(LectorEnviosSergas.Item("fechaprescripcion")))
            Fichero.WriteLine(CStr(LectorEnviosSergas.Item("fechaentrada")))
            Fichero.WriteLine(CStr(LectorEnviosSergas.Item("fechaenvio")))
            Fichero.WriteLine(LectorEnviosSergas.Item("pagado"))

            'Contamos articulos en ese albaran/factura.
            ComandoArt.CommandText = "SELECT COUNT(indice) FROM LineasAlbaran WHERE indicealbaran=" & LectorEnviosSergas.Item("indice")

            ' The line count precedes the lines so the reader knows how many five-line article
            ' blocks follow.
            Fichero.WriteLine(CStr(ComandoArt.ExecuteScalar()))

            'Cargamos los articulos.
            ComandoArt.CommandText = "SELECT * FROM LineasAlbaran WHERE indicealbaran=" & LectorEnviosSergas.Item("indice")

            'lectura de la tabla
            Dim AdapArticulos As New OleDbDataAdapter(ComandoArt.CommandText, ConexionSql)
            Dim TablaArticulos As New DataSet
            AdapArticulos.Fill(TablaArticulos)
            For Each Lineas As DataRow In TablaArticulos.Tables(0).Rows
                Fichero.WriteLine(Lineas("codigoarticulo"))
                Fichero.WriteLine(CStr(Lineas("articulo")))
                Fichero.WriteLine(Lineas("aportesergas").ToString)
                Fichero.WriteLine(Lineas("unidades").ToString)
                Fichero.WriteLine(Lineas("codigoiva").ToString)
                ' The text values are converted back to numbers for the product. For example, 3
                ' units at 12.5 adds 37.5 to the total.
                ImporteFacturado = ImporteFacturado + Lineas("unidades").ToString * Lineas("aportesergas").ToString
            Next
            TablaArticulos.Dispose()       
            AdapArticulos.Dispose()


        End While

        Dim Actual As String


        'cerramos la consulta
        LectorEnviosSergas.Close()

        'fichero
        Fichero.WriteLine("FIN ARCHIVO")
        ' Closing flushes all buffered text to disk before EncryptFile reopens the file and reads
        ' it.
        Fichero.Close()
        Fichero.Dispose()

        'Encriptacion.'
        EncryptFile(Application.StartupPath & "\fichero.txt", Application.StartupPath & "\atog.txt", "<CLAVE8>")

        ' The rows are marked only after the encrypted file exists. Reusing the export's WHERE
        ' means exactly the exported notes become enviada with this date, which arms the guard
        ' above for the next run.
        CrearFichero = True
        ComandoArt.Dispose()

        Actual = "UPDATE CabeceraAlbaran SET enviada=true, fechaenvio=#" & EscribirFecha(TextFechaFactura.Text) & "# WHERE sergas=true AND enviada=false AND seleccionada=true"

        ComandoSql.CommandText = Actual
        ComandoSql.ExecuteNonQuery()

        ' The total covers every line of every exported note.
        MsgBox("El archivo con nombre atog.txt ha sido generado. El importe esperado del Sergas es de " & CStr(ImporteFacturado) & " €.")

    End Function

    ''' <summary>
    ''' Mirrors EncryptFile: the same key string supplies both the key and the IV, so it must be the
    ''' one used to encrypt.
    ''' </summary>
    Public Sub DecryptFile(sInputFilename As String, _
                            sOutputFilename As String, _
                        sKey As String)

        Dim DES As New DESCryptoServiceProvider()

        'A 64 bit key and IV is required for this provider.'
        'Set secret key For DES algorithm.'
        DES.Key = ASCIIEncoding.ASCII.GetBytes(sKey)
        'Set initialization vector.'
        DES.IV = ASCIIEncoding.ASCII.GetBytes(sKey)

        'Create a file stream to read the encrypted file back.'
        Dim fsread As New FileStream(sInputFilename, _
                FileMode.Open, _
                FileAccess.Read)
        'Create a DES decryptor from the DES instance.'
        Dim desdecrypt As ICryptoTransform = DES.CreateDecryptor()
        'Create crypto stream set to read and do a 
        'DES decryption transform on incoming bytes.'
        Dim cryptostreamDecr As New CryptoStream(fsread, _
                desdecrypt, _
                CryptoStreamMode.Read)
        'Write the contents of the decrypted file.'
        Dim fsDecrypted As New StreamWriter(sOutputFilename)
        ' ReadToEnd pulls the whole plaintext through the decryptor into memory; the CryptoStream
        ' strips the final padding when it reaches the end.
        Dim srDecrypted As New StreamReader(cryptostreamDecr)
        fsDecrypted.Write(srDecrypted.ReadToEnd())
        fsDecrypted.Flush()
        fsDecrypted.Close()
        'Closing the reader closes the crypto stream and the encrypted file.'
        srDecrypted.Close()

    End Sub

    ''' <summary>
    ''' Reads the whole input into memory and pushes it through a DES encryptor into the output
    ''' file. The key string serves as both key and IV, as in DecryptFile.
    ''' </summary>
    Public Sub EncryptFile(sInputFilename As String, _
                            sOutputFilename As String, _
                        sKey As String)

        Dim fsInput As New FileStream(sInputFilename, _
            FileMode.Open, _
            FileAccess.Read)


        Dim fsEncrypted As New FileStream(sOutputFilename, _
            FileMode.Create, _
            FileAccess.Write)

        Dim DES As New DESCryptoServiceProvider()


        DES.Key = ASCIIEncoding.ASCII.GetBytes(sKey)
        DES.IV = ASCIIEncoding.ASCII.GetBytes(sKey)


        Dim desencrypt As ICryptoTransform = DES.CreateEncryptor()
        Dim cryptostream As New CryptoStream(fsEncrypted, _
            desencrypt, _
            CryptoStreamMode.Write)


        ' VB array bounds are upper indices, so Length - 1 yields exactly Length bytes. An empty
        ' file gives a zero-length array, which still encrypts to one padding block.
        Dim bytearrayinput(fsInput.Length - 1) As Byte
        fsInput.Read(bytearrayinput, 0, bytearrayinput.Length)

        cryptostream.Write(bytearrayinput, 0, bytearrayinput.Length)
        ' Closing the CryptoStream writes the final padded block and also closes fsEncrypted, so
        ' the later Close on it has nothing left to flush.
        cryptostream.Close()

        'Cerramos el stream porque no me aparece la función'
        'dispose en cryptoStream.'

        fsInput.Close()
        fsEncrypted.Close()

    End Sub

    Private Sub GenerarSergas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Defaults to today so the batch date starts as the current day.
        TextFechaFactura.Text = Format(Now.Date, "dd/MM/yyyy")

    End Sub

    'Funcion para imprimir resumen de facturas enviadas al Sergas staticamente'

    Private Sub BotonImprimirResumen_Click(sender As Object, e As EventArgs) Handles BotonImprimirResumen.Click

        ComprobarFecha()

        Dim SQL As String 'Sentencia general.
        Dim ComandoInforme As OleDbCommand
        Dim CopiaTablaFacturasEnviadas As OleDbDataReader  'Establece la lista de facturas enviadas en la fecha establecida.'
        Dim Formulario As New Form
        Dim VisorInformes As New CrystalReportViewer
        Dim InformeCristal As New ReportDocument
        Dim NuevaConexion As OleDbConnection
        Dim DSTablaInformeFacturas As New DataSet
        Dim AdaptadorTablaInformeFacturas As New OleDbDataAdapter


        'Iniciamos la conexión'.
        NuevaConexion = New OleDbConnection()
        ' A separate connection to Ortopedias.accdb in the startup folder holds the scratch table
        ' that the report reads.
        NuevaConexion.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
        NuevaConexion.Open()

        'Borramos el informe anterior:
        SQL = "DELETE FROM InformeAlbaranes"
        ' Empties InformeAlbaranes so the report only lists this run's notes.
        ComandoInforme = New OleDbCommand(SQL, NuevaConexion)
        ComandoInforme.ExecuteNonQuery()

        ' The temp-copy option opens a copy of resumenSer.rpt rather than the file itself.
        InformeCristal.Load(Application.StartupPath & "\resumenSer.rpt", OpenReportMethod.OpenReportByTempCopy)

        ' Selects the notes sent on the form date, ordered by invoice dates so the report lists
        ' them chronologically.
        SQL = "SELECT indice FROM CabeceraAlbaran WHERE sergas=true AND fechaenvio=#" & LeerFecha(TextFechaFactura.Text) & "#  ORDER BY fechafactura, mifechafactura, factura"
        InformeCristal.SetParameterValue("Titulo", "RESUMEN DE FACTURAS ENVIADAS AL SERGAS EL DÍA " & TextFechaFactura.Text)

        'Copiamos.'
        ComandoInforme = New OleDbCommand(SQL, ConexionSql)
        
        CopiaTablaFacturasEnviadas = ComandoInforme.ExecuteReader

        While CopiaTablaFacturasEnviadas.Read()

            ' Each index is inserted one at a time through NuevaConexion, while the reader stays
            ' open on ConexionSql.
            SQL = "INSERT INTO InformeAlbaranes (indice) VALUES (" & CopiaTablaFacturasEnviadas.Item(0) & ")"
            ComandoInforme = New OleDbCommand(SQL, NuevaConexion)
            ComandoInforme.ExecuteNonQuery()

        End While

        CopiaTablaFacturasEnviadas.Close()

        ComandoInforme.CommandText = "SELECT * FROM InformeAlbaranes"
        AdaptadorTablaInformeFacturas.SelectCommand = ComandoInforme
        AdaptadorTablaInformeFacturas.Fill(DSTablaInformeFacturas)

        ComandoInforme.Dispose()
        NuevaConexion.Dispose()

        With VisorInformes

            .ToolPanelView = ToolPanelViewType.None

            'establecemos la fuente de datos del informe a la conexión anterior'
            InformeCristal.DataSourceConnections.Item(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)

            ' Set after the report's data source points at the same accdb file, so the report
            ' reads the freshly filled InformeAlbaranes.
            .ReportSource = InformeCristal

        End With

        Formulario.AutoScroll = True
        Formulario.Show()
        Formulario.WindowState = FormWindowState.Maximized

        'Y mostramos el informe:'
        With VisorInformes
            ' The viewer stays hidden while it is sized to the already maximised form, and is
            ' shown only after it is added.
            .ActiveViewIndex = -1
            .Location = New Point(0, 0)
            .Name = "CR"
            .Visible = False
            .Zoom(2)
            .Anchor = AnchorStyles.None
            .Height = Formulario.Height
            .Width = Formulario.Width
            Formulario.Controls.Add(VisorInformes)
            .Visible = True

        End With

    End Sub
    ''' <summary>
    ''' Invalid text is replaced with the first day of the current month; typing garbage in March
    ''' gives 01/03 and the year. The result is copied to FechaGeneracion, which
    ''' BotonBuscarGenerados reads back.
    ''' </summary>
    Public Sub ComprobarFecha()

        If IsDate(TextFechaFactura.Text) = False Then
            TextFechaFactura.Text = Format(CDate("01/" & CStr(Now.Month) & "/" & CStr(Now.Year)), "dd/MM/yyyy")
        End If

        FechaGeneracion = TextFechaFactura.Text

    End Sub

    Public Sub CargarUltimoDia()

        'Si llegamos a diciembre, la fecha final se pone el 1 de enero del año que viene.'

        If Month(TextFechaFactura.Text) <> 12 Then

            ' Builds the first day of the following month. Month 2 of a year gives "1/3/" and that
            ' year; one day earlier is the end of February, with leap years handled by DateAdd.
            Ultimo = "1/" & CStr(Month(TextFechaFactura.Text) + 1) & "/" & CStr(Year(TextFechaFactura.Text))

        Else

            ' December rolls over to 1 January of the next year, so subtracting a day yields 31
            ' December.
            Ultimo = "1/1/" & CStr(Year(TextFechaFactura.Text) + 1)

        End If

        'restamos un dia a esa fecha para quedarnos con el ultimo dia del mes anterior'
        Ultimo = DateAdd("d", -1, Ultimo)

    End Sub


    Private Sub BotonDesmarcar_Click(sender As Object, e As EventArgs) Handles BotonDesmarcar.Click

        Dim SQL As String
        Dim ComandoDesmarcar As OleDbCommand

        If MsgBox("Demarcar las facturas permitirá volverlas a seleccionar para enviarlas al sergas. ¿Está seguro de continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Resets every Sergas note sent on the form date to unsent, with the placeholder
            ' fechaenvio 01/01/1900. seleccionada is untouched, so these notes stay selected and
            ' the next CrearFichero exports them again.
            SQL = "UPDATE CabeceraAlbaran SET enviada=false, fechaenvio=#" & "01/01/1900" & "# WHERE sergas=true AND fechaenvio=#" & EscribirFecha(TextFechaFactura.Text) & "#"

            ComandoDesmarcar = New OleDbCommand(SQL, ConexionSql)

            ComandoDesmarcar.ExecuteNonQuery()

            MsgBox("Las facturas envíadas en la remesa con fecha " & TextFechaFactura.Text & " se pueden volver a enviar al Sergas.")

        End If

    End Sub

    Private Sub BotonBuscarGenerados_Click(sender As Object, e As EventArgs) Handles BotonBuscarGenerados.Click

        Dim Ventana As New FicherosGenerados

        Ventana.ShowDialog()

        ' After the modal dialog closes, shows whatever FechaGeneracion holds at that point.
        TextFechaFactura.Text = FechaGeneracion

    End Sub

End Class
