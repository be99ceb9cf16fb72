' The start: MDIGestion as the program opens it, on a new or an existing database, with the login,
' the menus and the backup on close.
Imports System.IO
Imports System.Windows.Forms

Public Class InicioProgramaTests
    Implements IDisposable

    ''' <summary>
    ''' The database file beside the program. One test deletes it, and others copy it or compare its
    ''' size.
    ''' </summary>
    Private ReadOnly Ruta As String = Path.Combine(Application.StartupPath, "Ortopedias.accdb")

    Public Sub New()
        BaseDatosPrueba.Nueva()
    End Sub

    ''' <summary>
    ''' Only windows are closed here. Each test closes ConexionSql itself before building
    ''' MDIGestion.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
            Ventana.Close()
        Next
    End Sub

    <Fact>
    Public Sub ArrancaSobreUnaBaseExistenteConElNombreYLaVersionEnElTitulo()
        Ejecutar("UPDATE Empresa SET razonsocial='ORTOPEDIA BAÑA'")
        ' Closed after the update so that MDIGestion's startup reads the new company name for the
        ' title.
        ConexionSql.Close()
        Using Principal As New MDIGestion()
            Principal.Show()
            Assert.Equal("ORTOPEDIA BAÑA - 1.0", Principal.Text)
            ' With no login asked for, Permisos is 255.
            Assert.Equal(255, CInt(Permisos))
            ' The seed sets Sergas-only mode: no purchases or stock.
            Assert.False(Principal.MenuCompras.Visible)
            ' Startup puts endoso.pdf in a SergasPDF folder under the root of the drive the
            ' program runs from.
            Assert.True(File.Exists(Path.Combine(Path.GetPathRoot(Application.StartupPath), "Caldavex", "SergasPDF", "endoso.pdf")))
            Assert.Equal("0", File.ReadAllLines(Path.Combine(Application.StartupPath, "Opciones.txt"))(0))
        End Using
    End Sub

    <Fact>
    Public Sub SinBaseDeDatosLaCreaInicioYLaLlenaIniciarActualizando()
        ConexionSql.Close()
        ' With no database file, startup has to offer to create one.
        File.Delete(Ruta)
        Using U As New Usuario, Principal As New MDIGestion()
            ' Cancel creates a new database; Inicio's button creates the file.
            U.Respuesta = DialogResult.Cancel
            U.AlAbrirse(Of Inicio)(Sub(f)
                                       ' Switched to OK before the click, so the questions the
                                       ' create button asks are answered OK, not Cancel.
                                       U.Respuesta = DialogResult.OK
                                       f.BotonCrearBaseDatos.PerformClick()
                                   End Sub)
            Principal.Show()
            Assert.Contains(U.Mensajes, Function(m) m.StartsWith("Base de datos creada."))
            ' A fresh database gives the title RAZÓN.
            Assert.Equal("RAZÓN - 1.0", Principal.Text)
        End Using
        ' These checks run after the window is disposed: the catalogue tables have been filled and
        ' the version set to 1.0.
        Assert.True(CInt(Leer("SELECT COUNT(*) FROM Catalogo2013")) > 0)
        Assert.True(CInt(Leer("SELECT COUNT(*) FROM FamiliasCatalogo2013")) > 0)
        Assert.Equal("1.0", Leer("SELECT version FROM Configuracion"))
    End Sub

    <Fact>
    Public Sub ElUsuarioCorrectoEntraConSusPermisos()
        Ejecutar("UPDATE Configuracion SET pedirusuario=True")
        ' Passwords are stored through Vendedor.ContraseñaGuardada, so the login can compare them.
        ' ADMIN has permisos 255 and ANA has 1.
        Ejecutar("INSERT INTO Vendedor (codigovendedor, nombre, contraseña, permisos, baja) VALUES (1, 'ADMIN', ?, 255, False)", Vendedor.ContraseñaGuardada("clave"))
        Ejecutar("INSERT INTO Vendedor (codigovendedor, nombre, contraseña, permisos, baja) VALUES (2, 'ANA', ?, 1, False)", Vendedor.ContraseñaGuardada("ana"))
        ConexionSql.Close()
        Using U As New Usuario, Principal As New MDIGestion()
            U.AlAbrirse(Of Autentificar)(Sub(f)
                                             f.TextUsuario.Text = "ANA"
                                             f.TextContraseña.Text = "mala"
                                             f.BotonAceptar.PerformClick()
                                             ' A wrong password leaves Permisos at 0 and keeps the
                                             ' login open for the second try.
                                             Assert.Equal(0, CInt(Permisos))
                                             f.TextContraseña.Text = "ana"
                                             f.BotonAceptar.PerformClick()
                                         End Sub)
            Principal.Show()
            ' After Show returns, ANA's permisos and name are in the globals.
            Assert.Equal(1, CInt(Permisos))
            Assert.Equal("ANA", UsuarioActual)
            Assert.True(Principal.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Closing the login ends the program (VB's End), so the program runs in a process of its own,
    ''' in a folder of its own, and the login window is closed with its Cancelar button (xdotool).
    ''' </summary>
    <Fact>
    Public Sub CerrarElLoginSinContraseñaTerminaElPrograma()
        Ejecutar("UPDATE Configuracion SET pedirusuario=True")
        Ejecutar("INSERT INTO Vendedor (codigovendedor, nombre, contraseña, permisos, baja) VALUES (1, 'ADMIN', ?, 255, False)", Vendedor.ContraseñaGuardada("clave"))
        ConexionSql.Close()
        ' The process id in the folder name keeps runs on the same machine from sharing a folder.
        Dim Carpeta As String = Path.Combine(Path.GetTempPath(), "ortopedias-login-" & Process.GetCurrentProcess.Id)
        Directory.CreateDirectory(Carpeta)
        For Each Fichero In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(Fichero, Path.Combine(Carpeta, Path.GetFileName(Fichero)), True)
        Next
        File.Copy(Ruta, Path.Combine(Carpeta, "Ortopedias.accdb"), True)

        ' The program is started in the copied folder, next to the copy of the database.
        Using Programa As Process = Process.Start(New ProcessStartInfo("mono", "Ortopedias.exe") With {.WorkingDirectory = Carpeta, .UseShellExecute = False})
            Try
                Dim Login As String = ""
                ' Polls up to 120 times, 500 ms apart (about a minute), for a visible top-level
                ' window titled exactly Usuario. It stops early if the program has already ended.
                For i = 1 To 120
                    Login = Xdotool("search --maxdepth 1 --onlyvisible --name ^Usuario$")
                    If Login <> "" Or Programa.HasExited Then Exit For
                    Threading.Thread.Sleep(500)
                Next
                Assert.NotEqual("", Login)
                ' Each control is a window of its own: a click inside the Cancelar button.
                Xdotool("search --onlyvisible --name ^Cancelar$ mousemove --window %1 10 10 click 1")
                ' The Finally kills the program if it has not ended, so a failed assertion leaves
                ' no process running.
                Assert.True(Programa.WaitForExit(30000))
            Finally
                If Not Programa.HasExited Then Programa.Kill()
            End Try
        End Using
        Directory.Delete(Carpeta, True)
    End Sub

    ''' <summary>
    ''' Gives xdotool's trimmed output: the window ids it found, or "" when none. The output is read
    ''' to the end before WaitForExit, so a full pipe cannot block the child.
    ''' </summary>
    Private Shared Function Xdotool(ByVal Argumentos As String) As String
        Using Orden As Process = Process.Start(New ProcessStartInfo("xdotool", Argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Salida As String = Orden.StandardOutput.ReadToEnd()
            Orden.WaitForExit()
            Return Salida.Trim()
        End Using
    End Function

    <Fact>
    Public Sub UnMenuAbreSuVentanaUnaVezHastaQueSeCierra()
        ConexionSql.Close()
        Using Principal As New MDIGestion()
            Principal.Show()
            Principal.MenuClientes.PerformClick()
            ' The second click opens no second Clientes window. After Close, the next click opens
            ' a new one.
            Principal.MenuClientes.PerformClick()
            Assert.Single(Principal.MdiChildren.OfType(Of Clientes))
            Principal.MdiChildren.OfType(Of Clientes).Single.Close()
            Principal.MenuClientes.PerformClick()
            Assert.Single(Principal.MdiChildren.OfType(Of Clientes))
        End Using
    End Sub

    <Fact>
    Public Sub AyudaContenidoMuestraElManualQueEstaAlLadoDelPrograma()
        ' The browser stand-in records each file it is asked to show.
        Dim Registro As String = "/tmp/iexplore.txt"
        File.Delete(Registro)
        ConexionSql.Close()
        Using Principal As New MDIGestion()
            Principal.Show()
            Principal.MenuContenido.PerformClick()
        End Using
        ' Waits up to 50 × 100 ms = 5 s for the record file, since the viewer is started without
        ' being waited for.
        For i = 1 To 50
            If File.Exists(Registro) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Single means exactly one file was asked for.
        Dim Manual As String = File.ReadAllLines(Registro).Single
        Assert.Equal(Path.Combine(Application.StartupPath, "AyudaManejo.pdf"), Manual)
        Assert.True(File.Exists(Manual))
    End Sub

    <Fact>
    Public Sub AlCerrarConCopiaDeSeguridadCopiaLaBaseEnCopias()
        ' With seguridad on, closing the main window backs up the database.
        Ejecutar("UPDATE Configuracion SET seguridad=True")
        ConexionSql.Close()
        Dim Copias As String = Path.Combine(Application.StartupPath, "Copias")
        If Directory.Exists(Copias) Then Directory.Delete(Copias, True)
        Dim Principal As New MDIGestion()
        Principal.Show()
        Principal.Close()
        ' The seeded backup folder C:\ is not there on this machine: the copy goes to Copias.
        Dim Copia As String = Directory.GetFiles(Copias, "*Orto.accdb").Single()
        ' Equal sizes are taken as the sign of a whole copy.
        Assert.Equal(New FileInfo(Ruta).Length, New FileInfo(Copia).Length)
    End Sub

End Class
