''' <summary>
''' A Windows Forms screen for maintaining the Proveedores table over the shared OleDb connection
''' ConexionSql. On load it fills the IVA, province and payment combos, prepares a blank record with
''' the next free code, binds the grid and applies the saved column widths. Clicking or moving
''' through the grid copies the selected row into the edit fields, and saving turns those fields
''' into an UPDATE or INSERT chosen by whether the code already exists. Each save or delete reloads
''' the grid. The search filter text, the Bandera/PosicionReader pair and ElementosMenu are shared
''' state that later calls depend on.
''' </summary>
Public Class Proveedores
    ' -------------   CONEXION BASE DE DATOS
    Dim Sql As String
    ''' <summary>
    ''' Shared by the loaders and the search; GuardarProveedores, EliminarProveedores and
    ''' UltimoProveedor declare their own local command instead.
    ''' </summary>
    Dim Comando As OleDb.OleDbCommand
    ''' <summary>
    ''' Reused by CargarIvas, CargarFormasPago, CargarProvincias and BuscarProveedor, each of which
    ''' closes it before returning.
    ''' </summary>
    Dim DataReaderProveedores As OleDb.OleDbDataReader
    Dim DataAdapterProveedores As OleDb.OleDbDataAdapter
    Dim DataTableProveedores As DataTable
    ' -------------   VARIABLES
    Dim ElementosMenu As Integer
    ''' <summary>
    ''' Bit 0 set means the next BuscarProveedor starts again from the first match; the loaders and
    ''' Load set it to 1.
    ''' </summary>
    Dim Bandera As Integer
    ''' <summary>
    ''' Number of matches BuscarProveedor has already shown, so the next call skips that many rows.
    ''' </summary>
    Dim PosicionReader As Integer
    ''' <summary>
    ''' True while the grid shows the unfiltered list, so TextCampoBuscado_KeyUp reloads the full
    ''' list only once after the filter is shortened.
    ''' </summary>
    Dim VerTodos As Boolean
    ' ------------- FIN  VARIABLES

    Private Sub BotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoProveedor()
    End Sub

    ''' <summary>
    ''' Order matters: NuevoProveedor reads item 0 of the province and payment combos, so those
    ''' lists must be filled first, and ConfigurarGrid needs the grid already bound by
    ''' CargarProveedores.
    ''' </summary>
    Private Sub Proveedores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarIvas()
        CargarProvincias()
        CargarFormasPago()
        NuevoProveedor()
        CargarProveedores()
        ConfigurarGrid()
        ' Makes the first search start from the first match.
        Bandera = 1
        ' Cleared here; the code and name KeyPress handlers later record in Tag which of those
        ' fields was last typed in.
        Me.Tag = ""
    End Sub

    ''' <summary>
    ''' Clicking the combo reloads its list from the table each time, and keeps the province shown.
    ''' </summary>
    Private Sub ComboProvincia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProvincia.Click
        Dim Provincia As String = ComboProvincia.Text
        CargarProvincias()
        ComboProvincia.Text = Provincia
    End Sub

    Private Sub ComboFormaPago_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFormaPago.Click
        CargarFormasPago()
    End Sub

    ''' <summary>
    ''' Fills the grid from Proveedores ordered by code, filtered by name only when the search box
    ''' has more than three characters. For example, "Ferr" becomes the parameter "%Ferr%" and
    ''' matches any trimmed name containing it, while "Fer" loads every row.
    ''' </summary>
    Private Sub CargarProveedores()
        Dim Ds As New DataSet
        Dim Condicion As String = ""
        Me.Cursor = Cursors.WaitCursor
        '  Si debe haber seleccionado algún campo sobre el que buscar
        If Len(TextCampoBuscado.Text) > 3 Then
            Condicion = "WHERE trim(nombre) LIKE ?"
        Else
            ' Marks the grid as showing everything, so further short keystrokes in the search box
            ' skip reloading.
            VerTodos = True
        End If
        Sql = "SELECT * FROM Proveedores " & Condicion & "  ORDER BY codigoproveedor"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        If Condicion <> "" Then Comando.Parameters.AddWithValue("?", "%" & TextCampoBuscado.Text & "%")
        DataAdapterProveedores = New OleDb.OleDbDataAdapter()
        ' The default "Table" result is renamed so SetDataBinding can find it by the name
        ' "TablaProveedores".
        DataAdapterProveedores.TableMappings.Add("Table", "TablaProveedores")
        DataAdapterProveedores.SelectCommand = Comando
        DataAdapterProveedores.Fill(Ds)
        DataGridProveedores.SetDataBinding(Ds, "TablaProveedores")
        Ds.Dispose()
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Resets the form for a new supplier. The code is filled with the next free number, and the
    ''' combos must already hold items or Items.Item(0) raises.
    ''' </summary>
    Private Sub NuevoProveedor()
        TextCodigo.Text = ""
        UltimoProveedor()
        TextProveedor.Text = ""
        TextCalle.Text = ""
        TextCiudad.Text = ""
        TextWeb.Text = "http://"
        TextEmail.Text = ""
        TextCIF.Text = ""
        TextCP.Text = ""
        TextTelefono.Text = "981"
        TextFax.Text = "981"
        ComboFormaPago.Text = ComboFormaPago.Items.Item(0)
        ' If assigning IvaUsado raises, the first rate in the list is selected instead.
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try
        ComboProvincia.Text = ComboProvincia.Items.Item(0)
        TextProveedor.Focus()
    End Sub

    '   Buscar las diferentes tarifas aplicadas en el campo IVA
    Private Sub CargarIvas()
        ComboIva.Items.Clear()
        Sql = "SELECT * FROM Iva"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' Each Iva row contributes only its first column to the combo.
        DataReaderProveedores = Comando.ExecuteReader()
        Do While DataReaderProveedores.Read()
            ComboIva.Items.Add(DataReaderProveedores.Item(0))
        Loop
        DataReaderProveedores.Close()
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try

    End Sub

    '   Buscar las diferentes formas de pago de la tabla 'FormaPago'
    Private Sub CargarFormasPago()
        ' Saves the text that was shown so clearing and refilling the list does not lose the
        ' current choice.
        Dim FormaPagoActual As String
        FormaPagoActual = ComboFormaPago.Text
        ComboFormaPago.Items.Clear()
        Sql = "SELECT * FROM FormaPago"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' Reloading a list also makes the next BuscarProveedor start from the first match.
        Bandera = 1
        DataReaderProveedores = Comando.ExecuteReader()
        Do While DataReaderProveedores.Read()
            ComboFormaPago.Items.Add(DataReaderProveedores.Item(0))
        Loop
        DataReaderProveedores.Close()
        ComboFormaPago.Text = FormaPagoActual
    End Sub

    Private Sub ComboIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIva.Click
        ' The list is reloaded, and the supplier's rate shown is kept.
        Dim Iva As String = ComboIva.Text
        CargarIvas()
        ComboIva.Text = Iva
    End Sub

    Private Sub CargarProvincias()
        ComboProvincia.Items.Clear()
        Sql = "SELECT provincia FROM Provincias ORDER BY provincia"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Bandera = 1
        DataReaderProveedores = Comando.ExecuteReader()
        Do While DataReaderProveedores.Read()
            ComboProvincia.Items.Add(DataReaderProveedores.Item(0))
        Loop
        DataReaderProveedores.Close()
        ' Selects the first province alphabetically; with no rows in Provincias this raises.
        ComboProvincia.SelectedIndex = 0
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarProveedores()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    ' --------------------------------------------------------
    Sub ConfigurarGrid()
        Dim Anchos As ColumnaGrid()
        Dim Bucle As Integer

        ' Lectura de control de anchos y visión en tabla 'CamposVisibles'
        LeerCampos("Proveedores", Anchos)
        ' Mientras haya campos que configurar...
        ElementosMenu = UBound(Anchos)
        For Bucle = 0 To ElementosMenu
            ' Actualizar control de ancho y visión en tabla 'CamposVisibles'
            With Anchos(Bucle).CampoVisible
                ' Compares the stored flag to True, so False or any other value hides the column.
                If .Equals(True) Then
                    ' Ponerle el ancho definido
                    DataGridProveedores.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = Anchos(Bucle).AnchoCampo
                Else
                    DataGridProveedores.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = 0
                End If
            End With
        Next
    End Sub

    '
    '   Si se hace click derecho sobre la tabla, el punto para restablecer
    '   el ancho por defecto de las columnas de la tabla.
    '
    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click
        Dim Anchos As ColumnaGrid()
        Dim Bucle As Integer

        ' Lectura de control de anchos y visión en tabla 'CamposVisibles'
        LeerCampos("Proveedores", Anchos)
        ' Also refreshes ElementosMenu, which MenuGuardar_Click uses as its upper bound.
        ElementosMenu = UBound(Anchos)
        ' Mientras haya campos que configurar...
        For Bucle = 0 To ElementosMenu
            ' Ponerle el ancho definido por defecto
            DataGridProveedores.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = 75
        Next
    End Sub

    ''' <summary>
    ''' Writes the current grid layout back by column position 0..ElementosMenu, so it needs
    ''' ConfigurarGrid or MenuAnchoPorDefecto to have set that bound first.
    ''' </summary>
    Private Sub MenuGuardar_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MenuGuardar.Click
        Dim Anchos As ColumnaGrid()
        Dim Bucle As Integer = 0

        For Bucle = 0 To ElementosMenu
            ' Grows the array by one entry per column while keeping the entries already filled.
            ReDim Preserve Anchos(Bucle)
            With Anchos(Bucle)
                ' A width under 10 counts as hidden. For example, 8 is stored as invisible with
                ' width 0, while 120 is stored as visible with width 120.
                If DataGridProveedores.TableStyles(0).GridColumnStyles.Item(Bucle).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridProveedores.TableStyles(0).GridColumnStyles.Item(Bucle).Width
                End If
                .NombreCampo = DataGridProveedores.TableStyles(0).GridColumnStyles.Item(Bucle).MappingName
            End With
        Next
        ' Grabación de control de anchos y visión en tabla 'CamposVisibles'
        GuardarCampos("Proveedores", Anchos)
    End Sub

    ''' <summary>
    ''' Validates first, then counts rows with this code. A count of 1 updates the row and anything
    ''' else inserts a new one. TextCodigo must hold an integer for CInt, and ComboIva must hold a
    ''' number from 0 to 255 for CByte, or the conversion raises.
    ''' </summary>
    Public Sub GuardarProveedores()
        Dim Sql As String
        Dim Comando As OleDb.OleDbCommand
        Dim Resultado As String

        '   Buscar posibles errores antes de insertar
        Resultado = BuscarErrores()
        If Resultado <> "" Then
            MsgBox(Resultado)
            Exit Sub
        End If

        '   Buscar si el 'Proveedor' ya existe
        Sql = "SELECT COUNT(codigoProveedor) FROM Proveedores WHERE codigoProveedor=" & CInt(TextCodigo.Text)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)

        ' The COUNT query runs on this command, and the same command object is then reused with
        ' new text for the write.
        If CInt(Comando.ExecuteScalar.ToString) = 1 Then
            'Si ya existe, modificarlo
            Sql = "UPDATE Proveedores SET nombre=?, calle=?, ciudad=?, cp=?, cif=?, web=?, codigoiva=" & CByte(ComboIva.Text) & _
                    ", provincia=?, fax=?, telefono=?, formapago=?, email=?" & _
                    " WHERE codigoProveedor=" & CInt(TextCodigo.Text)
            ' OleDb binds "?" markers by position, so this array must keep the column order of the
            ' SET list: 11 values for 11 markers, with codigoiva written into the text.
            For Each Valor As String In New String() {TextProveedor.Text, TextCalle.Text, TextCiudad.Text, TextCP.Text, TextCIF.Text, TextWeb.Text, _
                                                       ComboProvincia.Text, TextFax.Text, TextTelefono.Text, ComboFormaPago.Text, TextEmail.Text}
                Comando.Parameters.AddWithValue("?", Valor)
            Next
        Else
            'Si no existe, insertarlo
            Sql = "INSERT INTO Proveedores (codigoProveedor, nombre, calle, cp, ciudad, provincia, cif, formapago, codigoiva, telefono, fax, email, web" & _
                    ") VALUES (?, ?, ?, ?, ?, ?, ?, ?, " & _
                    CByte(ComboIva.Text) & ", " & _
                    "?, ?, ?, ?)"
            ' 12 values for the 12 markers, in the order of the INSERT column list without
            ' codigoiva, which is written into the VALUES text between formapago and telefono.
            For Each Valor As String In New String() {TextCodigo.Text, TextProveedor.Text, TextCalle.Text, TextCP.Text, TextCiudad.Text, ComboProvincia.Text, _
                                                       TextCIF.Text, ComboFormaPago.Text, TextTelefono.Text, TextFax.Text, TextEmail.Text, TextWeb.Text}
                Comando.Parameters.AddWithValue("?", Valor)
            Next
        End If
        ' The parameters added above are kept when the text changes, so they apply to the UPDATE
        ' or INSERT.
        Comando.CommandText = Sql
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Actualizar datos grid
        CargarProveedores()
    End Sub

    ''' <summary>
    ''' Deletes by the code in TextCodigo without checks of its own; BotonEliminar_Click does the
    ''' checks before calling it.
    ''' </summary>
    Public Sub EliminarProveedores()
        Dim Sql As String
        Dim Comando As OleDb.OleDbCommand

        Sql = "DELETE FROM Proveedores WHERE codigoProveedor=" & CInt(TextCodigo.Text)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Actualizar datos grid
        CargarProveedores()
    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click
        ' Deletion is refused when this is the only supplier left.
        If New OleDb.OleDbCommand("SELECT COUNT(codigoproveedor) FROM Proveedores", ConexionSql).ExecuteScalar <> 1 Then
            ' DefaultButton2 makes "No" the default answer, so pressing Enter cancels.
            If MsgBox("¿Desea dar de baja el proveedor de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Checked only after confirmation; a supplier with delivery headers is kept and
                ' the message comes from RegistroConDatos.
                If RegistroConDatos() Then
                    Exit Sub
                End If
                EliminarProveedores()
                MsgBox("Proveedor dado de baja.")
                TextCodigo.Focus()
            End If
        Else
            MsgBox("No se puede borrar el registro. Debe existir al menos un proveedor.")
        End If
    End Sub

    ''' <summary>
    ''' Returns True, after showing a message, when any CabeceraAlbaranProveedor row carries this
    ''' supplier code; otherwise returns False.
    ''' </summary>
    Private Function RegistroConDatos() As Boolean
        RegistroConDatos = False
        Sql = "SELECT COUNT(codigoproveedor) FROM CabeceraAlbaranProveedor WHERE codigoproveedor=" & CLng(TextCodigo.Text)
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        If Comando.ExecuteScalar <> 0 Then
            MsgBox("No se puede borrar un proveedor con registros en la tabla 'CabeceraAlbaranProveedor'.")
            RegistroConDatos = True
        End If
        Comando.Dispose()
    End Function

    ''' <summary>
    ''' An empty result means valid. Any other text is the message GuardarProveedores shows before
    ''' stopping. Only blank code or name is caught here.
    ''' </summary>
    Private Function BuscarErrores() As String
        BuscarErrores = ""

        ' Nombre y código en blanco
        If TextCodigo.Text = "" Or TextProveedor.Text = "" Then
            BuscarErrores = "El nombre y código del Proveedor no pueden estar en blanco."
        End If
    End Function

    ''' <summary>
    ''' Also handles keyboard moves between rows, so the fields follow the current row and not only
    ''' mouse clicks.
    ''' </summary>
    Private Sub DataGridProveedores_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridProveedores.CurrentCellChanged
        ClickGrid()
    End Sub

    Private Sub TextCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextProveedor.Focus()
        End Select
        Me.Tag = "TextCodigo"
    End Sub

    ''' <summary>
    ''' Shows the matches one per call. Campo is written into the SQL as a column name, and Valor is
    ''' trimmed and wrapped in % as a parameter. For example, with PosicionReader at 2, the first
    ''' two matches are skipped, the third is shown, and PosicionReader becomes 3.
    ''' </summary>
    Private Sub BuscarProveedor(ByVal Campo As String, ByVal Valor As String)
        Dim Bucle As Integer

        Sql = "SELECT * FROM Proveedores WHERE " & Campo & " LIKE ?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", "%" & Trim(Valor) & "%")
        DataReaderProveedores = Comando.ExecuteReader()

        If (Bandera And 1) = 1 Then
            PosicionReader = 0
            ' Clears bit 0 of Bandera and keeps the other bits. For
            ' example, 3 becomes 2 and 1 becomes 0. While bit 0 is clear, the next call continues
            ' from PosicionReader instead of starting over.
            Bandera = Bandera And Not 1
        End If

        ' With PosicionReader 0 this loop does not run.
        For Bucle = 0 To PosicionReader - 1
            DataReaderProveedores.Read()
        Next
        If DataReaderProveedores.Read() Then
            TextCodigo.Text = DataReaderProveedores.Item("codigoProveedor").ToString
            TextProveedor.Text = DataReaderProveedores.Item("nombre").ToString
            TextCalle.Text = DataReaderProveedores.Item("calle").ToString
            TextCP.Text = DataReaderProveedores.Item("cp").ToString
            TextCiudad.Text = DataReaderProveedores.Item("ciudad").ToString
            ComboProvincia.Text = DataReaderProveedores.Item("provincia").ToString
            TextCIF.Text = DataReaderProveedores.Item("cif").ToString
            ComboFormaPago.Text = DataReaderProveedores.Item("formapago").ToString
            ComboIva.Text = DataReaderProveedores.Item("codigoiva").ToString
            TextTelefono.Text = DataReaderProveedores.Item("telefono").ToString
            TextFax.Text = DataReaderProveedores.Item("fax").ToString
            TextEmail.Text = DataReaderProveedores.Item("email").ToString
            TextWeb.Text = DataReaderProveedores.Item("web").ToString
            PosicionReader += 1
        Else
            ' Past the last match, the position is reset and bit 0 is set, so the next call shows
            ' the first match again.
            MsgBox("Se ha alcanzado el último registro. Pulse 'intro' para iniciar una nueva búsqueda.")
            PosicionReader = 0
            Bandera = Bandera Or 1
        End If
        DataReaderProveedores.Close()
    End Sub

    Private Sub TextProveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextProveedor.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextCIF.Focus()
        End Select
        Me.Tag = "TextProveedor"
    End Sub

    ''' <summary>
    ''' Enter in each field moves focus to the next one in form order, ending at BotonGrabar.
    ''' </summary>
    Private Sub TextCif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCIF.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextCalle.Focus()
        End Select
    End Sub

    Private Sub TextCalle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCalle.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextCP.Focus()
        End Select
    End Sub

    Private Sub TextCP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCP.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextCiudad.Focus()
        End Select

    End Sub

    Private Sub TextCiudad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCiudad.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ComboProvincia.Focus()
        End Select
    End Sub

    Private Sub ComboProvincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboProvincia.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ComboIva.Focus()
        End Select
    End Sub

    Private Sub ComboIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboIva.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ComboFormaPago.Focus()
        End Select
    End Sub

    Private Sub ComboFormaPago_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFormaPago.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextTelefono.Focus()
        End Select
    End Sub

    Private Sub TextTelefono_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTelefono.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextFax.Focus()
        End Select
    End Sub

    Private Sub TextFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFax.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextEmail.Focus()
        End Select
    End Sub

    Private Sub TextEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextEmail.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextWeb.Focus()
        End Select
    End Sub

    Private Sub TextWeb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextWeb.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                BotonGrabar.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Proposes one more than the highest existing code. For example, a maximum of 17 gives 18. On
    ''' an empty table the scalar is not numeric, so Max stays 0 and the code becomes 1.
    ''' </summary>
    Private Sub UltimoProveedor()
        Dim Sql As String
        Dim Comando As OleDb.OleDbCommand
        Dim Max As Long
        Sql = "SELECT MAX(codigoProveedor) FROM Proveedores"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        ' The query runs a second time to read the value after the numeric check.
        If IsNumeric(Comando.ExecuteScalar.ToString) Then Max = CLng(Comando.ExecuteScalar.ToString)
        Comando.Dispose()
        TextCodigo.Text = Max + 1
    End Sub

    ' Proceso al cerrar una ventana
    Private Sub Proveedores_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears only the bit with value 4 and keeps the others. For example, 6 becomes 2.
        VentanasAbiertas = VentanasAbiertas And Not 4
    End Sub
    ' Fin proceso al cerrar una ventana

    ' Proceso de un click sobre el datagrid
    Private Sub DataGridProveedores_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridProveedores.Click
        ClickGrid()
    End Sub
    ' Fin proceso de un click sobre el datagrid

    ' Proceso al hacer click en el grid
    Private Sub ClickGrid()
        ' CurrentRowIndex is -1 when no row is current, such as with an empty grid.
        If DataGridProveedores.CurrentRowIndex <> -1 Then
            ' Relies on the grid columns coming in this order: code, name, street, postcode, city,
            ' province, CIF, payment, IVA, phone, fax, email, web.
            TextCodigo.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 0).ToString
            TextProveedor.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 1).ToString
            TextCalle.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 2).ToString
            TextCP.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 3).ToString
            TextCiudad.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 4).ToString
            ComboProvincia.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 5).ToString
            TextCIF.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 6).ToString
            ComboFormaPago.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 7).ToString
            ComboIva.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 8).ToString
            TextTelefono.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 9).ToString
            TextFax.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 10).ToString
            TextEmail.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 11).ToString
            TextWeb.Text = DataGridProveedores.Item(DataGridProveedores.CurrentRowIndex, 12).ToString
        End If
    End Sub
    ' Fin proceso al hacer click en el grid

    Private Sub TextCampoBuscado_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCampoBuscado.KeyUp
        ' Filters from the fourth character typed onward and sets VerTodos to False. Shortening
        ' the text to three or fewer characters then reloads the full list once, which sets
        ' VerTodos back to True.
        If Len(TextCampoBuscado.Text) > 3 Then
            VerTodos = False
            CargarProveedores()
        ElseIf VerTodos = False Then
            ' Al borrar el filtro de búsqueda, se recupera la vista general
            CargarProveedores()
        End If
    End Sub

    Private Sub ComboProvincia_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles ComboProvincia.SelectedIndexChanged

    End Sub
End Class
