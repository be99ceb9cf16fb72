' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting), whose Mono
' version throws NotImplementedException from Chart.BeginInit, EndInit, ChartAreas.Add and
' Series.Add (see README). Only the types and members that Estadisticas uses. It keeps each
' series' points and draws them simply: a bar per point with its value over it and its X label
' under it, so that a person can read the chart. Empty points get no bar and no value.

Imports System.Drawing

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Private ReadOnly Areas As New ChartAreaCollection
        Private ReadOnly Leyendas As New LegendCollection
        Private ReadOnly Lista As New SeriesCollection

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
            Lista.Dueño = Me
        End Sub

        Public ReadOnly Property ChartAreas As ChartAreaCollection
            Get
                Return Areas
            End Get
        End Property

        Public ReadOnly Property Legends As LegendCollection
            Get
                Return Leyendas
            End Get
        End Property

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return Lista
            End Get
        End Property

        ''' <summary>
        ''' This does nothing here, unlike the real Chart, which holds back its drawing until
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Unlike the real Chart, which draws axes, grid lines and legends, this stub draws only
        ''' bars, value and X labels, and the series names. The grid's LineColor, the Legends and
        ''' AxisY play no part in it.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim Margen As Integer = 30
            Dim Zona As New Rectangle(Margen, Margen, Width - 2 * Margen, Height - 3 * Margen)
            If Zona.Width <= 0 OrElse Zona.Height <= 0 Then Exit Sub
            g.DrawRectangle(Pens.Gainsboro, Zona)

            Dim Formato As String = ""
            If Areas.Count > 0 Then Formato = Areas(0).AxisX.LabelStyle.Format

            ' Highest value of all series, for the scale.
            Dim Maximo As Double = 0
            For Each s As Series In Lista
                For Each p As DataPoint In s.Points
                    If Not p.IsEmpty AndAlso p.YValues(0) > Maximo Then Maximo = p.YValues(0)
                Next
            Next
            If Maximo <= 0 Then Maximo = 1

            Dim Colores() As Color = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen}
            Dim NumeroSerie As Integer = 0
            For Each s As Series In Lista
                Dim n As Integer = s.Points.Count
                If n = 0 Then Continue For
                Dim AnchoHueco As Single = CSng(Zona.Width / n)
                Dim AnchoBarra As Single = AnchoHueco * 0.6F / Lista.Count
                Using Pincel As New SolidBrush(Colores(NumeroSerie Mod Colores.Length))
                    For i As Integer = 0 To n - 1
                        Dim p As DataPoint = s.Points(i)
                        Dim x As Single = Zona.Left + i * AnchoHueco + AnchoHueco * 0.2F + NumeroSerie * AnchoBarra
                        Dim Etiqueta As String = p.EtiquetaX(Formato)
                        Dim Medida As SizeF = g.MeasureString(Etiqueta, Font)
                        g.DrawString(Etiqueta, Font, Brushes.Black, Zona.Left + i * AnchoHueco + (AnchoHueco - Medida.Width) / 2, Zona.Bottom + 4)
                        If p.IsEmpty Then Continue For
                        Dim Alto As Single = CSng(p.YValues(0) / Maximo * (Zona.Height - 20))
                        g.FillRectangle(Pincel, x, Zona.Bottom - Alto, AnchoBarra, Alto)
                        If s.IsValueShownAsLabel Then
                            Dim Valor As String = p.YValues(0).ToString()
                            Medida = g.MeasureString(Valor, Font)
                            g.DrawString(Valor, Font, Brushes.Black, x + (AnchoBarra - Medida.Width) / 2, Zona.Bottom - Alto - Medida.Height)
                        End If
                    Next
                End Using
                g.DrawString(s.Name, Font, Brushes.Black, Zona.Left, 8 + NumeroSerie * 14)
                NumeroSerie += 1
            Next
        End Sub

    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class Legend
        Public Property Name As String = ""
    End Class

    Public Class DataPointCustomProperties
        Public Property IsValueShownAsLabel As Boolean
        Public Property IsVisibleInLegend As Boolean = True
    End Class

    Public Class Series
        Inherits DataPointCustomProperties

        Public Property Name As String = ""
        ''' <summary>
        ''' ChartArea and Legend are only stored here. The real Chart draws the series in the chart
        ''' area and the legend so named.
        ''' </summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        ''' <summary>
        ''' This is stored but never read in this stub, so points are always placed by their index.
        ''' The real Chart places them by XValue unless IsXValueIndexed is set.
        ''' </summary>
        Public Property IsXValueIndexed As Boolean
        Public ReadOnly Property Points As New DataPointCollection
        Public ReadOnly Property EmptyPointStyle As New DataPointCustomProperties
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Public Property IsEmpty As Boolean
        ''' <summary>The X value as it was given (a date stays a date for the label format).</summary>
        Friend Property X As Object

        Friend Function EtiquetaX(ByVal Formato As String) As String
            If TypeOf X Is Date AndAlso Formato <> "" Then Return CDate(X).ToString(Formato)
            If TypeOf X Is IFormattable AndAlso Formato <> "" Then Return CType(X, IFormattable).ToString(Formato, Nothing)
            Return Convert.ToString(X)
        End Function
    End Class

    Public Class DataPointCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of DataPoint)

        ''' <summary>The chart that draws these points, redrawn when they change.</summary>
        Friend Dueño As Chart

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            MyBase.InsertItem(index, item)
            If Dueño IsNot Nothing Then Dueño.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Dueño IsNot Nothing Then Dueño.Invalidate()
        End Sub

        ''' <summary>Adds a point; a date X is kept as its OLE date number, as the chart does.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Dim p As New DataPoint
            p.X = xValue
            If TypeOf xValue Is Date Then
                p.XValue = CDate(xValue).ToOADate()
            ElseIf IsNumeric(xValue) Then
                p.XValue = CDbl(xValue)
            End If
            p.YValues = {CDbl(yValue)}
            Add(p)
            Return Count - 1
        End Function
    End Class

    Public Class ChartAreaCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of ChartArea)
    End Class

    Public Class LegendCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of Legend)
    End Class

    Public Class SeriesCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of Series)

        Friend Dueño As Chart

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Series
            Get
                For Each s As Series In Me
                    If s.Name = name Then Return s
                Next
                Throw New ArgumentException("No hay ninguna serie '" & name & "'.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            item.Points.Dueño = Dueño
            Dueño.Invalidate()
        End Sub
    End Class

End Namespace
