' Stand-in for the TeeChart chart library: the chart control with its axes and its collections
' of series and tools. Written from the callers in src/Form1*.vb, only the members they use.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart.Tools

Namespace Steema.TeeChart

    Public Class TChart
        Inherits Control

        Private ReadOnly mAxes As Axes
        Private ReadOnly mSeries As SeriesCollection
        Private ReadOnly mTools As ToolsCollection
        Private Gezogen As ColorLine       ' the colour line being dragged, Nothing otherwise
        Private Faellig As Boolean         ' a repaint is requested and not yet done
        Friend Skaliert As Boolean         ' the axes hold a scale

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            mAxes = New Axes(Me)
            mSeries = New SeriesCollection(Me)
            mTools = New ToolsCollection(Me)
        End Sub

        Public ReadOnly Property Axes As Axes
            Get
                Return mAxes
            End Get
        End Property

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return mSeries
            End Get
        End Property

        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return mTools
            End Get
        End Property

        ' Series and tools call this on every change; the message loop then paints once, so a
        ' loop of thousands of Add calls does not paint per point.
        Friend Sub Neuzeichnen()
            If Faellig Then Return
            Faellig = True
            Invalidate()
        End Sub

        Private Function Plotflaeche() As Rectangle
            Dim unten As Integer = Font.Height + 10
            Return New Rectangle(60, 10, Math.Max(1, ClientSize.Width - 90), Math.Max(1, ClientSize.Height - 10 - unten))
        End Function

        ' Sets both axes from the plot area and the range of the visible series. Painting and
        ' CalcPosPoint both use the scale stored here.
        Friend Sub Skalieren()
            Dim r As Rectangle = Plotflaeche()
            Dim x0 As Double = Double.MaxValue, x1 As Double = Double.MinValue
            Dim y0 As Double = Double.MaxValue, y1 As Double = Double.MinValue
            For Each s As Line In mSeries
                If s.Visible Then
                    s.XValues.Bereich(x0, x1)
                    s.YValues.Bereich(y0, y1)
                End If
            Next
            mAxes.Bottom.Setzen(x0, x1, r.Left, r.Right)
            mAxes.Left.Setzen(y0, y1, r.Bottom, r.Top)
            Skaliert = True
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Faellig = False
            Skalieren()
            Dim g As Graphics = e.Graphics
            Dim r As Rectangle = Plotflaeche()
            Using stift As New Pen(ForeColor), pinsel As New SolidBrush(ForeColor)
                g.DrawRectangle(stift, r)
                For i As Integer = 0 To 4
                    Dim a As Axis = mAxes.Bottom
                    Dim v As Double = a.Minimum + (a.Maximum - a.Minimum) * i / 4
                    Dim p As Single = a.Pixel(v)
                    Dim t As String = v.ToString("G4")
                    Dim sz As SizeF = g.MeasureString(t, Font)
                    g.DrawLine(stift, p, r.Bottom, p, r.Bottom + 4)
                    g.DrawString(t, Font, pinsel, p - sz.Width / 2, r.Bottom + 5)
                    a = mAxes.Left
                    v = a.Minimum + (a.Maximum - a.Minimum) * i / 4
                    p = a.Pixel(v)
                    t = v.ToString("G4")
                    sz = g.MeasureString(t, Font)
                    g.DrawLine(stift, r.Left - 4, p, r.Left, p)
                    g.DrawString(t, Font, pinsel, r.Left - 5 - sz.Width, p - sz.Height / 2)
                Next
            End Using
            g.SetClip(r)
            For Each s As Line In mSeries
                If s.Visible Then
                    Dim punkte As New List(Of PointF)(s.Count)
                    For i As Integer = 0 To s.Count - 1
                        Dim x As Double = s.XValues(i), y As Double = s.YValues(i)
                        If Endlich(x) AndAlso Endlich(y) Then punkte.Add(New PointF(mAxes.Bottom.Pixel(x), mAxes.Left.Pixel(y)))
                    Next
                    If punkte.Count > 1 Then
                        Using stift As New Pen(s.Color)
                            g.DrawLines(stift, punkte.ToArray())
                        End Using
                    End If
                End If
            Next
            For Each c As ColorLine In mTools
                If c.Axis IsNot Nothing Then
                    Dim p As Single = c.Axis.Pixel(c.Value)
                    Using stift As New Pen(c.Color)
                        If c.Axis.Waagerecht Then
                            g.DrawLine(stift, p, r.Top, p, r.Bottom)
                        Else
                            g.DrawLine(stift, r.Left, p, r.Right, p)
                        End If
                    End Using
                End If
            Next
            g.ResetClip()
            MyBase.OnPaint(e)
        End Sub

        Friend Shared Function Endlich(v As Double) As Boolean
            Return Not (Double.IsNaN(v) OrElse Double.IsInfinity(v))
        End Function

        ' The colour line within a few pixels of the mouse, or Nothing.
        Private Function LinieBei(x As Integer, y As Integer) As ColorLine
            For Each c As ColorLine In mTools
                If c.Axis IsNot Nothing Then
                    If Math.Abs(c.Axis.Pixel(c.Value) - If(c.Axis.Waagerecht, x, y)) <= 4 Then Return c
                End If
            Next
            Return Nothing
        End Function

        ' Moves the dragged line to the mouse, kept inside the plot area.
        Private Sub Ziehen(e As MouseEventArgs)
            Dim r As Rectangle = Plotflaeche()
            If Gezogen.Axis.Waagerecht Then
                Gezogen.Value = Gezogen.Axis.CalcPosPoint(Math.Max(r.Left, Math.Min(r.Right, e.X)))
            Else
                Gezogen.Value = Gezogen.Axis.CalcPosPoint(Math.Max(r.Top, Math.Min(r.Bottom, e.Y)))
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                Gezogen = LinieBei(e.X, e.Y)
                If Gezogen IsNot Nothing Then Capture = True
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If Gezogen IsNot Nothing AndAlso Gezogen.Axis IsNot Nothing Then
                Ziehen(e)
            Else
                Dim c As ColorLine = LinieBei(e.X, e.Y)
                Cursor = If(c Is Nothing, Cursors.Default, If(c.Axis.Waagerecht, Cursors.SizeWE, Cursors.SizeNS))
            End If
            MyBase.OnMouseMove(e)
        End Sub

        ' The Value is updated before the MouseUp event, whose handlers read it.
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If Gezogen IsNot Nothing Then
                If Gezogen.Axis IsNot Nothing Then Ziehen(e)
                Gezogen = Nothing
                Capture = False
            End If
            MyBase.OnMouseUp(e)
        End Sub

        ' A plain modal editor: a property grid for the chart, each series and each tool, and a
        ' Close button (also Escape).
        Public Sub ShowEditor()
            ' TeeChart's own ShowEditor opens its full chart editor dialog; this stub only lists
            ' the chart, each series and each tool in a drop-down and shows the chosen one in a
            ' PropertyGrid.
            Dim teile As New List(Of Object) From {Me}
            For Each s As Line In mSeries
                teile.Add(s)
            Next
            For Each c As ColorLine In mTools
                teile.Add(c)
            Next
            Using f As New Form(), auswahl As New ComboBox(), grid As New PropertyGrid(), zu As New Button()
                f.Text = "Editor"
                f.Size = New Size(420, 520)
                f.StartPosition = FormStartPosition.CenterParent
                auswahl.Dock = DockStyle.Top
                auswahl.DropDownStyle = ComboBoxStyle.DropDownList
                auswahl.Items.Add(If(Name = "", "Chart", Name))
                For i As Integer = 1 To mSeries.Count
                    auswahl.Items.Add("Series " & i)
                Next
                For i As Integer = 1 To mTools.Count
                    auswahl.Items.Add("ColorLine " & i)
                Next
                grid.Dock = DockStyle.Fill
                AddHandler auswahl.SelectedIndexChanged, Sub() grid.SelectedObject = teile(auswahl.SelectedIndex)
                zu.Text = "Close"
                zu.Dock = DockStyle.Bottom
                zu.DialogResult = DialogResult.Cancel
                f.CancelButton = zu
                f.Controls.Add(grid)
                f.Controls.Add(auswahl)
                f.Controls.Add(zu)
                auswahl.SelectedIndex = 0
                f.ShowDialog(FindForm())
            End Using
        End Sub
    End Class

    Public Class Axes
        Private ReadOnly mBottom As Axis
        Private ReadOnly mLeft As Axis

        Friend Sub New(chart As TChart)
            mBottom = New Axis(chart, True)
            mLeft = New Axis(chart, False)
        End Sub

        Public ReadOnly Property Bottom As Axis
            Get
                Return mBottom
            End Get
        End Property

        Public ReadOnly Property Left As Axis
            Get
                Return mLeft
            End Get
        End Property
    End Class

    Public Class Axis
        Private ReadOnly mChart As TChart
        Friend ReadOnly Waagerecht As Boolean   ' True for Bottom: its pixels are x
        Friend Minimum As Double, Maximum As Double
        Private P0 As Double, P1 As Double      ' pixels of Minimum and Maximum

        Friend Sub New(chart As TChart, waagerecht As Boolean)
            mChart = chart
            Me.Waagerecht = waagerecht
        End Sub

        ' No data gives 0..1; a single value gets one unit either side.
        Friend Sub Setzen(min As Double, max As Double, pixelMin As Integer, pixelMax As Integer)
            If min > max Then
                min = 0
                max = 1
            ElseIf min = max Then
                min -= 1
                max += 1
            End If
            Minimum = min
            Maximum = max
            P0 = pixelMin
            P1 = pixelMax
        End Sub

        ' The value under a pixel (x for Bottom, y for Left), by the scale that drawing used.
        Public Function CalcPosPoint(ByVal pixel As Integer) As Double
            If Not mChart.Skaliert Then mChart.Skalieren()
            Return Minimum + (pixel - P0) * (Maximum - Minimum) / (P1 - P0)
        End Function

        ' The pixel of a value, the inverse of CalcPosPoint.
        Friend Function Pixel(v As Double) As Single
            If Not mChart.Skaliert Then mChart.Skalieren()
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, P0 + (v - Minimum) * (P1 - P0) / (Maximum - Minimum))))
        End Function
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Line)

        Private Shared ReadOnly Farben() As Color = {Color.Red, Color.Green, Color.Blue, Color.DarkOrange, Color.Purple, Color.Teal}
        Private ReadOnly mChart As TChart

        Friend Sub New(chart As TChart)
            mChart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Line)
            If item.Color.IsEmpty Then item.Color = Farben(Count Mod Farben.Length)
            item.Chart = mChart
            MyBase.InsertItem(index, item)
            mChart.Neuzeichnen()
        End Sub
    End Class

    Public Class ToolsCollection
        Inherits Collection(Of ColorLine)

        Private ReadOnly mChart As TChart

        Friend Sub New(chart As TChart)
            mChart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ColorLine)
            item.Chart = mChart
            MyBase.InsertItem(index, item)
            mChart.Neuzeichnen()
        End Sub
    End Class

End Namespace
