' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting), which is an
' empty shell under Mono. Only the members the chart forms of this program call: a Chart with its
' chart area, axes, legend, titles and series, bound to a DataSet or DataTable by DataBind, drawing
' column and line series with ZedGraph.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports ZedGraph

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
        Line
    End Enum

    Public Enum ChartValueType
        Auto
        [String]
    End Enum

    Public Enum TextOrientation
        Auto
        ''' <summary>One character a line, upright.</summary>
        Stacked
    End Enum

    ''' <summary>An element of the chart found by its name in its collection.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Return Me.First(Function(e) e.Name = name)
            End Get
        End Property
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font
        ''' <summary>Label step; 0 lets the chart choose.</summary>
        Public Property Interval As Double
        Public Property TextOrientation As TextOrientation
        Public Property LogarithmBase As Double = 10
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property Font As Font
        Public Property TitleFont As Font
        Public Property IsTextAutoFit As Boolean = True
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font
    End Class

    ''' <summary>One bound row: its X value, its label on an indexed axis and its Y values.</summary>
    Public Class DataPoint
        Public Property XValue As Double
        Public Property AxisLabel As String = ""
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property Font As Font
        Public Property XValueType As ChartValueType
        ''' <summary>The column of the bound table that gives the X values.</summary>
        Public Property XValueMember As String = ""
        ''' <summary>The column (or columns, comma separated) that gives the Y values.</summary>
        Public Property YValueMembers As String = ""
        ''' <summary>True: the points stand side by side in row order, labelled by their X values.</summary>
        Public Property IsXValueIndexed As Boolean
        Public ReadOnly Property Points As New DataPointCollection
        ''' <summary>What DataBind found in the X column: numbers, dates or text.</summary>
        Friend Property XAxisType As AxisType = AxisType.Linear
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)

        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    ''' <summary>The chart control: DataBind fills each series from the rows of DataSource, and
    ''' every paint draws the titles, axes, series and legend with a ZedGraph pane.</summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen,
            Color.Firebrick, Color.MediumPurple, Color.Sienna, Color.Orchid, Color.Gray}

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New TitleCollection
        ''' <summary>A DataSet (its first table) or a DataTable.</summary>
        Public Property DataSource As Object

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Reads the bound table into the points of every series.</summary>
        Public Sub DataBind()
            Dim table As DataTable = TryCast(DataSource, DataTable)
            Dim ds = TryCast(DataSource, DataSet)
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then table = ds.Tables(0)
            For Each s In Series
                s.Points.Clear()
                If table Is Nothing Then Continue For
                Dim yCols = s.YValueMembers.Split(","c).Select(Function(c) c.Trim()).ToArray()
                s.XAxisType = If(s.IsXValueIndexed OrElse s.XValueType = ChartValueType.String, AxisType.Text, AxisType.Linear)
                For Each row As DataRow In table.Rows
                    Dim p As New DataPoint With {.XValue = s.Points.Count + 1}
                    If s.XValueMember <> "" Then
                        Dim x = row(s.XValueMember)
                        p.AxisLabel = LabelOf(x)
                        If s.XAxisType <> AxisType.Text AndAlso TypeOf x Is Date Then
                            p.XValue = New XDate(CDate(x)).XLDate
                            s.XAxisType = AxisType.Date
                        ElseIf s.XAxisType <> AxisType.Text AndAlso IsNumeric(x) Then
                            p.XValue = Convert.ToDouble(x)
                        Else
                            s.XAxisType = AxisType.Text
                        End If
                    End If
                    p.YValues = yCols.Select(Function(c) If(IsDBNull(row(c)), PointPairBase.Missing, Convert.ToDouble(row(c)))).ToArray()
                    s.Points.Add(p)
                Next
            Next
            Invalidate()
        End Sub

        Private Shared Function LabelOf(x As Object) As String
            If TypeOf x Is Date AndAlso CDate(x).TimeOfDay = TimeSpan.Zero Then Return CDate(x).ToShortDateString()
            Return Convert.ToString(x)
        End Function

        ''' <summary>Gives a ZedGraph text the family, size and style of the font (else of the chart's).</summary>
        Private Sub SetFont(spec As FontSpec, f As Font)
            If f Is Nothing Then f = Font
            spec.Family = f.FontFamily.Name
            spec.Size = f.SizeInPoints
            spec.IsBold = f.Bold
            spec.IsItalic = f.Italic
            spec.IsUnderline = f.Underline
        End Sub

        ''' <summary>Sets a ZedGraph axis from the chart area's axis.</summary>
        Private Sub ApplyAxis(target As ZedGraph.Axis, source As Axis)
            target.Title.Text = source.Title
            ' Stacked: one character a line, which ZedGraph's vertical title draws upright.
            If source.TextOrientation = TextOrientation.Stacked Then target.Title.Text = String.Join(vbLf, source.Title.ToCharArray())
            SetFont(target.Title.FontSpec, source.TitleFont)
            SetFont(target.Scale.FontSpec, Nothing)
            target.Scale.MagAuto = False
            target.MajorGrid.IsVisible = True
            target.MajorGrid.Color = Color.LightGray
        End Sub

        ''' <summary>The pane that draws the chart as it stands, for the given rectangle.</summary>
        Private Function BuildPane(rect As RectangleF) As GraphPane
            Dim pane As New GraphPane(rect, String.Join(vbLf, Titles.Select(Function(t) t.Text)), "", "")
            pane.IsFontsScaled = False
            SetFont(pane.Title.FontSpec, If(Titles.Count > 0, Titles(0).Font, Nothing))
            pane.Title.IsVisible = Titles.Count > 0
            pane.Border.IsVisible = False
            If ChartAreas.Count > 0 Then
                ApplyAxis(pane.XAxis, ChartAreas(0).AxisX)
                ApplyAxis(pane.YAxis, ChartAreas(0).AxisY)
            End If
            Dim legend = Legends.FirstOrDefault(Function(l) l.Enabled)
            pane.Legend.IsVisible = legend IsNot Nothing
            If legend IsNot Nothing Then SetFont(pane.Legend.FontSpec, legend.Font)

            Dim first = Series.FirstOrDefault(Function(s) s.Points.Count > 0)
            If first IsNot Nothing Then pane.XAxis.Type = first.XAxisType
            Dim indexed = pane.XAxis.Type = AxisType.Text
            If indexed Then
                pane.XAxis.Scale.TextLabels = first.Points.Select(Function(p) p.AxisLabel).ToArray()
                If first.Points.Count > 20 Then pane.XAxis.Scale.FontSpec.Angle = 90
            End If
            If ChartAreas.Count > 0 AndAlso ChartAreas(0).AxisX.Interval > 0 Then
                pane.XAxis.Scale.MajorStep = ChartAreas(0).AxisX.Interval
                pane.XAxis.Scale.MinorStep = ChartAreas(0).AxisX.Interval
            End If

            For i = 0 To Series.Count - 1
                Dim s = Series(i)
                Dim xs = s.Points.Select(Function(p, k) If(indexed, k + 1.0, p.XValue)).ToArray()
                Dim ys = s.Points.Select(Function(p) p.YValues(0)).ToArray()
                Dim color = Palette(i Mod Palette.Length)
                If s.ChartType = SeriesChartType.Line Then
                    Dim line = pane.AddCurve(s.Name, xs, ys, color, SymbolType.Circle)
                    line.Line.Width = 2
                    line.Symbol.Fill = New Fill(color)
                Else
                    pane.AddBar(s.Name, xs, ys, color).Bar.Fill = New Fill(color)
                End If
            Next
            Return pane
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ClientSize.Width < 10 OrElse ClientSize.Height < 10 Then Return
            Dim pane = BuildPane(New RectangleF(0, 0, ClientSize.Width, ClientSize.Height))
            pane.AxisChange(e.Graphics)
            pane.Draw(e.Graphics)
        End Sub
    End Class

End Namespace
