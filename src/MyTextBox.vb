''' <summary>
''' TextBox for a number kept within MinValue..MaxValue. The Up and Down keys step it by
''' ArrowsIncrement.
''' </summary>
Public Class MyTextBox
    Inherits TextBox

    Public Property MinValue As Double = Double.MinValue
    Public Property MaxValue As Double = Double.MaxValue
    Public Property ArrowsIncrement As Double = 1
    Public Property Increment As Double = 1
    Public Property RoundingStep As Double
    Public Property BackColor_Over As Color
    Public Property RectangleColor As Color
    Public Property RectangleStyle As ButtonBorderStyle
    Public Property ShadowColor As Color

    Public Property NumericValue As Double
        Get
            ' Val reads the leading number and ignores the rest, with a period as decimal point in
            ' any culture; text that does not start with a number reads as 0.
            Return Val(Text)
        End Get
        Set(ByVal value As Double)
            ' Clamping before writing keeps Text within the limits: 1500 with MaxValue 999 becomes
            ' "999".
            Text = Math.Min(MaxValue, Math.Max(MinValue, value)).ToString(GCI)
        End Set
    End Property

    Public Property NumericValueInteger As Integer
        Get
            ' CInt rounds halves to the even integer, so 2.5 gives 2.
            Return CInt(NumericValue)
        End Get
        Set(ByVal value As Integer)
            NumericValue = value
        End Set
    End Property

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                ' Going through the setter clamps the step too: 997 plus 5 with MaxValue 999 stays
                ' 999.
                NumericValue += ArrowsIncrement
                e.Handled = True
            Case Keys.Down
                NumericValue -= ArrowsIncrement
                e.Handled = True
        End Select
        MyBase.OnKeyDown(e)
    End Sub

End Class
