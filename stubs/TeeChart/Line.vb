' Stand-in for the TeeChart chart library: the line series and its value lists.
' Written from the callers in src/Form1*.vb, only the members they use.
Imports System.Collections.Generic

Namespace Steema.TeeChart.Styles

    Public Class Line
        Private ReadOnly mX As New ValueList()
        Private ReadOnly mY As New ValueList()
        Private mVisible As Boolean = True
        Private mColor As System.Drawing.Color
        Friend Chart As TChart              ' set when the series is added to a chart

        Public Sub Add(x As Double, y As Double)
            mX.Werte.Add(x)
            mY.Werte.Add(y)
            Geaendert()
        End Sub

        Public Sub Clear()
            mX.Werte.Clear()
            mY.Werte.Clear()
            Geaendert()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mX.Count
            End Get
        End Property

        Public ReadOnly Property XValues As ValueList
            Get
                Return mX
            End Get
        End Property

        Public ReadOnly Property YValues As ValueList
            Get
                Return mY
            End Get
        End Property

        ' The largest Y value; 0 for an empty series.
        Public Function MaxYValue() As Double
            Dim lo As Double = Double.MaxValue, hi As Double = Double.MinValue
            mY.Bereich(lo, hi)
            Return If(lo > hi, 0, hi)
        End Function

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Geaendert()
            End Set
        End Property

        Public Property Color As System.Drawing.Color
            Get
                Return mColor
            End Get
            Set(value As System.Drawing.Color)
                mColor = value
                Geaendert()
            End Set
        End Property

        Private Sub Geaendert()
            If Chart IsNot Nothing Then Chart.Neuzeichnen()
        End Sub
    End Class

    Public Class ValueList
        Friend ReadOnly Werte As New List(Of Double)

        Default Public ReadOnly Property Item(i As Integer) As Double
            Get
                Return Werte(i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Werte.Count
            End Get
        End Property

        ' Widens min and max to the finite values of the list.
        Friend Sub Bereich(ByRef min As Double, ByRef max As Double)
            For Each v As Double In Werte
                If TChart.Endlich(v) Then
                    If v < min Then min = v
                    If v > max Then max = v
                End If
            Next
        End Sub
    End Class

End Namespace
