' The schema routine (module Tablas) as MDIGestion.IniciarActualizando runs it: on a database that
' Inicio has just made, then ComprobarDatosMinimos with Concellos.accdb beside the program; on an
' older database; the Grids rows that the grid forms read with LeerCampos; and the RegenerarTablas
' dialog. Everything goes through ConexionSql, Module1's helpers and the module.
Imports System.IO
Imports System.Windows.Forms

Public Class TablasTests
    Implements IDisposable

    Private Shared ReadOnly Ruta As String = Path.Combine(Application.StartupPath, "Ortopedias.accdb")

    Public Sub New()
        PrepararCarpeta()
        File.Delete(Ruta)
        ' As the first use does it: Inicio's button makes the empty database through DAO.
        Using Formulario As New Inicio()
            Formulario.Show()
            Formulario.BotonCrearBaseDatos.PerformClick()
        End Using
        AbrirConexion()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ConexionSql.Close()
        File.Delete(Ruta)
    End Sub

    <Fact>
    Public Sub UnaBaseNuevaRecibeTodasLasTablasYLosDatosMinimos()
        ActualizarEstructuraTablas(True)
        ComprobarDatosMinimos()

        Dim Nombres As String() = DefinicionTablas().Select(Function(t) t.NombreTabla).ToArray()
        Assert.Equal(29, Nombres.Length)
        For Each Tabla As ListaTablas In DefinicionTablas()
            Assert.Equal(Tabla.CamposTabla.Campo.Select(Function(c) LCase(c)), LeerColumnasTabla(Tabla.NombreTabla))
        Next
        ' The code reads these by position after SELECT *.
        Assert.Equal("codigoiva", LeerColumnasTabla("Iva")(0))
        Assert.Equal("codigopago", LeerColumnasTabla("FormaPago")(0))
        Assert.Equal({"codigomedico", "medico"}, LeerColumnasTabla("Medicos").Take(2))
        Assert.Equal({"tabla", "campo", "ancho", "visible"}, LeerColumnasTabla("Grids"))

        ' The seed rows of ComprobarDatosMinimos and the concellos of Concellos.accdb.
        Assert.Equal({0, 4, 10, 21}, LeerFilas("SELECT codigoiva FROM Iva ORDER BY codigoiva").Select(Function(f) CInt(f(0))))
        Assert.Equal(7, CInt(Leer("SELECT COUNT(codigoarea) FROM Areas WHERE activa=True")))
        Assert.Equal("01 - A BAÑA", BuscarAreaConcello("A BAÑA"))
        Assert.Equal(" N/D", LeerFilas("SELECT * FROM Medicos")(0)(1))
        ' Columns the seed INSERTs leave out take their defaults.
        Assert.Equal("", Leer("SELECT linea6 FROM Empresa"))
        Assert.Equal(False, Leer("SELECT usarserief FROM Configuracion"))
        Assert.Equal(0.0, Leer("SELECT stockultimo FROM Articulos WHERE codigoarticulo='_X_'"))
        ' AutoNumber: an INSERT without indice numbers the delivery note and its line.
        Ejecutar("INSERT INTO CabeceraAlbaran (serie, albaran, codigocliente) VALUES ('A', 1, 0)")
        Ejecutar("INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, unidades) VALUES (1, '_X_', '1,5')")
        Assert.Equal(1, Leer("SELECT MAX(indice) FROM CabeceraAlbaran"))
        Assert.Equal(1, Leer("SELECT MAX(indice) FROM LineasAlbaran"))
        Assert.Equal("", Leer("SELECT serief FROM CabeceraAlbaran"))
        CargarParametros()
        Assert.Equal("A", SerieUsada)
        Assert.Equal(2014, EjercicioActual)

        ' A second run on the up-to-date database changes nothing and keeps the rows.
        Dim Lista() As ListaTablas = DefinicionTablas()
        For i As Integer = 0 To UBound(Lista)
            ActualizarTabla(Lista(i))
            Assert.DoesNotContain(True, Lista(i).CamposTabla.Actualizado)
        Next
        Assert.Equal(4, CInt(Leer("SELECT COUNT(codigoiva) FROM Iva")))
    End Sub

    <Fact>
    Public Sub UnaBaseAntiguaRecibeLaColumnaYLaTablaQueFaltanSinPerderFilas()
        ' An older Clientes without the bank and disability columns, and no Iva table at all.
        Ejecutar("CREATE TABLE Clientes (codigocliente LONG PRIMARY KEY, nombre TEXT(80), apellido1 TEXT(80), apellido2 TEXT(80), calle TEXT(255), " &
                 "cp TEXT(5), ciudad TEXT(255), provincia TEXT(50), cif TEXT(16), formapago TEXT(3), codigoiva BYTE, telefono TEXT(12), fax TEXT(12), " &
                 "email TEXT(100), precio BYTE, tarjeta TEXT(20), detalles TEXT(255), concello TEXT(100), bitrep YESNO, codigorepresentacion BYTE)")
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, cif, precio) VALUES (7, 'XOSÉ', 'PÉREZ', '12345678Z', 2)")
        Ejecutar("INSERT INTO Clientes (codigocliente, nombre, apellido1, cif, precio) VALUES (8, 'UXÍA', 'VÁZQUEZ', '87654321X', 1)")
        ' Grids with one width the user saved and the other rows missing.
        Ejecutar("CREATE TABLE Grids (Tabla TEXT(50), Campo TEXT(50), Ancho SHORT, Visible YESNO)")
        Ejecutar("INSERT INTO Grids (Tabla, Campo, Ancho, Visible) VALUES ('FormaPago', 'descripcion', 180, True)")

        ActualizarEstructuraTablas(False)

        Assert.Equal({"banco", "cuenta", "bic", "minusvalia"}, LeerColumnasTabla("Clientes").Skip(20))
        Assert.Equal(2, CInt(Leer("SELECT COUNT(codigocliente) FROM Clientes")))
        Dim Cliente As Object() = LeerFilas("SELECT nombre, apellido1, cif, precio, banco, cuenta, minusvalia FROM Clientes WHERE codigocliente=7")(0)
        Assert.Equal(New Object() {"XOSÉ", "PÉREZ", "12345678Z", CByte(2), "", "", False}, Cliente)
        Assert.Equal({"codigoiva", "descripcion"}, LeerColumnasTabla("Iva"))
        ' The saved width stays; the missing rows come with the designer's widths.
        Dim Campos() As ColumnaGrid = Nothing
        LeerCampos("FormaPago", Campos)
        Assert.Equal({"cobrado", "codigobanco", "codigopago", "descripcion"}, Campos.Select(Function(c) c.NombreCampo).OrderBy(Function(c) c))
        Assert.Equal(180S, Campos.Single(Function(c) c.NombreCampo = "descripcion").AnchoCampo)
        Assert.Equal(75S, Campos.Single(Function(c) c.NombreCampo = "codigobanco").AnchoCampo)

        ' The new and the old tables take the seed rows, and ComprobarDatosMinimos keeps the clients.
        ComprobarDatosMinimos()
        Assert.Equal(4, CInt(Leer("SELECT COUNT(codigoiva) FROM Iva")))
        Assert.Equal(2, CInt(Leer("SELECT COUNT(codigocliente) FROM Clientes")))

        ' "Actualizar Tablas y anchos" (PrimerUso): every width goes back to the designer's.
        ActualizarEstructuraTablas(True)
        Campos = Nothing
        LeerCampos("FormaPago", Campos)
        Assert.Equal(4, Campos.Length)
        Assert.All(Campos, Sub(c) Assert.Equal(75S, c.AnchoCampo))
    End Sub

    <Fact>
    Public Sub LeerCamposDevuelveLosAnchosDelDisenadorDeCadaGrid()
        ActualizarEstructuraTablas(True)
        ComprobarDatosMinimos()

        ' The forms in the build: each Grids row names a column of the designer's table style, with
        ' its width (0 = hidden), and ConfigurarGrid applies them.
        Using FormaPago As New FormaPago(), Clientes As New Clientes(), Proveedores As New Proveedores()
            Dim Estilos As New Dictionary(Of String, DataGridTableStyle) From {
                {"FormaPago", FormaPago.DataGridFormaPago.TableStyles(0)},
                {"Clientes", Clientes.DataGridClientes.TableStyles(0)},
                {"Proveedores", Proveedores.DataGridProveedores.TableStyles(0)}}
            For Each Clave As String In Estilos.Keys
                Dim Campos() As ColumnaGrid = Nothing
                LeerCampos(Clave, Campos)
                Dim Columnas = Estilos(Clave).GridColumnStyles.Cast(Of DataGridColumnStyle)()
                Assert.Equal(Columnas.Select(Function(c) c.MappingName), Campos.Select(Function(c) c.NombreCampo))
                Assert.Equal(Columnas.Select(Function(c) CShort(c.Width)), Campos.Select(Function(c) c.AnchoCampo))
                Assert.Equal(Columnas.Select(Function(c) c.Width > 0), Campos.Select(Function(c) c.CampoVisible))
            Next
            FormaPago.ConfigurarGrid()
            Clientes.ConfigurarGrid()
            Proveedores.ConfigurarGrid()
            Assert.Equal(50, Clientes.DataGridClientes.TableStyles(0).GridColumnStyles("minusvalia").Width)
            Assert.Equal(0, Clientes.DataGridClientes.TableStyles(0).GridColumnStyles("bic").Width)
        End Using

        ' Albaranes (out of the build): TablaAlbaranes and TablaLineas of Albaranes.InitializeComponent.Designer.vb.
        Dim Cabecera() As ColumnaGrid = Nothing, Lineas() As ColumnaGrid = Nothing
        LeerCampos("CabeceraAlbaran", Cabecera)
        LeerCampos("LineasAlbaran", Lineas)
        Assert.Equal({"indice", "serie", "albaran", "fechaalbaran", "seleccionada", "serief", "factura", "fechafactura", "mifactura", "mifechafactura",
                      "nombre", "pagado", "codigocliente", "codigopago", "detalles", "codigovendedor", "fechaprescripcion", "codigomedico", "sergas",
                      "minusvalia", "enviada", "fechaenvio", "fechaentrada", "expediente", "detallesfactura", "bitrep", "codigorepresentante",
                      "fechacece", "fechaceor", "fecharere", "fechareor", "fechareinde", "fechareinor", "reint_endos", "fp_aporte", "fechadeclaracion"},
                     Cabecera.Select(Function(c) c.NombreCampo))
        Assert.Equal({75S, 75S, 75S, 75S, 75S, 75S, 75S, 75S, 75S, 150S, 200S, 75S, 75S, 75S, 75S, 75S, 75S, 0S, 75S, 75S, 0S, 75S, 75S, 75S, 75S, 0S, 75S,
                      0S, 0S, 0S, 0S, 0S, 0S, 75S, 75S, 75S}, Cabecera.Select(Function(c) c.AnchoCampo))
        Assert.Equal({"indice", "indicealbaran", "codigoarticulo", "articulo", "unidades", "precio", "aportesergas", "codigoiva", "lote", "referencia",
                      "lado", "descuento", "fichatecnica", "aporte_u"}, Lineas.Select(Function(c) c.NombreCampo))
        Assert.Equal(Enumerable.Repeat(75S, 13).Concat({0S}), Lineas.Select(Function(c) c.AnchoCampo))
        Assert.Equal(Lineas.Select(Function(c) c.AnchoCampo > 0), Lineas.Select(Function(c) c.CampoVisible))
    End Sub

    <Fact>
    Public Sub RegenerarTablasRehaceLaTablaMarcadaYConservaSusFilas()
        ActualizarEstructuraTablas(True)
        ComprobarDatosMinimos()
        ' A Medicos from elsewhere with its columns in another order (Albaranes reads (0) and (1)).
        Ejecutar("DROP TABLE Medicos")
        Ejecutar("CREATE TABLE Medicos (medico TEXT(100), ncolegiado TEXT(20), codigomedico LONG, centro TEXT(100))")
        Ejecutar("INSERT INTO Medicos (medico, ncolegiado, codigomedico, centro) VALUES (' N/D', 'N/D', 0, 'N/D')")
        Ejecutar("INSERT INTO Medicos (medico, ncolegiado, codigomedico, centro) VALUES ('DRA. OTERO', '151234', 12, 'CHUAC')")
        ' A saved width of the Clientes grid, and a row of Iva that is not ticked.
        Dim Campos() As ColumnaGrid = Nothing
        LeerCampos("Clientes", Campos)
        Campos(1).AnchoCampo = 140
        GuardarCampos("Clientes", Campos)
        Ejecutar("INSERT INTO Iva (codigoiva, descripcion) VALUES (5, 'IVA AL 5%')")

        Using Dialogo As New RegenerarTablas()
            Dialogo.Show()
            Assert.Equal(DefinicionTablas().Select(Function(t) t.NombreTabla), Dialogo.CheckTablas.Items.Cast(Of String)())
            Dialogo.CheckTablas.SetItemChecked(Dialogo.CheckTablas.Items.IndexOf("Medicos"), True)
            Dialogo.CheckTablas.SetItemChecked(Dialogo.CheckTablas.Items.IndexOf("Clientes"), True)
            Dialogo.BotonComenzar.PerformClick()
            Assert.Equal("Tablas regeneradas: 2", Dialogo.LabelEstado.Text)
        End Using

        Assert.Equal({"codigomedico", "medico", "centro", "ncolegiado"}, LeerColumnasTabla("Medicos"))
        Dim Medicos = LeerFilas("SELECT * FROM Medicos ORDER BY codigomedico")
        Assert.Equal(2, Medicos.Count)
        Assert.Equal(New Object() {12, "DRA. OTERO", "CHUAC", "151234"}, Medicos(1))
        ' Clientes keeps its seed row and its grid goes back to the designer's widths.
        Assert.Equal("CONTADO", Leer("SELECT nombre FROM Clientes WHERE codigocliente=0"))
        Campos = Nothing
        LeerCampos("Clientes", Campos)
        Assert.Equal(24, Campos.Length)
        Assert.Equal(75S, Campos.Single(Function(c) c.NombreCampo = "nombre").AnchoCampo)
        ' What was not ticked is left as it was.
        Assert.Equal(5, CInt(Leer("SELECT COUNT(codigoiva) FROM Iva")))
    End Sub

End Class
