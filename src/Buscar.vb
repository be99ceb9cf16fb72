' A search dialog: each change to TextBuscar runs Cargar, which uses the shared Busqueda value to
' pick a table and a positional OleDb query, fills a DataSet and binds it to DataGridBuscar.
' Confirming a row by double-click or Enter runs ClickGrid, which copies the row's code, and for
' some searches its name, into shared variables and closes the form. Busqueda must be set before
' the form loads, because Load, Cargar, ClickGrid and BotonNuevo all branch on it. Errores links
' the two halves: Cargar sets it when a query fails, and ClickGrid then refuses to return a value.
' The card-reader button feeds a card number back through Cargar.
Imports System.Data.OleDb


Public Class Buscar


    Private Sql As String
    Private Comando As OleDbCommand
    Private DataAdapterBuscar As OleDbDataAdapter
    Private DataTableBuscar As DataTable
    Private ElementosMenu As Integer
    ''' <summary>
    ''' Set False before each query and True when the query or binding throws; it keeps its value
    ''' while the text is too short to run a query.
    ''' </summary>
    Private Errores As Boolean

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The grid's columns come from the mapping names set in each branch, so those names must match
    ''' the DataSet table named in TableMappings and SetDataBinding; if they differ, the codigo and
    ''' descripcion column settings are not applied.
    ''' </summary>
    Private Sub Cargar(ByVal Texto As String)
        Dim ds As DataSet
        Dim Parametros As New List(Of String)

        ds = New DataSet
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Nothing is queried until the text has more than four characters. Shorter text leaves the
        ' grid bound to the previous result, so deleting "abcde" back to "abcd" still shows the
        ' matches for "abcde".
        If Len(Texto) > 4 Then
            If Busqueda = 0 Then
                Tabla.MappingName = "TablaClientes"
                codigo.MappingName = "codigocliente"
                descripcion.MappingName = "nombre"
                descripcion.HeaderText = "NOMBRE"
                ' Numeric text is matched against the exact client code or part of tarjeta or cif.
                ' Any other text is matched against the full name, built from nombre and both
                ' surnames as in the SELECT list.
                If (IsNumeric(Texto)) Then
                    ' OleDb ignores parameter names and fills the "?" markers by position, so
                    ' Parametros must be filled in the same order as the markers appear.
                    Sql = "SELECT codigocliente, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre FROM Clientes WHERE codigocliente = ? OR tarjeta LIKE '%' & ? & '%' OR cif LIKE '%' & ? & '%' ORDER BY NOMBRE"
                    ' The text as typed for the code, then cut to 20 characters for the tarjeta
                    ' comparison and to 16 for cif, in that order, matching the three markers.
                    Parametros.Add(Texto)
                    Parametros.Add(Microsoft.VisualBasic.Left(Texto, 20))
                    Parametros.Add(Microsoft.VisualBasic.Left(Texto, 16))
                Else
                    Sql = "SELECT codigocliente, (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) as nombre FROM Clientes WHERE (trim(nombre) & ' ' & trim(apellido1) & ' ' & trim(apellido2)) like '%' & ? & '%' OR tarjeta LIKE '%' & ? & '%' OR cif LIKE '%' & ? & '%' ORDER BY NOMBRE"
                    Parametros.Add(Texto)
                    Parametros.Add(Microsoft.VisualBasic.Left(Texto, 20))
                    Parametros.Add(Microsoft.VisualBasic.Left(Texto, 16))
                End If
                Errores = False
                Try
                    Comando = New OleDbCommand(Sql, ConexionSql)
                    For Each Valor As String In Parametros
                        ' Each value is added as a string with the placeholder name "?". Only its
                        ' position in the list decides which marker it fills.
                        Comando.Parameters.AddWithValue("?", Valor)
                    Next
                    DataAdapterBuscar = New OleDbDataAdapter
                    ' Renames the adapter's default "Table" result so the DataSet table carries
                    ' the name used by SetDataBinding and by Tabla.MappingName.
                    DataAdapterBuscar.TableMappings.Add("Table", "TablaClientes")
                    DataAdapterBuscar.SelectCommand = Comando
                    DataAdapterBuscar.Fill(ds)
                    DataGridBuscar.SetDataBinding(ds, "TablaClientes")
                    ds.Dispose()
                    ' Highlights the first row so Enter can confirm it without using the mouse.
                    DataGridBuscar.Select(0)
                Catch
                    Errores = True
                    DataGridBuscar.Refresh()
                End Try
            ElseIf ((Busqueda = 1) Or (Busqueda = 3) Or (Busqueda = 5)) Then
                Tabla.MappingName = "TablaArticulos"
                codigo.MappingName = "codigoarticulo"
                descripcion.MappingName = "articulo"
                descripcion.HeaderText = "ARTICULO"
                If Busqueda = 1 Then
                    Dim CodigoString As String
                    ' The Like pattern matches any text that contains a non-digit, so the negated
                    ' test holds only for digit-only text. Combined with the length check above,
                    ' that means five or six digits.
                    If (Not Texto Like "*[!0-9]*" And Len(Texto) <= 6) Then
                        ' Input of up to six digits only is padded to six digits, e.g.
                        ' "123" becomes "000123", for the codigoarticulo comparison only; codigo1
                        ' to codigo3 still get the text as typed.
                        CodigoString = Format(CInt(Texto), "000000")
                    Else
                        CodigoString = Texto
                    End If
                    ' Five markers in order: the name substring, then the padded code, then the
                    ' raw text three times for codigo1 to codigo3.
                    Sql = "SELECT codigoarticulo, articulo FROM Articulos WHERE articulo like '%' & ? & '%' OR codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=? ORDER BY articulo"
                    Parametros.Add(Texto)
                    Parametros.Add(CodigoString)
                    Parametros.Add(Texto)
                    Parametros.Add(Texto)
                    Parametros.Add(Texto)
                Else
                    ' Both markers get the raw text, so a catalogue code is matched exactly as
                    ' typed, without padding.
                    Sql = "SELECT * FROM Catalogo2013 WHERE articulo like '%' & ? & '%' OR codigoarticulo=? ORDER BY articulo"
                    Parametros.Add(Texto)
                    Parametros.Add(Texto)
                End If
                Errores = False
                Try
                    Comando = New OleDbCommand(Sql, ConexionSql)
                    For Each Valor As String In Parametros
                        Comando.Parameters.AddWithValue("?", Valor)
                    Next
                    DataAdapterBuscar = New OleDbDataAdapter
                    DataAdapterBuscar.TableMappings.Add("Table", "TablaArticulos")
                    DataAdapterBuscar.SelectCommand = Comando
                    DataAdapterBuscar.Fill(ds)
                    DataGridBuscar.SetDataBinding(ds, "TablaArticulos")
                    ds.Dispose()
                    DataGridBuscar.Select(0)
                Catch
                    Errores = True
                    DataGridBuscar.Refresh()
                End Try
            ElseIf Busqueda = 4 Then
                Tabla.MappingName = "TablaTecnicos"
                codigo.MappingName = "codigovendedor"
                descripcion.MappingName = "nombretecnico"
                descripcion.HeaderText = "TÉCNICO"
                If Texto <> "" Then
                    ' Only rows flagged as technicians are listed, filtered by a substring of
                    ' nombretecnico.
                    Sql = "SELECT codigovendedor, nombretecnico FROM Vendedor WHERE tecnico=true AND nombretecnico like '%' & ? & '%' ORDER BY nombretecnico"
                    Parametros.Add(Texto)
                Else
                    Sql = "SELECT codigovendedor, nombretecnico FROM Vendedor WHERE tecnico=true"
                End If
                Errores = False
                Try
                    Comando = New OleDbCommand(Sql, ConexionSql)
                    For Each Valor As String In Parametros
                        Comando.Parameters.AddWithValue("?", Valor)
                    Next
                    DataAdapterBuscar = New OleDbDataAdapter
                    DataAdapterBuscar.TableMappings.Add("Table", "TablaTecnicos")
                    DataAdapterBuscar.SelectCommand = Comando
                    DataAdapterBuscar.Fill(ds)
                    DataGridBuscar.SetDataBinding(ds, "TablaTecnicos")
                    ds.Dispose()
                    DataGridBuscar.Select(0)
                Catch
                    Errores = True
                    DataGridBuscar.Refresh()
                End Try
            ElseIf Busqueda = 6 Then
                Tabla.MappingName = "TablaMedicos"
                codigo.MappingName = "codigomedico"
                descripcion.MappingName = "medico"
                descripcion.HeaderText = "MÉDICO"
                If Texto <> "" Then
                    Sql = "SELECT codigomedico, medico FROM Medicos WHERE medico like '%' & ? & '%' ORDER BY medico"
                    Parametros.Add(Texto)
                Else
                    Sql = "SELECT codigomedico, medico FROM Medicos"
                End If
                Errores = False
                Try
                    Comando = New OleDbCommand(Sql, ConexionSql)
                    For Each Valor As String In Parametros
                        Comando.Parameters.AddWithValue("?", Valor)
                    Next
                    DataAdapterBuscar = New OleDbDataAdapter
                    DataAdapterBuscar.TableMappings.Add("Table", "TablaMedicos")
                    DataAdapterBuscar.SelectCommand = Comando
                    DataAdapterBuscar.Fill(ds)
                    DataGridBuscar.SetDataBinding(ds, "TablaMedicos")
                    ds.Dispose()
                    DataGridBuscar.Select(0)
                Catch
                    Errores = True
                    DataGridBuscar.Refresh()
                End Try
            Else
                Tabla.MappingName = "TablaProveedores"
                codigo.MappingName = "codigoproveedor"
                descripcion.MappingName = "nombre"
                descripcion.HeaderText = "NOMBRE"
                ' Numeric text matches only the exact supplier code; unlike the client search, it
                ' has no partial match.
                If (IsNumeric(Texto)) Then
                    Sql = "SELECT codigoproveedor, nombre FROM Proveedores WHERE codigoproveedor = ? ORDER BY NOMBRE"
                    Parametros.Add(Texto)
                Else
                    Sql = "SELECT codigoproveedor, nombre FROM Proveedores WHERE nombre like '%' & ? & '%' ORDER BY NOMBRE"
                    Parametros.Add(Texto)
                End If
                Errores = False
                Try
                    Comando = New OleDbCommand(Sql, ConexionSql)
                    For Each Valor As String In Parametros
                        Comando.Parameters.AddWithValue("?", Valor)
                    Next
                    DataAdapterBuscar = New OleDbDataAdapter
                    DataAdapterBuscar.TableMappings.Add("Table", "TablaProveedores")
                    DataAdapterBuscar.SelectCommand = Comando
                    DataAdapterBuscar.Fill(ds)
                    DataGridBuscar.SetDataBinding(ds, "TablaProveedores")
                    ds.Dispose()
                    ' This branch alone checks that the grid reports a current row (not -1) before
                    ' selecting.
                    If DataGridBuscar.CurrentRowIndex <> -1 Then
                        DataGridBuscar.Select(0)
                    End If
                Catch
                    Errores = True
                    DataGridBuscar.Refresh()
                End Try
            End If
        End If
        ' The arrow cursor is restored after every path here, including short text and caught
        ' query errors.
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Every keystroke re-runs the query, so typing "abcdef" sends queries for "abcde" and then
    ''' "abcdef".
    ''' </summary>
    Private Sub TextBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBuscar.TextChanged
        Cargar(TextBuscar.Text)
    End Sub

    Private Sub DataGridBuscar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridBuscar.DoubleClick
        ClickGrid()
    End Sub

    Private Sub TextBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBuscar.KeyPress

        Select Case e.KeyChar

            ' Enter (character 13) confirms the highlighted row, but only when some text has been
            ' typed.
            Case ChrW(13)
                If TextBuscar.Text <> "" Then ClickGrid()
        End Select
    End Sub

    ''' <summary>
    ''' Reads column 0 (the code) of the current row and, for clients and technicians, column 1 (the
    ''' name). Each value is converted to the type of its receiving variable. Articles, suppliers
    ''' and doctors also need non-empty search text. Nothing happens after a failed query or when
    ''' the grid reports no current row.
    ''' </summary>
    Sub ClickGrid()
        If DataGridBuscar.CurrentRowIndex <> -1 Then
            If Busqueda = 0 And Not Errores Then
                ' Client and supplier codes are both returned through DevolucionBusqueda as a
                ' Long.
                DevolucionBusqueda = CLng(DataGridBuscar.Item(DataGridBuscar.CurrentRowIndex, 0))
                ' Column 1 holds the concatenated full name from the client query.
                tmp_clientebuscado = CStr(DataGridBuscar.Item(DataGridBuscar.CurrentRowIndex, 1))
                Me.Close()
            ElseIf ((Busqueda = 1 Or Busqueda = 3 Or Busqueda = 5) And TextBuscar.Text <> "" And Not Errores) Then
                CodigoBuscado = CStr(DataGridBuscar.Item(DataGridBuscar.CurrentRowIndex, 0))
                Me.Close()
            ElseIf (Busqueda = 2 And TextBuscar.Text <> "" And Not Errores) Then
                DevolucionBusqueda = CLng(DataGridBuscar.Item(DataGridBuscar.CurrentRowIndex, 0))
                Me.Close()
            ElseIf Busqueda = 4 And Not Errores Then
                ' CByte throws if the technician code is outside 0 to 255.
                CodigoTecnicoActual = CByte(DataGridBuscar.Item(DataGridBuscar.CurrentRowIndex, 0))
                TecnicoActual = CStr(DataGridBuscar.Item(DataGridBuscar.CurrentRowIndex, 1))
                Me.Close()
            ElseIf (Busqueda = 6 And TextBuscar.Text <> "" And Not Errores) Then
                CodigoMedicoActual = CInt(DataGridBuscar.Item(DataGridBuscar.CurrentRowIndex, 0))
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Buscar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load, so a caller that still sees -1 after a client or supplier search
        ' knows that no row was chosen.
        DevolucionBusqueda = -1
        If Busqueda = 0 Then
            ' The card-reader button is shown only for client searches.
            BotonLector.Visible = True
            Me.Text = "TECLEE EL NOMBRE DEL CLIENTE BUSCADO"
        ElseIf Busqueda = 1 Or Busqueda = 3 Or Busqueda = 5 Then
            Me.Text = "TECLEE EL NOMBRE DEL ARTÍCULO BUSCADO"
        ElseIf (Busqueda = 2) Then
            Me.Text = "TECLEE EL NOMBRE DEL PROVEEDOR BUSCADO"
        ElseIf (Busqueda = 4) Then
            Me.Text = "TECLEE EL NOMBRE DEL TECNICO BUSCADO"
        ElseIf Busqueda = 6 Then
            Me.Text = "TECLEE EL NOMBRE DEL MEDICO BUSCADO"
        End If
    End Sub

    ''' <summary>
    ''' Opens the maintenance form that matches the search: Clientes for codes 0 and 2, and no form
    ''' for 3 or 5. The grid is not reloaded afterwards until the search text changes.
    ''' </summary>
    Private Sub BotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        If Busqueda = 0 Or Busqueda = 2 Then
            Dim FormClientes As New Clientes
            FormClientes.ShowDialog()
        ElseIf Busqueda = 1 Then
            ' UsarCatalogo is cleared before Articulos opens.
            UsarCatalogo = False
            Dim FormArticulos As New Articulos
            FormArticulos.ShowDialog()
        ElseIf (Busqueda = 4) Then
            Dim FormVendedor As New Vendedor
            FormVendedor.ShowDialog()
        ElseIf Busqueda = 6 Then
            Dim FormMedicos As New Medicos
            FormMedicos.ShowDialog()
        End If
        TextBuscar.Focus()
    End Sub

    Private Sub BotonLector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonLector.Click
        Dim ResultLector As String
        Dim Letra As String
        Letra = ""
        ResultLector = ""
        ' The trimmed text from the prompt goes to LeerTarjeta, and ResultLector is read
        ' afterwards as the card number. Letra is passed in the three middle positions.
        LeerTarjeta(Trim(InputBox("Pase la tarjeta sanitaria:", "IMPORTAR DATOS TARJETA")), Letra, Letra, Letra, ResultLector)
        ' First counts exact tarjeta matches, so Cargar runs only when at least one client has
        ' exactly this card.
        Sql = "SELECT COUNT(tarjeta) FROM Clientes WHERE tarjeta=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", ResultLector)
        If Comando.ExecuteScalar > 0 Then
            ' Cargar then searches again with the card number as the search text. It does nothing
            ' if the number has four characters or fewer, and it also matches the number as a
            ' substring of tarjeta or cif.
            Cargar(ResultLector)
        End If
    End Sub

End Class
