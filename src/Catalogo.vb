''' <summary>
''' Maintenance of Catalogo2013, the Sergas catalogue that ImportarCatalogo loads. Opened from
''' Tablas > Catalogo (2013 - 2022) as an MDI child (bit 32768). Official articles can be edited
''' but not deleted (a new import replaces them); articles added here are own articles
''' (articulopropio) and may be deleted. Estadísticas and Ficha técnica open the sales chart and
''' the technical sheet of the article shown.
''' </summary>
Public Class Catalogo
    ' -------------   CONEXION BASE DE DATOS
    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand
    Dim DataReaderCatalogo As OleDb.OleDbDataReader
    Dim DataAdapterCatalogo As OleDb.OleDbDataAdapter
    ' -------------   VARIABLES
    Dim ElementosMenu As Integer
    Dim VerTodos As Boolean
    ' ------------- FIN  VARIABLES

    Private Sub Catalogo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarIvas()
        CargarFamilias()
        ComboTejidoPlano.Items.Clear()
        ComboTejidoPlano.Items.Add("NO")
        ComboTejidoPlano.Items.Add("SI")
        NuevoArticulo()
        CargarCatalogo()
        ConfigurarGrid()
        Me.Tag = ""
    End Sub

    Private Sub BotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoArticulo()
    End Sub

    Private Sub CargarCatalogo()
        Dim Ds As New DataSet
        Dim Condicion As String = ""
        Me.Cursor = Cursors.WaitCursor
        ' More than three characters filter by text or code, as in Proveedores.
        If Len(TextCampoBuscado.Text) > 3 Then
            Condicion = "WHERE articulo LIKE ? OR descripcion LIKE ? OR codigoarticulo LIKE ?"
        Else
            VerTodos = True
        End If
        Sql = "SELECT * FROM Catalogo2013 " & Condicion & " ORDER BY codigoarticulo"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        If Condicion <> "" Then
            For i As Integer = 1 To 3
                Comando.Parameters.AddWithValue("?", "%" & TextCampoBuscado.Text & "%")
            Next
        End If
        DataAdapterCatalogo = New OleDb.OleDbDataAdapter()
        ' The DataSet table name must equal the MappingName of TablaCatalogo.
        DataAdapterCatalogo.TableMappings.Add("Table", "TablaCatalogo")
        DataAdapterCatalogo.SelectCommand = Comando
        DataAdapterCatalogo.Fill(Ds)
        DataGridCatalogo.SetDataBinding(Ds, "TablaCatalogo")
        Ds.Dispose()
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub NuevoArticulo()
        TextCodigo.Text = ""
        TextArticulo.Text = ""
        TextDescripcion.Text = ""
        TextAporteSergas.Text = "0"
        TextAporteUsuario.Text = "0"
        TextDuracion.Text = "0"
        TextAdaptacion.Text = ""
        ComboTejidoPlano.Text = "NO"
        CheckPropio.Checked = True
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try
        If ComboFamilia.Items.Count > 0 Then ComboFamilia.SelectedIndex = 0
        TextCodigo.Focus()
    End Sub

    '   Buscar las diferentes tarifas aplicadas en el campo IVA
    Private Sub CargarIvas()
        ComboIva.Items.Clear()
        Sql = "SELECT * FROM Iva"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderCatalogo = Comando.ExecuteReader()
        Do While DataReaderCatalogo.Read()
            ComboIva.Items.Add(DataReaderCatalogo.Item(0))
        Loop
        DataReaderCatalogo.Close()
        Try
            ComboIva.Text = IvaUsado
        Catch ex As Exception
            ComboIva.SelectedIndex = 0
        End Try
    End Sub

    ' Items are "01 - NAME"; CodigoCombo reads the code back.
    Private Sub CargarFamilias()
        ComboFamilia.Items.Clear()
        Sql = "SELECT codigofamilia, familia FROM FamiliasCatalogo2013 ORDER BY codigofamilia"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        DataReaderCatalogo = Comando.ExecuteReader()
        Do While DataReaderCatalogo.Read()
            ComboFamilia.Items.Add(Format(DataReaderCatalogo.Item(0), "00") & " - " & DataReaderCatalogo.Item(1).ToString)
        Loop
        DataReaderCatalogo.Close()
    End Sub

    Private Sub SeleccionarFamilia(ByVal Codigo As String)
        ComboFamilia.SelectedIndex = -1
        If Not IsNumeric(Codigo) Then Exit Sub
        For i As Integer = 0 To ComboFamilia.Items.Count - 1
            If ComboFamilia.Items(i).ToString.StartsWith(Format(CInt(Codigo), "00") & " - ") Then
                ComboFamilia.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub ComboIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIva.Click
        CargarIvas()
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarCatalogo()
        TextCodigo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    ' --------------------------------------------------------
    Sub ConfigurarGrid()
        Dim Anchos As ColumnaGrid()
        Dim Bucle As Integer

        ' Lectura de control de anchos y visión en tabla 'Grids'
        LeerCampos("Catalogo", Anchos)
        ElementosMenu = UBound(Anchos)
        For Bucle = 0 To ElementosMenu
            If Anchos(Bucle).CampoVisible Then
                DataGridCatalogo.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = Anchos(Bucle).AnchoCampo
            Else
                DataGridCatalogo.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = 0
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

        LeerCampos("Catalogo", Anchos)
        ElementosMenu = UBound(Anchos)
        For Bucle = 0 To ElementosMenu
            DataGridCatalogo.TableStyles(0).GridColumnStyles(Anchos(Bucle).NombreCampo.ToString).Width = 75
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
                If DataGridCatalogo.TableStyles(0).GridColumnStyles.Item(Bucle).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = DataGridCatalogo.TableStyles(0).GridColumnStyles.Item(Bucle).Width
                End If
                .NombreCampo = DataGridCatalogo.TableStyles(0).GridColumnStyles.Item(Bucle).MappingName
            End With
        Next
        GuardarCampos("Catalogo", Anchos)
    End Sub

    Public Sub GuardarCatalogo()
        Dim Resultado As String

        '   Buscar posibles errores antes de insertar
        Resultado = BuscarErrores()
        If Resultado <> "" Then
            MsgBox(Resultado)
            Exit Sub
        End If
        TextCodigo.Text = Trim(TextCodigo.Text)

        '   Buscar si el artículo ya existe
        Sql = "SELECT COUNT(codigoarticulo) FROM Catalogo2013 WHERE codigoarticulo=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        Dim Existe As Boolean = CInt(Comando.ExecuteScalar.ToString) = 1
        Comando.Parameters.Clear()

        Dim Valores As Object() = {TextArticulo.Text, TextDescripcion.Text, CodigoCombo(ComboFamilia), CInt(Numero(ComboIva.Text)), _
                                   Numero(TextAporteSergas.Text), Numero(TextAporteUsuario.Text), CInt(Numero(TextDuracion.Text)), _
                                   TextAdaptacion.Text, ComboTejidoPlano.Text}
        If Existe Then
            'Si ya existe, modificarlo (articulopropio no cambia)
            Sql = "UPDATE Catalogo2013 SET articulo=?, descripcion=?, codigofamilia=?, codigoiva=?, aportesergas=?, aporteusuario=?, " & _
                  "duracion=?, adaptacion=?, tejidoplano=? WHERE codigoarticulo=?"
            For Each Valor As Object In Valores
                Comando.Parameters.AddWithValue("?", Valor)
            Next
            Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        Else
            'Si no existe, insertarlo como artículo propio
            Sql = "INSERT INTO Catalogo2013 (codigoarticulo, articulo, descripcion, codigofamilia, codigoiva, aportesergas, aporteusuario, " & _
                  "duracion, adaptacion, tejidoplano, articulopropio) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, True)"
            Comando.Parameters.AddWithValue("?", TextCodigo.Text)
            For Each Valor As Object In Valores
                Comando.Parameters.AddWithValue("?", Valor)
            Next
        End If
        Comando.CommandText = Sql
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' A new article gets its technical sheet, with its name, as ImportarCatalogo does for the
        ' official ones: the sheet form and the Sergas lines only update it.
        If Not Existe Then CrearFichaTecnica()

        ' Actualizar datos grid
        CargarCatalogo()
    End Sub

    Private Sub CrearFichaTecnica()
        Sql = "SELECT COUNT(codigoarticulo) FROM FichaTecnica WHERE codigoarticulo=?"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        If Comando.ExecuteScalar = 0 Then
            Using Ficha As New RichTextBox
                Ficha.Text = TextArticulo.Text
                Comando.CommandText = "INSERT INTO FichaTecnica (codigoarticulo, fichatecnica) VALUES (?, ?)"
                Comando.Parameters.AddWithValue("?", Ficha.Rtf)
                Comando.ExecuteNonQuery()
            End Using
        End If
        Comando.Dispose()
    End Sub

    Public Sub EliminarCatalogo()
        Sql = "DELETE FROM Catalogo2013 WHERE codigoarticulo=? AND articulopropio=True"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", TextCodigo.Text)
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Actualizar datos grid
        CargarCatalogo()
    End Sub

    Private Sub BotonEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click
        If MsgBox("¿Desea dar de baja el artículo de código '" & TextCodigo.Text & "'?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If Not EsArticuloPropio() Then
                MsgBox("Sólo se pueden borrar los artículos propios. Los del catálogo oficial se sustituyen al importarlo.")
                Exit Sub
            End If
            EliminarCatalogo()
            MsgBox("Artículo dado de baja.")
            NuevoArticulo()
        End If
    End Sub

    ''' <summary>
    ''' Reads articulopropio from the table, not from the form.
    ''' </summary>
    Private Function EsArticuloPropio() As Boolean
        Sql = "SELECT COUNT(codigoarticulo) FROM Catalogo2013 WHERE codigoarticulo=? AND articulopropio=True"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("?", Trim(TextCodigo.Text))
        EsArticuloPropio = Comando.ExecuteScalar <> 0
        Comando.Dispose()
    End Function

    Private Function BuscarErrores() As String
        BuscarErrores = ""

        ' Nombre y código en blanco
        If Trim(TextCodigo.Text) = "" Or Trim(TextArticulo.Text) = "" Then
            BuscarErrores = "El código y el nombre del artículo no pueden estar en blanco."
        End If
    End Function

    ' Sales chart of the article shown (a Tag other than "True": the article is of the catalogue).
    Private Sub BotonEstadisticas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonEstadisticas.Click
        If Trim(TextCodigo.Text) = "" Then Exit Sub
        CodigoProductoActual = Trim(TextCodigo.Text)
        Dim FormEstadisticas As New Estadisticas
        FormEstadisticas.Tag = "Catalogo"
        FormEstadisticas.ShowDialog()
    End Sub

    ' Technical sheet of the article shown (FichaTecnica), in the sheet form's article mode.
    Private Sub BotonFicha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonFicha.Click
        If Trim(TextCodigo.Text) = "" Then Exit Sub
        UsoFichaTecnica = True
        Dim FormFicha As New FichaTecnicaProducto
        FormFicha.Tag = Trim(TextCodigo.Text)
        FormFicha.ShowDialog()
    End Sub

    ' Proceso al cerrar una ventana
    Private Sub Catalogo_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        VentanasAbiertas = VentanasAbiertas And Not 32768L
    End Sub

    Private Sub DataGridCatalogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridCatalogo.Click
        ClickGrid()
    End Sub

    Private Sub DataGridCatalogo_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridCatalogo.CurrentCellChanged
        ClickGrid()
    End Sub

    ' Proceso al hacer click en el grid
    Private Sub ClickGrid()
        Dim Fila As Integer = DataGridCatalogo.CurrentRowIndex
        If Fila <> -1 Then
            ' Column indexes follow the GridColumnStyles order of TablaCatalogo.
            TextCodigo.Text = DataGridCatalogo.Item(Fila, 0).ToString
            TextArticulo.Text = DataGridCatalogo.Item(Fila, 1).ToString
            SeleccionarFamilia(DataGridCatalogo.Item(Fila, 2).ToString)
            ComboIva.Text = DataGridCatalogo.Item(Fila, 3).ToString
            TextAporteSergas.Text = DataGridCatalogo.Item(Fila, 4).ToString
            TextAporteUsuario.Text = DataGridCatalogo.Item(Fila, 5).ToString
            TextDuracion.Text = DataGridCatalogo.Item(Fila, 6).ToString
            ComboTejidoPlano.Text = DataGridCatalogo.Item(Fila, 7).ToString
            CheckPropio.Checked = ChequearCampo(DataGridCatalogo.Item(Fila, 8).ToString)
            TextDescripcion.Text = DataGridCatalogo.Item(Fila, 9).ToString
            TextAdaptacion.Text = DataGridCatalogo.Item(Fila, 10).ToString
        End If
    End Sub
    ' Fin proceso al hacer click en el grid

    Private Sub TextCampoBuscado_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextCampoBuscado.KeyUp
        If Len(TextCampoBuscado.Text) > 3 Then
            VerTodos = False
            CargarCatalogo()
        ElseIf VerTodos = False Then
            ' Al borrar el filtro de búsqueda, se recupera la vista general
            CargarCatalogo()
        End If
    End Sub

    ' Enter moves to the next box, in the order of the form.
    Private Sub Campo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigo.KeyPress, _
            TextArticulo.KeyPress, ComboFamilia.KeyPress, ComboIva.KeyPress, TextAporteSergas.KeyPress, TextAporteUsuario.KeyPress, _
            TextDuracion.KeyPress, ComboTejidoPlano.KeyPress, TextAdaptacion.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.SelectNextControl(CType(sender, Control), True, True, False, True)
            e.Handled = True
        End If
    End Sub
End Class
