' The Tablas dialogs (Provincias, Iva, Familias, Bancos, Medicos, Vendedor) and the login
' Autentificar, driven as a user drives them on a new database made as the first start makes it
' (BaseDatosPrueba.Nueva: the seed rows, and IvaUsado 10 from Configuracion).
Imports System.Windows.Forms

''' <summary>
''' Every test builds a fresh database with Nueva, drives one dialog through its buttons as a user
''' would, and checks the rows it leaves with LeerFila. Each seeded row the dialogs protect (a bank,
''' a family, a VAT rate, a doctor, a technician, the last province) must survive BotonEliminar.
''' </summary>
Public Class TablasDialogosTests
    Implements IDisposable

    ''' <summary>
    ''' Nueva rebuilds the database with its seed rows before each test. VentanasAbiertas and
    ''' Permisos are shared state that these tests change, so both are reset here so no test
    ''' inherits another's values.
    ''' </summary>
    Public Sub New()
        Nueva()
        VentanasAbiertas = 0
        Permisos = 0
    End Sub

    ''' <summary>
    ''' Closing the shared connection lets the next test's Nueva build its database again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ConexionSql.Close()
    End Sub

    ''' <summary>The first row of a query on ConexionSql, its values joined with "|"; "" if none.</summary>
    Private Shared Function LeerFila(ByVal Sql As String) As String
        ' Only the first row counts, e.g. "SELECT banco, cuenta" on the new bank gives
        ' "ABANCA|ES1220800000000000000000". A query with no rows gives "", so a missing row shows
        ' as an empty string.
        Dim Filas = LeerFilas(Sql)
        If Filas.Count = 0 Then Return ""
        Return String.Join("|", Filas(0).Select(Function(Valor) Valor.ToString))
    End Function

    <Fact>
    Public Sub BancosGrabaCambiaYNoBorraElBancoNoOperativo()
        ' The dialog gets a nonzero VentanasAbiertas before it opens, and closing it must bring
        ' the value back to 0, as checked at the end of the test.
        VentanasAbiertas = 16384
        Using Formulario As New Bancos()
            Formulario.Show()
            ' The seed bank NO OPERATIVO holds code 0, so the next free code proposed is 1.
            Formulario.BotonNuevo.PerformClick()
            Assert.Equal("1", Formulario.TextCodigo.Text)
            Formulario.TextBanco.Text = "ABANCA"
            Formulario.TextCuenta.Text = "ES1220800000000000000000"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("ABANCA|ES1220800000000000000000", LeerFila("SELECT banco, cuenta FROM Bancos WHERE codigobanco=1"))

            ' Row 1 of the grid is the new bank and row 0 the seed one. Moving the cursor loads
            ' the row into the text boxes, so the next Grabar rewrites codigobanco 1 instead of
            ' adding a bank.
            Formulario.DataGridBancos.CurrentRowIndex = 1
            Assert.Equal("ABANCA", Formulario.TextBanco.Text)
            Formulario.TextBanco.Text = "ABANCA CORPORACION"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("ABANCA CORPORACION|ES1220800000000000000000", LeerFila("SELECT banco, cuenta FROM Bancos WHERE codigobanco=1"))

            Formulario.DataGridBancos.CurrentRowIndex = 0
            Using Pantalla As New Usuario()
                ' The refusal is the second of the two message boxes, and the seed row must still
                ' be there afterwards.
                Formulario.BotonEliminar.PerformClick()
                Assert.Equal(2, Pantalla.Mensajes.Count)
                Assert.Contains("No se puede borrar el banco 'NO OPERATIVO'", Pantalla.Mensajes(1))
            End Using
            Assert.Equal("NO OPERATIVO", LeerFila("SELECT banco FROM Bancos WHERE codigobanco=0"))
            Formulario.Close()
        End Using
        Assert.Equal(0L, VentanasAbiertas)
    End Sub

    <Fact>
    Public Sub FamiliasGrabaCambiaYNoBorraOtros()
        ' The seed family OTROS already holds code 1, so BotonNuevo must propose 2.
        VentanasAbiertas = 256
        Using Formulario As New Familias()
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            Assert.Equal("2", Formulario.TextCodigo.Text)
            Formulario.TextFamilia.Text = "PLANTILLAS"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("PLANTILLAS", LeerFila("SELECT familia FROM Familias WHERE codigofamilia=2"))

            Formulario.DataGridFamilias.CurrentRowIndex = 1
            Formulario.TextFamilia.Text = "PLANTILLAS A MEDIDA"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("PLANTILLAS A MEDIDA", LeerFila("SELECT familia FROM Familias WHERE codigofamilia=2"))

            Formulario.DataGridFamilias.CurrentRowIndex = 0
            Using Pantalla As New Usuario()
                Formulario.BotonEliminar.PerformClick()
                Assert.Equal(2, Pantalla.Mensajes.Count)
                Assert.Contains("No se puede borrar la familia 'OTROS'", Pantalla.Mensajes(1))
            End Using
            Assert.Equal("OTROS", LeerFila("SELECT familia FROM Familias WHERE codigofamilia=1"))
            Formulario.Close()
        End Using
        Assert.Equal(0L, VentanasAbiertas)
    End Sub

    <Fact>
    Public Sub IvaGrabaCambiaYNoBorraElIvaDeMinusvalia()
        VentanasAbiertas = 64
        Using Formulario As New Iva()
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            ' Here the code is typed rather than taken from the box, because a VAT code is the
            ' rate itself.
            Formulario.TextCodigo.Text = "5"
            Formulario.TextDescripcion.Text = "IVA AL 5"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("IVA AL 5", LeerFila("SELECT descripcion FROM Iva WHERE codigoiva=5"))

            ' 0, 4, 5, 10, 21
            Formulario.DataGridIva.CurrentRowIndex = 2
            Formulario.TextDescripcion.Text = "IVA AL 5%"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("IVA AL 5%", LeerFila("SELECT descripcion FROM Iva WHERE codigoiva=5"))

            ' With rows 0, 4, 5, 10 and 21 in that order, row 1 is the disability rate,
            ' IvaMinusvalia.
            Formulario.DataGridIva.CurrentRowIndex = 1
            Assert.Equal(CStr(IvaMinusvalia), Formulario.TextCodigo.Text)
            Using Pantalla As New Usuario()
                Formulario.BotonEliminar.PerformClick()
                Assert.Equal(2, Pantalla.Mensajes.Count)
                ' The same message covers both protected rates: the disability 4% and the 10%
                ' configured as IvaUsado.
                Assert.Contains("No se puede borrar el iva de minusvalía (4%) ni el de la configuración (10%)", Pantalla.Mensajes(1))
            End Using
            Assert.Equal("IVA AL 4%", LeerFila("SELECT descripcion FROM Iva WHERE codigoiva=4"))
            Formulario.Close()
        End Using
        Assert.Equal(0L, VentanasAbiertas)
    End Sub

    <Fact>
    Public Sub MedicosGrabaCambiaYNoBorraElMedicoND()
        ' The seed doctor is stored with a leading space (" N/D", checked below), while the
        ' refusal message quotes it without one.
        VentanasAbiertas = 8192
        Using Formulario As New Medicos()
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            Assert.Equal("1", Formulario.TextCodigo.Text)
            Formulario.TextMedico.Text = "ANA PEREZ"
            Formulario.TextCentro.Text = "CHUAC"
            Formulario.TextColegiado.Text = "151234"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("ANA PEREZ|CHUAC|151234", LeerFila("SELECT medico, centro, ncolegiado FROM Medicos WHERE codigomedico=1"))

            Formulario.DataGridMedicos.CurrentRowIndex = 1
            Formulario.TextCentro.Text = "CHUS"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("ANA PEREZ|CHUS|151234", LeerFila("SELECT medico, centro, ncolegiado FROM Medicos WHERE codigomedico=1"))

            Formulario.DataGridMedicos.CurrentRowIndex = 0
            Using Pantalla As New Usuario()
                Formulario.BotonEliminar.PerformClick()
                Assert.Equal(2, Pantalla.Mensajes.Count)
                Assert.Contains("No se puede borrar el médico 'N/D'", Pantalla.Mensajes(1))
            End Using
            Assert.Equal(" N/D", LeerFila("SELECT medico FROM Medicos WHERE codigomedico=0"))
            Formulario.Close()
        End Using
        Assert.Equal(0L, VentanasAbiertas)
    End Sub

    <Fact>
    Public Sub ProvinciasGrabaRenombraYNoBorraLaUltima()
        ' The seed holds four provinces, so adding MADRID must make five.
        VentanasAbiertas = 2
        Using Formulario As New Provincias()
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            Formulario.TextProvincia.Text = "MADRID"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("5", LeerFila("SELECT COUNT(provincia) FROM Provincias"))

            ' A CORUÑA, LUGO, MADRID, OURENSE, PONTEVEDRA
            Formulario.DataGridProvincias.CurrentRowIndex = 2
            ' Renaming row 2 must keep the count at 5, with one LEON and no MADRID left. This
            ' shows Grabar changed the selected row instead of adding one.
            Formulario.TextProvincia.Text = "LEON"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("5|1|0", LeerFila("SELECT COUNT(provincia), SUM(IIF(provincia='LEON',1,0)), SUM(IIF(provincia='MADRID',1,0)) FROM Provincias"))
            Formulario.Close()
        End Using
        Assert.Equal(0L, VentanasAbiertas)

        ' With only LUGO left, row 0 is the last province and deleting it must be refused.
        Ejecutar("DELETE FROM Provincias WHERE provincia<>'LUGO'")
        Using Formulario As New Provincias()
            Formulario.Show()
            Formulario.DataGridProvincias.CurrentRowIndex = 0
            Using Pantalla As New Usuario()
                Formulario.BotonEliminar.PerformClick()
                Assert.Equal(2, Pantalla.Mensajes.Count)
                Assert.Contains("No se puede borrar la última provincia", Pantalla.Mensajes(1))
            End Using
            Assert.Equal("LUGO", LeerFila("SELECT provincia FROM Provincias"))
            Formulario.Close()
        End Using
    End Sub

    ''' <summary>Adds a user through the Vendedor dialog, as the administrator does.</summary>
    Private Shared Sub DarDeAltaUsuario(ByVal Nombre As String, ByVal Contraseña As String, ByVal PermisosUsuario As String, ByVal Baja As Boolean)
        ' PermisosUsuario is typed as text into TextPermisos, as the administrator types it. Baja
        ' ticks CheckBaja so that a user can be left in the table but marked as no longer active.
        Using Formulario As New Vendedor()
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            Formulario.TextNombre.Text = Nombre
            Formulario.TextContraseña.Text = Contraseña
            Formulario.TextPermisos.Text = PermisosUsuario
            Formulario.CheckBaja.Checked = Baja
            Formulario.BotonGrabar.PerformClick()
            Formulario.Close()
        End Using
    End Sub

    <Fact>
    Public Sub VendedorGrabaCambiaSinEnsenarLaContrasenaYNoBorraSinTecnico()
        ' Both the protected seed technician and ana end up in the grid, at rows 0 and 1.
        VentanasAbiertas = 32
        Using Formulario As New Vendedor()
            Formulario.Show()
            Formulario.BotonNuevo.PerformClick()
            Assert.Equal("1", Formulario.TextCodigo.Text)
            Formulario.TextNombre.Text = "ana"
            Formulario.TextContraseña.Text = "clave1"
            Formulario.TextPermisos.Text = "255"
            Formulario.TextDomicilio.Text = "RUA NOVA 1"
            Formulario.TextCif.Text = "12345678-Z"
            Formulario.CheckTecnico.Checked = True
            Formulario.TextNombreTecnico.Text = "ANA LOPEZ"
            Formulario.BotonGrabar.PerformClick()
            ' The columns come back joined by "|", so the yes/no columns tecnico and baja read as
            ' True and False.
            Assert.Equal("ana|255|RUA NOVA 1|12345678-Z|True|ANA LOPEZ|False",
                         LeerFila("SELECT nombre, permisos, domicilio, cif, tecnico, nombretecnico, baja FROM Vendedor WHERE codigovendedor=1"))
            Dim Guardada As String = LeerFila("SELECT contraseña FROM Vendedor WHERE codigovendedor=1")
            ' The stored password must equal Vendedor.ContraseñaGuardada of what was typed, not
            ' the typed text.
            Assert.Equal(Vendedor.ContraseñaGuardada("clave1"), Guardada)
            Dim Datos = CType(Formulario.DataGridVendedor.DataSource, DataSet).Tables("TablaVendedor")
            ' The password column is left out of the grid's data, so selecting a row can never put
            ' it in a text box.
            Assert.False(Datos.Columns.Contains("contraseña"))

            ' The password box comes empty from the grid; left empty, the password stays.
            Formulario.DataGridVendedor.CurrentRowIndex = 1
            Assert.Equal("ana", Formulario.TextNombre.Text)
            Assert.Equal("", Formulario.TextContraseña.Text)
            Formulario.TextNombreTecnico.Text = "ANA LOPEZ RUIZ"
            Formulario.BotonGrabar.PerformClick()
            Assert.Equal("ANA LOPEZ RUIZ", LeerFila("SELECT nombretecnico FROM Vendedor WHERE codigovendedor=1"))
            ' Saving with the password box empty must leave the stored value from the first Grabar
            ' unchanged.
            Assert.Equal(Guardada, LeerFila("SELECT contraseña FROM Vendedor WHERE codigovendedor=1"))

            Formulario.DataGridVendedor.CurrentRowIndex = 0
            Using Pantalla As New Usuario()
                Formulario.BotonEliminar.PerformClick()
                Assert.Equal(2, Pantalla.Mensajes.Count)
                Assert.Contains("No se puede borrar el técnico 'SIN TECNICO'", Pantalla.Mensajes(1))
            End Using
            ' Like the seed doctor, the seed technician's name is stored with a leading space.
            Assert.Equal(" SIN TECNICO", LeerFila("SELECT nombretecnico FROM Vendedor WHERE codigovendedor=0"))
            Formulario.Close()
        End Using
        Assert.Equal(0L, VentanasAbiertas)
    End Sub

    <Fact>
    Public Sub AutentificarConLaContrasenaBuenaDaLosPermisosDelUsuario()
        ' ana is added through Vendedor with permissions 255, so her stored password is the one
        ' ContraseñaGuardada produced from "clave1".
        DarDeAltaUsuario("ana", "clave1", "255", False)
        Using Formulario As New Autentificar()
            Formulario.Show()
            Formulario.TextUsuario.Text = "ana"
            Formulario.TextContraseña.Text = "clave1"
            Formulario.BotonAceptar.PerformClick()
            ' A good login copies the user's permissions, name and code into the shared state and
            ' hides the form; ana is code 1 because code 0 is the seed row.
            Assert.Equal(255, CInt(Permisos))
            Assert.Equal("ana", UsuarioActual)
            Assert.Equal(1, CInt(CodigoUsuarioActual))
            Assert.False(Formulario.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AutentificarConOtraContrasenaOUnUsuarioDeBajaDejaPermisos0()
        DarDeAltaUsuario("ana", "clave1", "255", False)
        DarDeAltaUsuario("luis", "clave2", "255", True)
        Using Formulario As New Autentificar()
            Formulario.Show()
            Formulario.TextUsuario.Text = "ana"
            Formulario.TextContraseña.Text = "clave2"
            ' A wrong password leaves Permisos at 0, keeps the form on screen and empties only the
            ' password box for a new try.
            Formulario.BotonAceptar.PerformClick()
            Assert.Equal(0, CInt(Permisos))
            Assert.True(Formulario.Visible)
            Assert.Equal("", Formulario.TextContraseña.Text)

            Formulario.TextUsuario.Text = "luis"
            Formulario.TextContraseña.Text = "clave2"
            ' luis gives his own right password, but he was added with Baja ticked, so Permisos
            ' must still stay 0.
            Formulario.BotonAceptar.PerformClick()
            Assert.Equal(0, CInt(Permisos))

            ' Cancelling hides the form without granting any permissions.
            Formulario.BotonCancelar.PerformClick()
            Assert.Equal(0, CInt(Permisos))
            Assert.False(Formulario.Visible)
        End Using
    End Sub

End Class
