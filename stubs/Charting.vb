' Stand-in for the charting library System.Windows.Forms.DataVisualization (Mono ships only a shell
' of it whose Chart throws NotImplementedException). Only the members the email extractor uses: a
' Chart control holding chart areas, legends and series of points; it draws each series plainly
' (a pie as coloured slices, other types as bars) with the point labels as a legend.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting
    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum ChartColorPalette
        None
        Bright
        Grayscale
        Excel
        Light
        Pastel
        EarthTones
        SemiTransparent
        Berry
        Chocolate
        Fire
        SeaGreen
        BrightPastel
    End Enum

    Public Enum LabelOutsidePlotAreaStyle
        Yes
        No
        [Partial]
    End Enum

    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Spline = 4
        Bar = 7
        Column = 10
        Pie = 17
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New Collection(Of Series)
        Public Property SuppressExceptions As Boolean
        Public Property Palette As ChartColorPalette

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each s In Series
                s.Owner = Me
            Next
        End Sub

        Private Shared ReadOnly Colors As Color() = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod}

        ''' <summary>Pie series as slices, the others as bars side by side; the labels and values as a legend on the right.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim h = ClientSize.Height - 4, w = ClientSize.Width \ 2
            If h < 10 OrElse w < 10 Then Exit Sub
            Dim y = 2
            For si = 0 To Series.Count - 1
                Dim pts = Series(si).Points
                Dim total = pts.Sum(Function(p) p.YValue)
                Dim max = If(pts.Count = 0, 0, pts.Max(Function(p) p.YValue))
                Dim angle As Single = 0
                For pi = 0 To pts.Count - 1
                    Dim c = Colors((If(Series(si).ChartType = SeriesChartType.Pie, pi, si)) Mod Colors.Length)
                    Using b As New SolidBrush(c)
                        If Series(si).ChartType = SeriesChartType.Pie Then
                            If total > 0 Then
                                Dim sweep = CSng(360 * pts(pi).YValue / total)
                                g.FillPie(b, 2, 2, h, h, angle, sweep)
                                angle += sweep
                            End If
                            g.FillRectangle(b, w, y + 3, 8, 8)
                            g.DrawString(pts(pi).Label, Font, Brushes.Black, w + 10, y)
                            y += Font.Height
                        ElseIf max > 0 Then
                            Dim bw = Math.Max(1, w \ Math.Max(1, pts.Count) \ Series.Count)
                            Dim bh = CInt(h * pts(pi).YValue / max)
                            g.FillRectangle(b, 2 + pi * bw * Series.Count + si * bw, 2 + h - bh, bw, bh)
                        End If
                    End Using
                Next
                If Series(si).ChartType <> SeriesChartType.Pie Then
                    Using b As New SolidBrush(Colors(si Mod Colors.Length))
                        g.FillRectangle(b, w, y + 3, 8, 8)
                    End Using
                    g.DrawString(Series(si).Name & ": " & total, Font, Brushes.Black, w + 10, y)
                    y += Font.Height
                End If
            Next
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
    End Class

    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property Docking As Docking = Docking.Right
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelFormat As String
        Public Property LabelToolTip As String
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
        Public ReadOnly Property Points As New DataPointCollection(Me)
        Friend Owner As Chart
    End Class

    Public Class SmartLabelStyle
        Public Property AllowOutsidePlotArea As LabelOutsidePlotAreaStyle = LabelOutsidePlotAreaStyle.Partial
    End Class

    Public Class DataPoint
        Public Property Label As String
        Public Property YValue As Double
    End Class

    ''' <summary>The points of a series; each change repaints the chart that holds it.</summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        ''' <summary>One point per x value: the x value's text as label, the first y list's value as value.</summary>
        Public Sub DataBindXY(xValues As IEnumerable, ParamArray yValues As IEnumerable())
            Dim ys = yValues(0).Cast(Of Object).ToList()
            Dim i = 0
            For Each x In xValues
                Add(New DataPoint With {.Label = CStr(x), .YValue = If(i < ys.Count, CDbl(ys(i)), 0)})
                i += 1
            Next
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _series.Owner?.Invalidate()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            _series.Owner?.Invalidate()
        End Sub
    End Class
End Namespace
