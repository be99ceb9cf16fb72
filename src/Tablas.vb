Imports System.Data.OleDb

''' <summary>
''' Definiciones de las tablas de Ortopedias.accdb y de los anchos por defecto de los grids, con el
''' código que crea las tablas que faltan, añade las columnas que faltan y escribe las filas de
''' Grids. MDIGestion.ActualizarTablas y RegenerarTablas trabajan con estas definiciones.
''' Todo va por ConexionSql, que tiene que estar abierta.
''' </summary>
Module Tablas

    ' Tabla o grid que se está definiendo, y lista de las ya definidas.
    Private TablaActual As ListaTablas
    Private TablasDefinidas As List(Of ListaTablas)

    ''' <summary>
    ''' Una tabla por entrada. En CamposTabla: Campo = nombre, Tipo = tipo Access (LONG, SHORT, BYTE,
    ''' DOUBLE, CURRENCY, TEXT, MEMO, YESNO, DATETIME), Ancho = tamaño del TEXT, Autom = autonumérico,
    ''' Clave = clave primaria, Nulo = "NOT NULL" o "NULL", Valor = valor por defecto (Nothing si no
    ''' tiene), Posicion = orden de la columna (desde 1), Actualizado = creada o añadida en esta pasada.
    ''' El orden de las columnas importa donde el programa lee por posición: Iva (codigoiva primero),
    ''' FormaPago (codigopago primero), Medicos (codigomedico, medico) y Grids (Tabla, Campo, Ancho,
    ''' Visible).
    ''' </summary>
    Public Function DefinicionTablas() As ListaTablas()
        TablasDefinidas = New List(Of ListaTablas)

        NuevaTabla("Areas")
        Campo("codigoarea", "BYTE", Clave:=True)
        Campo("area", "TEXT(255)")
        Campo("direccionprovincial", "TEXT(255)")
        Campo("datos", "TEXT(255)")
        Campo("datos2", "TEXT(255)")
        Campo("direccion", "TEXT(255)")
        Campo("poblacion", "TEXT(255)")
        Campo("cp", "TEXT(5)")
        Campo("provincia", "TEXT(50)")
        Campo("cif", "TEXT(20)")
        Campo("activa", "YESNO", "0")

        NuevaTabla("Articulos")
        Campo("codigoarticulo", "TEXT(25)", Clave:=True)
        Campo("codigo1", "TEXT(25)", "")
        Campo("codigo2", "TEXT(25)", "")
        Campo("codigo3", "TEXT(25)", "")
        Campo("articulo", "MEMO")
        Campo("descripcion", "MEMO")
        Campo("precio", "DOUBLE", "0")
        Campo("pvp2", "DOUBLE", "0")
        Campo("pvp3", "DOUBLE", "0")
        Campo("preciocompra", "DOUBLE", "0")
        Campo("comision", "DOUBLE", "0")
        Campo("codigoiva", "BYTE")
        Campo("codigofamilia", "SHORT")
        Campo("garantia", "SHORT", "0")
        Campo("ganancia", "DOUBLE", "0")
        Campo("stockactual", "DOUBLE", "0")
        Campo("stockminimo", "DOUBLE", "0")
        Campo("stockmaximo", "DOUBLE", "0")
        Campo("recuento", "YESNO", "0")
        Campo("foto", "TEXT(255)")
        Campo("mostrarentpv", "YESNO", "0")
        Campo("codigoseccion", "SHORT", "0")
        Campo("duracion", "SHORT", "0")
        Campo("adaptacion", "TEXT(255)")
        Campo("stockultimo", "DOUBLE", "0")
        Campo("orden", "LONG")

        NuevaTabla("Bancos")
        Campo("codigobanco", "SHORT", Clave:=True)
        Campo("banco", "TEXT(50)")
        Campo("cuenta", "TEXT(25)")

        NuevaTabla("CabeceraAlbaran")
        Campo("indice", "COUNTER", Clave:=True)
        Campo("serie", "TEXT(3)")
        Campo("serief", "TEXT(3)", "")
        Campo("expediente", "TEXT(50)")
        Campo("albaran", "LONG")
        Campo("fechaalbaran", "DATETIME")
        Campo("mifactura", "TEXT(20)", "")
        Campo("mifechafactura", "DATETIME")
        Campo("factura", "LONG", "0")
        Campo("fechafactura", "DATETIME")
        Campo("codigocliente", "LONG")
        Campo("codigopago", "TEXT(3)")
        Campo("fp_aporte", "TEXT(3)")
        Campo("detalles", "TEXT(255)")
        Campo("detallesfactura", "TEXT(255)")
        Campo("pagado", "YESNO", "0")
        Campo("codigovendedor", "BYTE")
        Campo("fechaprescripcion", "DATETIME")
        Campo("minusvalia", "YESNO", "0")
        Campo("sergas", "YESNO", "0")
        Campo("codigomedico", "LONG")
        Campo("enviada", "YESNO", "0")
        Campo("seleccionada", "YESNO", "0")
        Campo("fechaenvio", "DATETIME")
        Campo("fechaentrada", "DATETIME")
        Campo("bitrep", "YESNO", "0")
        Campo("codigorepresentante", "LONG")
        Campo("reint_endos", "BYTE")
        Campo("fechacece", "DATETIME")
        Campo("fechaceor", "DATETIME")
        Campo("fecharere", "DATETIME")
        Campo("fechareor", "DATETIME")
        Campo("fechareinde", "DATETIME")
        Campo("fechareinor", "DATETIME")
        Campo("fechadeclaracion", "DATETIME")

        ' Compras: la cabecera no lleva unidades ni precio y las líneas no llevan fechafactura,
        ' porque Albaranes.Cargar los nombra sin tabla en el LEFT JOIN de las dos.
        ' numeracion es el número del albarán del proveedor, texto (Beneficios lo copia como texto a
        ' Consulta.numeracion); factura es el número de la factura del proveedor, también texto.
        NuevaTabla("CabeceraAlbaranProveedor")
        Campo("numeracion", "TEXT(20)", Clave:=True)
        Campo("codigoproveedor", "LONG")
        Campo("factura", "TEXT(20)", "")
        Campo("fechafactura", "DATETIME")
        Campo("mifactura", "TEXT(20)", "")
        Campo("mifechafactura", "DATETIME")
        Campo("fechaalbaran", "DATETIME")
        Campo("codigopago", "TEXT(3)")
        Campo("detalles", "TEXT(255)", "")

        NuevaTabla("LineasAlbaranProveedor")
        Campo("indice", "COUNTER", Clave:=True)
        Campo("numeracion", "TEXT(20)")
        Campo("codigoarticulo", "TEXT(25)")
        Campo("articulo", "MEMO")
        Campo("unidades", "DOUBLE", "0")
        Campo("precio", "DOUBLE", "0")
        Campo("descuento", "BYTE", "0")
        Campo("codigoiva", "BYTE")

        NuevaTabla("Catalogo2013")
        Campo("codigoarticulo", "TEXT(25)", Clave:=True)
        Campo("articulo", "MEMO")
        Campo("descripcion", "MEMO")
        Campo("codigofamilia", "SHORT")
        Campo("codigoiva", "BYTE")
        Campo("aportesergas", "DOUBLE", "0")
        Campo("aporteusuario", "DOUBLE", "0")
        Campo("adaptacion", "TEXT(255)")
        Campo("lateralidad", "TEXT(2)")
        Campo("productoprincipal", "TEXT(2)")
        Campo("admiteaccesorios", "TEXT(2)")
        Campo("prescribircomorecambio", "TEXT(2)")
        Campo("prescriptor", "TEXT(2)")
        Campo("necesitaprotocolo", "TEXT(2)")
        Campo("comisioncentral", "TEXT(2)")
        Campo("verificacionadaptacion", "TEXT(2)")
        Campo("duracion", "SHORT", "0")
        Campo("detallesimporte", "MEMO")
        Campo("articulopropio", "YESNO", "0")
        Campo("codigoCCAA", "TEXT(50)")
        Campo("codigoantiguo", "TEXT(50)")
        Campo("tejidoplano", "TEXT(2)", "NO")

        NuevaTabla("Clientes")
        Campo("codigocliente", "LONG", Clave:=True)
        Campo("nombre", "TEXT(80)")
        Campo("apellido1", "TEXT(80)")
        Campo("apellido2", "TEXT(80)")
        Campo("calle", "TEXT(255)")
        Campo("cp", "TEXT(5)")
        Campo("ciudad", "TEXT(255)")
        Campo("provincia", "TEXT(50)")
        Campo("cif", "TEXT(16)")
        Campo("formapago", "TEXT(3)")
        Campo("codigoiva", "BYTE")
        Campo("telefono", "TEXT(12)")
        Campo("fax", "TEXT(12)")
        Campo("email", "TEXT(100)")
        Campo("precio", "BYTE", "1")
        Campo("tarjeta", "TEXT(20)")
        Campo("detalles", "TEXT(255)")
        Campo("concello", "TEXT(100)")
        Campo("banco", "TEXT(100)", "")
        Campo("cuenta", "TEXT(24)", "")
        Campo("bitrep", "YESNO", "0")
        Campo("codigorepresentacion", "BYTE")
        Campo("bic", "TEXT(24)")
        Campo("minusvalia", "YESNO", "0")

        NuevaTabla("Comisiones")
        Campo("codigocomision", "SHORT", Clave:=True)
        Campo("cif", "TEXT(20)")
        Campo("nombre", "TEXT(100)")
        Campo("calle", "TEXT(255)")
        Campo("cp", "TEXT(5)")
        Campo("ciudad", "TEXT(100)")
        Campo("provincia", "TEXT(50)")
        Campo("telefono", "TEXT(12)")
        Campo("comision", "DOUBLE", "0")

        NuevaTabla("Concellos")
        Campo("concello", "TEXT(100)")
        Campo("codigoarea", "BYTE")

        NuevaTabla("Configuracion")
        Campo("version", "TEXT(20)")
        Campo("serie", "TEXT(3)")
        Campo("ejercicioactual", "SHORT")
        Campo("codigoiva", "BYTE")
        Campo("albaranautomatico", "YESNO", "0")
        Campo("decimales", "BYTE", "2")
        Campo("modificarfacturas", "YESNO", "0")
        Campo("usarcalendarios", "YESNO", "0")
        Campo("usarserie", "YESNO", "0")
        Campo("seguridad", "YESNO", "0")
        Campo("ruta", "TEXT(100)")
        Campo("usarporcentaje", "YESNO", "0")
        Campo("porcentaje", "BYTE", "0")
        Campo("articuloautomatico", "YESNO", "0")
        Campo("facturaautomatica", "YESNO", "0")
        Campo("ivacompras", "BYTE")
        Campo("ivaventas", "YESNO", "0")
        Campo("tickettpv", "YESNO", "0")
        Campo("gridsensible", "YESNO", "0")
        Campo("puesto", "LONG", "0")
        Campo("actividad", "BYTE")
        Campo("pvp", "YESNO", "0")
        Campo("usarsergaspordefecto", "YESNO", "0")
        Campo("pedirusuario", "YESNO", "0")
        Campo("usarmifactura", "YESNO", "0")
        Campo("usarstocksergas", "YESNO", "0")
        Campo("impresora_t", "TEXT(100)")
        Campo("serief", "TEXT(3)", "")
        Campo("usarserief", "YESNO", "0")
        Campo("fechastock", "DATETIME")

        ' Tabla de trabajo de los informes (Beneficios, 347).
        NuevaTabla("Consulta")
        Campo("indice", "LONG")
        Campo("fechafin", "DATETIME")
        ' Beneficios copia aquí como texto la numeracion de CabeceraAlbaranProveedor.
        Campo("numeracion", "TEXT(20)")
        Campo("codigoarticulo", "TEXT(25)")
        Campo("unidades", "DOUBLE")
        Campo("codigocliente", "LONG")

        NuevaTabla("DocumentosClientes")
        Campo("codigocliente", "LONG")
        Campo("fichero", "TEXT(255)")

        NuevaTabla("Empresa")
        Campo("empresa", "TEXT(255)")
        Campo("cif", "TEXT(20)")
        Campo("razonsocial", "TEXT(255)", "")
        Campo("direccion", "TEXT(255)")
        Campo("cp", "TEXT(5)")
        Campo("poblacion", "TEXT(100)")
        Campo("provincia", "TEXT(50)")
        Campo("telefono", "TEXT(12)")
        Campo("fax", "TEXT(12)")
        Campo("web", "TEXT(255)")
        Campo("email", "TEXT(255)")
        Campo("cuenta", "TEXT(25)")
        Campo("logotipo", "TEXT(255)")
        Campo("banco", "TEXT(50)")
        Campo("licencia", "TEXT(50)")
        Campo("codigovendedor", "BYTE", "0")
        Campo("concello", "TEXT(100)")
        Campo("codigo", "TEXT(3)")
        Campo("linea1", "TEXT(40)", "")
        Campo("linea2", "TEXT(40)", "")
        Campo("linea3", "TEXT(40)", "")
        Campo("linea4", "TEXT(40)", "")
        Campo("linea5", "TEXT(40)", "")
        Campo("linea6", "TEXT(40)", "")

        ' Tabla de trabajo del gráfico de Estadisticas.
        NuevaTabla("Estadisticas")
        Campo("mes", "DATETIME")
        Campo("unidades", "DOUBLE", "0")

        NuevaTabla("Familias")
        Campo("codigofamilia", "SHORT", Clave:=True)
        Campo("familia", "TEXT(50)")

        NuevaTabla("FamiliasCatalogo2013")
        Campo("codigofamilia", "SHORT", Clave:=True)
        Campo("familia", "TEXT(50)")
        Campo("detalles", "TEXT(255)")

        NuevaTabla("FichaTecnica")
        Campo("codigoarticulo", "TEXT(25)", Clave:=True)
        Campo("fichatecnica", "MEMO")

        NuevaTabla("FichaTecnicaFichero")
        Campo("codigoarticulo", "TEXT(25)")
        Campo("fichero", "TEXT(255)")

        NuevaTabla("FormaPago")
        Campo("codigopago", "TEXT(3)", Clave:=True)
        Campo("descripcion", "TEXT(50)")
        Campo("cobrado", "YESNO", "0")
        Campo("codigobanco", "SHORT", "0")

        NuevaTabla("Grids")
        Campo("Tabla", "TEXT(50)")
        Campo("Campo", "TEXT(50)")
        Campo("Ancho", "SHORT", "75")
        Campo("Visible", "YESNO", "0")

        NuevaTabla("InformeAlbaranes")
        Campo("indice", "LONG")
        Campo("indicealbaran", "LONG")

        NuevaTabla("Iva")
        Campo("codigoiva", "BYTE", Clave:=True)
        Campo("descripcion", "TEXT(50)")

        NuevaTabla("LineasAlbaran")
        Campo("indice", "COUNTER", Clave:=True)
        Campo("indicealbaran", "LONG")
        Campo("codigoarticulo", "TEXT(25)")
        Campo("codigo1", "TEXT(25)")
        Campo("articulo", "MEMO")
        Campo("unidades", "DOUBLE", "0")
        Campo("precio", "DOUBLE", "0")
        Campo("aportesergas", "DOUBLE", "0")
        Campo("aporte_u", "DOUBLE")
        Campo("codigoiva", "BYTE")
        Campo("lote", "TEXT(100)")
        Campo("referencia", "TEXT(100)")
        Campo("lado", "BYTE", "0")
        Campo("descuento", "BYTE", "0")
        Campo("fichatecnica", "MEMO")
        Campo("fichero", "TEXT(255)")

        NuevaTabla("Medicos")
        Campo("codigomedico", "LONG", Clave:=True)
        Campo("medico", "TEXT(100)")
        Campo("centro", "TEXT(100)")
        Campo("ncolegiado", "TEXT(20)")

        NuevaTabla("Proveedores")
        Campo("codigoproveedor", "LONG", Clave:=True)
        Campo("nombre", "TEXT(50)")
        Campo("calle", "TEXT(50)")
        Campo("cp", "TEXT(5)")
        Campo("ciudad", "TEXT(50)")
        Campo("provincia", "TEXT(50)")
        Campo("cif", "TEXT(16)")
        Campo("formapago", "TEXT(3)")
        Campo("codigoiva", "BYTE")
        Campo("telefono", "TEXT(12)")
        Campo("fax", "TEXT(12)")
        Campo("email", "TEXT(100)")
        Campo("web", "TEXT(100)")

        NuevaTabla("Provincias")
        Campo("provincia", "TEXT(50)", Clave:=True)

        NuevaTabla("Secciones")
        Campo("codigoseccion", "SHORT", Clave:=True)
        Campo("seccion", "TEXT(50)")
        Campo("foto", "TEXT(255)")

        NuevaTabla("Vendedor")
        Campo("codigovendedor", "BYTE", Clave:=True)
        Campo("nombre", "TEXT(50)")
        Campo("contraseña", "TEXT(50)")
        Campo("permisos", "BYTE", "0")
        Campo("domicilio", "TEXT(255)")
        Campo("cif", "TEXT(20)")
        Campo("tecnico", "YESNO", "0")
        Campo("nombretecnico", "TEXT(50)")
        Campo("baja", "YESNO", "0")

        Return CerrarLista()
    End Function

    ''' <summary>
    ''' Anchos por defecto de los grids, una entrada por clave de Grids (columna Tabla). Cada columna
    ''' es la MappingName de una columna del DataGridTableStyle del diseñador, en su orden, con su
    ''' ancho del diseñador en Ancho; ancho 0 es columna oculta (Visible False), como la guardan los
    ''' MenuGuardar de los formularios. Un formulario nuevo con grid añade aquí su bloque
    ''' NuevoGrid + Columna.
    ''' </summary>
    Public Function DefinicionGrids() As ListaTablas()
        TablasDefinidas = New List(Of ListaTablas)

        ' FormaPago.Designer.vb, TablaFormaPago
        NuevoGrid("FormaPago")
        Columnas(75, "codigopago", "descripcion", "cobrado", "codigobanco")

        ' Clientes.Designer.vb, TablaClientes
        NuevoGrid("Clientes")
        Columnas(75, "codigocliente", "nombre", "apellido1", "apellido2", "calle", "cp", "ciudad", "provincia", "cif", _
                 "tarjeta", "telefono", "formapago", "codigoiva", "fax", "email", "precio", "detalles", "concello")
        Columnas(0, "banco", "cuenta", "bitrep", "codigorepresentacion", "bic")
        Columnas(50, "minusvalia")

        ' Proveedores.Designer.vb, TablaProveedores
        NuevoGrid("Proveedores")
        Columnas(75, "codigoProveedor", "nombre", "calle", "cp", "ciudad", "provincia", "cif", "formapago", "codigoiva", _
                 "telefono", "fax", "email", "web")

        ' Albaranes.InitializeComponent.Designer.vb, TablaAlbaranes (nombre viene de Clientes en la consulta)
        NuevoGrid("CabeceraAlbaran")
        Columnas(75, "indice", "serie", "albaran", "fechaalbaran", "seleccionada", "serief", "factura", "fechafactura", "mifactura")
        Columnas(150, "mifechafactura")
        Columnas(200, "nombre")
        Columnas(75, "pagado", "codigocliente", "codigopago", "detalles", "codigovendedor", "fechaprescripcion")
        Columnas(0, "codigomedico")
        Columnas(75, "sergas", "minusvalia")
        Columnas(0, "enviada")
        Columnas(75, "fechaenvio", "fechaentrada", "expediente", "detallesfactura")
        Columnas(0, "bitrep")
        Columnas(75, "codigorepresentante")
        Columnas(0, "fechacece", "fechaceor", "fecharere", "fechareor", "fechareinde", "fechareinor")
        Columnas(75, "reint_endos", "fp_aporte", "fechadeclaracion")

        ' Albaranes.InitializeComponent.Designer.vb, TablaLineas
        NuevoGrid("LineasAlbaran")
        Columnas(75, "indice", "indicealbaran", "codigoarticulo", "articulo", "unidades", "precio", "aportesergas", "codigoiva", _
                 "lote", "referencia", "lado", "descuento", "fichatecnica")
        Columnas(0, "aporte_u")

        ' AlbaranesProveedor.Designer.vb, TablaAlbaranes (nombre viene de Proveedores en la consulta)
        NuevoGrid("CabeceraAlbaranProveedor")
        Columnas(75, "numeracion", "fechaalbaran", "codigoproveedor")
        Columnas(200, "nombre")
        Columnas(75, "factura", "fechafactura", "mifactura", "mifechafactura", "codigopago")
        Columnas(200, "detalles")

        ' AlbaranesProveedor.Designer.vb, TablaLineas
        NuevoGrid("LineasAlbaranProveedor")
        Columnas(0, "indice", "numeracion")
        Columnas(75, "codigoarticulo")
        Columnas(200, "articulo")
        Columnas(75, "unidades", "precio", "descuento", "codigoiva")

        ' Articulos.Designer.vb, TablaArticulos
        NuevoGrid("Articulos")
        Columnas(75, "codigoarticulo")
        Columnas(200, "articulo")
        Columnas(75, "precio", "pvp2", "pvp3", "preciocompra", "codigoiva", "codigofamilia", "codigoseccion", "stockactual", _
                 "stockminimo", "stockmaximo", "recuento", "codigo1", "codigo2", "codigo3")
        Columnas(200, "descripcion")
        Columnas(75, "comision", "ganancia", "garantia", "mostrarentpv", "duracion", "adaptacion")

        ' Catalogo.Designer.vb, TablaCatalogo
        NuevoGrid("Catalogo")
        Columnas(75, "codigoarticulo")
        Columnas(200, "articulo")
        Columnas(75, "codigofamilia", "codigoiva", "aportesergas", "aporteusuario", "duracion", "tejidoplano", "articulopropio")
        Columnas(200, "descripcion")
        Columnas(75, "adaptacion")

        ' Stock.Designer.vb, TablaStock
        NuevoGrid("Stock")
        Columnas(75, "codigoarticulo")
        Columnas(200, "articulo")
        Columnas(75, "stockactual")

        ' Bancos.Designer.vb, TablaBancos
        NuevoGrid("Bancos")
        Columnas(75, "codigobanco", "banco", "cuenta")

        ' Familias.Designer.vb, TablaFamilias
        NuevoGrid("Familias")
        Columnas(75, "codigofamilia", "familia")

        ' Iva.Designer.vb, TablaIva
        NuevoGrid("Iva")
        Columnas(75, "codigoiva", "descripcion")

        ' Medicos.Designer.vb, TablaMedicos
        NuevoGrid("Medicos")
        Columnas(75, "codigomedico", "medico", "centro", "ncolegiado")

        ' Provincias.Designer.vb, TablaProvincias
        NuevoGrid("Provincias")
        Columnas(75, "provincia")

        ' Vendedor.Designer.vb, TablaVendedor (sin la contraseña)
        NuevoGrid("Vendedor")
        Columnas(75, "codigovendedor", "nombre", "permisos", "domicilio", "cif", "tecnico", "nombretecnico", "baja")

        Return CerrarLista()
    End Function

    ''' <summary>
    ''' Devuelve la definición de una tabla por su nombre (sin distinguir mayúsculas), o una con
    ''' NombreTabla Nothing si no está definida.
    ''' </summary>
    Public Function BuscarTabla(ByVal NombreTabla As String, ByVal Lista() As ListaTablas) As ListaTablas
        For Each Tabla As ListaTablas In Lista
            If LCase(Tabla.NombreTabla) = LCase(NombreTabla) Then Return Tabla
        Next
        Return New ListaTablas
    End Function

    ''' <summary>
    ''' Crea las tablas que faltan y añade a las existentes las columnas que les faltan; las filas que
    ''' ya había reciben el valor por defecto de la columna nueva. No borra nada. Después escribe las
    ''' filas de Grids que faltan; con AnchosPorDefecto todas vuelven a los anchos del diseñador.
    ''' </summary>
    Public Sub ActualizarEstructuraTablas(ByVal AnchosPorDefecto As Boolean)
        Dim Lista() As ListaTablas = DefinicionTablas()

        For i As Integer = 0 To UBound(Lista)
            ActualizarTabla(Lista(i))
        Next

        ActualizarGrids(AnchosPorDefecto)
    End Sub

    ''' <summary>
    ''' Crea la tabla si no existe, o le añade las columnas que no tiene. Marca en Actualizado las
    ''' columnas creadas en esta llamada.
    ''' </summary>
    Public Sub ActualizarTabla(ByRef Tabla As ListaTablas)
        Dim Existentes As List(Of String) = LeerColumnasTabla(Tabla.NombreTabla)

        If Existentes Is Nothing Then
            CrearTabla(Tabla)
            Exit Sub
        End If

        With Tabla.CamposTabla
            For i As Integer = 0 To UBound(.Campo)
                If Existentes.Contains(LCase(.Campo(i))) Then
                    .Actualizado(i) = False
                Else
                    AñadirColumna(Tabla, i)
                    .Actualizado(i) = True
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Nombres (en minúsculas) de las columnas de una tabla de la base de datos, o Nothing si la tabla
    ''' no existe.
    ''' </summary>
    Public Function LeerColumnasTabla(ByVal NombreTabla As String) As List(Of String)
        Dim miComando As New OleDbCommand("SELECT * FROM " & NombreTabla & " WHERE 1=0", ConexionSql)
        Dim miDReader As OleDbDataReader
        Dim Columnas As New List(Of String)

        Try
            miDReader = miComando.ExecuteReader
        Catch ex As OleDbException
            miComando.Dispose()
            Return Nothing
        End Try

        For i As Integer = 0 To miDReader.FieldCount - 1
            Columnas.Add(LCase(miDReader.GetName(i)))
        Next

        miDReader.Close()
        miComando.Dispose()
        Return Columnas
    End Function

    Public Sub CrearTabla(ByRef Tabla As ListaTablas)
        Dim miSql As String = ""

        With Tabla.CamposTabla
            For i As Integer = 0 To UBound(.Campo)
                If miSql <> "" Then miSql = miSql & ", "
                miSql = miSql & DefinicionColumna(Tabla.CamposTabla, i, True)
                .Actualizado(i) = True
            Next
        End With

        EjecutarSql("CREATE TABLE " & Tabla.NombreTabla & " (" & miSql & ")")
    End Sub

    Private Sub AñadirColumna(ByVal Tabla As ListaTablas, ByVal i As Integer)
        Dim miComando As OleDbCommand

        EjecutarSql("ALTER TABLE " & Tabla.NombreTabla & " ADD COLUMN " & DefinicionColumna(Tabla.CamposTabla, i, False))

        ' Access no rellena las filas existentes con el DEFAULT de una columna añadida.
        If Tabla.CamposTabla.Valor(i) IsNot Nothing Then
            miComando = New OleDbCommand("UPDATE " & Tabla.NombreTabla & " SET " & Tabla.CamposTabla.Campo(i) & "=? WHERE " & Tabla.CamposTabla.Campo(i) & " IS NULL", ConexionSql)
            miComando.Parameters.AddWithValue("@valor", ValorPorDefecto(Tabla.CamposTabla, i))
            miComando.ExecuteNonQuery()
            miComando.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Texto DDL de una columna: nombre, tipo, DEFAULT y, en CREATE TABLE, PRIMARY KEY o NOT NULL.
    ''' </summary>
    Private Function DefinicionColumna(ByVal Campos As CamposTablaX, ByVal i As Integer, ByVal Completa As Boolean) As String
        Dim Texto As String = Campos.Campo(i) & " "

        If Campos.Autom(i) Then
            Texto = Texto & "COUNTER"
        ElseIf Campos.Tipo(i) = "TEXT" Then
            Texto = Texto & "TEXT(" & Campos.Ancho(i) & ")"
        Else
            Texto = Texto & Campos.Tipo(i)
        End If

        If Campos.Valor(i) IsNot Nothing Then
            If Campos.Tipo(i) = "TEXT" Or Campos.Tipo(i) = "MEMO" Then
                Texto = Texto & " DEFAULT '" & Replace(Campos.Valor(i), "'", "''") & "'"
            Else
                Texto = Texto & " DEFAULT " & Campos.Valor(i)
            End If
        End If

        If Completa Then
            If Campos.Clave(i) Then
                Texto = Texto & " PRIMARY KEY"
            ElseIf Campos.Nulo(i) = "NOT NULL" Then
                Texto = Texto & " NOT NULL"
            End If
        End If

        Return Texto
    End Function

    ''' <summary>
    ''' Valor por defecto de la columna con el tipo .NET de su tipo Access, para pasarlo como parámetro.
    ''' </summary>
    Private Function ValorPorDefecto(ByVal Campos As CamposTablaX, ByVal i As Integer) As Object
        Select Case Campos.Tipo(i)
            Case "TEXT", "MEMO"
                Return Campos.Valor(i)
            Case "YESNO"
                Return CBool(CInt(Campos.Valor(i)))
            Case "DOUBLE", "CURRENCY"
                Return CDbl(Campos.Valor(i))
            Case "DATETIME"
                Return CDate(Campos.Valor(i))
            Case Else
                Return CInt(Campos.Valor(i))
        End Select
    End Function

    ''' <summary>
    ''' Rehace una tabla desde su definición conservando sus filas: las lee, borra la tabla, la crea
    ''' de nuevo y vuelve a insertarlas (con los valores de las columnas que siguen en la definición;
    ''' las columnas nuevas reciben su valor por defecto). Después vuelve a escribir sus filas de Grids.
    ''' </summary>
    Public Sub RegenerarTabla(ByVal NombreTabla As String)
        Dim Tabla As ListaTablas = BuscarTabla(NombreTabla, DefinicionTablas())
        Dim Existentes As List(Of String)
        Dim Copiadas As New List(Of Integer)
        Dim Filas As New List(Of Object())
        Dim Lista As String = ""
        Dim miComando As OleDbCommand
        Dim miDReader As OleDbDataReader

        If Tabla.NombreTabla Is Nothing Then Exit Sub

        Existentes = LeerColumnasTabla(Tabla.NombreTabla)

        If Existentes IsNot Nothing Then
            With Tabla.CamposTabla
                For i As Integer = 0 To UBound(.Campo)
                    If Existentes.Contains(LCase(.Campo(i))) Then Copiadas.Add(i)
                Next
                Lista = String.Join(", ", Copiadas.Select(Function(k) Tabla.CamposTabla.Campo(k)))
            End With

            ' Copia de las filas
            If Copiadas.Count > 0 Then
                miComando = New OleDbCommand("SELECT " & Lista & " FROM " & Tabla.NombreTabla, ConexionSql)
                miDReader = miComando.ExecuteReader
                Do While miDReader.Read
                    Dim Fila(Copiadas.Count - 1) As Object
                    For j As Integer = 0 To Copiadas.Count - 1
                        Fila(j) = miDReader.Item(j)
                    Next
                    Filas.Add(Fila)
                Loop
                miDReader.Close()
                miComando.Dispose()
            End If

            EjecutarSql("DROP TABLE " & Tabla.NombreTabla)
        End If

        CrearTabla(Tabla)

        ' Vuelta de las filas; un NULL en una columna con valor por defecto toma ese valor.
        miComando = New OleDbCommand("INSERT INTO " & Tabla.NombreTabla & " (" & Lista & ") VALUES (" & String.Join(", ", Enumerable.Repeat("?", Copiadas.Count)) & ")", ConexionSql)
        For Each Fila As Object() In Filas
            miComando.Parameters.Clear()
            For j As Integer = 0 To Copiadas.Count - 1
                If IsDBNull(Fila(j)) And Tabla.CamposTabla.Valor(Copiadas(j)) IsNot Nothing Then
                    miComando.Parameters.AddWithValue("@p" & j, ValorPorDefecto(Tabla.CamposTabla, Copiadas(j)))
                Else
                    miComando.Parameters.AddWithValue("@p" & j, Fila(j))
                End If
            Next
            miComando.ExecuteNonQuery()
        Next
        miComando.Dispose()

        ' Filas de Grids de la tabla
        If LCase(Tabla.NombreTabla) = "grids" Then
            ActualizarGrids(False)
        Else
            Dim Grid As ListaTablas = BuscarTabla(Tabla.NombreTabla, DefinicionGrids())
            If Grid.NombreTabla IsNot Nothing Then GrabarGrid(Grid, True)
        End If
    End Sub

    ''' <summary>
    ''' Escribe las filas de Grids de todos los grids definidos.
    ''' </summary>
    Public Sub ActualizarGrids(ByVal AnchosPorDefecto As Boolean)
        For Each Grid As ListaTablas In DefinicionGrids()
            GrabarGrid(Grid, AnchosPorDefecto)
        Next
    End Sub

    ''' <summary>
    ''' Inserta en Grids una fila (Tabla, Campo, Ancho, Visible) por cada columna del grid que no la
    ''' tenga. Con AnchosPorDefecto borra antes las filas de esa clave, así que todas vuelven al ancho
    ''' del diseñador. Ancho 0 se graba como no visible.
    ''' </summary>
    Public Sub GrabarGrid(ByVal Grid As ListaTablas, ByVal AnchosPorDefecto As Boolean)
        Dim miComando As OleDbCommand

        If AnchosPorDefecto Then
            miComando = New OleDbCommand("DELETE FROM Grids WHERE Tabla=?", ConexionSql)
            miComando.Parameters.AddWithValue("@tabla", Grid.NombreTabla)
            miComando.ExecuteNonQuery()
            miComando.Dispose()
        End If

        With Grid.CamposTabla
            For i As Integer = 0 To UBound(.Campo)
                miComando = New OleDbCommand("SELECT COUNT(Campo) FROM Grids WHERE Tabla=? AND Campo=?", ConexionSql)
                miComando.Parameters.AddWithValue("@tabla", Grid.NombreTabla)
                miComando.Parameters.AddWithValue("@campo", .Campo(i))

                If CInt(miComando.ExecuteScalar()) = 0 Then
                    miComando.CommandText = "INSERT INTO Grids (Tabla, Campo, Ancho, Visible) VALUES (?, ?, ?, ?)"
                    miComando.Parameters.AddWithValue("@ancho", CShort(.Ancho(i)))
                    miComando.Parameters.AddWithValue("@visible", .Ancho(i) >= 10)
                    miComando.ExecuteNonQuery()
                    .Actualizado(i) = True
                End If

                miComando.Dispose()
            Next
        End With
    End Sub

    Private Sub EjecutarSql(ByVal miSql As String)
        Dim miComando As New OleDbCommand(miSql, ConexionSql)
        miComando.ExecuteNonQuery()
        miComando.Dispose()
    End Sub

    '
    ' Ayudas para escribir las definiciones
    '

    Private Sub NuevaTabla(ByVal NombreTabla As String)
        If TablaActual.NombreTabla IsNot Nothing Then TablasDefinidas.Add(TablaActual)
        TablaActual = New ListaTablas
        TablaActual.NombreTabla = NombreTabla
    End Sub

    Private Sub NuevoGrid(ByVal Clave As String)
        NuevaTabla(Clave)
    End Sub

    Private Function CerrarLista() As ListaTablas()
        NuevaTabla(Nothing)
        Return TablasDefinidas.ToArray()
    End Function

    ''' <summary>
    ''' Añade una columna a la tabla en definición. Tipo es el tipo Access como en el DDL:
    ''' "TEXT(n)", "MEMO", "COUNTER" (autonumérico: LONG con Autom), "LONG", "YESNO"... Valor es el
    ''' valor por defecto sin comillas, o Nothing.
    ''' </summary>
    Private Sub Campo(ByVal Nombre As String, ByVal Tipo As String, Optional ByVal Valor As String = Nothing, Optional ByVal Clave As Boolean = False)
        Dim n As Integer = NuevaColumna(Nombre)

        With TablaActual.CamposTabla
            .Clave(n) = Clave
            .Valor(n) = Valor
            .Autom(n) = (Tipo = "COUNTER")
            .Tipo(n) = Tipo
            .Ancho(n) = 0
            If Tipo = "COUNTER" Then .Tipo(n) = "LONG"
            If Tipo.StartsWith("TEXT(") Then
                .Tipo(n) = "TEXT"
                .Ancho(n) = CByte(Mid(Tipo, 6, Len(Tipo) - 6))
            End If
            If Clave Or .Tipo(n) = "YESNO" Then
                .Nulo(n) = "NOT NULL"
            Else
                .Nulo(n) = "NULL"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Añade al grid en definición columnas con el mismo ancho del diseñador (0 = oculta).
    ''' </summary>
    Private Sub Columnas(ByVal Ancho As Byte, ByVal ParamArray Nombres() As String)
        For Each Nombre As String In Nombres
            Dim n As Integer = NuevaColumna(Nombre)
            TablaActual.CamposTabla.Ancho(n) = Ancho
        Next
    End Sub

    ''' <summary>
    ''' Añade a la tabla en definición una columna de nombre Nombre y devuelve su índice.
    ''' </summary>
    Private Function NuevaColumna(ByVal Nombre As String) As Integer
        Dim n As Integer = 0
        If TablaActual.CamposTabla.Campo IsNot Nothing Then n = TablaActual.CamposTabla.Campo.Length

        With TablaActual.CamposTabla
            ReDim Preserve .Campo(n), .Tipo(n), .Clave(n), .Nulo(n), .Autom(n), .Valor(n), .Posicion(n), .Ancho(n), .Actualizado(n)
            .Campo(n) = Nombre
            .Posicion(n) = n + 1
            .Actualizado(n) = False
        End With
        Return n
    End Function

End Module
