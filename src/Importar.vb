' Copies data from an older Access database (.mdb, opened through the Jet provider) in the
' application folder into the newer .accdb database, as chosen by the checkboxes on this form. A
' single click handler opens both connections. It then works in a fixed order: it rebuilds Medicos
' and Articulos, finds or creates a Clientes row for each source albarán header and, optionally,
' inserts that header, and finally copies the albarán lines. Header and line indices are both
' shifted by the largest indice already in the destination CabeceraAlbaran, read once before
' anything is imported. Ticking CheckAlbaranes also runs the médicos, artículos and clientes
' steps. A row that fails to insert is reported in a message box and the loop moves on.
Imports System.Data.OleDb

Public Class Importar
    ''' <summary>
    ''' Reads from MiConexionORIGEN and writes to MiConexionDESTINO throughout. The reader Lector
    ''' and the commands are reused from one step to the next, so each step closes its reader before
    ''' the next one opens another.
    ''' </summary>
    Private Sub BotonComenzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BotonComenzar.Click
        Dim MiConexionORIGEN As OleDbConnection
        Dim MiConexionDESTINO As OleDbConnection
        Dim Miconsulta As String
        Dim Micomando1 As OleDbCommand, Micomando2 As OleDbCommand, Lector As OleDbDataReader
        Dim MiConsultaAlbaranes As String, MiConsultaLineas As String
        Dim MiComandoAlbaranes As OleDbCommand, MiComandoClientes As OleDbCommand
        Dim Nombre As String, Apellido1 As String, Apellido2 As String
        Dim CodigoClienteAInsertar As String, TotalClientes_Nuevos As String
        Dim LadoAlbaran As Byte
        Dim VariableCif As String
        Dim MiNumeroFactura As String, MiFechaFactura As Date
        Dim MiNumeroFacturaAux As String, MiFechaFacturaAux As Date
        Dim MiNumeroAlbaran As String, MiExpediente As String
        Dim Cobrado As Boolean
        Dim MiNumeroAlbaranAuxiliar As Long
        Dim MiIndiceAlbaran As Long
        Dim OrdenApellidosNombre As Boolean

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        MiConexionDESTINO = New OleDbConnection
        MiConexionDESTINO.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + Application.StartupPath + "\Ortopedias.accdb;"

        MiConexionORIGEN = New OleDbConnection
        MiConexionORIGEN.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + Application.StartupPath + "\Ortopedias.mdb;Jet OLEDB:Engine Type=5;Persist Security Info=False;JET OLEDB:DATABASE password=CONTRASENA_BD"

        Try
            ' If either connection fails to open, every provider error is gathered into one
            ' message and both connections are disposed before returning. Disposing also closes
            ' the source connection when it opened and the destination connection did not.
            MiConexionORIGEN.Open()
            MiConexionDESTINO.Open()
        Catch ex As OleDbException
            Dim Mensaje As String = ""

            For i As Integer = 0 To ex.Errors.Count - 1
                Mensaje += "Index '" & i.ToString() & _
                vbCrLf & "Message: " & ex.Errors(i).Message & _
                vbCrLf & "Source: " & ex.Errors(i).Source + _
                vbCrLf & "SQLState: " & ex.Errors(i).SQLState + vbCrLf
            Next i

            MsgBox(Mensaje)
            MiConexionDESTINO.Dispose()
            MiConexionORIGEN.Dispose()
            Me.Cursor = Windows.Forms.Cursors.Arrow
            Return
        End Try

        '///////////////////////////////////////////////////////////
        '/////////AQUI EL CALCULO DEL NUMERO DE ALBARANES///////////
        '/////////////////////////////////////////////////////////
        Miconsulta = "SELECT MAX(indice) FROM CabeceraAlbaran"

        ' The offset is the current MAX(indice) of the destination headers. For example, if it is
        ' 120, a source albarán with indicealbaran 5 becomes indice 125, and its lines are also
        ' written with 125, so they stay attached to it. On an empty table MAX returns DBNull and
        ' the offset is 0.
        Micomando1 = New OleDbCommand(Miconsulta, MiConexionDESTINO)

        If IsDBNull(Micomando1.ExecuteScalar()) = False Then
            MiNumeroAlbaranAuxiliar = Micomando1.ExecuteScalar
        Else
            MiNumeroAlbaranAuxiliar = 0
        End If

        '///////////////////////////////////////////////////////////
        '////////////////////////////////////////////////////////////<------SOLO COMPORTAMIENTO PARA MEDICOS//////////
        '/////////////////////////////////////////////////////////
        If CheckMedicos.Checked = True Or CheckAlbaranes.Checked = True Then
            Miconsulta = "DELETE FROM Medicos"
            Micomando1 = New OleDbCommand(Miconsulta, MiConexionDESTINO)
            Micomando1.ExecuteNonQuery()

            Miconsulta = "SELECT * FROM Medicos"
            Micomando2 = New OleDbCommand(Miconsulta, MiConexionORIGEN)
            Lector = Micomando2.ExecuteReader()
            While Lector.Read
                ' OleDb binds the ? placeholders by position, not by name, so the AddWithValue
                ' calls must stay in the same order as the columns. Prefixing "" turns a DBNull
                ' field into an empty string.
                Miconsulta = "INSERT INTO Medicos (codigomedico, medico, centro, ncolegiado) VALUES (" & Lector!codigomedico & ", ?, ?, ?)"
                Micomando1.CommandText = Miconsulta
                Micomando1.Parameters.Clear()
                Micomando1.Parameters.AddWithValue("@medico", "" & Lector!medico)
                Micomando1.Parameters.AddWithValue("@centro", "" & Lector!centro)
                Micomando1.Parameters.AddWithValue("@ncolegiado", "" & Lector!ncolegiado)
                Try
                    Micomando1.ExecuteNonQuery()
                Catch ex As Data.OleDb.OleDbException
                    MsgBox(Err.Description)
                End Try
            End While
            Lector.Close()
            ' After the copy, any source row with code 0 is replaced by an ' N/D' placeholder, so
            ' médico 0 always exists for headers that use it.
            Miconsulta = "DELETE FROM Medicos WHERE codigomedico=0"
            Micomando1 = New OleDbCommand(Miconsulta, MiConexionDESTINO)
            Micomando1.ExecuteNonQuery()

            Miconsulta = "INSERT INTO Medicos (codigomedico,medico,centro,ncolegiado) VALUES (0,' N/D','N/D','N/D')"
            Micomando1.CommandText = Miconsulta
            Micomando1.ExecuteNonQuery()

            Micomando1.Dispose()
            Micomando2.Dispose()
        End If

        '///////////////////////////////////////////////////////////
        '///////////////SOLO COMPORTAMIENTO PARA ARTICULOS//////////
        '/////////////////////////////////////////////////////////
        If CheckArticulos.Checked = True Or CheckAlbaranes.Checked = True Then
            ' Articulos is likewise emptied and refilled. Only fields the source provides are
            ' mapped; all other columns get fixed defaults.
            Miconsulta = "DELETE FROM Articulos"
            Micomando1 = New OleDbCommand(Miconsulta, MiConexionDESTINO)
            Micomando1.ExecuteNonQuery()

            Miconsulta = "SELECT * FROM Articulos"
            Micomando2 = New OleDbCommand(Miconsulta, MiConexionORIGEN)
            Lector = Micomando2.ExecuteReader()
            While Lector.Read
                Try
                    ' precio and aportesergas are formatted with MiFormato and stored as quoted
                    ' text in precio and pvp2. CShort and CByte throw on DBNull or out-of-range
                    ' values (duracion must fit 0–255), and the Catch below then skips that
                    ' article with a message.
                    Miconsulta = "INSERT INTO Articulos (codigoarticulo, codigo1, codigo2, codigo3, articulo, descripcion, precio, pvp2, pvp3, preciocompra, comision, codigoiva, codigofamilia, garantia, ganancia, stockactual, stockminimo, stockmaximo, recuento,foto,mostrarentpv,codigoseccion,duracion,adaptacion) VALUES (?, '', '', '', ?, ?, '" & CDbl(Lector!precio).ToString(MiFormato) & "', '" & CDbl(Lector!aportesergas).ToString(MiFormato) & "', '0', '0', '0', " & CShort(Lector!iva) & ", " & CShort(Lector!codigofamilia) & ", 0, 0, 0, 0, 0, 1,' ', 0, 0, " & CByte(Lector!duracion) & ", ?)"
                    Micomando1.CommandText = Miconsulta
                    Micomando1.Parameters.Clear()
                    Micomando1.Parameters.AddWithValue("@codigoarticulo", "" & Lector!codigo)
                    Micomando1.Parameters.AddWithValue("@articulo", "" & Lector!articulo)
                    Micomando1.Parameters.AddWithValue("@descripcion", "" & Lector!descripcion)
                    Micomando1.Parameters.AddWithValue("@adaptacion", "" & Lector!adaptacion)
                    Micomando1.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(Err.Description)
                End Try
            End While
            Micomando1.Dispose()
            Micomando2.Dispose()
            Lector.Close()

        End If

        '//////////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////AQUI AQUI AQUI COMPORTAMIENTO PROPIO DE CLIENTES////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////////
        If CheckClientes.Checked = True Or CheckAlbaranes.Checked = True Then

            ' A ticked CheckOrden passes False to DevolverNombre, and an unticked one passes True,
            ' when it splits the source cliente field.
            If Me.CheckOrden.Checked = True Then
                OrdenApellidosNombre = False
            Else
                OrdenApellidosNombre = True
            End If
            'AHORA HAY QUE FIJARSE SI NOS INTERESA METER LAS CABECERAS DE ALBARANES O NO
            MiConsultaAlbaranes = "SELECT * FROM CabeceraAlbaran ORDER BY indicealbaran ASC"
            Miconsulta = "SELECT * FROM Clientes"
            MiComandoClientes = New OleDbCommand(Miconsulta, MiConexionDESTINO)
            MiComandoAlbaranes = New OleDbCommand(MiConsultaAlbaranes, MiConexionORIGEN)
            Lector = MiComandoAlbaranes.ExecuteReader()

            'Select Codigo de cliente maximo
            Miconsulta = "SELECT COUNT(codigocliente) FROM Clientes"
            MiComandoClientes.CommandText = Miconsulta
            If MiComandoClientes.ExecuteScalar <> 0 Then
                Miconsulta = "SELECT MAX(codigocliente) FROM Clientes"
                MiComandoClientes.CommandText = Miconsulta
                TotalClientes_Nuevos = MiComandoClientes.ExecuteScalar
            Else
                TotalClientes_Nuevos = 0
            End If

            While Lector.Read

                '/////////////OBTENER NOMBRE, APELLIDO1 Y APELLIDO2//////////////////////
                DevolverNombre(Lector!cliente, Nombre, Apellido1, Apellido2, OrdenApellidosNombre)
                '/////////////OBTENER NOMBRE, APELLIDO1 Y APELLIDO2 (HECHO!)//////////////////////


                '/////////////BUSCAR EL CODIGO DE CLIENTE QUE SE LE VA A METER//////////////////////
                VariableCif = CalculaNif(Lector!nif, False, False)
                MiComandoClientes.Parameters.Clear()
                If VariableCif <> "" Then
                    Miconsulta = "SELECT codigocliente FROM Clientes WHERE cif=?"
                    MiComandoClientes.Parameters.AddWithValue("@cif", VariableCif)
                Else
                    Miconsulta = "SELECT codigocliente FROM Clientes WHERE nombre=? AND apellido1=? AND apellido2=?"
                    MiComandoClientes.Parameters.AddWithValue("@nombre", "" & Nombre)
                    MiComandoClientes.Parameters.AddWithValue("@apellido1", "" & Apellido1)
                    MiComandoClientes.Parameters.AddWithValue("@apellido2", "" & Apellido2)
                End If
                MiComandoClientes.CommandText = Miconsulta


                ' ExecuteScalar returns Nothing when no row matches. When a row does match, the
                ' query runs a second time to fetch the code.
                If MiComandoClientes.ExecuteScalar <> Nothing Then
                    CodigoClienteAInsertar = MiComandoClientes.ExecuteScalar
                Else
                    'NO TENGO QUE GUARDAR EL NOMBRE DEL CLIENTE PORQUE INSERTAR UN NUEVO CLIENTE
                    TotalClientes_Nuevos += 1
                    CodigoClienteAInsertar = TotalClientes_Nuevos

                    '/////////////BUSCAR EL CODIGO DE CLIENTE SI NO EXISTE PREVIAMENTE PARA INSERTARLO//////////////////////
                    'inserto al cliente
                    Try
                        ' Fixed values are formapago 'CO', codigoiva 21 and precio 1. The eleven ?
                        ' are bound in column order. concello receives the provincia value, which
                        ' is why the final message asks for concellos to be reviewed. tarjeta is
                        ' cut to 20 characters.
                        Miconsulta = "INSERT INTO Clientes (codigocliente, nombre, apellido1, apellido2, calle, cp, ciudad, provincia, cif, formapago, codigoiva, telefono, fax, email, precio, detalles, concello, tarjeta) VALUES ('" & CodigoClienteAInsertar & "', ?,?, ?, ?, ?, ?, ?, ?, 'CO', 21, ?, '', '', 1, '', ?, ?)"
                        MiComandoClientes.CommandText = Miconsulta
                        MiComandoClientes.Parameters.Clear()
                        MiComandoClientes.Parameters.AddWithValue("@nombre", "" & Nombre)
                        MiComandoClientes.Parameters.AddWithValue("@apellido1", "" & Apellido1)
                        MiComandoClientes.Parameters.AddWithValue("@apellido2", "" & Apellido2)
                        MiComandoClientes.Parameters.AddWithValue("@calle", "" & Lector!domicilio)
                        MiComandoClientes.Parameters.AddWithValue("@cp", "" & Lector!cp)
                        MiComandoClientes.Parameters.AddWithValue("@ciudad", "" & Lector!poblacion)
                        MiComandoClientes.Parameters.AddWithValue("@provincia", "" & Lector!provincia)
                        MiComandoClientes.Parameters.AddWithValue("@cif", "" & VariableCif)
                        MiComandoClientes.Parameters.AddWithValue("@telefono", "" & Lector!telefono)
                        MiComandoClientes.Parameters.AddWithValue("@concello", "" & Lector!provincia)
                        MiComandoClientes.Parameters.AddWithValue("@tarjeta", Strings.Left("" & Lector!tarjeta, 20))
                        MiComandoClientes.ExecuteNonQuery()
                    Catch ex As Exception
                        ' The counter has already been incremented at this point, so the code
                        ' meant for the failed client is not reused by the next new client.
                        MsgBox("SQL: " & Miconsulta & " - Error: " & ex.Message)
                        ' Without its client the header is not imported either.
                        Continue While
                    End Try
                End If
                '///////////////FIN DE INSERTAR EL CLIENTE//////////////////////

                '//////////////COMPORTAMIENTO PROPIO DE CABECERA DE ALBARANES////////////////////////////
                If CheckAlbaranes.Checked = True Then
                    ' The header insert runs only when CheckAlbaranes is ticked. With only
                    ' CheckClientes ticked, the headers are used solely to create clients.
                    Try
                        'Ahora inserto el albaran
                        MiIndiceAlbaran = Lector!indicealbaran
                        MiNumeroAlbaran = Lector!albaran

                        ' A numeric albarán is kept and the expediente becomes "EXP". A
                        ' non-numeric one moves to expediente and the albarán becomes 0. For
                        ' example, "345" gives expediente EXP and albarán 345, while "A-12" gives
                        ' expediente A-12 and albarán 0.
                        If IsNumeric(MiNumeroAlbaran) Then
                            MiExpediente = "EXP"
                        Else
                            MiExpediente = MiNumeroAlbaran
                            MiNumeroAlbaran = "0"
                        End If


                        '/////////////////NUMERO DE LA FACTURA E INFORMACION RELACIONADA////////////////////////
                        MiNumeroFactura = Lector!factura

                        ' The invoice is split the same way. A numeric factura fills factura and
                        ' fechafactura, leaving mifactura empty. A non-numeric one fills mifactura
                        ' and mifechafactura and sets factura to 0. The unused date in each case
                        ' is 01/01/1900, which reads the same in either day/month order.
                        If IsNumeric(MiNumeroFactura) Then
                            MiFechaFactura = Lector!fechafactura
                            MiNumeroFacturaAux = ""
                            MiFechaFacturaAux = "01/01/1900"
                        Else
                            MiNumeroFacturaAux = MiNumeroFactura
                            MiFechaFacturaAux = Lector!fechafactura
                            MiNumeroFactura = "0"
                            MiFechaFactura = "01/01/1900"
                        End If
                        '/////////////////NUMERO DE LA FACTURA E INFORMACION RELACIONADA(HECHO)////////////////////////

                        '/////////////////CLIENTE COBRADO////////////////////////
                        If Lector!cobrado = 0 Then
                            Cobrado = False
                        Else
                            Cobrado = True
                        End If
                        '/////////////////CLIENTE COBRADO////////////////////////(HECHO)

                        Miconsulta = "INSERT INTO CabeceraAlbaran (indice, serie, expediente, albaran, fechaalbaran, mifactura, mifechafactura, factura, fechafactura, codigocliente, codigopago, detalles, pagado, codigovendedor, fechaprescripcion, minusvalia, sergas, codigomedico, enviada, seleccionada, fechaenvio, fechaentrada) VALUES (" & Lector!indicealbaran + MiNumeroAlbaranAuxiliar & ", '', ?, " & MiNumeroAlbaran & ", #" & EscribirFecha(Lector!fecha) & "#, ?, #" & EscribirFecha(MiFechaFacturaAux) & "#, " & MiNumeroFactura & ", #" & EscribirFecha(MiFechaFactura) & "#, " & CodigoClienteAInsertar & ", 'CO', 'IMPORTADA DEL PROGRAMA ANTIGUO', " & Cobrado & ", 0, #" & EscribirFecha(If(IsDate(Lector!prescripcion), Lector!prescripcion, "01/01/1900")) & "#, " & Lector!minusvalia & ", 1, " & Lector!codigomedico & ", 1, 0, #01/01/1900#, #" & EscribirFecha(Lector!fecha) & "#)"

                        ' The query built above uses indicealbaran plus the offset as indice and
                        ' wraps dates from EscribirFecha in # delimiters. If prescripcion is not a
                        ' date, the prescription date falls back to 01/01/1900, and fechaentrada
                        ' repeats the albarán date. Only expediente and mifactura are parameters,
                        ' in that order.
                        MiComandoClientes.CommandText = Miconsulta
                        MiComandoClientes.Parameters.Clear()
                        MiComandoClientes.Parameters.AddWithValue("@expediente", "" & MiExpediente)
                        MiComandoClientes.Parameters.AddWithValue("@mifactura", "" & MiNumeroFacturaAux)
                        MiComandoClientes.ExecuteNonQuery()
                    Catch ex As Exception
                        ' If the header fails, the client row created for it stays in the
                        ' destination, and the loop continues with the next header.
                        MsgBox("SQL: " & Miconsulta & " - Error: " & ex.Message)

                    End Try
                End If
                '//////////////COMPORTAMIENTO PROPIO DE CABECERA DE ALBARANES(HECHO)////////////////////////////
            End While
            Lector.Close()
            MiComandoClientes.Dispose()
            MiComandoAlbaranes.Dispose() 'Comando de abrir albaranes de la base de datos origen
        End If

        '//////////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////////

        '---------------------------------------LO NUEVO -----------------
        'ARREGLADO EL PROBLEMA DE INSERTAR UN CLIENTE CON CODIGO DE CLIENTE IGUAL AL ANTIGUO

        '///////////////AQUI TENGO QUE METER LAS LINEAS QUE TRANSPASEN LAS LINEAS DE ALBARAN/////////////////////////////////////
        '//////////////////////SABIENDO TAMBIEN TENER EN CUENTA DE SI QUIERE TRABAJAR CON CABECERA DE ALBARAN O NO/////////////////
        If CheckAlbaranes.Checked = True Then
            ' Lines are copied for every source line, whether or not their header was inserted,
            ' using the same offset so they match the shifted header indices.
            MiConsultaLineas = "SELECT * FROM LineasAlbaran ORDER BY indicealbaran ASC"
            Micomando2 = New OleDbCommand(MiConsultaLineas, MiConexionORIGEN)
            Lector = Micomando2.ExecuteReader()
            While Lector.Read

                'COMPORTAMIENTO PROPIO DE LINEAS DE ALBARANES
                Select Case CStr(Lector!lado)
                    Case "N"
                        LadoAlbaran = 0
                    Case "D"
                        LadoAlbaran = 1
                    Case "I"
                        LadoAlbaran = 2
                    Case Else
                        LadoAlbaran = 0
                End Select

                Try
                    ' Both precio and aportesergas take the source aportesergas value, and
                    ' descuento is always 0. The four ? are codigoarticulo, articulo, lote and
                    ' referencia, in that order.
                    Miconsulta = "INSERT INTO LineasAlbaran (indicealbaran, codigoarticulo, articulo, unidades, precio, aportesergas, codigoiva, lote, referencia, lado, descuento) VALUES (" & Lector!indicealbaran + MiNumeroAlbaranAuxiliar & ", ?, ?, " & Lector!unidades & ", '" & Lector!aportesergas & "', '" & Lector!aportesergas & "', " & Lector!iva & ", ?, ?, " & LadoAlbaran & ", 0)"
                    ' Each line gets its own command on the destination connection, disposed after
                    ' it runs.
                    Micomando1 = New OleDbCommand(Miconsulta, MiConexionDESTINO)
                    Micomando1.Parameters.AddWithValue("@codigoarticulo", "" & Lector!codigo)
                    Micomando1.Parameters.AddWithValue("@articulo", "" & Lector!articulo)
                    Micomando1.Parameters.AddWithValue("@lote", "" & Lector!lote)
                    Micomando1.Parameters.AddWithValue("@referencia", "" & Lector!referencia)
                    Micomando1.ExecuteNonQuery()
                    Micomando1.Dispose()

                Catch ex As Exception
                    MsgBox("SQL: " & Miconsulta & " - Error: " & ex.Message)
                End Try

            End While
            Lector.Close()
            Micomando2.Dispose()
        End If

        '///////////////FIN DE METER LAS LINEAS DE LOS ALBARANES/////////////////////////////////////
        '//////////////////////SABIENDO TAMBIEN TENER EN CUENTA DE SI QUIERE TRABAJAR CON CABECERA DE ALBARAN O NO(FIN)/////////////////
        '---------------------------------------LO NUEVO -----------------

        MiConexionDESTINO.Close()
        ' Both connections are closed here once every ticked step has finished.
        MiConexionORIGEN.Close()

        ' concello was filled from provincia, and names were split automatically, so both need
        ' checking by hand.
        MsgBox("Importación finalizada. Revisar los concellos de los clientes y separar nombre y apellidos.")
        Me.Cursor = Windows.Forms.Cursors.Arrow
        ' The form closes after the import, so the import runs once per opening of the form.
        Me.Close()
    End Sub

End Class
