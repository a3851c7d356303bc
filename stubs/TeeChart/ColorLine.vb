' Stand-in for the TeeChart chart library: the colour line tool, a line across the plot at a
' value of one axis that the user drags with the mouse. Written from the callers in src/Form1*.vb.

Namespace Steema.TeeChart.Tools

    Public Class ColorLine
        Private mValue As Double
        Private mAxis As Axis
        Private mColor As System.Drawing.Color = System.Drawing.Color.Red
        Friend Chart As TChart              ' set when the tool is added to a chart

        Public Property Value As Double
            Get
                Return mValue
            End Get
            Set(value As Double)
                mValue = value
                Geaendert()
            End Set
        End Property

        ' Bottom gives a vertical line, Left a horizontal one; Nothing draws no line.
        Public Property Axis As Axis
            Get
                Return mAxis
            End Get
            Set(value As Axis)
                mAxis = value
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

End Namespace
