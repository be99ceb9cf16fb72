' Takes a code and a date range and opens the codigos.rpt Crystal report in a new maximized
' window. The print button runs CorrigeErrores before EnviaralInforme, so the FECHAI and FECHAF
' parameters are always valid dates. Pressing Enter moves focus from the start date to the end
' date, but only when tmp_tipo_albaran is 1, and from the end date to the print button.
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Public Class FiltroInformes
    Private Sub BotonImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BotonImprimir.Click
        CorrigeErrores()
        EnviaralInforme()
    End Sub


    Private Sub TextFechaI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFechaI.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                If tmp_tipo_albaran = 1 Then TextFechaF.Focus()
        End Select
    End Sub
    Private Sub TextFechaF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFechaF.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                BotonImprimir.Focus()
        End Select
    End Sub

    Public Sub CorrigeErrores()
        ' A blank or invalid field becomes today's date, so an untouched form prints today to
        ' today.
        If Not IsDate(TextFechaF.Text) Then TextFechaF.Text = Format(Today.Date, "dd/MM/yyyy")
        If Not IsDate(TextFechaI.Text) Then TextFechaI.Text = Format(Today.Date, "dd/MM/yyyy")
    End Sub

    Public Sub EnviaralInforme()
        Dim Formulario As New System.Windows.Forms.Form
        Dim VisorInforme As New CrystalDecisions.Windows.Forms.CrystalReportViewer
        'Asociar un objeto reporte al visor
        Dim InfLlamada As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The report is opened from a temporary copy, which leaves the file next to the executable
        ' unlocked.
        InfLlamada.Load(Application.StartupPath + "\codigos.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)
        ' The report's first data source is pointed at the database beside the executable, with an
        ' empty user name.
        InfLlamada.DataSourceConnections.Item(0).SetConnection(Application.StartupPath + "\Ortopedias.accdb", "", False)
        ' The parameters receive the text box values as strings.
        InfLlamada.SetParameterValue("CODIGO", TextCodigo.Text)
        InfLlamada.SetParameterValue("FECHAI", TextFechaI.Text)
        InfLlamada.SetParameterValue("FECHAF", TextFechaF.Text)
        VisorInforme.ReportSource = InfLlamada
        ' The report and its temp copy are released when its window closes.
        AddHandler Formulario.FormClosed, Sub() InfLlamada.Dispose()
        Formulario.AutoScroll = True
        Formulario.Show()
        Formulario.WindowState = FormWindowState.Maximized
        'establecer la propiedad windows station del formulario a maximized
        VisorInforme.ActiveViewIndex = -1
        VisorInforme.Location = New Point(0, 0)
        VisorInforme.Name = "CR"
        'establecer la propiedad visible del reportviwer a false
        VisorInforme.Visible = False
        VisorInforme.Zoom(2)
        VisorInforme.Anchor = AnchorStyles.None
        'establecer la propiedad anchor del reportviwer a AnchorStyles.None
        VisorInforme.Height = Formulario.Height
        VisorInforme.Width = Formulario.Width
        Formulario.Controls.Add(VisorInforme)
        'asociar el objeto Reportviewer al formulario
        VisorInforme.Visible = True

    End Sub

    Private Sub TextFechaI_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFechaI.GotFocus
        ' Selecting the whole text lets typing replace the field's contents.
        TextFechaI.SelectAll()
    End Sub

    Private Sub TextFechaF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFechaF.GotFocus
        TextFechaF.SelectAll()
    End Sub

    Private Sub FiltroInformes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Clearing both dates on load means CorrigeErrores fills them with today unless the user
        ' types a date.
        TextFechaI.Text = ""
        TextFechaF.Text = ""
    End Sub
End Class
