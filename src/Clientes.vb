''' <summary>
''' Windows Forms screen for maintaining client records in the Clientes table over the shared OLE DB
''' connection ConexionSql, together with the document files attached to each client. On load it
''' fills the lookup combos (IVA, provinces, areas with their concellos, payment methods), prepares
''' a blank record whose code is one past the highest in use, binds the grid to all clients and,
''' when CodigoClienteActual is set, shows that client. A client reaches the edit fields either from
''' the grid through ClickGrid or by code through BuscarCliente; both fill the same controls and
''' then list its documents, and GuardarClientes writes them back with an UPDATE or an INSERT.
''' Several loaders share the Sql, Comando and DataReaderClientes fields, so each closes its reader
''' before another query runs. Other actions delete a client, move a client's delivery headers and
''' documents to another code, and filter the grid by name, card or CIF.
''' </summary>
Public Class Clientes

    ' Variables y objetos
    Private Sql As String
    ''' <summary>
    ''' Comando and DataReaderClientes are reused by CargarDocumentos, CargarConcellos, CargarAreas,
    ''' CargarIvas, CargarFormasPago, CargarProvincias, LeerArea and RegistroConDatos; one loader
    ''' can start another through a combo event, so a reader must be closed before that can happen.
    ''' </summary>
    Private Comando As OleDb.OleDbCommand
    Private DataReaderClientes As OleDb.OleDbDataReader
    ''' <summary>
    ''' Rebuilt on every CargarClientes call to fill the grid's data set.
    ''' </summary>
    Private DataAdapterClientes As OleDb.OleDbDataAdapter
    Private DataTableClientes As DataTable
    ''' <summary>
    ''' Last index of the column settings read by ConfigurarGrid or MenuAnchoPorDefecto; MenuGuardar
    ''' saves grid columns 0 through this value, e.g. 24 columns give 23.
    ''' </summary>
    Private ElementosMenu As Integer
    Private PosicionReader As Integer
    ''' <summary>
    ''' True while the grid holds the unfiltered list. CargarClientes sets it, and KeyUp and the card
    ''' reader clear it when filtering.
    ''' </summary>
    Private VerTodos As Boolean

    ' Carga inicial

    Private Sub Clientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three price levels are stored as precio 1 to 3 through SelectedIndex + 1 in
        ' GuardarClientes, and read back as precio - 1 when a client is shown.
        ComboPVP.Items.Add("PVP")
        ComboPVP.Items.Add("PVP2")
        ComboPVP.Items.Add("PVP3")
        ComboPVP.Text = "PVP"
        ' The combos are filled before NuevoCliente, which selects defaults in them and reads
        ' ComboFormaPago.Items(0), and CargarClientes binds the grid before ConfigurarGrid sets
        ' its column widths.
        CargarIvas()
        CargarProvincias()
        CargarAreas()
        CargarFormasPago()
        NuevoCliente()
        CargarClientes()
        ConfigurarGrid()
        ' A nonzero CodigoClienteActual opens the form on that client instead of on the blank
        ' record.
        If CodigoClienteActual <> 0 Then BuscarCliente(CodigoClienteActual)
    End Sub

    '
    ' Apartado de documentos
    '

    Private Sub AbrirFichero_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AbrirFichero.FileOk
        ' Only files inside the Documentos folder under the startup path are accepted, and the
        ' name stored is relative to it. E.g. a folder C:\App\Documentos has length 17; for
        ' C:\App\Documentos\a.pdf, of length 23, Right keeps 23 - 17 - 1 = 5 characters, "a.pdf",
        ' where the extra 1 drops the backslash. A file in a subfolder keeps that subfolder, as in
        ' "sub\a.pdf".
        If AbrirFichero.FileName <> "" Then
            Dim LongitudRuta As Integer
            LongitudRuta = Len(IO.Path.Combine(Application.StartupPath, "Documentos"))
            If Microsoft.VisualBasic.Left(AbrirFichero.FileName, LongitudRuta) = IO.Path.Combine(Application.StartupPath, "Documentos") Then
                Dim NombreArchivo As String
                NombreArchivo = Microsoft.VisualBasic.Right(AbrirFichero.FileName, Len(AbrirFichero.FileName) - LongitudRuta - 1)
                Dim Comando As OleDb.OleDbCommand
                Dim Sql As String

                Sql = "SELECT COUNT(codigocliente) FROM DocumentosClientes WHERE codigocliente=" & CInt(TextCodigo.Text) & " AND fichero=?"
                Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
                Comando.CommandText = Sql
                Comando.Parameters.AddWithValue("@fichero", NombreArchivo)

                ' A count of zero means this client has no row for that file yet; otherwise the
                ' duplicate is reported and nothing is written.
                If Comando.ExecuteScalar = 0 Then
                    ' The INSERT reuses the @fichero parameter added for the COUNT, because
                    ' changing CommandText keeps the Parameters collection and both statements
                    ' have a single ? placeholder.
                    Sql = "INSERT INTO DocumentosClientes (codigocliente, fichero) VALUES (" & CInt(TextCodigo.Text) & ", ?)"
                    Comando.CommandText = Sql
                    Comando.ExecuteNonQuery()
                Else
                    MsgBox("Documento ya procesado.")
                End If
                Comando.Dispose()

                ' The list is reloaded in both branches so it matches the table.
                CargarDocumentos()
            Else
                MsgBox("Sólo se admiten documentos guardados en la carpeta 'DOCUMENTOS'.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills ListaFichas with the fichero names stored for the code in TextCodigo; that text must
    ''' be numeric, because CInt converts it into the query.
    ''' </summary>
    Sub CargarDocumentos()
        ListaFichas.Items.Clear()
        Sql = "SELECT fichero FROM DocumentosClientes WHERE codigocliente=" & CInt(TextCodigo.Text)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderClientes = Comando.ExecuteReader
        While DataReaderClientes.Read
            ListaFichas.Items.Add(DataReaderClientes.Item(0))
        End While
        DataReaderClientes.Close()
        Comando.Dispose()
    End Sub
    '
    ' Selección de concello. Tabla concellos y de áreas
    '

    Private Sub CargarConcellos()
        ' The area code used in the WHERE clause is the first two characters of ComboArea's text,
        ' e.g. "03 - name" selects the concellos of area 03.
        ComboConcellos.Items.Clear()
        Sql = "SELECT Concellos.codigoarea, concello, area FROM Concellos LEFT JOIN Areas ON Concellos.codigoarea=Areas.codigoarea WHERE Concellos.codigoarea=" & Microsoft.VisualBasic.Left(ComboArea.Text, 2) & " ORDER BY concello"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderClientes = Comando.ExecuteReader

        While DataReaderClientes.Read
            ' Every entry starts with the area's code, Concellos.codigoarea, and not a code of its
            ' own, e.g. area 3 gives "03 - name"; GuardarClientes later drops these first five
            ' characters to store the concello.
            ComboConcellos.Items.Add(Format(DataReaderClientes.Item(0), "00") & " - " & DataReaderClientes.Item(1))
        End While

        DataReaderClientes.Close()
        Comando.Dispose()

        ' Controlar si no hay ninguno para ese id
        If ComboConcellos.Items.Count = 0 Then ComboConcellos.Items.Add("99 - OTRA COMUNIDAD/PAIS")

        ' With the fallback entry the list is never empty, so index 0 always exists.
        ComboConcellos.SelectedIndex = 0
    End Sub

    Private Sub CargarAreas()
        ' Entries read "NN - area", with the code zero-padded to two digits and ordered by code.
        ComboArea.Items.Clear()
        Sql = "SELECT codigoarea, area FROM Areas ORDER BY codigoarea"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderClientes = Comando.ExecuteReader

        While DataReaderClientes.Read
            ComboArea.Items.Add(Format(DataReaderClientes.Item(0), "00") & " - " & DataReaderClientes.Item(1))
        End While

        ' The reader is closed before SelectedIndex is set, because that raises
        ' ComboArea.SelectedIndexChanged, which runs CargarConcellos through the same shared
        ' Comando and reader fields.
        DataReaderClientes.Close()

        ' AreaOrtopedia is used as a 1-based position in the list ordered by codigoarea, e.g. 3
        ' selects the third entry.
        ComboArea.SelectedIndex = (AreaOrtopedia - 1)

        Comando.Dispose()
    End Sub

    Private Sub LeerArea()
        ' The first two characters of the concello entry are the area code written by
        ' CargarConcellos, so this fetches that area's name and shows it in ComboArea.
        Sql = "SELECT area FROM Areas WHERE codigoarea=" & Microsoft.VisualBasic.Left(ComboConcellos.Text, 2)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ComboArea.Text = CStr(Comando.ExecuteScalar)
        Comando.Dispose()
    End Sub

    ' Carga de los clientes en grid con filtros

    Private Sub CargarClientes()
        Dim DataSetClientes As New DataSet
        Dim Filtro As String
        Filtro = ""

        Me.Cursor = Cursors.WaitCursor

        ' Filtering starts above three characters; shorter text loads every client and sets
        ' VerTodos so that KeyUp does not reload again. E.g. "ANA" shows everyone, while "ANAS"
        ' filters.
        If Len(TextCampoBuscado.Text) > 3 Then
            ' The name condition joins the trimmed nombre and both surnames with single spaces, so
            ' a search holding a first name followed by a surname can match across fields; the
            ' same text is also tried against tarjeta and cif.
            Filtro = "WHERE trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2) LIKE ? OR tarjeta LIKE ? OR cif LIKE ?"
        Else
            VerTodos = True
        End If

        Sql = "SELECT * FROM Clientes " & Filtro & " ORDER BY codigocliente"

        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        If Filtro <> "" Then
            ' OLE DB binds ? placeholders by position, so these three must stay in the order name,
            ' tarjeta, cif. The card and CIF patterns use only the first 20 and 16 characters of
            ' the search, e.g. a 25-character search gives a 20-character card pattern.
            Comando.Parameters.AddWithValue("@buscado", "%" & TextCampoBuscado.Text & "%")
            Comando.Parameters.AddWithValue("@tarjeta", "%" & Microsoft.VisualBasic.Left(TextCampoBuscado.Text, 20) & "%")
            Comando.Parameters.AddWithValue("@cif", "%" & Microsoft.VisualBasic.Left(TextCampoBuscado.Text, 16) & "%")
        End If
        DataAdapterClientes = New OleDb.OleDbDataAdapter

        ' The adapter's default result table "Table" is renamed TablaClientes, the member name
        ' SetDataBinding binds to.
        DataAdapterClientes.TableMappings.Add("Table", "TablaClientes")
        DataAdapterClientes.SelectCommand = Comando

        DataAdapterClientes.Fill(DataSetClientes)

        DataGridClientes.SetDataBinding(DataSetClientes, "TablaClientes")

        DataSetClientes.Dispose()

        Me.Cursor = Cursors.Arrow
    End Sub

    ' Limpiar todos los campos

    Private Sub NuevoCliente()
        ' Resets the form to a blank record. UltimoCliente sets the code to one past the highest
        ' existing code, and each default combo gets its configured value (ProvinciaOrtopedia,
        ' AreaOrtopedia, ConcelloOrtopedia, IvaUsado), or its first entry when assigning that
        ' value throws.
        PanelRepresentacion.Enabled = False
        CheckRepresentante.Checked = False
        TextCodigo.Text = ""
        UltimoCliente()
        TextCIF.Text = ""
        TextNombre.Text = ""
        TextApellido1.Text = ""
        TextApellido2.Text = ""
        TextCalle.Text = ""
        TextCP.Text = ""
        TextCiudad.Text = ""
        Try
            ComboProvincia.Text = ProvinciaOrtopedia
        Catch ex As Exception
            ComboProvincia.SelectedIndex = 0
        End Try

        Try
            ' Setting SelectedIndex runs CargarConcellos, so the concello list matches the area
            ' before the default concello is set below.
            ComboArea.SelectedIndex = (AreaOrtopedia - 1)
        Catch ex As Exception
            ComboArea.SelectedIndex = 0
        End Try
        ' The text comes from BuscarAreaConcello for ConcelloOrtopedia and is set only after the
        ' area's list has been loaded.
        ComboConcellos.Text = BuscarAreaConcello(ConcelloOrtopedia)
        TextTarjeta.Text = ""
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try
        ' ComboFormaPago must already hold at least one entry, which Load ensures by running
        ' CargarFormasPago first.
        ComboFormaPago.Text = ComboFormaPago.Items(0)
        ComboPVP.Text = "PVP"
        TextTelefono.Text = ""
        TextFax.Text = ""
        TextEmail.Text = ""
        TextBanco.Text = ""
        TextCuenta.Text = ""
        TextBic.Text = ""
        TextDetalles.Text = ""
    End Sub

    ' Carga de los tipos de IVA, formas de pago y provincias

    Private Sub CargarIvas()
        ' Each Iva row adds its first column as an entry; GuardarClientes later turns the chosen
        ' text into a byte with CByte for codigoiva.
        ComboIva.Items.Clear()
        Sql = "SELECT * FROM Iva"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderClientes = Comando.ExecuteReader

        While DataReaderClientes.Read
            ComboIva.Items.Add(DataReaderClientes.Item(0))
        End While

        DataReaderClientes.Close()

        ' IvaUsado is selected again after every reload; if assigning it throws, the first rate is
        ' used.
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try
    End Sub

    Private Sub CargarFormasPago()
        ' Payment methods come from the first column of each FormaPago row, and the first one is
        ' selected, so the table needs at least one row for index 0 to be valid.
        ComboFormaPago.Items.Clear()
        Sql = "SELECT * FROM FormaPago"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderClientes = Comando.ExecuteReader

        While DataReaderClientes.Read
            ComboFormaPago.Items.Add(DataReaderClientes.Item(0))
        End While

        DataReaderClientes.Close()
        ComboFormaPago.SelectedIndex = 0
    End Sub

    Private Sub ComboIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIva.Click
        ' Each click re-reads the Iva table, and the client's rate shown is kept.
        Dim Iva As String = ComboIva.Text
        CargarIvas()
        ComboIva.Text = Iva
    End Sub

    Private Sub CargarProvincias()
        ComboProvincia.Items.Clear()
        Sql = "SELECT provincia FROM Provincias ORDER BY provincia"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderClientes = Comando.ExecuteReader

        While DataReaderClientes.Read
            ComboProvincia.Items.Add(DataReaderClientes.Item(0))
        End While

        DataReaderClientes.Close()
        Try
            ComboProvincia.Text = ProvinciaOrtopedia
        Catch ex As Exception
            ComboProvincia.SelectedIndex = 0
        End Try
    End Sub

    '
    ' Funciones asociadas al grid
    '

    Sub ConfigurarGrid()
        ' Widths come from the settings LeerCampos returns for "Clientes": visible columns get
        ' their saved width and hidden ones width 0. Columns are found by field name in the grid's
        ' first table style, and ElementosMenu keeps the last index for MenuGuardar.
        Dim Campos() As ColumnaGrid
        Dim i As Integer
        LeerCampos("Clientes", Campos)
        ElementosMenu = UBound(Campos)

        For i = 0 To ElementosMenu

            If Campos(i).CampoVisible.Equals(True) Then
                DataGridClientes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString).Width = Campos(i).AnchoCampo
            Else
                DataGridClientes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString).Width = 0
            End If
        Next
    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click
        ' Every listed column, hidden ones included, is set to width 75; this is not saved until
        ' MenuGuardar is used.
        Dim Campos() As ColumnaGrid
        Dim i As Integer
        LeerCampos("Clientes", Campos)
        ElementosMenu = UBound(Campos)

        For i = 0 To ElementosMenu
            DataGridClientes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString).Width = 75
        Next
    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click
        Dim Campos() As ColumnaGrid
        Dim i As Integer = 0

        ' Columns are read by position, 0 to ElementosMenu, from the first table style. A width
        ' under 10 counts as hidden and is saved as 0, e.g. width 8 is saved hidden at 0 and width
        ' 120 is saved visible at 120. ReDim Preserve grows the array by one slot per column.
        For i = 0 To ElementosMenu
            ReDim Preserve Campos(i)
            ' Visible o invisible
            If DataGridClientes.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                Campos(i).CampoVisible = False
                Campos(i).AnchoCampo = 0
            Else
                Campos(i).CampoVisible = True
                Campos(i).AnchoCampo = DataGridClientes.TableStyles(0).GridColumnStyles(i).Width
            End If

            Campos(i).NombreCampo = DataGridClientes.TableStyles(0).GridColumnStyles(i).MappingName
        Next

        GuardarCampos("Clientes", Campos)
    End Sub

    ' Graba los datos de los clientes

    Sub GuardarClientes()
        ' BuscarErrores returns an empty string when the code is numeric and the name is filled;
        ' any message stops the save before anything is written.
        Dim CabeceraError As String
        CabeceraError = BuscarErrores()
        If CabeceraError <> "" Then
            MsgBox(CabeceraError)
            Exit Sub
        End If
        ' codigorepresentacion is 1 legal, 2 gardador, 3 pai, and 4 when none of those three is
        ' checked; BuscarCliente and ClickGrid map the same numbers back to the radio buttons.
        Dim Representacion As Byte = 1
        If RadioLegal.Checked Then
            Representacion = 1
        ElseIf RadioGardador.Checked Then
            Representacion = 2
        ElseIf RadioPai.Checked Then
            Representacion = 3
        Else
            Representacion = 4
        End If

        ' For a client with minusvalia the IVA combo is switched to IvaMinusvalia first, so that
        ' rate is the one stored as codigoiva.
        If CheckMinusvalia.Checked Then
            ComboIva.Text = IvaMinusvalia
        End If

        Dim Comando As OleDb.OleDbCommand
        Dim Sql As String

        ' A count of one means the code exists and the row is updated; otherwise a new row is
        ' inserted with the code in TextCodigo.
        Sql = "SELECT COUNT(codigocliente) FROM Clientes WHERE codigocliente=" & CInt(TextCodigo.Text)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        If CInt(Comando.ExecuteScalar.ToString) = 1 Then
            ' Actualizar
            Sql = "UPDATE Clientes SET " & _
                "nombre=?, " & _
                "apellido1=?, " & _
                "apellido2=?, " & _
                "calle=?, " & _
                "ciudad=?, " & _
                "precio=" & (ComboPVP.SelectedIndex + 1) & ", " & _
                "cp=?, " & _
                "cif=?, " & _
                "codigoiva=" & CByte(ComboIva.Text) & ", " & _
                "provincia=?, " & _
                "detalles=?, " & _
                "fax=?, " & _
                "email=?, " & _
                "telefono=?, " & _
                "formapago=?, " & _
                "tarjeta=?, " & _
                "concello=?, " & _
                "banco=?, " & _
                "cuenta=?, " & _
                "bic=?, " & _
                "bitrep=" & CheckRepresentante.Checked & ", " & _
                "minusvalia=" & CheckMinusvalia.Checked & ", " & _
                "codigorepresentacion=" & Representacion & " " & _
                "WHERE codigocliente=" & CInt(TextCodigo.Text)
            ' OLE DB ignores these names and binds by position, so the order of the AddWithValue
            ' calls must match the ? placeholders in the UPDATE. precio, codigoiva, bitrep,
            ' minusvalia and codigorepresentacion are written into the SQL text itself and take no
            ' parameter.
            With Comando.Parameters
                .AddWithValue("@nombre", TextNombre.Text)
                .AddWithValue("@apellido1", TextApellido1.Text)
                .AddWithValue("@apellido2", TextApellido2.Text)
                .AddWithValue("@calle", TextCalle.Text)
                .AddWithValue("@ciudad", TextCiudad.Text)
                .AddWithValue("@cp", TextCP.Text)
                .AddWithValue("@cif", TextCIF.Text)
                .AddWithValue("@provincia", ComboProvincia.Text)
                .AddWithValue("@detalles", TextDetalles.Text)
                .AddWithValue("@fax", TextFax.Text)
                .AddWithValue("@email", TextEmail.Text)
                .AddWithValue("@telefono", TextTelefono.Text)
                .AddWithValue("@formapago", ComboFormaPago.Text)
                .AddWithValue("@tarjeta", TextTarjeta.Text)
                ' The concello column stores the entry without its first five characters, the
                ' two-digit area code and " - ". E.g. "03 - ABCD", of length 9, keeps the last 4,
                ' "ABCD".
                .AddWithValue("@concello", Microsoft.VisualBasic.Right(ComboConcellos.Text, Len(ComboConcellos.Text) - 5))
                .AddWithValue("@banco", TextBanco.Text)
                .AddWithValue("@cuenta", TextCuenta.Text)
                .AddWithValue("@bic", TextBic.Text)
            End With
        Else
            ' Insertar
            Sql = "INSERT INTO Clientes (" & _
                "codigocliente" & ", " & _
                "nombre" & ", " & _
                "apellido1" & ", " & _
                "apellido2" & ", " & _
                "calle" & ", " & _
                "cp" & ", " & _
                "ciudad" & ", " & _
                "provincia" & ", " & _
                "cif" & ", " & _
                "formapago" & ", " & _
                "codigoiva" & ", " & _
                "telefono" & ", " & _
                "fax" & ", " & _
                "email" & ", " & _
                "precio" & ", " & _
                "detalles" & ", " & _
                "tarjeta" & ", " & _
                "concello" & ", " & _
                "banco" & ", " & _
                "cuenta" & ", " & _
                "bic" & ", " & _
                "bitrep" & ", " & _
                "codigorepresentacion" & ", " & _
                "minusvalia" & _
                ") VALUES ('" & _
                TextCodigo.Text & "', " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                CByte(ComboIva.Text) & ", " & _
                "?, " & _
                "?, " & _
                "?, " & _
                (ComboPVP.SelectedIndex + 1) & ", " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                "?, " & _
                CheckRepresentante.Checked & ", " & _
                Representacion & ", " & _
                CheckMinusvalia.Checked & ")"
            ' The same positional rule applies to the INSERT: here cp comes before ciudad and
            ' formapago follows cif, matching the order of the column list.
            With Comando.Parameters
                .AddWithValue("@nombre", TextNombre.Text)
                .AddWithValue("@apellido1", TextApellido1.Text)
                .AddWithValue("@apellido2", TextApellido2.Text)
                .AddWithValue("@calle", TextCalle.Text)
                .AddWithValue("@cp", TextCP.Text)
                .AddWithValue("@ciudad", TextCiudad.Text)
                .AddWithValue("@provincia", ComboProvincia.Text)
                .AddWithValue("@cif", TextCIF.Text)
                .AddWithValue("@formapago", ComboFormaPago.Text)
                .AddWithValue("@telefono", TextTelefono.Text)
                .AddWithValue("@fax", TextFax.Text)
                .AddWithValue("@email", TextEmail.Text)
                .AddWithValue("@detalles", TextDetalles.Text)
                .AddWithValue("@tarjeta", TextTarjeta.Text)
                .AddWithValue("@concello", Microsoft.VisualBasic.Right(ComboConcellos.Text, Len(ComboConcellos.Text) - 5))
                .AddWithValue("@banco", TextBanco.Text)
                .AddWithValue("@cuenta", TextCuenta.Text)
                .AddWithValue("@bic", TextBic.Text)
            End With
        End If

        ' The command was created for the COUNT; replacing CommandText keeps the parameters just
        ' added.
        Comando.CommandText = Sql
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' The grid is reloaded so the saved row shows under the current filter.
        CargarClientes()
    End Sub

    ' Eliminación de clientes

    Sub EliminarClientes()
        Dim Comando As OleDb.OleDbCommand
        Dim Sql As String

        ' Deletes by the code in TextCodigo; BotonEliminar calls this only after RegistroConDatos
        ' finds no CabeceraAlbaran rows for that code.
        Sql = "DELETE FROM Clientes WHERE codigocliente=" & CInt(TextCodigo.Text)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        Comando.ExecuteNonQuery()
        ' The client's document rows go too, so a new client given the same code does not list them.
        Comando.CommandText = "DELETE FROM DocumentosClientes WHERE codigocliente=?"
        Comando.Parameters.AddWithValue("@codigocliente", CInt(TextCodigo.Text))
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        CargarClientes()
    End Sub

    Private Function BuscarErrores() As String
        Dim TextoError As String
        TextoError = ""

        ' Only one message is returned; when both checks fail, the name message, set last, is the
        ' one shown.
        If TextCodigo.Text = "" Or Not IsNumeric(TextCodigo.Text) Then
            TextoError = "El código del cliente deb ser numérico y no puede estar en blanco."
        End If

        If TextNombre.Text = "" Then
            TextoError = "El nombre del cliente no puede estar en blanco."
        End If

        Return TextoError
    End Function

    ' Eventos cara al administrador

    Private Sub DataGridClientes_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridClientes.CurrentCellChanged
        ' Moving the current cell and clicking the grid both reload the edit fields from the
        ' current row.
        ClickGrid()
    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        ' Enter moves focus along the chain Codigo, CIF, Nombre, Apellido1, Apellido2, Calle, CP,
        ' Ciudad, Provincia, Concellos, Tarjeta, PVP, Iva, FormaPago, Telefono, Fax, Email,
        ' Detalles; each handler below covers one step.
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextCIF.Focus()
        End Select
    End Sub

    Private Sub TextNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNombre.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextApellido1.Focus()
        End Select
    End Sub

    Private Sub TextCif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCIF.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                ' On Enter the CIF text is replaced by what CalculaNif returns for it, and focus
                ' then moves to the name.
                TextCIF.Text = CalculaNif(TextCIF.Text, True, False)
                TextNombre.Focus()
        End Select
    End Sub

    Private Sub TextCalle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCalle.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextCP.Focus()
        End Select
    End Sub

    Private Sub TextCP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCP.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextCiudad.Focus()
        End Select
    End Sub

    Private Sub TextCiudad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCiudad.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                ComboProvincia.Focus()
        End Select
    End Sub

    Private Sub ComboProvincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboProvincia.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                ComboConcellos.Focus()
        End Select
    End Sub

    Private Sub ComboPVP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPVP.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                ComboIva.Focus()
        End Select
    End Sub

    Private Sub ComboIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboIva.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                ComboFormaPago.Focus()
        End Select
    End Sub

    Private Sub ComboFormaPago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFormaPago.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextTelefono.Focus()
        End Select
    End Sub

    Private Sub TextTelefono_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTelefono.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextFax.Focus()
        End Select
    End Sub

    Private Sub TextFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFax.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextEmail.Focus()
        End Select
    End Sub

    Private Sub TextEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEmail.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextDetalles.Focus()
        End Select
    End Sub

    Private Sub TextApellido2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextApellido2.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextCalle.Focus()
        End Select
    End Sub

    ' Busca el primero código disponible

    Private Sub UltimoCliente()
        ' MAX over an empty table gives DBNull, whose text is not numeric, so the first code is 1;
        ' otherwise, e.g., a maximum of 57 gives 58. Freed codes below the maximum are not reused.
        Dim Sql As String
        Dim Comando As OleDb.OleDbCommand
        Dim UltimoCod As Long
        Sql = "SELECT MAX(codigocliente) FROM Clientes"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        If IsNumeric(Comando.ExecuteScalar.ToString) Then
            UltimoCod = CLng(Comando.ExecuteScalar.ToString)
        Else
            UltimoCod = 0
        End If

        Comando.Dispose()
        TextCodigo.Text = UltimoCod + 1
    End Sub

    Private Sub Clientes_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the bit worth 8 in VentanasAbiertas and keeps all the others, e.g. 13 becomes 5.
        VentanasAbiertas = VentanasAbiertas And Not 8L
    End Sub

    '
    ' Búsqueda desde otras ventanas
    '

    Sub BuscarCliente(ByVal Codigo As Long)
        Dim Sql As String
        Dim Comando As OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader

        ' Codigo goes into the SQL text as a number; when no row matches, the form is left exactly
        ' as it was.
        Sql = "SELECT * FROM Clientes WHERE codigocliente=" & Codigo

        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReader = Comando.ExecuteReader

        If DataReader.Read Then
            ' The checkbox is cleared first, so when the stored bitrep is true, setting it below
            ' raises CheckedChanged and enables the panel.
            PanelRepresentacion.Enabled = False
            CheckRepresentante.Checked = False

            TextCodigo.Text = Codigo

            TextNombre.Text = DataReader("nombre")
            TextApellido1.Text = DataReader("apellido1")
            TextApellido2.Text = DataReader("apellido2")
            TextCalle.Text = DataReader("calle")
            TextCP.Text = DataReader("cp")
            TextCiudad.Text = DataReader("ciudad")
            ComboProvincia.Text = DataReader("provincia")
            TextCIF.Text = DataReader("cif")
            TextTarjeta.Text = DataReader("tarjeta")
            TextTelefono.Text = DataReader("telefono")
            ComboFormaPago.Text = DataReader("formapago")
            TextFax.Text = DataReader("fax")
            TextEmail.Text = DataReader("email")
            ' precio values 1 to 3 become combo indexes 0 to 2.
            ComboPVP.SelectedIndex = CInt(DataReader("precio")) - 1
            TextDetalles.Text = DataReader("detalles")

            ' Localidad, area y concello
            Dim Concello As String
            Concello = CStr(DataReader("concello"))

            ' SeleccionarConcello selects the concello's area before the concello, because
            ' changing the area refills the concello list.
            SeleccionarConcello(Concello)

            ' Banco y minusvalia
            TextBanco.Text = DataReader("banco")
            TextCuenta.Text = DataReader("cuenta")
            CheckRepresentante.Checked = DataReader("bitrep")
            Dim rep As String = DataReader("codigorepresentacion").ToString

            ' rep holds the stored value as text and is compared with 1 to 4; any other value
            ' leaves the radio buttons as they were.
            Select Case rep
                Case 1
                    RadioLegal.Checked = True
                Case 2
                    RadioGardador.Checked = True
                Case 3
                    RadioPai.Checked = True
                Case 4
                    RadioRepresentante.Checked = True
            End Select

            TextBic.Text = DataReader("bic").ToString

            CheckMinusvalia.Checked = DataReader("minusvalia")

            ' A minusvalia client always shows IvaMinusvalia instead of the stored codigoiva.
            If CheckMinusvalia.Checked Then
                ComboIva.Text = IvaMinusvalia
            Else
                ComboIva.Text = DataReader("codigoiva")
            End If

            CargarDocumentos()
        End If

        DataReader.Close()
        Comando.Dispose()
    End Sub

    ' Otra manera de entrar en un cliente

    Private Sub ClickGrid()
        ' The current row is read by column position: 0 code through 11 formapago, then 12
        ' codigoiva, 13 fax, 14 email, 15 precio, 16 detalles, 17 concello, 18 banco, 19 cuenta,
        ' 20 bitrep, 21 codigorepresentacion, 22 bic and 23 minusvalia. These indexes depend on
        ' the column order that SELECT * returns from Clientes.
        PanelRepresentacion.Enabled = False
        CheckRepresentante.Checked = False

        TextCodigo.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 0)
        TextNombre.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 1)
        TextApellido1.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 2)
        TextApellido2.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 3)
        TextCalle.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 4)
        TextCP.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 5)
        TextCiudad.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 6)
        ComboProvincia.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 7)
        TextCIF.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 8)
        TextTarjeta.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 9)
        TextTelefono.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 10)
        ComboFormaPago.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 11)
        TextFax.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 13)
        TextEmail.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 14)
        ComboPVP.SelectedIndex = CInt(DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 15).ToString) - 1
        TextDetalles.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 16)

        ' Localidad, area y concello
        Dim Concello As String
        Concello = CStr(DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 17))

        SeleccionarConcello(Concello)

        ' Banco y minusvalia
        TextBanco.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 18)
        TextCuenta.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 19)
        CheckRepresentante.Checked = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 20)
        Dim rep As String = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 21).ToString

        Select Case rep
            Case 1
                RadioLegal.Checked = True
            Case 2
                RadioGardador.Checked = True
            Case 3
                RadioPai.Checked = True
            Case 4
                RadioRepresentante.Checked = True
        End Select

        TextBic.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 22).ToString

        CheckMinusvalia.Checked = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 23)
        If CheckMinusvalia.Checked Then
            ComboIva.Text = IvaMinusvalia
        Else
            ' Column 12, the stored IVA code, is used only when the client has no minusvalia.
            ComboIva.Text = DataGridClientes.Item(DataGridClientes.CurrentRowIndex, 12).ToString
        End If

        CargarDocumentos()
    End Sub

    Private Sub DataGridClientes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridClientes.Click
        ClickGrid()
    End Sub

    Private Sub TextTarjeta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTarjeta.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                ComboPVP.Focus()
        End Select
    End Sub

    '
    ' Botonera
    '

    Private Sub BotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoCliente()
    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click
        ' Deletion is refused when this is the only client left.
        If New OleDb.OleDbCommand("SELECT COUNT(codigocliente) FROM Clientes", ConexionSql).ExecuteScalar <> 1 Then
            ' After confirmation, a client still referenced from CabeceraAlbaran is kept, and only
            ' RegistroConDatos' message appears.
            If MsgBox("¿Desea dar de baja el cliente de código '" & TextCodigo.Text & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                If RegistroConDatos() Then Exit Sub
                EliminarClientes()
                MsgBox("Cliente dado de baja.")
                TextCodigo.Focus()
            End If
        Else
            MsgBox("No se puede borrar el registro. Debe existir al menos un cliente.")
        End If
    End Sub

    Private Function RegistroConDatos() As Boolean
        RegistroConDatos = False
        ' Returns True, after showing a message, when any CabeceraAlbaran row uses the code in
        ' TextCodigo; the caller then skips the deletion.
        Sql = "SELECT COUNT(codigocliente) FROM CabeceraAlbaran WHERE codigocliente=" & CLng(TextCodigo.Text)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        If Comando.ExecuteScalar <> 0 Then
            MsgBox("No se puede borrar un proveedor con registros en la tabla 'CabeceraAlbaran'.")
            RegistroConDatos = True
        End If

        Comando.Dispose()
    End Function

    Private Sub BotonGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarClientes()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub TextApellido1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextApellido1.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextApellido2.Focus()
        End Select
    End Sub

    Private Sub ComboProvincia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProvincia.SelectedIndexChanged

    End Sub

    Private Sub ComboConcellos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboConcellos.KeyPress
        Select Case (e.KeyChar)
            Case ChrW(13)
                TextTarjeta.Focus()
        End Select
    End Sub

    Private Sub ComboConcellos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboConcellos.SelectedIndexChanged

    End Sub

    Private Sub TextCampoBuscado_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCampoBuscado.KeyUp
        ' Above three characters every key release filters again. At three or fewer, the full list
        ' is reloaded only once after a filter, because CargarClientes then sets VerTodos, and
        ' later keys do nothing.
        If Len(TextCampoBuscado.Text) > 3 Then
            VerTodos = False
            CargarClientes()
        Else
            If VerTodos = False Then CargarClientes()
        End If
    End Sub

    Private Sub ComboArea_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboArea.SelectedIndexChanged
        CargarConcellos()
    End Sub

    Private Sub CheckRepresentante_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckRepresentante.CheckedChanged
        ' The representation panel is enabled exactly while the checkbox is checked.
        If CheckRepresentante.Checked Then
            PanelRepresentacion.Enabled = True
        Else
            PanelRepresentacion.Enabled = False
        End If
    End Sub

    Private Sub BotonLector_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonLector.Click
        ' The trimmed text from the card reader is passed to LeerTarjeta along with the name, both
        ' surname fields and the card field.
        Dim Tarjeta As String = Trim(InputBox("Pase la tarjeta sanitaria:", "IMPORTAR DATOS TARJETA"))
        LeerTarjeta(Tarjeta, TextNombre.Text, TextApellido1.Text, TextApellido2.Text, TextTarjeta.Text)

        ' Counts existing clients whose tarjeta equals the card now in TextTarjeta.
        Sql = "SELECT COUNT(tarjeta) FROM Clientes WHERE tarjeta=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@tarjeta", TextTarjeta.Text)

        ' Setting TextCampoBuscado.Text from code does not raise KeyUp. The grid is therefore
        ' reloaded explicitly to show the client that already has this card, and VerTodos cleared
        ' as KeyUp would, so that shortening the text later brings back the full list.
        If Comando.ExecuteScalar > 0 Then
            TextCampoBuscado.Text = TextTarjeta.Text
            VerTodos = False
            CargarClientes()
        End If
    End Sub

    Private Sub BotonAñadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonAñadir.Click
        If TextCodigo.Text = "" Then Exit Sub

        ' The Documentos folder is created on first use so the dialog can open there; the chosen
        ' file is then checked and registered by AbrirFichero_FileOk.
        If IO.Directory.Exists(Application.StartupPath & "\Documentos") = False Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Documentos")
        End If

        AbrirFichero.Reset()
        AbrirFichero.InitialDirectory = IO.Path.Combine(Application.StartupPath, "Documentos")
        AbrirFichero.Filter = "Todo (*.*)|*.*|Documentos de word (*.doc)|*.doc|PDF (*.pdf)|*.pdf|Documentos de Word (*.docx)|*.docx|Imagenes (*.jpg)|*.jpg|Documentos Openoffice (*.odt)|*.odt"
        AbrirFichero.ShowDialog()
    End Sub

    Private Sub BotonQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonQuitar.Click
        ' Only the database link for the selected name is removed; the file itself stays in
        ' Documentos.
        If ListaFichas.Items.Count <= 0 Then Exit Sub

        Dim Comando As OleDb.OleDbCommand
        Dim Sql As String

        Sql = "DELETE FROM DocumentosClientes WHERE codigocliente=" & CInt(TextCodigo.Text) & " AND fichero=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.CommandText = Sql
        Comando.Parameters.AddWithValue("@fichero", Convert.ToString(ListaFichas.SelectedItem))
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        CargarDocumentos()
    End Sub

    Private Sub ListaFichas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaFichas.DoubleClick
        If ListaFichas.Items.Count <= 0 Then Exit Sub

        ' The stored name is relative to Documentos; Process.Start opens the file with the program
        ' associated with its type.
        Process.Start(Application.StartupPath & "\Documentos\" & ListaFichas.SelectedItem)
    End Sub

    Private Sub BotonSustituir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonSustituir.Click
        ' Each click toggles the code-replacement panel on or off.
        PanelSustituir.Enabled = Not PanelSustituir.Enabled
    End Sub

    Private Sub BotonCambiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonCambiar.Click
        ' Both codes must be numeric before anything is asked or changed.
        If IsNumeric(TextCod1.Text) And IsNumeric(TextCod2.Text) Then
            If MsgBox("Se procederá a cambiar el código de cliente " & TextCod1.Text & " por el código " & TextCod2.Text & ". ¿Desea continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim Sql As String
                Dim Comando As OleDb.OleDbCommand
                ' Order matters. CabeceraAlbaran and DocumentosClientes rows move to the new code
                ' before client TextCod1 is deleted, so no header or document is left pointing to
                ' the removed code. Nothing here creates client TextCod2; it must already exist.
                ' Only CabeceraAlbaran, DocumentosClientes and Clientes change.
                Sql = "UPDATE CabeceraAlbaran SET codigocliente=" & CInt(TextCod2.Text) & " WHERE codigocliente=" & CInt(TextCod1.Text)
                Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
                Comando.CommandText = Sql
                Comando.ExecuteNonQuery()
                Comando.CommandText = "UPDATE DocumentosClientes SET codigocliente=? WHERE codigocliente=?"
                Comando.Parameters.AddWithValue("@nuevo", CInt(TextCod2.Text))
                Comando.Parameters.AddWithValue("@viejo", CInt(TextCod1.Text))
                Comando.ExecuteNonQuery()
                Comando.Parameters.Clear()

                Sql = "DELETE FROM Clientes WHERE codigocliente=" & CInt(TextCod1.Text)
                Comando.CommandText = Sql
                Comando.ExecuteNonQuery()

                Comando.Dispose()
                MsgBox("Cambio realizado.")
                ' The grid is reloaded so the removed client no longer shows.
                CargarClientes()
            Else
                MsgBox("No se ha realizado ningún cambio.")
            End If
        Else
            MsgBox("Error, los dos códigos deben ser numéricos.")
        End If
    End Sub

    Private Sub SeleccionarConcello(ByVal Concello As String)
        ' The concello's own area is selected first: that refills ComboConcellos through
        ' SelectedIndexChanged with the area's concellos, so its text is set only afterwards.
        Dim AreaConcello As String = BuscarAreaConcello(Concello)
        ' FindString selects the first area entry that begins with the two-digit code; when none
        ' matches, the current area stays selected.
        Dim IndiceArea As Integer = ComboArea.FindString(Microsoft.VisualBasic.Left(AreaConcello, 2))
        If IndiceArea >= 0 Then ComboArea.SelectedIndex = IndiceArea
        ComboConcellos.Text = AreaConcello
    End Sub

End Class
