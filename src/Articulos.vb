''' <summary>
''' Maintenance of Articulos. Opened from Tablas > Artículos as an MDI child (bit 16) and from
''' Buscar's Nuevo as a modal dialog, so it sets no parent itself. Estadísticas and Ordenar open
''' the sales chart of the article shown and the order of its section.
''' </summary>
Public Class Articulos
    ' -------------   CONEXION BASE DE DATOS
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand
    Dim DataReaderArticulos As OleDb.OleDbDataReader
    Dim DataAdapterArticulos As OleDb.OleDbDataAdapter
    ' -------------   VARIABLES
    Dim ElementosMenu As Integer
    Dim VerTodos As Boolean
    ' ------------- FIN  VARIABLES

    Private Sub Articulos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarIvas()
        CargarFamilias()
        CargarSecciones()
        NuevoArticulo()
        CargarArticulos()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    Private Sub BotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoArticulo()
    End Sub

    Private Sub CargarArticulos()
        Dim Ds As New DataSet
        Dim Condicion As String = ""
        Me.Cursor = Cursors.WaitCursor
        ' More than three characters filter by name or code, as in Proveedores.
        If Len(TextCampoBuscado.Text) > 3 Then
            Condicion = "WHERE articulo LIKE ? OR codigoarticulo LIKE ?"
        Else
            VerTodos = True
        End If
        Sql = "SELECT * FROM Articulos " & Condicion & " ORDER BY codigoarticulo"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        If Condicion <> "" Then
            Comando.Parameters.AddWithValue("?", "%" & TextCampoBuscado.Text & "%")
            Comando.Parameters.AddWithValue("?", "%" & TextCampoBuscado.Text & "%")
        End If
        DataAdapterArticulos = New OleDb.OleDbDataAdapter()
        ' The DataSet table name must equal the MappingName of TablaArticulos.
        DataAdapterArticulos.TableMappings.Add("Table", "TablaArticulos")
        DataAdapterArticulos.SelectCommand = Comando
        DataAdapterArticulos.Fill(Ds)
        DataGridArticulos.SetDataBinding(Ds, "TablaArticulos")
        Ds.Dispose()
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub NuevoArticulo()
        ' With automatic numbering (Configuracion, bit 4) the next numeric code is proposed.
        If (Parametros And 4) = 4 Then
            UltimoArticulo()
        Else
            TextCodigo.Text = ""
        End If
        TextCodigo1.Text = ""
        TextCodigo2.Text = ""
        TextCodigo3.Text = ""
        TextArticulo.Text = ""
        TextDescripcion.Text = ""
        TextPrecio.Text = "0"
        TextPvp2.Text = "0"
        TextPvp3.Text = "0"
        TextPrecioCompra.Text = "0"
        TextComision.Text = "0"
        TextGanancia.Text = "0"
        TextGarantia.Text = "0"
        TextDuracion.Text = "0"
        TextAdaptacion.Text = ""
        TextStockActual.Text = "0"
        TextStockMinimo.Text = "0"
        TextStockMaximo.Text = "0"
        CheckRecuento.Checked = False
        CheckMostrarEnTPV.Checked = False
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try
        If ComboFamilia.Items.Count > 0 Then ComboFamilia.SelectedIndex = 0
        If ComboSeccion.Items.Count > 0 Then ComboSeccion.SelectedIndex = 0
        TextCodigo.Focus()
    End Sub

    '   Buscar las diferentes tarifas aplicadas en el campo IVA
    Private Sub CargarIvas()
        ComboIva.Items.Clear()
        Sql = "SELECT * FROM Iva"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderArticulos = Comando.ExecuteReader()
        Do While DataReaderArticulos.Read()
            ComboIva.Items.Add(DataReaderArticulos.Item(0))
        Loop
        DataReaderArticulos.Close()
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try
    End Sub

    ' Items are "001 - NAME"; CodigoCombo reads the code back.
    Private Sub CargarFamilias()
        ComboFamilia.Items.Clear()
        Sql = "SELECT codigofamilia, familia FROM Familias ORDER BY codigofamilia"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderArticulos = Comando.ExecuteReader()
        Do While DataReaderArticulos.Read()
            ComboFamilia.Items.Add(Format(DataReaderArticulos.Item(0), "000") & " - " & DataReaderArticulos.Item(1).ToString)
        Loop
        DataReaderArticulos.Close()
    End Sub

    Private Sub CargarSecciones()
        ComboSeccion.Items.Clear()
        Sql = "SELECT codigoseccion, seccion FROM Secciones ORDER BY codigoseccion"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderArticulos = Comando.ExecuteReader()
        Do While DataReaderArticulos.Read()
            ComboSeccion.Items.Add(Format(DataReaderArticulos.Item(0), "000") & " - " & DataReaderArticulos.Item(1).ToString)
        Loop
        DataReaderArticulos.Close()
    End Sub

    ''' <summary>
    ''' Selects the item of the given code, or none when the code is not in the list.
    ''' </summary>
    Private Sub SeleccionarCodigo(ByVal Combo As ComboBox, ByVal Codigo As String)
        Combo.SelectedIndex = -1
        If Not IsNumeric(Codigo) Then Exit Sub
        For i As Integer = 0 To Combo.Items.Count - 1
            If Combo.Items(i).ToString.StartsWith(Format(CInt(Codigo), "000") & " - ") Then
                Combo.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub ComboIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIva.Click
        CargarIvas()
    End Sub

    ''' <summary>
    ''' With "% de beneficio asociado al PVD" (Configuracion, bit 32) the price is the cost plus
    ''' PorcentajeUsado, with the VAT added because precio includes it. Example: cost 50, 20 % and
    ''' VAT 21 give 72.60.
    ''' </summary>
    Private Sub TextPrecioCompra_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPrecioCompra.Leave
        If (Parametros And 32) = 32 Then
            TextGanancia.Text = PorcentajeUsado
            TextPrecio.Text = Format(Numero(TextPrecioCompra.Text) * (1 + PorcentajeUsado / 100) * (1 + Numero(ComboIva.Text) / 100), "0.00")
        End If
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarArticulos()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    ' --------------------------------------------------------
    Sub ConfigurarGrid()
        Dim Anchos As ColumnaGrid()
        Dim Bucle As Integer

        ' Lectura de control de anchos y visión en tabla 'Grids'
        LeerCampos("Articulos", Anchos)
        ElementosMenu = UBound(Anchos)
        For Bucle = 0 To ElementosMenu
            If Anchos(Bucle).CampoVisible Then
                DataGridArticulos.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = Anchos(Bucle).AnchoCampo
            Else
                DataGridArticulos.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = 0
            End If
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

        LeerCampos("Articulos", Anchos)
        ElementosMenu = UBound(Anchos)
        For Bucle = 0 To ElementosMenu
            DataGridArticulos.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = 75
        Next
    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MenuGuardar.Click
        Dim Anchos As ColumnaGrid()
        Dim Bucle As Integer = 0

        ' Saved by index, in the grid's column order; narrower than 10 pixels is saved hidden.
        For Bucle = 0 To ElementosMenu
            ReDim Preserve Anchos(Bucle)
            With Anchos(Bucle)
                If DataGridArticulos.TableStyles(0).GridColumnStyles.Item(Bucle).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridArticulos.TableStyles(0).GridColumnStyles.Item(Bucle).Width
                End If
                .NombreCampo = DataGridArticulos.TableStyles(0).GridColumnStyles.Item(Bucle).MappingName
            End With
        Next
        GuardarCampos("Articulos", Anchos)
    End Sub

    Public Sub GuardarArticulos()
        Dim Resultado As String

        '   Buscar posibles errores antes de insertar
        Resultado = BuscarErrores()
        If Resultado <> "" Then
            MsgBox(Resultado)
            Exit Sub
        End If

        ' Numeric codes of up to six digits are stored zero-padded, as the lookups expect them.
        TextCodigo.Text = CodigoArticuloFormateado(Trim(TextCodigo.Text))

        '   Buscar si el 'Artículo' ya existe
        Sql = "SELECT COUNT(codigoarticulo) FROM Articulos WHERE codigoarticulo=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        Dim Existe As Boolean = CInt(Comando.ExecuteScalar.ToString) = 1
        Comando.Parameters.Clear()

        ' The same values serve both statements; codigoarticulo goes last in the UPDATE (its
        ' WHERE) and first in the INSERT.
        Dim Valores As Object() = {TextCodigo1.Text, TextCodigo2.Text, TextCodigo3.Text, TextArticulo.Text, TextDescripcion.Text, _
                                   Numero(TextPrecio.Text), Numero(TextPvp2.Text), Numero(TextPvp3.Text), Numero(TextPrecioCompra.Text), _
                                   Numero(TextComision.Text), CInt(Numero(ComboIva.Text)), CodigoCombo(ComboFamilia), CInt(Numero(TextGarantia.Text)), _
                                   Numero(TextGanancia.Text), Numero(TextStockActual.Text), Numero(TextStockMinimo.Text), Numero(TextStockMaximo.Text), _
                                   CheckRecuento.Checked, CheckMostrarEnTPV.Checked, CodigoCombo(ComboSeccion), CInt(Numero(TextDuracion.Text)), TextAdaptacion.Text}
        If Existe Then
            'Si ya existe, modificarlo
            Sql = "UPDATE Articulos SET codigo1=?, codigo2=?, codigo3=?, articulo=?, descripcion=?, precio=?, pvp2=?, pvp3=?, preciocompra=?, " & _
                  "comision=?, codigoiva=?, codigofamilia=?, garantia=?, ganancia=?, stockactual=?, stockminimo=?, stockmaximo=?, " & _
                  "recuento=?, mostrarentpv=?, codigoseccion=?, duracion=?, adaptacion=? WHERE codigoarticulo=?"
            For Each Valor As Object In Valores
                Comando.Parameters.AddWithValue("?", Valor)
            Next
            Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        Else
            'Si no existe, insertarlo
            Sql = "INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, descripcion, precio, pvp2, pvp3, preciocompra, " & _
                  "comision, codigoiva, codigofamilia, garantia, ganancia, stockactual, stockminimo, stockmaximo, recuento, mostrarentpv, " & _
                  "codigoseccion, duracion, adaptacion, foto, stockultimo) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, '', 0)"
            Comando.Parameters.AddWithValue("?", TextCodigo.Text)
            For Each Valor As Object In Valores
                Comando.Parameters.AddWithValue("?", Valor)
            Next
        End If
        Comando.CommandText = Sql
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Actualizar datos grid
        CargarArticulos()
    End Sub

    Public Sub EliminarArticulos()
        Sql = "DELETE FROM Articulos WHERE codigoarticulo=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Actualizar datos grid
        CargarArticulos()
    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click
        If MsgBox("¿Desea dar de baja el artículo de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The seeded '_X_' (COMPOSICIÓN) is the free-text line of the delivery notes.
            If TextCodigo.Text = "_X_" Then
                MsgBox("No se puede borrar el artículo 'COMPOSICIÓN'.")
                Exit Sub
            End If
            If RegistroConDatos() Then
                Exit Sub
            End If
            EliminarArticulos()
            MsgBox("Artículo dado de baja.")
            NuevoArticulo()
        End If
    End Sub

    Private Function RegistroConDatos() As Boolean
        RegistroConDatos = False
        Sql = "SELECT COUNT(codigoarticulo) FROM LineasAlbaran WHERE codigoarticulo=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        If Comando.ExecuteScalar <> 0 Then
            MsgBox("No se puede borrar un artículo con registros en la tabla 'LineasAlbaran'.")
            RegistroConDatos = True
        End If
        Comando.Dispose()
    End Function

    Private Function BuscarErrores() As String
        BuscarErrores = ""

        ' Nombre y código en blanco
        If Trim(TextCodigo.Text) = "" Or Trim(TextArticulo.Text) = "" Then
            BuscarErrores = "El código y el nombre del artículo no pueden estar en blanco."
        End If
    End Function

    ''' <summary>
    ''' Proposes the highest numeric code plus one, zero-padded: after 000041 comes 000042. Codes
    ''' that are not numbers are left out.
    ''' </summary>
    Private Sub UltimoArticulo()
        Dim Max As Long = 0
        Sql = "SELECT codigoarticulo FROM Articulos"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderArticulos = Comando.ExecuteReader()
        Do While DataReaderArticulos.Read()
            Dim Codigo As String = DataReaderArticulos.Item(0).ToString
            If IsNumeric(Codigo) And Len(Codigo) <= 6 Then
                If CLng(Codigo) > Max Then Max = CLng(Codigo)
            End If
        Loop
        DataReaderArticulos.Close()
        Comando.Dispose()
        TextCodigo.Text = CodigoArticuloFormateado(CStr(Max + 1))
    End Sub

    ' Sales chart of the article shown (Tag "True": the article is one of Articulos).
    Private Sub BotonEstadisticas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonEstadisticas.Click
        If Trim(TextCodigo.Text) = "" Then Exit Sub
        CodigoProductoActual = CodigoArticuloFormateado(Trim(TextCodigo.Text))
        Dim FormEstadisticas As New Estadisticas
        FormEstadisticas.Tag = "True"
        FormEstadisticas.ShowDialog()
    End Sub

    ' Order of the articles of the section shown; the grid is reloaded with the new order.
    Private Sub BotonOrdenar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonOrdenar.Click
        SeccionActual = CodigoCombo(ComboSeccion)
        Dim FormOrdenar As New Ordenar
        FormOrdenar.ShowDialog()
        CargarArticulos()
    End Sub

    ' Proceso al cerrar una ventana
    Private Sub Articulos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        VentanasAbiertas = VentanasAbiertas And Not 16L
    End Sub

    Private Sub DataGridArticulos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridArticulos.Click
        ClickGrid()
    End Sub

    Private Sub DataGridArticulos_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridArticulos.CurrentCellChanged
        ClickGrid()
    End Sub

    ' Proceso al hacer click en el grid
    Private Sub ClickGrid()
        Dim Fila As Integer = DataGridArticulos.CurrentRowIndex
        If Fila <> -1 Then
            ' Column indexes follow the GridColumnStyles order of TablaArticulos.
            TextCodigo.Text = DataGridArticulos.Item(Fila, 0).ToString
            TextArticulo.Text = DataGridArticulos.Item(Fila, 1).ToString
            TextPrecio.Text = DataGridArticulos.Item(Fila, 2).ToString
            TextPvp2.Text = DataGridArticulos.Item(Fila, 3).ToString
            TextPvp3.Text = DataGridArticulos.Item(Fila, 4).ToString
            TextPrecioCompra.Text = DataGridArticulos.Item(Fila, 5).ToString
            ComboIva.Text = DataGridArticulos.Item(Fila, 6).ToString
            SeleccionarCodigo(ComboFamilia, DataGridArticulos.Item(Fila, 7).ToString)
            SeleccionarCodigo(ComboSeccion, DataGridArticulos.Item(Fila, 8).ToString)
            TextStockActual.Text = DataGridArticulos.Item(Fila, 9).ToString
            TextStockMinimo.Text = DataGridArticulos.Item(Fila, 10).ToString
            TextStockMaximo.Text = DataGridArticulos.Item(Fila, 11).ToString
            CheckRecuento.Checked = ChequearCampo(DataGridArticulos.Item(Fila, 12).ToString)
            TextCodigo1.Text = DataGridArticulos.Item(Fila, 13).ToString
            TextCodigo2.Text = DataGridArticulos.Item(Fila, 14).ToString
            TextCodigo3.Text = DataGridArticulos.Item(Fila, 15).ToString
            TextDescripcion.Text = DataGridArticulos.Item(Fila, 16).ToString
            TextComision.Text = DataGridArticulos.Item(Fila, 17).ToString
            TextGanancia.Text = DataGridArticulos.Item(Fila, 18).ToString
            TextGarantia.Text = DataGridArticulos.Item(Fila, 19).ToString
            CheckMostrarEnTPV.Checked = ChequearCampo(DataGridArticulos.Item(Fila, 20).ToString)
            TextDuracion.Text = DataGridArticulos.Item(Fila, 21).ToString
            TextAdaptacion.Text = DataGridArticulos.Item(Fila, 22).ToString
        End If
    End Sub
    ' Fin proceso al hacer click en el grid

    Private Sub TextCampoBuscado_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCampoBuscado.KeyUp
        If Len(TextCampoBuscado.Text) > 3 Then
            VerTodos = False
            CargarArticulos()
        ElseIf VerTodos = False Then
            ' Al borrar el filtro de búsqueda, se recupera la vista general
            CargarArticulos()
        End If
    End Sub

    ' Enter moves to the next box, in the order of the form.
    Private Sub Campo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress, _
            TextCodigo1.KeyPress, TextCodigo2.KeyPress, TextCodigo3.KeyPress, TextArticulo.KeyPress, TextPrecio.KeyPress, TextPvp2.KeyPress, _
            TextPvp3.KeyPress, TextPrecioCompra.KeyPress, TextGanancia.KeyPress, TextComision.KeyPress, ComboIva.KeyPress, ComboFamilia.KeyPress, _
            ComboSeccion.KeyPress, TextStockActual.KeyPress, TextStockMinimo.KeyPress, TextStockMaximo.KeyPress, TextGarantia.KeyPress, _
            TextDuracion.KeyPress, TextAdaptacion.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.SelectNextControl(CType(sender, Control), True, True, False, True)
            e.Handled = True
        End If
    End Sub
End Class
