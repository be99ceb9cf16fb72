' Shows and edits an RTF technical sheet in RichFichaTecnica, either for an article (FichaTecnica
' row keyed by the code in Me.Tag) or for a delivery-note line (LineasAlbaran row keyed by the
' index in Me.Tag), chosen by UsoFichaTecnica. Load reads the RTF into the box and, in line mode,
' fills ComboFicha with the files listed for the line's article. BotonGrabar writes the box, and
' the chosen file, back to the same row. Printing either fills InformeAlbaranes through
' CargoDataReader and opens a Crystal report with EnviaralInforme, or launches the selected file.
' Every command except CargoDataReader's runs on the shared ConexionSql, which must already be
' open.
Imports System.Data.OleDb
Public Class FichaTecnicaProducto

    ''' <summary>
    ''' Both branches end with tmp_sql holding a query whose single column is the RTF text, which
    ''' the same command runs below; the command is built before any SQL exists, so CommandText is
    ''' set again before each execution.
    ''' </summary>
    Private Sub FichaTecnicaProducto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------
        Dim num_bloque As Long
        Dim longi As Integer
        Dim tmp_codigoarticulo, tmp_sql As String
        Dim ComandoSql As OleDbCommand
        Dim DataReader As OleDbDataReader
        Dim bloqueTexto As Char()
        Dim tmp_defecto As String
        '--------------------------------------------------------------------
        ComandoSql = New OleDbCommand(tmp_sql, ConexionSql)
        '--------------------------------------------------------------------
        If UsoFichaTecnica Then
            tmp_sql = "SELECT fichatecnica FROM FichaTecnica WHERE codigoarticulo=@codigo"
            ' This parameter stays on the command and binds the final query below; OleDb binds by
            ' position, so it must be the only one.
            ComandoSql.Parameters.AddWithValue("@codigo", Convert.ToString(Me.Tag))
            ComboFicha.Visible = False : LabelCodigo.Visible = False
        Else
            ' Me.Tag is concatenated into the SQL, so in this mode it must be the numeric line
            ' index.
            tmp_sql = "SELECT codigoarticulo FROM LineasAlbaran WHERE indice =" & Me.Tag
            ComandoSql.CommandText = tmp_sql
            tmp_codigoarticulo = Convert.ToString(ComandoSql.ExecuteScalar)
            ''''busco la ficha que tenia ya puesta
            tmp_sql = "SELECT fichero FROM LineasAlbaran WHERE indice =" & Me.Tag
            ComandoSql.CommandText = tmp_sql
            ' A NULL stored file becomes an empty string so that the comparison in the loop and
            ' the test after it work on text.
            If IsDBNull(ComandoSql.ExecuteScalar) Then
                tmp_defecto = ""
            Else
                tmp_defecto = ComandoSql.ExecuteScalar
            End If
            ComboFicha.Items.Clear()
            tmp_sql = "SELECT fichero FROM FichaTecnicaFichero WHERE codigoarticulo=@codigo"
            ComandoSql.CommandText = tmp_sql
            ComandoSql.Parameters.AddWithValue("@codigo", If(tmp_codigoarticulo, ""))
            DataReader = ComandoSql.ExecuteReader
            Dim VieneFichero As Boolean = False
            Do While DataReader.Read
                ComboFicha.Items.Add(DataReader(0))
                ' Records whether the file already saved on the line is still among the article's
                ' files.
                If DataReader(0) = tmp_defecto Then VieneFichero = True
            Loop
            DataReader.Close()
            ' Clears @codigo so that the index query built next, which has no parameter, gets
            ' none.
            ComandoSql.Parameters.Clear()
            If ComboFicha.Items.Count = 0 Then
                ComboFicha.Visible = False
            Else
                ' For example, stored "a.pdf" while the article now lists only "b.pdf" leaves
                ' VieneFichero False, so the first item is selected.
                If tmp_defecto = "" Or VieneFichero = False Then
                    ComboFicha.SelectedIndex = 0
                Else
                    ComboFicha.Text = tmp_defecto
                End If
            End If
            tmp_sql = "SELECT fichatecnica FROM LineasAlbaran WHERE indice =" & Me.Tag
        End If
        '--------------------------------------------------------------------
        ComandoSql.CommandText = tmp_sql
        ' SequentialAccess streams the column, so the row is read once and its column is taken in
        ' order.
        DataReader = ComandoSql.ExecuteReader(CommandBehavior.SequentialAccess)
        If DataReader.Read Then
            If Not IsDBNull(DataReader(0)) Then
                ' The buffer is sized from the text length; for 1200 characters it spans 0 to
                ' 1199, and GetChars copies from offset 0 and returns the count copied.
                longi = DataReader(0).Length
                ReDim bloqueTexto(longi - 1)
                num_bloque = 0
                num_bloque = DataReader.GetChars(0, num_bloque, bloqueTexto, 0, bloqueTexto.Length)
                If IsDBNull(DataReader.Item("fichatecnica")) Then
                    RichFichaTecnica.Rtf = ""
                Else
                    ' The Char array is turned into a String for Rtf; text that is not valid RTF
                    ' makes the setter raise an exception.
                    RichFichaTecnica.Rtf = bloqueTexto
                End If
            Else
                RichFichaTecnica.Rtf = ""
            End If
        Else
            ' No matching row, such as an unknown code or index, leaves the box empty.
            RichFichaTecnica.Rtf = ""
        End If
        '--------------------------------------------------------------------
        ComandoSql.Dispose()
        DataReader.Close()
        '--------------------------------------------------------------------
    End Sub

    Private Sub BotonGrabar_Click(sender As Object, e As EventArgs) Handles BotonGrabar.Click
        '--------------------------------------------------------------------
        Dim ComandoSql As OleDbCommand
        Dim tmp_sql As String
        '--------------------------------------------------------------------
        ComandoSql = New OleDbCommand(tmp_sql, ConexionSql)
        '--------------------------------------------------------------------
        ComandoSql.Parameters.AddWithValue("@a", RichFichaTecnica.Rtf)
        ' @a is added first because OleDb binds by position and @a comes first in every statement
        ' here; a second parameter is added only when its statement uses it.
        If UsoFichaTecnica = True Then
            tmp_sql = "UPDATE FichaTecnica SET fichatecnica=(@a) WHERE codigoarticulo=@codigo"
            ComandoSql.Parameters.AddWithValue("@codigo", Convert.ToString(Me.Tag))
        Else
            ' With no listed files or a blank choice, the stored file name is cleared along with
            ' saving the text.
            If ComboFicha.Items.Count = 0 Or ComboFicha.Text = "" Then
                tmp_sql = "UPDATE LineasAlbaran SET fichatecnica=(@a), fichero='' WHERE indice=" & Me.Tag
            Else
                tmp_sql = "UPDATE LineasAlbaran SET fichatecnica=(@a), fichero=@fichero WHERE indice=" & Me.Tag
                ' The file is taken from SelectedItem, so typed text that matches no item is not
                ' saved.
                ComandoSql.Parameters.AddWithValue("@fichero", Convert.ToString(ComboFicha.SelectedItem))
            End If
        End If
        ComandoSql.CommandText = tmp_sql
        ComandoSql.ExecuteNonQuery()
        '--------------------------------------------------------------------
        ComandoSql.Dispose()
        '--------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Puts the image file on the clipboard, replacing what was there, then pastes it into the box
    ''' at the caret if the box accepts bitmaps, returning whether it did.
    ''' </summary>
    Private Function PasteMyBitmap(ByVal Filename As String) As Boolean
        '--------------------------------------------------------------------
        Dim myBitMap As Bitmap
        Dim myFormat As DataFormats.Format
        '--------------------------------------------------------------------
        ' Create a new Bitmap object from the picture file on disk,
        ' and assign that Bitmap to the clipboard.  The Bitmap
        ' object is automatically converted to the type of DataFormats.Bitmap.
        myBitMap = Image.FromFile(Filename)
        Clipboard.SetDataObject(myBitMap)
        ' Retrieve the format used to store the Bitmap on the clipboard.
        myFormat = DataFormats.GetFormat(DataFormats.Bitmap)
        ' Test to see if the clipboard holds data in that format.
        If RichFichaTecnica.CanPaste(myFormat) Then
            ' Apply that data to the RichTextBox.
            RichFichaTecnica.Paste(myFormat)
            Return True
        Else
            ' When the bitmap format is refused, the user is told and False is returned.
            MessageBox.Show( _
                    "The data format that you attempted to paste is not " & _
                    "supported by this control.")
            Return False
        End If
        '--------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' The font is built from the control's base Font, not the selection's, so styles replace each
    ''' other: bold then italic leaves only italic, at the base size.
    ''' </summary>
    Private Sub BotonNegrita_Click(sender As Object, e As EventArgs) Handles BotonNegrita.Click
        RichFichaTecnica.SelectionFont = New Font(RichFichaTecnica.Font, FontStyle.Bold)
    End Sub

    Private Sub BotonSubrayar_Click(sender As Object, e As EventArgs) Handles BotonSubrayar.Click
        RichFichaTecnica.SelectionFont = New Font(RichFichaTecnica.Font, FontStyle.Underline)
    End Sub

    Private Sub BotonCursiva_Click(sender As Object, e As EventArgs) Handles BotonCursiva.Click
        RichFichaTecnica.SelectionFont = New Font(RichFichaTecnica.Font, FontStyle.Italic)
    End Sub

    Private Sub ComboTamaño_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTamaño.SelectedIndexChanged
        ' CSng fails on text that is not a number; the new font has regular style, so it also
        ' drops bold, italic or underline.
        RichFichaTecnica.SelectionFont = New Font(RichFichaTecnica.Font.FontFamily, CSng(ComboTamaño.Text))
    End Sub

    Private Sub BotonImprimir_Click(sender As Object, e As EventArgs) Handles BotonImprimir.Click
        Dim Dialog As New DialogFicha
        Dialog.ShowDialog()
        ' With no files there is nothing to open, so the report is forced whatever the dialog left
        ' in tmp_Impresion.
        If ComboFicha.Items.Count = 0 Then tmp_Impresion = 1
        If tmp_Impresion = 1 Then
            ' Loads this line's index into InformeAlbaranes, then shows the sheet report.
            CargoDataReader("SELECT * FROM LineasAlbaran WHERE indice=" & Me.Tag)
            EnviaralInforme("\fichatecnica.rpt")
        Else
            Dim Proceso As New Process
            Proceso.EnableRaisingEvents = False
            ' Runs the selected file from the Fichas folder under the startup path.
            Proceso.StartInfo.FileName = Application.StartupPath & "\Fichas\" & ComboFicha.SelectedItem
            Proceso.Start()
        End If
    End Sub
    ''' <summary>
    ''' Refills InformeAlbaranes with the indices returned by tmp_sql, through a separate connection
    ''' to the Access file in the startup folder.
    ''' </summary>
    Public Sub CargoDataReader(tmp_sql As String)
        '--------------------------------------------------------------------
        Dim Dts As DataSet
        Dim Adp As OleDbDataAdapter
        Dim sql_informe As String
        Dim Comando, Comando1 As OleDbCommand
        Dim DataReader As OleDbDataReader
        Dim Cnx As OleDbConnection
        Dim tmp_indice As Long
        '--------------------------------------------------------------------
        Dts = New DataSet
        Adp = New OleDbDataAdapter
        Cnx = New OleDbConnection
        '--------------------------------------------------------------------
        Cnx.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Ortopedias.accdb;"
        Cnx.Open()
        ' The table is emptied on each call, so it holds only this run's indices; for "indice=42"
        ' it ends with the single row 42.
        sql_informe = "DELETE FROM InformeAlbaranes"
        Comando = New OleDbCommand(sql_informe, Cnx)
        Comando.ExecuteNonQuery()
        '--------------------------------------------------------------------
        Comando1 = New OleDbCommand(tmp_sql, ConexionSql)
        DataReader = Comando1.ExecuteReader
        Do While DataReader.Read
            ' The query must return an indice column, read here by name.
            tmp_indice = DataReader("indice")
            sql_informe = "INSERT INTO InformeAlbaranes (indice) VALUES (" & tmp_indice & ")"
            Comando.CommandText = sql_informe
            Comando.ExecuteNonQuery()
        Loop
        '--------------------------------------------------------------------
        Comando.CommandText = "SELECT * FROM InformeAlbaranes"
        Adp.SelectCommand = Comando
        Adp.Fill(Dts)
        '--------------------------------------------------------------------
        DataReader.Close()
        Comando1.Dispose()
        Comando.Dispose()
        '--------------------------------------------------------------------
        Cnx.Close()
        Cnx.Dispose()
        Adp.Dispose()
        '--------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' tmp_informe is appended directly to the startup path, so it must begin with a backslash, as
    ''' in "\fichatecnica.rpt".
    ''' </summary>
    Public Sub EnviaralInforme(tmp_informe As String)
        '--------------------------------------------------------------------
        Dim myForm As New Form
        Dim crViewer As New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Dim myReportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        '----------------------------------------------------------------------------------------------
        myReportDocument.Load(Application.StartupPath & tmp_informe, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
        ' Only the report's first data source is pointed at the Access file, with an empty user
        ' name.
        myReportDocument.DataSourceConnections(0).SetConnection(Application.StartupPath & "\Ortopedias.accdb", "", False)
        '-----------------------------------------------------------------------------
        crViewer.ReportSource = myReportDocument
        ' The report and its temp copy are released when its window closes.
        AddHandler myForm.FormClosed, Sub() myReportDocument.Dispose()
        myForm.AutoScroll = True
        ' The window is shown without blocking, so this method returns while the report stays
        ' open.
        myForm.Show()
        myForm.WindowState = FormWindowState.Maximized
        crViewer.ActiveViewIndex = -1 'Desactiva las etiquetas superiores del Report Viewer
        crViewer.Location = New System.Drawing.Point(0, 0)
        crViewer.Name = "CR"
        ' The viewer stays hidden while it is set up and added, then is shown.
        crViewer.Visible = False
        crViewer.Zoom(2)
        crViewer.Anchor = AnchorStyles.None
        ' The viewer takes the form's size once the form is maximized.
        crViewer.Height = myForm.Height
        crViewer.Width = myForm.Width 'Propiedades para hacerlo Resizeable
        myForm.Controls.Add(crViewer) 'Adicionamos el ReportViewer creado al Formulario creado
        crViewer.Visible = True
        '-----------------------------------------------------------------------------
    End Sub
End Class
