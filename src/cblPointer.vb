''' <summary>
''' Holds a position, a color and an IsCurr flag for one pointer; the constructor sets all three,
''' and each can then be read or replaced through a plain property with no checks.
''' </summary>
Class cblPointer
    ''' <summary>
    ''' Each argument is stored as given, with no range or value enforced on pt.
    ''' </summary>
    Public Sub New(ByVal pt As Single, ByVal c As Color, ByVal IsCurr As Boolean)
        Me.pPos = pt
        Me.pColor = c
        Me.pIsCurr = IsCurr
    End Sub
    Public Property pPos() As Single
        Get
            Return m_pPos
        End Get
        Set(ByVal value As Single)
            m_pPos = value
        End Set
    End Property
    Private m_pPos As Single
    Public Property pColor() As Color
        Get
            Return m_pColor
        End Get
        Set(ByVal value As Color)
            m_pColor = value
        End Set
    End Property
    Private m_pColor As Color
    Public Property pIsCurr() As Boolean
        Get
            Return m_pIsCurr
        End Get
        Set(ByVal value As Boolean)
            m_pIsCurr = value
        End Set
    End Property
    Private m_pIsCurr As Boolean
End Class
