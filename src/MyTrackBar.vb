''' <summary>
''' TrackBar that accepts a transparent BackColor. The look properties are kept as set.
''' </summary>
Public Class MyTrackBar
    Inherits TrackBar

    Public Property BorderRoundRectSize As Size
    Public Property Logaritmicity As Single
    Public Property ShowTextAlways As Boolean
    Public Property TextColor As Color
    Public Property ThumbRoundRectSize As Size
    Public Property ThumbSize As Integer

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

End Class
