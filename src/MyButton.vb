''' <summary>
''' Button that paints itself with a vertical gradient and rounded corners. With CheckButton a
''' click toggles Checked before ClickButtonArea is raised.
''' </summary>
Public Class MyButton
    Inherits Button

    Public Enum eShape
        Rectangle
    End Enum

    Public Enum eFillType
        LinearVertical
    End Enum

    ''' <summary>
    ''' Raised from OnClick after Checked has been toggled and before MyBase.OnClick raises Click,
    ''' so its handlers see the new state and run ahead of any Click handler.
    ''' </summary>
    Public Event ClickButtonArea(ByVal sender As Object, ByVal e As EventArgs)

    Public Property CheckButton As Boolean
    Public Property BorderColor As Color = Color.DarkGray
    ''' <summary>
    ''' OnPaint reads this blend, or ColorFillBlendChecked while Checked, without checking for
    ''' Nothing, so the one in use must be set before the button is painted.
    ''' </summary>
    Public Property ColorFillBlend As cBlendItems
    Public Property ColorFillBlendChecked As cBlendItems
    Public Property ColorFillSolid As Color
    Public Property ColorFillSolidChecked As Color
    Public Property ForeColorChecked As Color = Color.Black
    ''' <summary>
    ''' Each button has its own cCorners, and RoundedRectangle reads its four named corners as radii
    ''' in pixels, not All.
    ''' </summary>
    Public ReadOnly Property Corners As New cCorners
    Public ReadOnly Property FocalPoints As New cFocalPoints
    Public ReadOnly Property FocalPointsChecked As New cFocalPoints
    Public Property CenterPtTracker As DesignerRectTracker
    Public Property FocusPtTracker As DesignerRectTracker
    Public Property DimFactorOver As Integer
    Public Property FillType As eFillType
    Public Property FillTypeChecked As eFillType
    Public Property Shape As eShape
    Public Property ImageSize As Size
    Public Property SideImage As Image
    Public Property SideImageAlign As ContentAlignment
    Public Property SideImageSize As Size
    Public Property TextMargin As Padding
    Public Property TextShadow As Color
    Public Property TextShadowChecked As Color

    Private m_Checked As Boolean
    ''' <summary>
    ''' The setter invalidates the button so the fill and text color follow at the next paint;
    ''' setting it from code raises no ClickButtonArea.
    ''' </summary>
    Public Property Checked As Boolean
        Get
            Return m_Checked
        End Get
        Set(ByVal value As Boolean)
            m_Checked = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        ' Toggling first is what gives ClickButtonArea handlers the new value: two clicks on a
        ' CheckButton report True, then False.
        If CheckButton Then Checked = Not Checked
        RaiseEvent ClickButtonArea(Me, e)
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' Painting the parent's color first makes the corners cut off by the rounded path match
        ' the background.
        If Parent IsNot Nothing Then g.Clear(Parent.BackColor)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' One pixel less in width and height keeps the right and bottom border lines inside the
        ' client area.
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim blend As cBlendItems = If(Checked, ColorFillBlendChecked, ColorFillBlend)
        Using path As Drawing2D.GraphicsPath = RoundedRectangle(r)
            Using br As New Drawing2D.LinearGradientBrush(r, Color.White, Color.White, Drawing2D.LinearGradientMode.Vertical)
                Dim cb As New Drawing2D.ColorBlend
                ' The ColorBlend replaces the two white end colors of the brush; GDI+ wants as
                ' many positions as colors, the first at 0 and the last at 1, or setting
                ' InterpolationColors throws.
                cb.Colors = blend.iColor
                cb.Positions = blend.iPoint
                br.InterpolationColors = cb
                g.FillPath(br, path)
            End Using
            Using pen As New Pen(BorderColor)
                g.DrawPath(pen, path)
            End Using
        End Using
        ' The text is centred in the whole client area, not in the rounded shape.
        TextRenderer.DrawText(g, Text, Font, ClientRectangle, If(Checked, ForeColorChecked, ForeColor), _
                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

    Private Function RoundedRectangle(ByVal r As Rectangle) As Drawing2D.GraphicsPath
        ' An arc needs a size of at least one pixel, so a zero radius gives a square corner.
        Dim ul As Integer = Math.Max(1, 2 * Corners.UpperLeft)
        Dim ur As Integer = Math.Max(1, 2 * Corners.UpperRight)
        Dim lr As Integer = Math.Max(1, 2 * Corners.LowerRight)
        Dim ll As Integer = Math.Max(1, 2 * Corners.LowerLeft)
        RoundedRectangle = New Drawing2D.GraphicsPath
        ' Arcs run clockwise from the upper left; AddArc joins each to the previous one with a
        ' straight edge and CloseFigure adds the left side. A radius of 4 gives an 8 by 8 arc box.
        RoundedRectangle.AddArc(r.Left, r.Top, ul, ul, 180, 90)
        RoundedRectangle.AddArc(r.Right - ur, r.Top, ur, ur, 270, 90)
        RoundedRectangle.AddArc(r.Right - lr, r.Bottom - lr, lr, lr, 0, 90)
        RoundedRectangle.AddArc(r.Left, r.Bottom - ll, ll, ll, 90, 90)
        RoundedRectangle.CloseFigure()
    End Function

    Public Class cCorners
        Public Property All As Short
        Public Property LowerLeft As Short
        Public Property LowerRight As Short
        Public Property UpperLeft As Short
        Public Property UpperRight As Short
    End Class

    Public Class cFocalPoints
        Public Property CenterPtX As Single
        Public Property CenterPtY As Single
        Public Property FocusPtX As Single
        Public Property FocusPtY As Single
    End Class

End Class

Public Class DesignerRectTracker
    Public Property IsActive As Boolean
    Public Property TrackerRectangle As RectangleF
End Class

''' <summary>
''' Colors of a gradient and their positions from 0 to 1.
''' </summary>
Public Class cBlendItems
    Public Property iColor As Color()
    Public Property iPoint As Single()
End Class
