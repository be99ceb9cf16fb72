Partial Class MDIGestion

    ''' <summary>
    ''' Crea las tablas que faltan, añade las columnas que faltan y escribe las filas de Grids que
    ''' faltan (módulo Tablas). Con PrimerUso (base de datos nueva, o "Actualizar Tablas y anchos")
    ''' todos los anchos de los grids vuelven a los del diseñador.
    ''' </summary>
    Private Sub ActualizarTablas()
        Me.Cursor = Cursors.WaitCursor
        ActualizarEstructuraTablas(PrimerUso)
        Me.Cursor = Cursors.Arrow
    End Sub

End Class
