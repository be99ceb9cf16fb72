' Module1's rules that need no database, called as the program calls them.
Public Class ReglasTests

    <Fact>
    Public Sub NifCalculaLaLetraYNormalizaElTexto()
        ' The expected letters follow the DNI check letter, the number mod 23: 12345678 mod 23 =
        ' 14 gives Z, written after eight digits and a dash.
        Assert.Equal("12345678-Z", Nif("12345678"))
        ' Short numbers are padded to eight digits: 123 becomes 00000123, and 123 mod 23 = 8 gives
        ' P.
        Assert.Equal("00000123-P", CalculaNif("123", False, False))
        ' The dots are dropped before the letter is worked out.
        Assert.Equal("12345678-Z", CalculaNif("12.345.678", False, False))
        ' With the third argument True, the right letter typed in lowercase comes back as the bare
        ' eight digits, with no letter and no dash.
        Assert.Equal("12345678", CalculaNif("12345678z", False, True))
        ' A letter typed that is not the right one gives back the text as typed.
        Assert.Equal("12345678A", CalculaNif("12345678A", False, False))
        ' Nine digits are too many and give an empty result.
        Assert.Equal("", CalculaNif("123456789", False, False))
    End Sub

    <Fact>
    Public Sub DevolverNombreSeparaNombreYApellidos()
        Dim Nombre As String = "", Apellido1 As String = "", Apellido2 As String = ""
        ' With the last argument True the text is read name first, followed by the two surnames.
        DevolverNombre("ANA LOPEZ RUIZ", Nombre, Apellido1, Apellido2, True)
        Assert.Equal({"ANA", "LOPEZ", "RUIZ"}, {Nombre, Apellido1, Apellido2})
        ' With False the first two words are the surnames and the rest is the name; LOPEZ goes to
        ' Apellido2 and RUIZ to Apellido1.
        DevolverNombre("LOPEZ RUIZ ANA", Nombre, Apellido1, Apellido2, False)
        Assert.Equal({"ANA", "RUIZ", "LOPEZ"}, {Nombre, Apellido1, Apellido2})
        ' Everything after the two surnames is the name, so the compound JOSE MARIA stays whole.
        DevolverNombre("LOPEZ RUIZ JOSE MARIA", Nombre, Apellido1, Apellido2, False)
        Assert.Equal({"JOSE MARIA", "RUIZ", "LOPEZ"}, {Nombre, Apellido1, Apellido2})
        DevolverNombre("DE LA FUENTE JOSE MARIA", Nombre, Apellido1, Apellido2, False)
        Assert.Equal({"JOSE MARIA", "FUENTE", "DE LA"}, {Nombre, Apellido1, Apellido2})
        ' The double space inside the name is kept as typed.
        DevolverNombre("JOSE  MARIA LOPEZ RUIZ", Nombre, Apellido1, Apellido2, True)
        Assert.Equal({"JOSE  MARIA", "LOPEZ", "RUIZ"}, {Nombre, Apellido1, Apellido2})
        ' A single word fills only the name and clears both surnames.
        DevolverNombre("ANA", Nombre, Apellido1, Apellido2, True)
        Assert.Equal({"ANA", "", ""}, {Nombre, Apellido1, Apellido2})
    End Sub

    <Fact>
    Public Sub LeerTarjetaTomaNumeroYNombreDeLaBanda()
        Dim Nombre As String = "", Apellido1 As String = "", Apellido2 As String = ""
        Dim Tarjeta As String = ""
        ' Built from parts: a leading %, 12 characters, the 14 of the card number, 5 more, then
        ' the name with ¡ between its parts and trailing spaces.
        Dim Banda As String = "%XXXXXXXXXXXX" & "BBBBBBBBBBBBBB" & "-----" & "ANA¡LOPEZ¡RUIZ      "
        LeerTarjeta(Banda, Nombre, Apellido1, Apellido2, Tarjeta)
        Assert.Equal("BBBBBBBBBBBBBB", Tarjeta)
        ' The name is split at each ¡, and the trailing spaces are dropped.
        Assert.Equal({"ANA", "LOPEZ", "RUIZ"}, {Nombre, Apellido1, Apellido2})
    End Sub

    <Fact>
    Public Sub ConvierteMesDaElNombreDelMes()
        Assert.Equal("ENERO", ConvierteMes(1))
        Assert.Equal("JUNIO", ConvierteMes(6))
        Assert.Equal("DICIEMBRE", ConvierteMes(12))
        ' ConvierteMes takes month numbers starting from 1, as ENERO is 1 above, so Mes.Febrero +
        ' 1 must be 2.
        Assert.Equal(ConvierteMes(Mes.Febrero + 1), "FEBRERO")
    End Sub

    <Fact>
    Public Sub FechasParaAccessEnSusDosFormatos()
        Dim Fecha As New Date(2026, 3, 9)
        ' LeerFecha writes year/month/day; EscribirFecha writes month/day/year.
        Assert.Equal("2026/03/09", LeerFecha(Fecha))
        Assert.Equal("03/09/2026", EscribirFecha(Fecha))
        ' The program hands the text of its date boxes, read day first.
        Assert.Equal("03/09/2026", EscribirFecha("09/03/2026"))
    End Sub

    <Fact>
    Public Sub CodigoDeArticuloConSeisCifras()
        ' A numeric code shorter than six digits is padded with zeros; a longer one, or one with
        ' letters, is left as it is.
        Assert.Equal("000123", CodigoArticuloFormateado("123"))
        Assert.Equal("1234567", CodigoArticuloFormateado("1234567"))
        Assert.Equal("AB12", CodigoArticuloFormateado("AB12"))
    End Sub

End Class
