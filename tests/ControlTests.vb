''' <summary>
''' Checks MyButton and MyTextBox inside OnUi: a CheckButton toggles Checked before ClickButtonArea
''' is raised while a plain button stays unchecked, and MyTextBox clamps what is assigned and steps
''' by ArrowsIncrement on the arrow keys.
''' </summary>
Public Class ControlTests

    ''' <summary>
    ''' Exposes the key handling that a key press reaches.
    ''' </summary>
    Private Class KeyedTextBox
        Inherits MyTextBox
        Public Sub Press(ByVal key As Keys)
            ' Calling the protected OnKeyDown directly reaches the Up and Down handling without
            ' focus or real key input.
            OnKeyDown(New KeyEventArgs(key))
        End Sub
    End Class

    <Fact>
    Public Sub CheckButtonTogglesBeforeClickButtonArea()
        OnUi(Sub()
                 Dim seen As New List(Of Boolean)
                 Dim check As New MyButton With {.CheckButton = True}
                 Dim plain As New MyButton
                 AddHandler check.ClickButtonArea, Sub(s, e) seen.Add(check.Checked)
                 AddHandler plain.ClickButtonArea, Sub(s, e) seen.Add(plain.Checked)
                 check.PerformClick()
                 check.PerformClick()
                 plain.PerformClick()
                 ' Two clicks of the check button give True, then False; the plain one stays
                 ' False.
                 Assert.Equal({True, False, False}, seen)
             End Sub)
    End Sub

    <Fact>
    Public Sub NumericValueStaysWithinLimitsAndArrowsStep()
        OnUi(Sub()
                 Dim txt As New KeyedTextBox With {.MinValue = 1, .MaxValue = 999, .ArrowsIncrement = 5}
                 Dim changes As Integer = 0
                 AddHandler txt.TextChanged, Sub(s, e) changes += 1
                 txt.NumericValue = 1500
                 Assert.Equal("999", txt.Text)
                 txt.NumericValueInteger = -3
                 Assert.Equal(1, txt.NumericValueInteger)
                 ' There is one TextChanged each for "999" and "1", since -3 is clamped up to
                 ' MinValue 1.
                 Assert.Equal(2, changes)
                 txt.Press(Keys.Up)
                 txt.Press(Keys.Up)
                 ' From 1, two steps of 5 give 11, and Down then brings it back to 6.
                 Assert.Equal(11.0, txt.NumericValue)
                 txt.Press(Keys.Down)
                 Assert.Equal("6", txt.Text)
                 txt.NumericValue = 997
                 txt.Press(Keys.Up)
                 Assert.Equal("999", txt.Text)
             End Sub)
    End Sub

End Class
