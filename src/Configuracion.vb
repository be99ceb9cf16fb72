' Edits the program's settings and company details in a form that reads them from the
' Configuracion and Empresa tables and writes them back. On load the technician, VAT, province and
' municipality combos are filled first, so the stored values read afterwards can be shown in them.
' Most methods reuse the class-level Sql and Comando over the shared ConexionSql connection. The
' Ruta flag decides what the shared file dialog's FileOk does, and Imagen carries the logo path
' until saving. Saving runs two UPDATE statements with no WHERE clause, so they apply to every row
' of each table, then calls CargarParametros and CargarTituloyOtros.
Imports System.Data.OleDb

Public Class Configuracion
    ''' <summary>
    ''' Reused by the load handler, first for the Configuracion row and then for the Empresa row.
    ''' </summary>
    Dim DataReaderConfiguracion As OleDbDataReader
    Dim Comando As OleDbCommand
    Dim Sql As String
    ''' <summary>
    ''' Set to True only in Logo_Click; the folder branch of AbrirFichero_FileOk runs only while it
    ''' is still False.
    ''' </summary>
    Dim Ruta As Boolean
    ''' <summary>
    ''' Logo file path, Nothing until a logo is loaded or picked; saving writes it as an empty
    ''' string in that case.
    ''' </summary>
    Dim Imagen As String

    Private Sub BotonRuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonRuta.Click
        Try
            ' If the current text can't be taken as the start folder, the dialog starts from its
            ' root folder instead.
            AbrirCarpeta.SelectedPath = TextRuta.Text
        Catch ex As Exception
            AbrirCarpeta.SelectedPath = AbrirCarpeta.RootFolder
        Finally
        End Try

        ' The dialog result is not checked; on Cancel, SelectedPath still holds the start folder,
        ' so the text box keeps that value.
        AbrirCarpeta.ShowDialog()
        TextRuta.Text = AbrirCarpeta.SelectedPath
    End Sub

    Private Sub CargarIvas()

        ' The first column of each Iva row becomes an item; SelectedIndex = 0 throws if the table
        ' is empty.
        Sql = "SELECT * FROM Iva"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Dim DataReaderIva As OleDbDataReader
        DataReaderIva = Comando.ExecuteReader()
        While DataReaderIva.Read
            ComboIva.Items.Add(DataReaderIva(0))
        End While
        ComboIva.SelectedIndex = 0
        DataReaderIva.Close()
        Comando.Dispose()

    End Sub

    Private Sub Configuracion_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Clears only bit &H4000 of VentanasAbiertas when this window closes, leaving the other
        ' bits untouched.
        VentanasAbiertas = VentanasAbiertas And Not &H4000
    End Sub

    Private Sub AbrirFichero_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AbrirFichero.FileOk
        ' In the folder case, only the part before the last backslash is kept, e.g.
        ' "C:\Datos\x.mdb" gives LastIndexOf 8 and Left(…, 8) = "C:\Datos".
        If Ruta = True Then
            Logo.Image = System.Drawing.Image.FromFile(AbrirFichero.FileName)
            Imagen = AbrirFichero.FileName
        Else
            TextRuta.Text = Strings.Left(AbrirFichero.FileName, AbrirFichero.FileName.LastIndexOf("\"c))
        End If
    End Sub

    Public Sub CargarTecnicos()


        ' Lists only active technicians as "NN - name", e.g. code 7 and "Pepe" give "07 - Pepe";
        ' saving reads the first two characters back as the code.
        Dim SqlT As String = "SELECT codigovendedor, nombretecnico FROM Vendedor WHERE tecnico=true AND baja=false"
        Dim DataReaderT As OleDbDataReader
        Dim ComandoT As OleDbCommand = New OleDbCommand(SqlT, ConexionSql)

        DataReaderT = ComandoT.ExecuteReader()
        While DataReaderT.Read
            ComboTecnico.Items.Add(Format(DataReaderT(0), "00") + " - " & DataReaderT(1))
        End While
        DataReaderT.Close()
        ComandoT.Dispose()
        ' The placeholder keeps the list non-empty so SelectedIndex = 0 works, and it still starts
        ' with a two-digit code.
        If ComboTecnico.Items.Count = 0 Then ComboTecnico.Items.Add("00 -  SIN TECNICOS")

        ComboTecnico.SelectedIndex = 0


    End Sub

    Private Sub Configuracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The combos must be filled before the stored values are assigned below, so that those
        ' values can match their items.
        CargarTecnicos()
        CargarIvas()
        CargarProvincias()
        CargarConcellos()
        Sql = "SELECT * FROM Configuracion"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderConfiguracion = Comando.ExecuteReader()
        ' The Read result is not checked; only the first row is shown, and a missing row makes the
        ' field reads throw.
        DataReaderConfiguracion.Read()
        TextSerie.Text = DataReaderConfiguracion("serie")
        TextSerieF.Text = DataReaderConfiguracion("serief")
        TextEjercicio.Text = DataReaderConfiguracion("ejercicioactual")
        CheckAlbaranBlanco.Checked = ChequearCampo(DataReaderConfiguracion("usarcalendarios"))
        CheckPVP.Checked = ChequearCampo(DataReaderConfiguracion("pvp"))
        CheckSerie.Checked = ChequearCampo(DataReaderConfiguracion("usarserie"))
        CheckSerieF.Checked = ChequearCampo(DataReaderConfiguracion("usarserief"))
        CheckNumeracionAlbaranes.Checked = ChequearCampo(DataReaderConfiguracion("albaranautomatico"))
        CheckNumeracionArticulos.Checked = ChequearCampo(DataReaderConfiguracion("articuloautomatico"))
        CheckModificarFacturas.Checked = ChequearCampo(DataReaderConfiguracion("modificarfacturas"))
        CheckPVD.Checked = ChequearCampo(DataReaderConfiguracion("usarporcentaje"))
        CheckFacturar.Checked = ChequearCampo(DataReaderConfiguracion("facturaautomatica"))
        CheckTickets.Checked = ChequearCampo(DataReaderConfiguracion("tickettpv"))
        CheckCopiaAutomatica.Checked = ChequearCampo(DataReaderConfiguracion("seguridad"))
        CheckSergas.Checked = ChequearCampo(DataReaderConfiguracion("usarsergaspordefecto"))
        CheckMiFactura.Checked = ChequearCampo(DataReaderConfiguracion("usarmifactura"))
        CheckLote.Checked = ChequearCampo(DataReaderConfiguracion("gridsensible"))
        CheckStock.Checked = ChequearCampo(DataReaderConfiguracion("usarstocksergas"))
        CheckPedirUsuario.Checked = ChequearCampo(DataReaderConfiguracion("pedirusuario"))
        CheckSerieFactura.Checked = ChequearCampo(DataReaderConfiguracion("ivaventas"))
        TextPorcentaje.Text = DataReaderConfiguracion("porcentaje")
        TextRuta.Text = DataReaderConfiguracion("ruta")
        ' impresora_t is the only field here checked for DBNull before it is assigned.
        If Not IsDBNull(DataReaderConfiguracion("impresora_t")) Then
            TextPrinter.Text = DataReaderConfiguracion("impresora_t")
        Else
            TextPrinter.Text = ""
        End If
        ComboIva.Text = DataReaderConfiguracion("codigoiva")

        DataReaderConfiguracion.Close()

        Sql = "SELECT * FROM Empresa"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderConfiguracion = Comando.ExecuteReader()
        DataReaderConfiguracion.Read()
        TextCodigo.Text = DataReaderConfiguracion("codigo")
        TextNombre.Text = DataReaderConfiguracion("empresa")
        TextRazonSocial.Text = DataReaderConfiguracion("razonsocial")
        TextCIF.Text = DataReaderConfiguracion("cif")
        TextCalle.Text = DataReaderConfiguracion("direccion")
        TextCP.Text = DataReaderConfiguracion("cp")
        TextCiudad.Text = DataReaderConfiguracion("poblacion")
        ComboProvincia.Text = DataReaderConfiguracion("provincia")
        TextWeb.Text = DataReaderConfiguracion("web")
        TextEmail.Text = DataReaderConfiguracion("email")
        TextTelefono.Text = DataReaderConfiguracion("telefono")
        TextFax.Text = DataReaderConfiguracion("fax")
        TextBanco.Text = DataReaderConfiguracion("banco")
        TextCuenta.Text = DataReaderConfiguracion("cuenta")
        TextLicencia.Text = DataReaderConfiguracion("licencia")
        ' If any of these reads throws, the lines after it are left unchanged and loading goes on.
        Try
            TextLinea1.Text = DataReaderConfiguracion("linea1")
            TextLinea2.Text = DataReaderConfiguracion("linea2")
            TextLinea3.Text = DataReaderConfiguracion("linea3")
            TextLinea4.Text = DataReaderConfiguracion("linea4")
            TextLinea5.Text = DataReaderConfiguracion("linea5")
            TextLinea6.Text = DataReaderConfiguracion("linea6")
        Catch
        End Try
        ' Builds the same "NN - name" text as CargarTecnicos from the values CargarTecnico leaves
        ' behind; if this throws, the first item is selected and the user is asked to choose and
        ' save.
        CargarTecnico(DataReaderConfiguracion("codigovendedor"))
        Try
            ComboTecnico.Text = Format(CodigoTecnicoActual, "00") + " - " + TecnicoActual
        Catch ex As Exception

            ComboTecnico.SelectedIndex = 0
            MsgBox("Seleccionar técnico y guardar cambios.")
        End Try


        ' Setting this text can change the selection, and ComboConcellos_SelectedIndexChanged then
        ' refreshes LabelArea.
        ComboConcellos.Text = BuscarAreaConcello(DataReaderConfiguracion("concello"))

        Try

            ' A missing or unreadable logo file leaves Logo and Imagen unchanged.
            Logo.Image = System.Drawing.Image.FromFile(DataReaderConfiguracion("logotipo"))
            Imagen = DataReaderConfiguracion("logotipo")
        Catch
        End Try
        DataReaderConfiguracion.Close()
        Comando.Dispose()
    End Sub

    Private Sub CargarProvincias()

        Sql = "SELECT provincia FROM Provincias ORDER BY provincia"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Dim DataReaderProvincia As OleDbDataReader
        DataReaderProvincia = Comando.ExecuteReader()
        While DataReaderProvincia.Read
            ComboProvincia.Items.Add(DataReaderProvincia(0))
        End While
        ComboProvincia.SelectedIndex = 0
        DataReaderProvincia.Close()
        Comando.Dispose()

    End Sub

    Private Sub CargarConcellos()
        ' Items are "NN - name", with NN the area code; clearing first keeps a second call from
        ' adding duplicates.
        ComboConcellos.Items.Clear()
        Sql = "SELECT codigoarea, concello FROM Concellos ORDER BY concello"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Dim DataReaderConcello As OleDbDataReader
        DataReaderConcello = Comando.ExecuteReader()
        While DataReaderConcello.Read
            ComboConcellos.Items.Add(Format(DataReaderConcello(0), "00") + " - " & DataReaderConcello(1))
        End While
        ' Selecting index 0 also raises SelectedIndexChanged, which already calls LeerArea before
        ' the explicit call below.
        ComboConcellos.SelectedIndex = 0
        DataReaderConcello.Close()
        Comando.Dispose()
        LeerArea()

    End Sub


    Private Sub LeerArea()
        ' The first two characters of the combo text are used as the numeric area code, e.g. "03 -
        ' X" gives codigoarea=03; if no row matches, ExecuteScalar returns Nothing.
        Sql = "SELECT area FROM Areas WHERE codigoarea=" + Strings.Left(ComboConcellos.Text, 2)
        Comando = New OleDbCommand(Sql, ConexionSql)
        LabelArea.Text = Comando.ExecuteScalar()
        Comando.Dispose()
    End Sub
    Private Sub BotonGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click

        ' With Y as the current year, only Y - 1 and Y are accepted; Y - 2 gives a difference of 2
        ' and a future year is above Y, so both are reset to Y.
        If Not IsNumeric(TextEjercicio.Text) Then
            MsgBox("Ejercicio no aceptado, se cambiará al año actual")
            TextEjercicio.Text = CStr(Now.Year)

        ElseIf Now.Year - CInt(TextEjercicio.Text) > 1 Or CInt(TextEjercicio.Text) > Now.Year Then
            TextEjercicio.Text = CStr(Now.Year)
            MsgBox("Ejercicio no aceptado, se cambiará al año actual")
        End If

        ' A non-numeric or negative percentage becomes 0. With MaxLength 2 the CByte below only sees
        ' 0 to 99.
        If Not IsNumeric(TextPorcentaje.Text) OrElse CDbl(TextPorcentaje.Text) < 0 Then TextPorcentaje.Text = 0
        ' A series of "P" is replaced by "A" before saving.
        If TextSerie.Text = "P" Then
            MsgBox("La letra 'P' para la serie de las facturas está reservada a presupuestos")
            TextSerie.Text = "A"
        End If


        ' Checkbox values are written into the SQL as True or False, while the three ?
        ' placeholders are filled by position, so the parameters must be added in the order serie,
        ' serief, ruta; CByte throws if the VAT code is not a number from 0 to 255.
        Sql = "UPDATE Configuracion SET ejercicioactual=" + TextEjercicio.Text + ", gridsensible=" + CheckLote.Checked.ToString + ", usarcalendarios=" + CheckAlbaranBlanco.Checked.ToString + ", usarmifactura=" + CheckMiFactura.Checked.ToString + ", usarserie=" + CheckSerie.Checked.ToString + ", serie=?, usarserief=" + CheckSerieF.Checked.ToString + ", serief=?, albaranautomatico=" + CheckNumeracionAlbaranes.Checked.ToString + ", articuloautomatico=" + CheckNumeracionArticulos.Checked.ToString + ", facturaautomatica=" + CheckFacturar.Checked.ToString + ", modificarfacturas=" + CheckModificarFacturas.Checked.ToString + ", codigoiva=" + CStr(CByte(ComboIva.Text)) + ", seguridad=" + CheckCopiaAutomatica.Checked.ToString + ", ruta=?, porcentaje=" + CStr(CByte(TextPorcentaje.Text)) + ", usarporcentaje=" + CheckPVD.Checked.ToString + ", tickettpv=" + CheckTickets.Checked.ToString + ", pvp=" + CheckPVP.Checked.ToString + ", usarsergaspordefecto=" + CheckSergas.Checked.ToString + ", pedirusuario=" + CheckPedirUsuario.Checked.ToString + ", usarstocksergas=" + CheckStock.Checked.ToString + ", ivaventas=" + CheckSerieFactura.Checked.ToString
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@serie", TextSerie.Text)
        Comando.Parameters.AddWithValue("@serief", TextSerieF.Text)
        Comando.Parameters.AddWithValue("@ruta", TextRuta.Text)

        Comando.ExecuteNonQuery()

        ' The same command is reused with its parameters cleared; codigovendedor is the first two
        ' characters of the technician item, so the placeholder writes "00".
        Sql = "UPDATE Empresa SET codigo=?, empresa=?, razonsocial=?, cif=?, direccion=?, cp=?, poblacion=?, provincia=?, telefono=?, fax=?, banco=?, cuenta=?, web=?, email=?, logotipo=?, licencia=?, codigovendedor=" + Strings.Left(ComboTecnico.Text, 2) + ", concello=?, linea1=?, linea2=?, linea3=?, linea4=?, linea5=?, linea6=?"
        Comando.CommandText = Sql
        Comando.Parameters.Clear()
        ' The 23 parameters must follow the order of the 23 ? placeholders, because OleDb matches
        ' them by position and not by name.
        Comando.Parameters.AddWithValue("@codigo", TextCodigo.Text)
        Comando.Parameters.AddWithValue("@empresa", TextNombre.Text)
        Comando.Parameters.AddWithValue("@razonsocial", TextRazonSocial.Text)
        Comando.Parameters.AddWithValue("@cif", TextCIF.Text)
        Comando.Parameters.AddWithValue("@direccion", TextCalle.Text)
        Comando.Parameters.AddWithValue("@cp", TextCP.Text)
        Comando.Parameters.AddWithValue("@poblacion", TextCiudad.Text)
        Comando.Parameters.AddWithValue("@provincia", ComboProvincia.Text)
        Comando.Parameters.AddWithValue("@telefono", TextTelefono.Text)
        Comando.Parameters.AddWithValue("@fax", TextFax.Text)
        Comando.Parameters.AddWithValue("@banco", TextBanco.Text)
        Comando.Parameters.AddWithValue("@cuenta", TextCuenta.Text)
        Comando.Parameters.AddWithValue("@web", TextWeb.Text)
        Comando.Parameters.AddWithValue("@email", TextEmail.Text)
        Comando.Parameters.AddWithValue("@logotipo", If(Imagen, ""))
        Comando.Parameters.AddWithValue("@licencia", TextLicencia.Text)
        ' Drops the five-character "NN - " prefix, e.g. "03 - Lugo" has length 9 and Right(…, 4)
        ' gives "Lugo"; a text shorter than 5 characters makes the length negative.
        Comando.Parameters.AddWithValue("@concello", Strings.Right(ComboConcellos.Text, Len(ComboConcellos.Text) - 5))
        Comando.Parameters.AddWithValue("@linea1", TextLinea1.Text)
        Comando.Parameters.AddWithValue("@linea2", TextLinea2.Text)
        Comando.Parameters.AddWithValue("@linea3", TextLinea3.Text)
        Comando.Parameters.AddWithValue("@linea4", TextLinea4.Text)
        Comando.Parameters.AddWithValue("@linea5", TextLinea5.Text)
        Comando.Parameters.AddWithValue("@linea6", TextLinea6.Text)
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        ' Reloads the saved settings so the rest of the program picks up the changes.
        CargarParametros()
        CargarTituloyOtros()

    End Sub

    Private Sub Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Logo.Click
        ' Must be set before the dialog opens, so FileOk takes the image branch.
        Ruta = True
        AbrirFichero.Filter = "Imágenes|*.bmp;*.jpg;*.gif"
        AbrirFichero.ShowDialog()
    End Sub

    Private Sub ComboProvincia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboProvincia.SelectedIndexChanged

    End Sub

    Private Sub ComboConcellos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboConcellos.SelectedIndexChanged

        LeerArea()

    End Sub

    Private Sub BotonImpresora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonImpresora.Click
        Dim diag As New PrintDialog()
        ' A new PrinterSettings object starts the dialog on the default printer.
        diag.PrinterSettings = New Printing.PrinterSettings()

        If diag.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextPrinter.Text = diag.PrinterSettings.PrinterName
            ' The chosen printer is saved as soon as the dialog is accepted, separate from
            ' BotonGrabar.
            Sql = "UPDATE Configuracion SET impresora_t=?"
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("@impresora_t", diag.PrinterSettings.PrinterName)
            Comando.ExecuteNonQuery()
        End If
    End Sub

End Class
