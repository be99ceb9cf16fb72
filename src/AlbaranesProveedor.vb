Imports System.Data.OleDb

''' <summary>
''' Albaranes y facturas de proveedores (Compras > Albaranes). Cabecera en CabeceraAlbaranProveedor,
''' con numeracion (texto) de clave, y líneas en LineasAlbaranProveedor unidas por numeracion. Las
''' líneas de artículos con recuento suman sus unidades a stockactual; borrarlas o cambiarlas las
''' quita. El precio de las líneas lleva el IVA incluido, como en Albaranes.
''' </summary>
Public Class AlbaranesProveedor

    Dim Sql As String
    Dim Comando As OleDbCommand
    Dim DataReaderAlbaranes As OleDbDataReader
    Dim DataAdapterAlbaranes As OleDbDataAdapter

    Dim ElementosMenu As Integer
    Dim ElementosMenuLineas As Integer

    ' Índice de la línea que se muestra; -1 es una línea nueva.
    Dim IndiceGeneralLinea As Long

    ' Mientras se vuelven a enlazar los grids, sus cambios de celda no rellenan los campos.
    Dim Cargando As Boolean

    Private Sub AlbaranesProveedor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Con la marca, los cambios de mes y año no recargan la lista hasta el final.
        Me.Tag = "NOCARGAR"

        TextAño.Text = Today.Year.ToString
        ' SelectedIndex empieza en 0, así que enero es 0.
        ComboMes.SelectedIndex = Today.Month - 1

        ' Los combos se llenan antes de NuevoAlbaran, que elige la primera forma de pago.
        CargarIvas()
        CargarFormasPago()
        NuevoAlbaran()
        CargarAlbaranes()
        ConfigurarGrid()

        Me.Tag = ""
    End Sub

    Private Sub CargarIvas()
        ComboIva.Items.Clear()

        Sql = "SELECT * FROM Iva"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderAlbaranes = Comando.ExecuteReader

        While DataReaderAlbaranes.Read
            ComboIva.Items.Add(DataReaderAlbaranes(0))
        End While
        DataReaderAlbaranes.Close()
    End Sub

    Private Sub CargarFormasPago()
        ComboFormaPago.Items.Clear()

        Sql = "SELECT * FROM FormaPago"
        Comando = New OleDbCommand(Sql, ConexionSql)
        DataReaderAlbaranes = Comando.ExecuteReader

        While DataReaderAlbaranes.Read
            ComboFormaPago.Items.Add(DataReaderAlbaranes(0))
        End While
        DataReaderAlbaranes.Close()
    End Sub

    ''' <summary>
    ''' Albaranes con fecha de albarán en el mes y año elegidos, con el nombre del proveedor.
    ''' </summary>
    Private Sub CargarAlbaranes()
        Dim TablaAlbaranes As DataSet = New DataSet()
        Dim FechaInicio As Date = New Date(CInt(TextAño.Text), ComboMes.SelectedIndex + 1, 1)

        Me.Cursor = Cursors.WaitCursor

        Sql = "SELECT CabeceraAlbaranProveedor.*, Proveedores.nombre FROM CabeceraAlbaranProveedor LEFT JOIN Proveedores ON" & _
              " (CabeceraAlbaranProveedor.codigoproveedor=Proveedores.codigoproveedor)" & _
              " WHERE fechaalbaran BETWEEN ? AND ? ORDER BY fechaalbaran, numeracion"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@inicio", FechaInicio)
        Comando.Parameters.AddWithValue("@fin", FechaInicio.AddMonths(1).AddDays(-1))

        DataAdapterAlbaranes = New OleDbDataAdapter
        ' El nombre de la tabla tiene que ser el MappingName de TablaAlbaranes.
        DataAdapterAlbaranes.TableMappings.Add("Table", "TablaAlbaranes")
        DataAdapterAlbaranes.SelectCommand = Comando
        DataAdapterAlbaranes.Fill(TablaAlbaranes)

        Cargando = True
        DataGridAlbaranes.SetDataBinding(TablaAlbaranes, "TablaAlbaranes")
        Cargando = False

        TablaAlbaranes.Dispose()

        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Líneas del albarán mostrado y sus importes en la barra de estado, calculados como los de
    ''' Albaranes: el precio lleva el IVA, así que a 21 % un total de 121 es base 100 e IVA 21.
    ''' </summary>
    Private Sub CargarLineas()
        Dim TablaLineas As DataSet = New DataSet()

        Me.Cursor = Cursors.WaitCursor

        BarraEstado.Panels(1).Text = "BASE: " & ImporteLineas("unidades*precio*(1-descuento/100.0)/(1+codigoiva/100.0)")
        BarraEstado.Panels(2).Text = "IVA: " & ImporteLineas("unidades*precio*(1-descuento/100.0)*codigoiva/(codigoiva+100.0)")
        BarraEstado.Panels(3).Text = "TOTAL: " & ImporteLineas("unidades*precio*(1-descuento/100.0)")

        Sql = "SELECT * FROM LineasAlbaranProveedor WHERE numeracion=? ORDER BY indice"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)

        DataAdapterAlbaranes = New OleDbDataAdapter
        DataAdapterAlbaranes.TableMappings.Add("Table", "TablaLineas")
        DataAdapterAlbaranes.SelectCommand = Comando
        DataAdapterAlbaranes.Fill(TablaLineas)

        Cargando = True
        DataGridLineas.SetDataBinding(TablaLineas, "TablaLineas")
        Cargando = False

        TablaLineas.Dispose()

        ' Después de cada recarga, lo siguiente que se teclea es una línea nueva.
        NuevaLinea()

        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Suma de una expresión sobre las líneas del albarán mostrado, con dos decimales; sin líneas
    ''' la suma es nula y devuelve "0".
    ''' </summary>
    Private Function ImporteLineas(ByVal Expresion As String) As String
        Sql = "SELECT SUM(" & Expresion & ") FROM LineasAlbaranProveedor WHERE numeracion=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)

        Dim Suma As Object = Comando.ExecuteScalar()
        If IsNumeric(Suma) Then
            ImporteLineas = Format(CDbl(Suma), "0.00")
        Else
            ImporteLineas = "0"
        End If
    End Function

    Private Sub NuevoAlbaran()
        ' El número solo se teclea en un albarán nuevo; el de uno grabado no se cambia.
        TextNumeracion.Text = ""
        TextNumeracion.Enabled = True
        TextFecha.Text = Format(Now.Date, "dd/MM/yyyy")
        TextCodigoProveedor.Text = ""
        LabelNombre.Text = ""
        TextFactura.Text = ""
        TextFechaFactura.Text = ""
        TextMiFactura.Text = ""
        TextMiFechaFactura.Text = ""
        ' Falla con FormaPago vacía, así que CargarFormasPago tiene que ir antes.
        ComboFormaPago.SelectedIndex = 0
        TextDetalles.Text = ""

        BarraEstado.Panels(0).Text = "STOCK: 0"
        BarraEstado.Panels(1).Text = "BASE: 0"
        BarraEstado.Panels(2).Text = "IVA: 0"
        BarraEstado.Panels(3).Text = "TOTAL: 0"

        Cargando = True
        DataGridLineas.SetDataBinding(Nothing, "")
        Cargando = False

        NuevaLinea()

        ' Las líneas se habilitan cuando la cabecera está grabada.
        GrupoLineas.Enabled = False
    End Sub

    Private Sub NuevaLinea()
        IndiceGeneralLinea = -1

        TextCodigoArticulo.Text = ""
        TextCodigoArticulo.Enabled = True
        TextArticulo.Text = ""
        TextUnidades.Text = "1"
        TextPrecio.Text = "0"
        TextDescuento.Text = "0"
        ComboIva.Text = IvaUsado.ToString
    End Sub

    ''' <summary>
    ''' Muestra un albarán grabado con sus líneas.
    ''' </summary>
    Private Sub CargarAlbaran(ByVal Numeracion As String)
        Sql = "SELECT CabeceraAlbaranProveedor.*, Proveedores.nombre FROM CabeceraAlbaranProveedor LEFT JOIN Proveedores ON" & _
              " (CabeceraAlbaranProveedor.codigoproveedor=Proveedores.codigoproveedor) WHERE numeracion=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@numeracion", Numeracion)
        DataReaderAlbaranes = Comando.ExecuteReader

        If DataReaderAlbaranes.Read Then
            TextNumeracion.Text = DataReaderAlbaranes("numeracion").ToString
            TextNumeracion.Enabled = False
            TextFecha.Text = FechaTexto(DataReaderAlbaranes("fechaalbaran"))
            TextCodigoProveedor.Text = DataReaderAlbaranes("codigoproveedor").ToString
            LabelNombre.Text = DataReaderAlbaranes("nombre").ToString
            TextFactura.Text = DataReaderAlbaranes("factura").ToString
            TextFechaFactura.Text = FechaTexto(DataReaderAlbaranes("fechafactura"))
            TextMiFactura.Text = DataReaderAlbaranes("mifactura").ToString
            TextMiFechaFactura.Text = FechaTexto(DataReaderAlbaranes("mifechafactura"))
            ComboFormaPago.Text = DataReaderAlbaranes("codigopago").ToString
            TextDetalles.Text = DataReaderAlbaranes("detalles").ToString
        End If
        DataReaderAlbaranes.Close()

        GrupoLineas.Enabled = True
        CargarLineas()
    End Sub

    ''' <summary>
    ''' Fecha de la base de datos como dd/MM/yyyy; nula o 01/01/1900 (sin fecha) da "".
    ''' </summary>
    Private Function FechaTexto(ByVal Fecha As Object) As String
        If IsDBNull(Fecha) OrElse CDate(Fecha).Year = 1900 Then
            FechaTexto = ""
        Else
            FechaTexto = Format(CDate(Fecha), "dd/MM/yyyy")
        End If
    End Function

    ''' <summary>
    ''' Fecha tecleada para la base de datos; vacía se graba como 01/01/1900, como en Albaranes.
    ''' </summary>
    Private Function FechaGrabada(ByVal Texto As String) As Date
        If IsDate(Texto) Then
            FechaGrabada = CDate(Texto).Date
        Else
            FechaGrabada = #1/1/1900#
        End If
    End Function

    Private Sub BotonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevo.Click
        NuevoAlbaran()
        TextNumeracion.Focus()
    End Sub

    Private Sub BotonGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonGrabar.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarAlbaran()
        Me.Cursor = Cursors.Arrow
    End Sub

    Public Sub GuardarAlbaran()
        Dim Mensaje As String = BuscarErrores()

        If Mensaje <> "" Then
            MsgBox(Mensaje)
            Exit Sub
        End If

        Sql = "SELECT COUNT(numeracion) FROM CabeceraAlbaranProveedor WHERE numeracion=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)

        ' El UPDATE y el INSERT llevan los parámetros en el mismo orden, con numeracion al final.
        If CInt(Comando.ExecuteScalar().ToString) = 1 Then
            Sql = "UPDATE CabeceraAlbaranProveedor SET codigoproveedor=?, factura=?, fechafactura=?, mifactura=?, mifechafactura=?, fechaalbaran=?, codigopago=?, detalles=? WHERE numeracion=?"
        Else
            Sql = "INSERT INTO CabeceraAlbaranProveedor (codigoproveedor, factura, fechafactura, mifactura, mifechafactura, fechaalbaran, codigopago, detalles, numeracion)" & _
                  " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
        End If
        Comando.CommandText = Sql
        Comando.Parameters.Clear()
        Comando.Parameters.AddWithValue("@codigoproveedor", CLng(TextCodigoProveedor.Text))
        Comando.Parameters.AddWithValue("@factura", TextFactura.Text)
        Comando.Parameters.AddWithValue("@fechafactura", FechaGrabada(TextFechaFactura.Text))
        Comando.Parameters.AddWithValue("@mifactura", TextMiFactura.Text)
        Comando.Parameters.AddWithValue("@mifechafactura", FechaGrabada(TextMiFechaFactura.Text))
        Comando.Parameters.AddWithValue("@fechaalbaran", FechaGrabada(TextFecha.Text))
        Comando.Parameters.AddWithValue("@codigopago", ComboFormaPago.Text)
        Comando.Parameters.AddWithValue("@detalles", TextDetalles.Text)
        Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)
        Comando.ExecuteNonQuery()

        TextNumeracion.Enabled = False
        GrupoLineas.Enabled = True

        CargarAlbaranes()
    End Sub

    Private Function BuscarErrores() As String
        BuscarErrores = ""

        If Trim(TextNumeracion.Text) = "" Then
            BuscarErrores = "El número de albarán no puede estar en blanco."
            Exit Function
        End If

        ' Un número tecleado en un albarán nuevo no puede ser el de otro ya grabado.
        If TextNumeracion.Enabled Then
            Sql = "SELECT COUNT(numeracion) FROM CabeceraAlbaranProveedor WHERE numeracion=?"
            Comando = New OleDbCommand(Sql, ConexionSql)
            Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)
            If CInt(Comando.ExecuteScalar().ToString) <> 0 Then
                BuscarErrores = "Ya existe el albarán nº '" & TextNumeracion.Text & "'."
                Exit Function
            End If
        End If

        If NombreProveedor(TextCodigoProveedor.Text) = "" Then
            BuscarErrores = "No existe proveedor con el código '" & TextCodigoProveedor.Text & "'."
        ElseIf Not IsDate(TextFecha.Text) Then
            BuscarErrores = "La fecha del albarán no es correcta."
        ElseIf (TextFechaFactura.Text <> "" And Not IsDate(TextFechaFactura.Text)) Or (TextMiFechaFactura.Text <> "" And Not IsDate(TextMiFechaFactura.Text)) Then
            BuscarErrores = "La fecha de la factura no es correcta."
        End If
    End Function

    ''' <summary>
    ''' Nombre del proveedor de ese código, o "" si el código no es un número o no existe.
    ''' </summary>
    Private Function NombreProveedor(ByVal Codigo As String) As String
        NombreProveedor = ""
        If Not IsNumeric(Codigo) Then Exit Function

        Sql = "SELECT nombre FROM Proveedores WHERE codigoproveedor=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@codigoproveedor", CLng(Codigo))
        NombreProveedor = If(Comando.ExecuteScalar(), "").ToString
    End Function

    Private Sub BotonEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonEliminar.Click
        ' Solo se elimina un albarán grabado.
        If TextNumeracion.Enabled Then Exit Sub

        If MsgBox("¿Desea eliminar el albarán nº '" & TextNumeracion.Text & "' y sus líneas?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            EliminarAlbaran()
        End If
    End Sub

    ''' <summary>
    ''' Borra el albarán mostrado y sus líneas. Antes quita del stock las unidades de cada línea.
    ''' </summary>
    Public Sub EliminarAlbaran()
        Dim Indices As New List(Of Long)
        Dim Codigos As New List(Of String)
        Dim Unidades As New List(Of Double)

        ' Las líneas se leen primero, y el stock se ajusta con el lector ya cerrado.
        Sql = "SELECT indice, codigoarticulo, unidades FROM LineasAlbaranProveedor WHERE numeracion=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)
        DataReaderAlbaranes = Comando.ExecuteReader
        While DataReaderAlbaranes.Read
            Indices.Add(CLng(DataReaderAlbaranes("indice")))
            Codigos.Add(DataReaderAlbaranes("codigoarticulo").ToString)
            Unidades.Add(CDbl(DataReaderAlbaranes("unidades")))
        End While
        DataReaderAlbaranes.Close()

        For i As Integer = 0 To Indices.Count - 1
            IndiceGeneralLinea = Indices(i)
            ActualizarStock(0, Codigos(i))
            LogRegistro("R", "E", Val(TextNumeracion.Text), IndiceGeneralLinea, Codigos(i), Unidades(i), DevolverStock(Codigos(i)), DevolverStockTotal())
        Next

        ' Las líneas se borran antes que la cabecera.
        Sql = "DELETE FROM LineasAlbaranProveedor WHERE numeracion=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)
        Comando.ExecuteNonQuery()

        Sql = "DELETE FROM CabeceraAlbaranProveedor WHERE numeracion=?"
        Comando.CommandText = Sql
        Comando.ExecuteNonQuery()

        NuevoAlbaran()
        CargarAlbaranes()
    End Sub

    Private Sub BotonNuevaLinea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonNuevaLinea.Click
        NuevaLinea()
        TextCodigoArticulo.Focus()
    End Sub

    Private Sub BotonGrabarLinea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonGrabarLinea.Click
        Me.Cursor = Cursors.WaitCursor
        GuardarLinea()
        TextCodigoArticulo.Focus()
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Graba la línea mostrada: UPDATE si ya existe, INSERT si es nueva. El stock se ajusta antes,
    ''' porque ActualizarStock lee las unidades que la línea tenía grabadas.
    ''' </summary>
    Public Sub GuardarLinea()
        Dim Mensaje As String = BuscarErroresLineas()

        If Mensaje <> "" Then
            MsgBox(Mensaje)
            Exit Sub
        End If

        Sql = "SELECT COUNT(indice) FROM LineasAlbaranProveedor WHERE indice=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@indice", IndiceGeneralLinea)

        If CInt(Comando.ExecuteScalar().ToString) = 1 Then
            ActualizarStock(CDbl(TextUnidades.Text), TextCodigoArticulo.Text)

            Sql = "UPDATE LineasAlbaranProveedor SET articulo=?, unidades=?, precio=?, descuento=?, codigoiva=? WHERE indice=?"
            Comando.CommandText = Sql
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@articulo", TextArticulo.Text)
            Comando.Parameters.AddWithValue("@unidades", CDbl(TextUnidades.Text))
            Comando.Parameters.AddWithValue("@precio", CDbl(TextPrecio.Text))
            Comando.Parameters.AddWithValue("@descuento", CByte(TextDescuento.Text))
            Comando.Parameters.AddWithValue("@codigoiva", CByte(ComboIva.Text))
            Comando.Parameters.AddWithValue("@indice", IndiceGeneralLinea)
            Comando.ExecuteNonQuery()

            LogRegistro("R", "M", Val(TextNumeracion.Text), IndiceGeneralLinea, TextCodigoArticulo.Text, CDbl(TextUnidades.Text), DevolverStock(TextCodigoArticulo.Text), DevolverStockTotal())
        Else
            ' Una línea nueva guarda el código del artículo, aunque se haya tecleado otro de sus códigos.
            TextCodigoArticulo.Text = CodigoArticuloGuardado(TextCodigoArticulo.Text)
            ActualizarStock(CDbl(TextUnidades.Text), TextCodigoArticulo.Text)

            Sql = "INSERT INTO LineasAlbaranProveedor (numeracion, codigoarticulo, articulo, unidades, precio, descuento, codigoiva) VALUES (?, ?, ?, ?, ?, ?, ?)"
            Comando.CommandText = Sql
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@numeracion", TextNumeracion.Text)
            Comando.Parameters.AddWithValue("@codigoarticulo", TextCodigoArticulo.Text)
            Comando.Parameters.AddWithValue("@articulo", TextArticulo.Text)
            Comando.Parameters.AddWithValue("@unidades", CDbl(TextUnidades.Text))
            Comando.Parameters.AddWithValue("@precio", CDbl(TextPrecio.Text))
            Comando.Parameters.AddWithValue("@descuento", CByte(TextDescuento.Text))
            Comando.Parameters.AddWithValue("@codigoiva", CByte(ComboIva.Text))
            Comando.ExecuteNonQuery()

            ' Índice de línea 0, como en Albaranes, porque el de la línea nueva no se ha leído.
            LogRegistro("R", "A", Val(TextNumeracion.Text), 0, TextCodigoArticulo.Text, CDbl(TextUnidades.Text), DevolverStock(TextCodigoArticulo.Text), DevolverStockTotal())
        End If

        CargarLineas()
    End Sub

    Private Function BuscarErroresLineas() As String
        BuscarErroresLineas = ""

        If CodigoArticuloGuardado(TextCodigoArticulo.Text) = "" Then
            BuscarErroresLineas = "El artículo " & TextCodigoArticulo.Text & " no se encuentra en la base de datos."
        ElseIf Not IsNumeric(TextUnidades.Text) Or Not IsNumeric(TextPrecio.Text) Then
            BuscarErroresLineas = "Las unidades y el precio tienen que ser números."
        ElseIf Not IsNumeric(TextDescuento.Text) OrElse CDbl(TextDescuento.Text) < 0 OrElse CDbl(TextDescuento.Text) > 99 Then
            BuscarErroresLineas = "El descuento tiene que ser un número de 0 a 99."
        ElseIf Not IsNumeric(ComboIva.Text) Then
            BuscarErroresLineas = "El IVA tiene que ser un número."
        End If
    End Function

    ''' <summary>
    ''' Código de artículo guardado para un código tecleado, buscado como en Module1: el código con
    ''' ceros a la izquierda en codigoarticulo, o el tecleado en codigo1 a codigo3. "" si no existe.
    ''' </summary>
    Private Function CodigoArticuloGuardado(ByVal Valor As String) As String
        Sql = "SELECT codigoarticulo FROM Articulos WHERE codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@codigo", CodigoArticuloFormateado(Valor))
        Comando.Parameters.AddWithValue("@codigo1", Valor)
        Comando.Parameters.AddWithValue("@codigo2", Valor)
        Comando.Parameters.AddWithValue("@codigo3", Valor)
        CodigoArticuloGuardado = If(Comando.ExecuteScalar(), "").ToString
    End Function

    ''' <summary>
    ''' Rellena la línea con el artículo de ese código: descripción, IVA y precio de compra.
    ''' </summary>
    Private Sub BuscarArticulo(ByVal Valor As String)
        Sql = "SELECT * FROM Articulos WHERE codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@codigo", CodigoArticuloFormateado(Valor))
        Comando.Parameters.AddWithValue("@codigo1", Valor)
        Comando.Parameters.AddWithValue("@codigo2", Valor)
        Comando.Parameters.AddWithValue("@codigo3", Valor)
        DataReaderAlbaranes = Comando.ExecuteReader

        If DataReaderAlbaranes.Read() Then
            TextCodigoArticulo.Text = DataReaderAlbaranes("codigoarticulo").ToString
            TextArticulo.Text = DataReaderAlbaranes("articulo").ToString
            ComboIva.Text = DataReaderAlbaranes("codigoiva").ToString
            TextPrecio.Text = Format(DataReaderAlbaranes("preciocompra"), "0.0000")
            TextUnidades.Text = "1"
            BarraEstado.Panels(0).Text = "STOCK: " & DataReaderAlbaranes("stockactual")
            DataReaderAlbaranes.Close()
        Else
            DataReaderAlbaranes.Close()
            MsgBox("No se ha encontrado el artículo.")
        End If
    End Sub

    ''' <summary>
    ''' Las compras suman al stock, al revés que Albaranes.ActualizarStock: stock nuevo = stock +
    ''' unidades nuevas - unidades que la línea tenía grabadas. Con 0 unidades devuelve las de la
    ''' línea. Solo cambia artículos con recuento.
    ''' </summary>
    Private Sub ActualizarStock(ByVal UnidadesNuevas As Double, ByVal Codigo As String)
        Dim Cmd As OleDbCommand
        Dim StockNuevo As Double

        If ContarCodigos(Codigo, False, True) = 0 Then Exit Sub

        StockNuevo = DevolverStock(Codigo) + UnidadesNuevas

        Cmd = New OleDbCommand
        Cmd.Connection = ConexionSql
        If IndiceGeneralLinea >= 0 Then
            Cmd.CommandText = "SELECT unidades FROM LineasAlbaranProveedor WHERE indice=?"
            Cmd.Parameters.AddWithValue("@indice", IndiceGeneralLinea)
            StockNuevo = StockNuevo - CDbl(Cmd.ExecuteScalar())
            Cmd.Parameters.Clear()
        End If

        Cmd.CommandText = "UPDATE Articulos SET stockactual=? WHERE (codigoarticulo=? OR codigo1=? OR codigo2=? OR codigo3=?) AND recuento=true"
        Cmd.Parameters.AddWithValue("@stockactual", StockNuevo)
        Cmd.Parameters.AddWithValue("@codigo", CodigoArticuloFormateado(Codigo))
        Cmd.Parameters.AddWithValue("@codigo1", Codigo)
        Cmd.Parameters.AddWithValue("@codigo2", Codigo)
        Cmd.Parameters.AddWithValue("@codigo3", Codigo)
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        BarraEstado.Panels(0).Text = "STOCK: " & StockNuevo
    End Sub

    Private Sub BotonEliminarLinea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonEliminarLinea.Click
        ' -1 es que no hay línea elegida.
        If IndiceGeneralLinea = -1 Then Exit Sub

        ' Las unidades salen del stock antes de borrar la línea, que es de donde se leen.
        ActualizarStock(0, TextCodigoArticulo.Text)

        Sql = "DELETE FROM LineasAlbaranProveedor WHERE indice=?"
        Comando = New OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@indice", IndiceGeneralLinea)
        Comando.ExecuteNonQuery()

        LogRegistro("R", "E", Val(TextNumeracion.Text), IndiceGeneralLinea, TextCodigoArticulo.Text, CDbl(TextUnidades.Text), DevolverStock(TextCodigoArticulo.Text), DevolverStockTotal())
        CargarLineas()
    End Sub

    Private Sub ClickGrid()
        If Cargando Or DataGridAlbaranes.CurrentRowIndex = -1 Then Exit Sub

        ' La columna 0 es numeracion.
        CargarAlbaran(DataGridAlbaranes(DataGridAlbaranes.CurrentRowIndex, 0).ToString)
    End Sub

    Private Sub ClickGridLineas()
        If Cargando Or DataGridLineas.CurrentRowIndex = -1 Then Exit Sub

        ' Las columnas van en el orden de TablaLineas: indice, numeracion, codigoarticulo, articulo,
        ' unidades, precio, descuento, codigoiva. El código de una línea grabada no se cambia.
        IndiceGeneralLinea = CLng(DataGridLineas(DataGridLineas.CurrentRowIndex, 0))
        TextCodigoArticulo.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 2).ToString
        TextCodigoArticulo.Enabled = False
        TextArticulo.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 3).ToString
        TextUnidades.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 4).ToString
        TextPrecio.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 5).ToString
        TextDescuento.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 6).ToString
        ComboIva.Text = DataGridLineas(DataGridLineas.CurrentRowIndex, 7).ToString

        BarraEstado.Panels(0).Text = "STOCK: " & DevolverStock(TextCodigoArticulo.Text)
    End Sub

    Private Sub DataGridAlbaranes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridAlbaranes.Click
        ClickGrid()
    End Sub

    Private Sub DataGridAlbaranes_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridAlbaranes.CurrentCellChanged
        ClickGrid()
    End Sub

    Private Sub DataGridLineas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridLineas.Click
        ClickGridLineas()
    End Sub

    Private Sub DataGridLineas_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridLineas.CurrentCellChanged
        ClickGridLineas()
    End Sub

    Private Sub ComboMes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMes.SelectedIndexChanged
        If Me.Tag.ToString <> "NOCARGAR" Then CargarAlbaranes()
    End Sub

    Private Sub TextAño_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAño.TextChanged
        ' Mientras se teclea el año, un texto que no es un año no recarga la lista.
        If Me.Tag.ToString <> "NOCARGAR" And IsNumeric(TextAño.Text) AndAlso CInt(TextAño.Text) >= 1 AndAlso CInt(TextAño.Text) <= 9999 Then CargarAlbaranes()
    End Sub

    Private Sub BotonBuscarProveedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonBuscarProveedor.Click
        Dim Buscando As Buscar

        Busqueda = 2
        Buscando = New Buscar
        Buscando.ShowDialog()

        ' Buscar deja -1 cuando se cierra sin elegir un proveedor.
        If DevolucionBusqueda <> -1 Then
            TextCodigoProveedor.Text = DevolucionBusqueda
            LabelNombre.Text = NombreProveedor(TextCodigoProveedor.Text)
        End If

        TextFactura.Focus()
    End Sub

    Private Sub BotonBuscarArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonBuscarArticulo.Click
        Dim Buscando As Buscar

        Busqueda = 1
        CodigoBuscado = "Nohacernada"
        Buscando = New Buscar
        Buscando.ShowDialog()

        ' CodigoBuscado sigue con la marca cuando se cierra sin elegir un artículo.
        If CodigoBuscado <> "Nohacernada" Then
            BuscarArticulo(CodigoBuscado)
        End If

        TextArticulo.Focus()
    End Sub

    Private Sub TextCodigoProveedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigoProveedor.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                LabelNombre.Text = NombreProveedor(TextCodigoProveedor.Text)
                If LabelNombre.Text <> "" Then
                    TextFactura.Focus()
                ElseIf TextCodigoProveedor.Text = "" Then
                    BotonBuscarProveedor.Focus()
                Else
                    MsgBox("No existe proveedor con ese código.")
                End If
        End Select
    End Sub

    Private Sub TextCodigoArticulo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextCodigoArticulo.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                If TextCodigoArticulo.Text <> "" Then
                    BuscarArticulo(TextCodigoArticulo.Text)
                    TextArticulo.Focus()
                Else
                    BotonBuscarArticulo.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter pasa al campo siguiente en el resto de los campos.
    ''' </summary>
    Private Sub Campos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextNumeracion.KeyPress, TextFecha.KeyPress, _
            TextFactura.KeyPress, TextFechaFactura.KeyPress, TextMiFactura.KeyPress, TextMiFechaFactura.KeyPress, ComboFormaPago.KeyPress, TextDetalles.KeyPress, _
            TextArticulo.KeyPress, TextUnidades.KeyPress, TextPrecio.KeyPress, TextDescuento.KeyPress, ComboIva.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
                If sender Is TextDetalles Then
                    BotonGrabar.Focus()
                ElseIf sender Is ComboIva Then
                    BotonGrabarLinea.Focus()
                Else
                    Me.SelectNextControl(CType(sender, Control), True, True, True, True)
                End If
        End Select
    End Sub

    Public Sub ConfigurarGrid()
        Dim Campos() As ColumnaGrid
        Dim CamposLineas() As ColumnaGrid
        Dim i As Integer

        ' Las columnas se buscan por su nombre guardado, que tiene que ser un MappingName del grid.
        LeerCampos("CabeceraAlbaranProveedor", Campos)
        ElementosMenu = UBound(Campos)
        For i = 0 To ElementosMenu
            If Campos(i).CampoVisible.Equals(True) Then
                DataGridAlbaranes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString()).Width = Campos(i).AnchoCampo
            Else
                DataGridAlbaranes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString()).Width = 0
            End If
        Next

        LeerCampos("LineasAlbaranProveedor", CamposLineas)
        ElementosMenuLineas = UBound(CamposLineas)
        For i = 0 To ElementosMenuLineas
            If CamposLineas(i).CampoVisible.Equals(True) Then
                DataGridLineas.TableStyles(0).GridColumnStyles(CamposLineas(i).NombreCampo.ToString()).Width = CamposLineas(i).AnchoCampo
            Else
                DataGridLineas.TableStyles(0).GridColumnStyles(CamposLineas(i).NombreCampo.ToString()).Width = 0
            End If
        Next
    End Sub

    Private Sub MenuAnchoPorDefecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefecto.Click
        Dim Campos() As ColumnaGrid

        LeerCampos("CabeceraAlbaranProveedor", Campos)
        ElementosMenu = UBound(Campos)
        For i As Integer = 0 To ElementosMenu
            DataGridAlbaranes.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString).Width = 75
        Next
    End Sub

    Private Sub MenuAnchoPorDefectoLineas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnchoPorDefectoLineas.Click
        Dim Campos() As ColumnaGrid

        LeerCampos("LineasAlbaranProveedor", Campos)
        ElementosMenuLineas = UBound(Campos)
        For i As Integer = 0 To ElementosMenuLineas
            DataGridLineas.TableStyles(0).GridColumnStyles(Campos(i).NombreCampo.ToString).Width = 75
        Next
    End Sub

    Private Sub MenuGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardar.Click
        GuardarCampos("CabeceraAlbaranProveedor", AnchosGrid(DataGridAlbaranes, ElementosMenu))
    End Sub

    Private Sub MenuGuardarLineas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGuardarLineas.Click
        GuardarCampos("LineasAlbaranProveedor", AnchosGrid(DataGridLineas, ElementosMenuLineas))
    End Sub

    ''' <summary>
    ''' Anchos de las columnas 0 a Elementos de un grid, para GuardarCampos. Una columna de menos de
    ''' 10 puntos se guarda oculta con ancho 0.
    ''' </summary>
    Private Function AnchosGrid(ByVal Grid As DataGrid, ByVal Elementos As Integer) As ColumnaGrid()
        Dim Campos() As ColumnaGrid

        ReDim Campos(Elementos)
        For i As Integer = 0 To Elementos
            With Campos(i)
                If Grid.TableStyles(0).GridColumnStyles(i).Width < 10 Then
                    .CampoVisible = False
                    .AnchoCampo = 0
                Else
                    .CampoVisible = True
                    .AnchoCampo = Grid.TableStyles(0).GridColumnStyles(i).Width
                End If
                .NombreCampo = Grid.TableStyles(0).GridColumnStyles(i).MappingName
            End With
        Next

        Return Campos
    End Function

    Private Sub AlbaranesProveedor_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Ventana cerrada: se borra el bit 2048 y se dejan los demás.
        VentanasAbiertas = VentanasAbiertas And Not 2048L
    End Sub

End Class
