Imports System.IO
Imports System.Windows.Forms

' Clientes, Proveedores, FormaPago and Configuración driven as a user does, on a database made as the
' program's first start makes it: boxes and combos set, buttons pressed, the dialogs they open
' (message boxes, the card reader's InputBox, file, folder and printer dialogs) answered from a
' timer as a user would click them, and what was saved read back through the program's connection.
Public Class ClientesProveedoresFormaPagoConfiguracionTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a database built the way the program's first start builds it, so no rows or
    ''' files carry over from an earlier test. The helpers below add only what a test needs on top
    ''' of the seeded rows, such as client 0 and payment form CO.
    ''' </summary>
    Public Sub New()
        BaseDatosPrueba.Nueva()
        ' As the main window does when it opens: the shop's province, area, concello and technician.
        CargarTituloyOtros()
        ' VentanasAbiertas and CodigoClienteActual are program globals that outlive a form and a
        ' test, so they are set back to zero here. That way no value left by one test's forms
        ' reaches the next.
        VentanasAbiertas = 0
        CodigoClienteActual = 0
    End Sub

    ''' <summary>
    ''' xUnit builds this class anew for each test and disposes it afterwards, whether the test
    ''' passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the collection first, because closing a form removes it from
        ' Application.OpenForms. Without the copy, the loop would change the collection it is
        ' walking.
        For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList
            Ventana.Close()
        Next
        ' Closes the program's connection, so the database file is no longer held open when the
        ' next test's Nueva deletes and recreates it.
        ConexionSql.Close()
    End Sub

    ''' <summary>Every control of a window, nested ones included.</summary>
    Private Shared Function Controles(ByVal Padre As Control) As IEnumerable(Of Control)
        ' Walks the control tree depth first, each control before its own children. This is how
        ' the OfType filters below reach combos, buttons and trees nested inside a dialog's
        ' panels.
        Return Padre.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controles(c)))
    End Function

    ''' <summary>Text typed in a box: the text, then the KeyUp the form listens to.</summary>
    Private Shared Sub Teclear(ByVal Caja As TextBox, ByVal Texto As String)
        Caja.Text = Texto
        ' Keys.A is an arbitrary key. What matters is that the event reaches the form, so the
        ' search refilters from the box's new text.
        Lanzar(Caja, "OnKeyUp", New KeyEventArgs(Keys.A))
    End Sub

    ''' <summary>The codes (first column) of the rows a grid shows.</summary>
    Private Shared Function Codigos(ByVal Grid As DataGrid) As List(Of String)
        Dim Lista As New List(Of String)
        ' The count comes from the grid's currency manager for its source and member, so it is the
        ' number of rows the current filter leaves, not the table's size. Grid(i, 0) reads row i,
        ' column 0.
        For i = 0 To Grid.BindingContext(Grid.DataSource, Grid.DataMember).Count - 1
            Lista.Add(Grid(i, 0).ToString)
        Next
        Return Lista
    End Function

    ''' <summary>The user clicks the grid's row that shows Codigo.</summary>
    Private Shared Sub Seleccionar(ByVal Grid As DataGrid, ByVal Codigo As String)
        ' The code must be among the rows the grid shows. Its position in the Codigos list is the
        ' same row index the grid uses, even while filtered.
        Grid.CurrentRowIndex = Codigos(Grid).IndexOf(Codigo)
    End Sub

    ''' <summary>
    ''' In a file dialog: the file name typed, then Open, pressed once the timer's tick is over so
    ''' that a message box the program shows from FileOk is answered by a later tick.
    ''' </summary>
    Private Shared Sub ElegirFichero(ByVal Dialogo As Form, ByVal Fichero As String)
        ' The file name box is found as the first combo whose style lets text be typed into it.
        Controles(Dialogo).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Fichero
        Dim Abrir As Button = Controles(Dialogo).OfType(Of Button).First(Function(b) b.Text = "Open")
        ' The click is posted with BeginInvoke instead of being performed here. It then runs from
        ' the message loop after this handler returns, which leaves the timer free to run again.
        Dialogo.BeginInvoke(New MethodInvoker(AddressOf Abrir.PerformClick))
    End Sub

    Private Shared Function Aceptar(ByVal Dialogo As Form) As Button
        ' Dialog buttons are found by caption, so these helpers expect the English "OK" and "Open"
        ' labels.
        Return Controles(Dialogo).OfType(Of Button).First(Function(b) b.Text = "OK")
    End Function

    Private Shared Sub NuevoCliente(ByVal Codigo As Integer, ByVal Nombre As String, ByVal Apellido1 As String, ByVal Tarjeta As String, ByVal Cif As String, ByVal Concello As String)
        ' The parameters are positional, so the values go in the order of the placeholders (cif,
        ' then tarjeta, then concello), not in this method's argument order. Every other column
        ' gets a fixed value, for example payment form CO, province A CORUÑA and VAT code 10.
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, calle, cp, ciudad, provincia, cif, formapago, codigoiva, telefono, fax, email, precio, tarjeta, detalles, concello, banco, cuenta, bitrep, codigorepresentacion, bic, minusvalia) " &
                 "VALUES (?, ?, ?, '', '', '', '', 'A CORUÑA', ?, 'CO', 10, '', '', '', 1, ?, '', ?, '', '', False, 1, '', False)", Codigo, Nombre, Apellido1, Cif, Tarjeta, Concello)
    End Sub

    Private Shared Sub NuevoAlbaran(ByVal Cliente As Integer)
        ' Every call writes series A, number 1, dated today. Two calls therefore give a client two
        ' headers with the same number, and the substitution test counts them as two.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, albaran, fechaalbaran, codigocliente) VALUES ('A', 1, ?, ?)", Today, Cliente)
    End Sub

    '
    ' Clientes
    '

    <Fact>
    Public Sub ClientesSeListanYSeFiltranPorNombreTarjetaONif()
        ' Two clients beside the seeded client 0. Their name, card and NIF are the three fields
        ' the search box is tried on.
        NuevoCliente(1, "GARCIA", "PEREZ", "GA1111", "11111111H", "A BAÑA")
        NuevoCliente(2, "LOPEZ", "RIOS", "GA2222", "22222222J", "A BAÑA")
        Using Formulario As New Clientes
            Formulario.Show()
            Assert.Equal({"0", "1", "2"}, Codigos(Formulario.DataGridClientes))
            ' The code offered for the next client is the highest code plus one: 2 + 1 = 3.
            Assert.Equal("3", Formulario.TextCodigo.Text)

            Teclear(Formulario.TextCampoBuscado, "GARC")
            Assert.Equal({"1"}, Codigos(Formulario.DataGridClientes))
            Teclear(Formulario.TextCampoBuscado, "GA22")
            Assert.Equal({"2"}, Codigos(Formulario.DataGridClientes))
            ' A part of the NIF 11111111H, which only client 1 has.
            Teclear(Formulario.TextCampoBuscado, "1111111")
            Assert.Equal({"1"}, Codigos(Formulario.DataGridClientes))
            ' With only two letters, every row is listed again, client 0 included. The suppliers'
            ' search with "OR" expects the same.
            Teclear(Formulario.TextCampoBuscado, "GA")
            Assert.Equal({"0", "1", "2"}, Codigos(Formulario.DataGridClientes))
        End Using
    End Sub

    <Fact>
    Public Sub ClienteNuevoSeGrabaConElCodigoSiguienteConSuConcelloYRepresentacionYSeModifica()
        Using Formulario As New Clientes
            Formulario.Show()
            ' A name typed before Nuevo shows that Nuevo empties the boxes.
            Formulario.TextNombre.Text = "X"
            Formulario.BotonNuevo.PerformClick()
            ' Only client 0 exists, so the next code is 0 + 1 = 1.
            Assert.Equal("1", Formulario.TextCodigo.Text)
            Assert.Equal("", Formulario.TextNombre.Text)
            ' The shop's area and concello are the new client's.
            Assert.Equal("01 - A BAÑA", Formulario.ComboConcellos.Text)

            Formulario.TextNombre.Text = "ANA"
            Formulario.TextApellido1.Text = "RIOS"
            Formulario.TextApellido2.Text = "VAL"
            Formulario.TextTarjeta.Text = "GA5555"
            ' The area first: the concellos are then that area's.
            Formulario.ComboArea.SelectedIndex = Formulario.ComboArea.FindString("05 - ")
            Assert.True(Formulario.ComboConcellos.Items.Cast(Of String).All(Function(c) c.StartsWith("05 - ")))
            Formulario.ComboConcellos.SelectedIndex = Formulario.ComboConcellos.FindStringExact("05 - VIGO")
            ' The representation panel follows CheckRepresentante: locked while it is unticked and
            ' open once it is ticked. Later in the test, unticking it locks the panel again.
            Assert.False(Formulario.PanelRepresentacion.Enabled)
            Formulario.CheckRepresentante.Checked = True
            Assert.True(Formulario.PanelRepresentacion.Enabled)
            Formulario.RadioGardador.Checked = True
            Formulario.BotonGrabar.PerformClick()

            Assert.Equal({"0", "1"}, Codigos(Formulario.DataGridClientes))
            ' The concello is saved without its "05 - " area prefix, and the Gardador option is
            ' saved as representation code 2.
            Assert.Equal("ANA RIOS VAL GA5555 VIGO 2", Leer("SELECT nombre & ' ' & apellido1 & ' ' & apellido2 & ' ' & tarjeta & ' ' & concello & ' ' & codigorepresentacion FROM Clientes WHERE codigocliente=1"))
            Assert.True(CBool(Leer("SELECT bitrep FROM Clientes WHERE codigocliente=1")))
        End Using

        ' Opened again (on the shop's area) and shown from the grid: a concello outside the shop's
        ' area shows with its own area, and is saved unchanged.
        Using Formulario As New Clientes
            Formulario.Show()
            ' A newly opened form starts on the shop's area, whatever area the last saved client
            ' had.
            Assert.StartsWith("01 - ", Formulario.ComboArea.Text)
            Seleccionar(Formulario.DataGridClientes, "0")
            Assert.Equal("CONTADO", Formulario.TextNombre.Text)
            Seleccionar(Formulario.DataGridClientes, "1")
            Assert.Equal("ANA", Formulario.TextNombre.Text)
            ' Showing client 1 moves the area combo to the area of its saved concello, so that the
            ' concello combo can list it.
            Assert.StartsWith("05 - ", Formulario.ComboArea.Text)
            Assert.Equal("05 - VIGO", Formulario.ComboConcellos.Text)
            Assert.True(Formulario.RadioGardador.Checked)
            Assert.True(Formulario.PanelRepresentacion.Enabled)

            Formulario.TextEmail.Text = "ana@correo.es"
            Formulario.CheckRepresentante.Checked = False
            Assert.False(Formulario.PanelRepresentacion.Enabled)
            Formulario.BotonGrabar.PerformClick()
        End Using
        ' Still two rows: Grabar on a client that is already shown updates it instead of adding a
        ' new one.
        Assert.Equal(2, CInt(Leer("SELECT COUNT(*) FROM Clientes")))
        Assert.Equal("ANA ana@correo.es VIGO", Leer("SELECT nombre & ' ' & email & ' ' & concello FROM Clientes WHERE codigocliente=1"))
        Assert.False(CBool(Leer("SELECT bitrep FROM Clientes WHERE codigocliente=1")))
    End Sub

    <Fact>
    Public Sub ClienteConAlbaranesNoSeBorraYSinEllosSeBorraAunqueSeaElUnicoDelFiltro()
        ' Only client 1 gets a delivery note, so only client 2 can be deleted.
        NuevoCliente(1, "GARCIA", "PEREZ", "", "", "A BAÑA")
        NuevoCliente(2, "LOPEZ", "RIOS", "", "", "A BAÑA")
        NuevoAlbaran(1)
        ' Pantalla stands for the user at the screen. It records the text of each message box and
        ' answers it; here the deletion goes ahead after its question.
        Using Pantalla As New Usuario, Formulario As New Clientes
            Formulario.Show()
            Teclear(Formulario.TextCampoBuscado, "LOPEZ")
            Seleccionar(Formulario.DataGridClientes, "2")
            Formulario.BotonEliminar.PerformClick()
            ' Client 2 was the only row the LOPEZ filter left, so after its deletion the filtered
            ' grid is empty.
            Assert.Empty(Codigos(Formulario.DataGridClientes))
            Teclear(Formulario.TextCampoBuscado, "")
            Assert.Equal({"0", "1"}, Codigos(Formulario.DataGridClientes))

            Seleccionar(Formulario.DataGridClientes, "1")
            Formulario.BotonEliminar.PerformClick()
            ' Client 1 has a delivery note, so it stays in the grid.
            Assert.Equal({"0", "1"}, Codigos(Formulario.DataGridClientes))

            ' Each press gives two messages: first a question naming the code, then the outcome.
            Assert.Equal(4, Pantalla.Mensajes.Count)
            Assert.Contains("'2'", Pantalla.Mensajes(0))
            Assert.Contains("Cliente dado de baja.", Pantalla.Mensajes(1))
            Assert.Contains("'1'", Pantalla.Mensajes(2))
            Assert.Contains("No se puede borrar", Pantalla.Mensajes(3))
        End Using
        Assert.Equal(2, CInt(Leer("SELECT COUNT(*) FROM Clientes")))
    End Sub

    <Fact>
    Public Sub ClienteBorradoSeLlevaSusDocumentosYElNuevoConSuCodigoNoLosMuestra()
        NuevoCliente(1, "JUAN", "PEREZ", "", "", "A BAÑA")
        ' Only a document row is inserted; no file is written for it.
        Ejecutar("INSERT INTO DocumentosClientes (codigocliente, fichero) VALUES (1, 'informe.pdf')")
        Using Pantalla As New Usuario, Formulario As New Clientes
            Formulario.Show()
            Seleccionar(Formulario.DataGridClientes, "1")
            Formulario.BotonEliminar.PerformClick()
            ' The deleted client had the highest code, so the new one is given it again.
            Formulario.BotonNuevo.PerformClick()
            Assert.Equal("1", Formulario.TextCodigo.Text)
            Formulario.TextNombre.Text = "ANA"
            Formulario.BotonGrabar.PerformClick()
            ' Selecting another row and then client 1 again makes the current row change. The form
            ' then shows client 1 afresh, together with its document list.
            Seleccionar(Formulario.DataGridClientes, "0")
            Seleccionar(Formulario.DataGridClientes, "1")
            Assert.Equal("ANA", Formulario.TextNombre.Text)
            Assert.Empty(Formulario.ListaFichas.Items)
        End Using
        ' Deleting the old client 1 removed its document rows, which is why the new client 1 lists
        ' none.
        Assert.Equal(0, CInt(Leer("SELECT COUNT(*) FROM DocumentosClientes")))
    End Sub

    <Fact>
    Public Sub LectorDeTarjetaRellenaElNombreYMuestraAlClienteQueYaLaTiene()
        ' Client 1 already holds the card number the track carries. Client 2 is there to show that
        ' the grid narrows to one row.
        NuevoCliente(1, "JUAN", "PEREZ", "GA123456789012", "", "A BAÑA")
        NuevoCliente(2, "ANA", "RIOS", "GA999999999999", "", "A BAÑA")
        Using Pantalla As New Usuario, Formulario As New Clientes
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            ' The reader types the card's track into the InputBox, then Enter.
            Pantalla.ResponderInputBox("%B12345678901GA123456789012XXXXXJUAN¡PEREZ¡LOPEZ ")
            Formulario.BotonLector.PerformClick()
            Assert.Equal("JUAN", Formulario.TextNombre.Text)
            Assert.Equal("PEREZ", Formulario.TextApellido1.Text)
            Assert.Equal("LOPEZ", Formulario.TextApellido2.Text)
            Assert.Equal("GA123456789012", Formulario.TextTarjeta.Text)
            ' The grid is filtered to the client that already has this card.
            Assert.Equal({"1"}, Codigos(Formulario.DataGridClientes))
        End Using
    End Sub

    <Fact>
    Public Sub SustituirPasaLosAlbaranesDeUnClienteAOtroYBorraElPrimero()
        NuevoCliente(1, "JUAN", "PEREZ", "", "", "A BAÑA")
        ' Two clients with the same name, the second with a longer first surname.
        NuevoCliente(2, "JUAN", "PEREZ LOPEZ", "", "", "A BAÑA")
        NuevoAlbaran(1)
        NuevoAlbaran(1)
        Ejecutar("INSERT INTO DocumentosClientes (codigocliente, fichero) VALUES (1, 'informe.pdf')")
        Using Pantalla As New Usuario, Formulario As New Clientes
            Formulario.Show()
            Formulario.TextCod1.Text = "1"
            Formulario.TextCod2.Text = "2"
            ' The panel is locked until BotonSustituir opens it.
            Formulario.BotonCambiar.PerformClick()
            Assert.Equal(2, CInt(Leer("SELECT COUNT(*) FROM CabeceraAlbaran WHERE codigocliente=1")))
            Formulario.BotonSustituir.PerformClick()
            Formulario.BotonCambiar.PerformClick()
            Assert.Equal({"0", "2"}, Codigos(Formulario.DataGridClientes))
            ' Only the outcome, the second message, is checked by its text.
            Assert.Equal(2, Pantalla.Mensajes.Count)
            Assert.Contains("Cambio realizado.", Pantalla.Mensajes(1))
        End Using
        ' Both notes of client 1 now belong to client 2, and client 1 is gone.
        Assert.Equal(2, CInt(Leer("SELECT COUNT(*) FROM CabeceraAlbaran WHERE codigocliente=2")))
        Assert.Equal(0, CInt(Leer("SELECT COUNT(*) FROM Clientes WHERE codigocliente=1")))
        ' Its documents go with its notes, so a new client given code 1 lists none of them.
        Assert.Equal("informe.pdf", Leer("SELECT fichero FROM DocumentosClientes WHERE codigocliente=2"))
        Assert.Equal(0, CInt(Leer("SELECT COUNT(*) FROM DocumentosClientes WHERE codigocliente=1")))
    End Sub

    <Fact>
    Public Sub DocumentosDelClienteSeAnadenDesdeLaCarpetaDocumentosYSeQuitan()
        ' The Documentos folder beside the program, which the file dialog opens in. A second file
        ' is written outside that folder.
        Dim Carpeta As String = Path.Combine(Application.StartupPath, "Documentos")
        Directory.CreateDirectory(Carpeta)
        Dim Informe As String = Path.Combine(Carpeta, "informe.pdf")
        Dim Fuera As String = Path.Combine(Application.StartupPath, "fuera.pdf")
        ' Only a PDF header is written; none of the asserts read the content.
        File.WriteAllText(Informe, "%PDF-1.4")
        File.WriteAllText(Fuera, "%PDF-1.4")
        NuevoCliente(1, "JUAN", "PEREZ", "", "", "A BAÑA")
        Using Pantalla As New Usuario, Formulario As New Clientes
            Formulario.Show()
            Seleccionar(Formulario.DataGridClientes, "1")
            ' Picked from the list of the Documentos folder the dialog opens in, then typed in full.
            For Each Fichero In {"informe.pdf", Informe, Fuera}
                ' The handler is registered again before each press, for the modal file dialog
                ' that press opens.
                Pantalla.AlAbrirse(Function(f) f.Modal AndAlso f.GetType.Name = "DialogForm", Sub(f) ElegirFichero(f, Fichero))
                Formulario.BotonAñadir.PerformClick()
            Next
            Assert.Equal({"informe.pdf"}, Formulario.ListaFichas.Items.Cast(Of String))
            Assert.Equal(2, Pantalla.Mensajes.Count)
            Assert.Contains("Documento ya procesado.", Pantalla.Mensajes(0))
            Assert.Contains("Sólo se admiten documentos", Pantalla.Mensajes(1))
            ' Only the file name is stored, not its folder.
            Assert.Equal("informe.pdf", Leer("SELECT fichero FROM DocumentosClientes WHERE codigocliente=1"))

            ' Another client has no documents; back on client 1 its document is listed again.
            Seleccionar(Formulario.DataGridClientes, "0")
            Assert.Empty(Formulario.ListaFichas.Items)
            Seleccionar(Formulario.DataGridClientes, "1")
            Formulario.ListaFichas.SelectedIndex = 0
            Formulario.BotonQuitar.PerformClick()
            Assert.Empty(Formulario.ListaFichas.Items)
        End Using
        Assert.Equal(0, CInt(Leer("SELECT COUNT(*) FROM DocumentosClientes")))
        ' Quitar removes the row only; the file stays in Documentos.
        Assert.True(File.Exists(Informe))
    End Sub

    ''' <summary>The user drags two columns (one narrower than 10 px), saves the widths and reopens.</summary>
    Private Shared Sub ComprobarAnchos(Of T As {Form, New})(ByVal Estilos As Func(Of T, GridColumnStylesCollection), ByVal Menu As Func(Of T, MenuItem()), ByVal Oculta As String, ByVal Ancha As String, ByVal Otra As String, ByVal AnchoOtra As Integer)
        ' The New constraint lets one helper open fresh instances of any of the three grid forms.
        Using Formulario As New T
            Formulario.Show()
            ' AnchoOtra is the starting width of a column this helper never touches: 0 for the
            ' clients' banco column and 75 for the others.
            Assert.Equal(AnchoOtra, Estilos(Formulario)(Otra).Width)
            Assert.Equal(75, Estilos(Formulario)(Ancha).Width)
            ' 6 px is below 10, so it is saved as 0 and the column comes back hidden.
            Estilos(Formulario)(Oculta).Width = 6
            Estilos(Formulario)(Ancha).Width = 140
            ' Item 1 of the caller's array is the save item; item 0 is the default-widths item.
            Menu(Formulario)(1).PerformClick()
        End Using
        Using Formulario As New T
            Formulario.Show()
            Assert.Equal(0, Estilos(Formulario)(Oculta).Width)
            Assert.Equal(140, Estilos(Formulario)(Ancha).Width)
            Assert.Equal(AnchoOtra, Estilos(Formulario)(Otra).Width)
            ' Default widths: every column at 75, shown only, until saved.
            Menu(Formulario)(0).PerformClick()
            Assert.True(Estilos(Formulario).Cast(Of DataGridColumnStyle).All(Function(c) c.Width = 75))
        End Using
        ' The third opening shows the saved 140 again, because the default widths were not saved.
        Using Formulario As New T
            Formulario.Show()
            Assert.Equal(140, Estilos(Formulario)(Ancha).Width)
        End Using
    End Sub

    <Fact>
    Public Sub AnchosDeLosGridsSeGuardanYSeRestablecenDesdeSuMenu()
        ' For each form the arguments are: the column to hide, the column to widen, and an
        ' untouched column with its starting width.
        ComprobarAnchos(Of Clientes)(Function(f) f.TablaClientes.GridColumnStyles, Function(f) {f.MenuAnchoPorDefecto, f.MenuGuardar}, "cif", "nombre", "banco", 0)
        ComprobarAnchos(Of Proveedores)(Function(f) f.TablaProveedores.GridColumnStyles, Function(f) {f.MenuAnchoPorDefecto, f.MenuGuardar}, "cif", "nombre", "web", 75)
        ComprobarAnchos(Of FormaPago)(Function(f) f.TablaFormaPago.GridColumnStyles, Function(f) {f.MenuAnchoPorDefecto, f.MenuGuardar}, "codigobanco", "descripcion", "codigopago", 75)
    End Sub

    '
    ' Proveedores
    '

    Private Shared Sub NuevoProveedor(ByVal Codigo As Integer, ByVal Nombre As String)
        ' Every supplier gets province LUGO, payment form CO and VAT code 21; only the code and
        ' name vary.
        Ejecutar("INSERT INTO Proveedores (codigoproveedor, nombre, calle, cp, ciudad, provincia, cif, formapago, codigoiva, telefono, fax, email, web) VALUES (?, ?, '', '', '', 'LUGO', '', 'CO', 21, '', '', '', '')", Codigo, Nombre)
    End Sub

    <Fact>
    Public Sub ProveedoresSeListanSeFiltranYSeDaDeAltaUnoConElCodigoSiguiente()
        NuevoProveedor(1, "ORTOPEDIA NORTE")
        NuevoProveedor(2, "SUMINISTROS SUR")
        Using Formulario As New Proveedores
            Formulario.Show()
            Assert.Equal({"0", "1", "2"}, Codigos(Formulario.DataGridProveedores))
            ' The next code is the highest plus one: 2 + 1 = 3.
            Assert.Equal("3", Formulario.TextCodigo.Text)
            Teclear(Formulario.TextCampoBuscado, "ORTO")
            Assert.Equal({"1"}, Codigos(Formulario.DataGridProveedores))
            ' As with clients, two letters bring every row back.
            Teclear(Formulario.TextCampoBuscado, "OR")
            Assert.Equal({"0", "1", "2"}, Codigos(Formulario.DataGridProveedores))

            Seleccionar(Formulario.DataGridProveedores, "2")
            Assert.Equal("SUMINISTROS SUR", Formulario.TextProveedor.Text)
            Assert.Equal("LUGO", Formulario.ComboProvincia.Text)
            Formulario.BotonNuevo.PerformClick()
            ' Nuevo offers 3 again, because nothing has been saved since the form opened.
            Assert.Equal("3", Formulario.TextCodigo.Text)
            Formulario.TextProveedor.Text = "CALZADOS ESTE"
            Formulario.TextCIF.Text = "B15000000"
            Formulario.TextEmail.Text = "pedidos@este.es"
            Formulario.ComboProvincia.Text = "OURENSE"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal({"0", "1", "2", "3"}, Codigos(Formulario.DataGridProveedores))
        End Using
        Assert.Equal("CALZADOS ESTE B15000000 pedidos@este.es OURENSE http:// 981", Leer("SELECT nombre & ' ' & cif & ' ' & email & ' ' & provincia & ' ' & web & ' ' & telefono FROM Proveedores WHERE codigoproveedor=3"))
    End Sub

    <Fact>
    Public Sub ProveedorModificadoGuardaTodosSusCamposTambienElEmail()
        NuevoProveedor(1, "ORTOPEDIA NORTE")
        Using Formulario As New Proveedores
            Formulario.Show()
            Seleccionar(Formulario.DataGridProveedores, "1")
            Formulario.TextEmail.Text = "nuevo@norte.es"
            Formulario.TextTelefono.Text = "982000000"
            ' The VAT combo text is saved as the numeric codigoiva, here 10 in place of the
            ' inserted 21.
            Formulario.ComboIva.Text = "10"
            Formulario.BotonGrabar.PerformClick()
            ' Moving away and back reloads the boxes from the saved row, so the asserts read what
            ' Grabar wrote.
            Seleccionar(Formulario.DataGridProveedores, "0")
            Seleccionar(Formulario.DataGridProveedores, "1")
            Assert.Equal("nuevo@norte.es", Formulario.TextEmail.Text)
            Assert.Equal("10", Formulario.ComboIva.Text)
        End Using
        Assert.Equal("ORTOPEDIA NORTE nuevo@norte.es 982000000 10", Leer("SELECT nombre & ' ' & email & ' ' & telefono & ' ' & codigoiva FROM Proveedores WHERE codigoproveedor=1"))
    End Sub

    <Fact>
    Public Sub ProveedorConAlbaranesDeCompraNoSeBorraYSinEllosSi()
        NuevoProveedor(1, "ORTOPEDIA NORTE")
        NuevoProveedor(2, "SUMINISTROS SUR")
        ' A purchase header exists for supplier 1 only, and that header is what blocks its
        ' deletion.
        Ejecutar("INSERT INTO CabeceraAlbaranProveedor (codigoproveedor, factura) VALUES (1, 7)")
        Using Pantalla As New Usuario, Formulario As New Proveedores
            Formulario.Show()
            Teclear(Formulario.TextCampoBuscado, "SUMI")
            Seleccionar(Formulario.DataGridProveedores, "2")
            Formulario.BotonEliminar.PerformClick()
            Teclear(Formulario.TextCampoBuscado, "")
            Seleccionar(Formulario.DataGridProveedores, "1")
            Formulario.BotonEliminar.PerformClick()
            Assert.Equal({"0", "1"}, Codigos(Formulario.DataGridProveedores))
            ' As with clients, each press gives a question and then an outcome; the second outcome
            ' is the refusal.
            Assert.Equal(4, Pantalla.Mensajes.Count)
            Assert.Contains("Proveedor dado de baja.", Pantalla.Mensajes(1))
            Assert.Contains("No se puede borrar un proveedor", Pantalla.Mensajes(3))
        End Using
    End Sub

    '
    ' Formas de pago
    '

    <Fact>
    Public Sub FormaDePagoMuestraNuevoGrabarYEliminarDentroDeLaVentana()
        Using Formulario As New FormaPago
            Formulario.Show()
            ' Each button's bounds must lie inside the form's client area. The button's name is
            ' passed to the assert to show which one failed.
            For Each Boton In {Formulario.BotonNuevo, Formulario.BotonGrabar, Formulario.BotonEliminar}
                Assert.True(Formulario.ClientRectangle.Contains(Boton.Bounds), Boton.Name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub FormaDePagoNuevaSeGrabaConSuBancoYSeModificaSinEl()
        ' Bank 12 appears in the combo as its code padded to four digits, followed by two spaces
        ' and the bank's name.
        Ejecutar("INSERT INTO Bancos (codigobanco, banco, cuenta) VALUES (12, 'ABANCA', 'ES00')")
        Using Formulario As New FormaPago
            Formulario.Show()
            ' CO is seeded by the first start.
            Assert.Contains("CO", Codigos(Formulario.DataGridFormaPago))
            Dim Antes As Integer = Codigos(Formulario.DataGridFormaPago).Count
            Formulario.BotonNuevo.PerformClick()
            Formulario.TextCodigo.Text = "VI"
            Formulario.TextFormaPago.Text = "VISA"
            Assert.False(Formulario.ComboBanco.Enabled)
            ' The tick is given as a click on the box, and that click is what enables the bank
            ' combo.
            Lanzar(Formulario.CheckBanco, "OnClick")
            Assert.True(Formulario.ComboBanco.Enabled)
            Formulario.ComboBanco.SelectedIndex = Formulario.ComboBanco.FindStringExact("0012  ABANCA")
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal(Antes + 1, Codigos(Formulario.DataGridFormaPago).Count)
            Assert.Equal("VISA 12", Leer("SELECT descripcion & ' ' & codigobanco FROM FormaPago WHERE codigopago='VI'"))
            ' A payment form with a bank is saved as cobrado.
            Assert.True(CBool(Leer("SELECT cobrado FROM FormaPago WHERE codigopago='VI'")))

            Seleccionar(Formulario.DataGridFormaPago, "CO")
            ' CO has no bank, so its box shows unticked.
            Assert.False(Formulario.CheckBanco.Checked)
            Seleccionar(Formulario.DataGridFormaPago, "VI")
            Assert.True(Formulario.CheckBanco.Checked)
            Assert.Equal("0012  ABANCA", Formulario.ComboBanco.Text)
            Formulario.TextFormaPago.Text = "VISA ORO"
            ' Unticking disables the combo; the following save clears cobrado, as the final read
            ' shows.
            Lanzar(Formulario.CheckBanco, "OnClick")
            Assert.False(Formulario.ComboBanco.Enabled)
            Formulario.BotonGrabar.PerformClick()

            ' A new one after a bank-paid one starts without a bank.
            Seleccionar(Formulario.DataGridFormaPago, "VI")
            ' VI, now saved without a bank, is ticked again, so that Nuevo is tried with the box
            ' ticked.
            Lanzar(Formulario.CheckBanco, "OnClick")
            Formulario.BotonNuevo.PerformClick()
            Assert.False(Formulario.CheckBanco.Checked)
            Assert.False(Formulario.ComboBanco.Enabled)
            Formulario.TextCodigo.Text = "CH"
            Formulario.TextFormaPago.Text = "CHEQUE"
            Formulario.BotonGrabar.PerformClick()
        End Using
        Assert.Equal("VISA ORO", Leer("SELECT descripcion FROM FormaPago WHERE codigopago='VI'"))
        Assert.False(CBool(Leer("SELECT cobrado FROM FormaPago WHERE codigopago='VI'")))
        Assert.False(CBool(Leer("SELECT cobrado FROM FormaPago WHERE codigopago='CH'")))
    End Sub

    <Fact>
    Public Sub FormaDePagoSeBorraSalvoContadoEndosoYTpvEscritosComoSea()
        ' The first start seeds CO and EN; TPV is the one the shop's till uses.
        Ejecutar("INSERT INTO FormaPago (codigopago, descripcion, cobrado, codigobanco) VALUES ('TPV', 'TARJETA', 0, 0)")
        Ejecutar("INSERT INTO FormaPago (codigopago, descripcion, cobrado, codigobanco) VALUES ('TR', 'TRANSFERENCIA', 0, 0)")
        Using Pantalla As New Usuario, Formulario As New FormaPago
            Formulario.Show()
            ' The codes are typed in mixed case; TR is the only one of them that may be deleted.
            For Each Codigo In {"co", "En", "tpv", "tr"}
                ' Eliminar acts on the code in the box, not on the grid's selected row.
                Formulario.TextCodigo.Text = Codigo
                Formulario.BotonEliminar.PerformClick()
            Next
            Assert.DoesNotContain("TR", Codigos(Formulario.DataGridFormaPago))
            Assert.Contains("CO", Codigos(Formulario.DataGridFormaPago))
            ' The refusals are counted by their text, since each press shows messages besides
            ' them.
            Assert.Equal(3, Pantalla.Mensajes.Where(Function(m) m.Contains("No se puede borrar")).Count)
        End Using
        Assert.Equal(1, CInt(Leer("SELECT COUNT(*) FROM FormaPago WHERE codigopago='CO'")))
        Assert.Equal(1, CInt(Leer("SELECT COUNT(*) FROM FormaPago WHERE codigopago='EN'")))
        Assert.Equal(1, CInt(Leer("SELECT COUNT(*) FROM FormaPago WHERE codigopago='TPV'")))
        Assert.Equal(0, CInt(Leer("SELECT COUNT(*) FROM FormaPago WHERE codigopago='TR'")))
    End Sub

    '
    ' Configuración
    '

    <Fact>
    Public Sub ConfiguracionCargaYGuardaSusPestanasConTecnicoConcelloYPedirPassword()
        ' These settings are written straight to the table before the form opens, to check that
        ' the form loads them.
        Ejecutar("UPDATE Configuracion SET pedirusuario=True, serie='A'")
        ' A technician seller with code 3, listed in the combo as "03 - " followed by the seller's
        ' name.
        Ejecutar("INSERT INTO Vendedor (codigovendedor, nombre, contraseña, permisos, domicilio, cif, tecnico, nombretecnico, baja) VALUES (3, 'maria', '', 0, '', '', True, 'MARIA', False)")
        Using Pantalla As New Usuario, Formulario As New Configuracion
            Formulario.Show()
            Assert.True(Formulario.CheckPedirUsuario.Checked)
            Assert.Equal("A", Formulario.TextSerie.Text)
            ' With no technician set, the combo shows code 00.
            Assert.Equal("00 -  SIN TECNICO", Formulario.ComboTecnico.Text)
            Assert.Equal("01 - A BAÑA", Formulario.ComboConcellos.Text)
            ' The area label follows the shop's concello, A BAÑA, which is in area 01.
            Assert.Equal("ÁREA DE SANTIAGO", Formulario.LabelArea.Text)

            Formulario.TextSerie.Text = "B"
            Formulario.TextEjercicio.Text = CStr(Now.Year)
            Formulario.CheckLote.Checked = True
            Formulario.ComboIva.Text = "21"
            Formulario.TextRazonSocial.Text = "ORTO TEST"
            Formulario.ComboTecnico.SelectedIndex = Formulario.ComboTecnico.FindStringExact("03 - MARIA")
            Formulario.ComboConcellos.SelectedIndex = Formulario.ComboConcellos.FindStringExact("05 - VIGO")
            ' Choosing a concello in area 05 changes the label at once.
            Assert.Equal("ÁREA DE VIGO", Formulario.LabelArea.Text)
            Formulario.TextLinea1.Text = "GRACIAS POR SU VISITA"
            Formulario.BotonGrabar.PerformClick()
            ' With the exercise year set to the current year and the other fields filled, saving
            ' shows no message.
            Assert.Empty(Pantalla.Mensajes)
        End Using
        Assert.Equal("B 21 " & Now.Year, Leer("SELECT serie & ' ' & codigoiva & ' ' & ejercicioactual FROM Configuracion"))
        Assert.True(CBool(Leer("SELECT gridsensible FROM Configuracion")))
        Assert.True(CBool(Leer("SELECT pedirusuario FROM Configuracion")))
        Assert.Equal("ORTO TEST 3 VIGO GRACIAS POR SU VISITA", Leer("SELECT razonsocial & ' ' & codigovendedor & ' ' & concello & ' ' & linea1 FROM Empresa"))
        ' Saving also updates the program's globals. PedirPassword follows the checkbox, and
        ' AreaOrtopedia becomes 5 from the concello's "05 - " prefix. The title that
        ' CargarTituloyOtros returns now starts with the new company name.
        Assert.True(PedirPassword)
        Assert.Equal(5, AreaOrtopedia)
        Assert.StartsWith("ORTO TEST - ", CargarTituloyOtros())

        ' Opened again, it shows what was saved.
        Using Formulario As New Configuracion
            Formulario.Show()
            Assert.True(Formulario.CheckPedirUsuario.Checked)
            Assert.True(Formulario.CheckLote.Checked)
            Assert.Equal("03 - MARIA", Formulario.ComboTecnico.Text)
            Assert.Equal("05 - VIGO", Formulario.ComboConcellos.Text)
            Assert.Equal("GRACIAS POR SU VISITA", Formulario.TextLinea1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConfiguracionEligeCarpetaDeCopiasLogoEImpresoraDeTickets()
        ' An 8x8 bitmap is saved beside the program for the logo's file dialog to pick.
        Dim Imagen As String = Path.Combine(Application.StartupPath, "logo.bmp")
        Using Dibujo As New Drawing.Bitmap(8, 8)
            Dibujo.Save(Imagen, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        ' The folder that the tree's Personal node is expected to stand for.
        Dim Personal As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Using Pantalla As New Usuario, Formulario As New Configuracion
            Formulario.Show()
            ' The printer and backup-folder buttons sit on the parameters tab, so that tab is
            ' selected first.
            Formulario.TabConf.SelectedTab = Formulario.TabParametros
            ' The ticket printer: the printer dialog lists the CUPS queue of the ticket printer; it is saved at once.
            Pantalla.AlAbrirse(Function(f) f.Modal AndAlso f.GetType.Name = "DialogForm",
                               Sub(f)
                                   Dim Impresoras = Controles(f).OfType(Of ComboBox).Single
                                   Impresoras.SelectedIndex = Impresoras.FindStringExact("BIXOLON_SRP-350")
                                   Aceptar(f).PerformClick()
                               End Sub)
            Formulario.BotonImpresora.PerformClick()
            Assert.Equal("BIXOLON_SRP-350", Formulario.TextPrinter.Text)
            ' The printer is already in the table before Grabar, because it is saved as soon as it
            ' is chosen.
            Assert.Equal("BIXOLON_SRP-350", Leer("SELECT impresora_t FROM Configuracion"))

            ' The backup folder: the user's own folder chosen in the tree.
            Pantalla.AlAbrirse(Function(f) f.Modal AndAlso f.GetType.Name = "DialogForm",
                               Sub(f)
                                   Dim Arbol = Controles(f).OfType(Of TreeView).Single
                                   ' Nodes(0) is the tree's root, and the folder is the root's
                                   ' child captioned Personal.
                                   Arbol.SelectedNode = Arbol.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                                   Aceptar(f).PerformClick()
                               End Sub)
            Formulario.BotonRuta.PerformClick()
            Assert.Equal(Personal, Formulario.TextRuta.Text)

            ' The logo: a click on the picture, then the image file.
            Formulario.TabConf.SelectedTab = Formulario.TabEmpresa
            ' The same file-dialog helper as for documents, given the bitmap's full path.
            Pantalla.AlAbrirse(Function(f) f.Modal AndAlso f.GetType.Name = "DialogForm", Sub(f) ElegirFichero(f, Imagen))
            Lanzar(Formulario.Logo, "OnClick")
            Assert.NotNull(Formulario.Logo.Image)

            ' As in the previous test, the exercise year is set to the current year before Grabar.
            Formulario.TextEjercicio.Text = CStr(Now.Year)
            Formulario.BotonGrabar.PerformClick()
        End Using
        Assert.Equal(Personal, Leer("SELECT ruta FROM Configuracion"))
        ' The logo is saved as the full path that was chosen.
        Assert.Equal(Imagen, Leer("SELECT logotipo FROM Empresa"))
        ' The ticket printer is also kept in the global tmp_impresora_tickets.
        Assert.Equal("BIXOLON_SRP-350", tmp_impresora_tickets)
        Using Formulario As New Configuracion
            Formulario.Show()
            ' Reopened, the form loads the logo from the saved path and shows the saved printer.
            Assert.NotNull(Formulario.Logo.Image)
            Assert.Equal("BIXOLON_SRP-350", Formulario.TextPrinter.Text)
        End Using
    End Sub

End Class
