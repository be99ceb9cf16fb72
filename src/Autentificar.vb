''' <summary>
''' Entrada al programa con usuario y contraseña, la pide MDIGestion_Load cuando hay algún
''' administrador y la configuración lo pide. Un usuario que no está de baja y cuya contraseña
''' coincide deja en Permisos, UsuarioActual y CodigoUsuarioActual los suyos de Vendedor; si no,
''' Permisos queda a 0 y MDIGestion termina el programa al cerrarse esta ventana.
''' </summary>
Public Class Autentificar

    Dim Sql As String
    Dim Comando As OleDb.OleDbCommand


    Private Sub Autentificar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Permisos = 0
        LabelMensaje.Text = ""
        TextUsuario.Focus()
    End Sub

    Private Sub BotonAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonAceptar.Click
        Entrar()
    End Sub

    Private Sub BotonCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonCancelar.Click
        Me.Close()
    End Sub

    Private Sub Entrar()

        Dim Encontrado As Boolean = False
        Dim DataReaderVendedor As OleDb.OleDbDataReader

        ' La contraseña se compara pasada por la misma función con la que la guarda Vendedor.
        Sql = "SELECT codigovendedor, nombre, permisos FROM Vendedor WHERE nombre=? AND contraseña=? AND baja=false"
        Comando = New OleDb.OleDbCommand(Sql, ConexionSql)
        Comando.Parameters.AddWithValue("@nombre", TextUsuario.Text)
        Comando.Parameters.AddWithValue("@contraseña", Vendedor.ContraseñaGuardada(TextContraseña.Text))

        DataReaderVendedor = Comando.ExecuteReader
        If DataReaderVendedor.Read Then
            Encontrado = True
            CodigoUsuarioActual = CByte(DataReaderVendedor(0))
            UsuarioActual = DataReaderVendedor(1).ToString
            Permisos = CByte(DataReaderVendedor(2))
        End If

        DataReaderVendedor.Close()
        Comando.Dispose()

        If Encontrado Then
            Me.Close()
        Else
            LabelMensaje.Text = "Usuario o contraseña incorrectos."
            TextContraseña.Text = ""
            TextContraseña.Focus()
        End If

    End Sub

    Private Sub TextUsuario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextUsuario.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                TextContraseña.Focus()
        End Select
    End Sub

    Private Sub TextContraseña_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextContraseña.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
                Entrar()
        End Select
    End Sub

End Class
