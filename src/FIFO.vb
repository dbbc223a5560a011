''' <summary>
''' Ring buffer of Singles. Indexes wrap around, so negative ones and those past the length are
''' valid.
''' </summary>
Public Class FIFO

    Private m_Buffer() As Single
    Private m_WriteIndex As Integer

    Public Sub New(ByVal length As Integer)
        ReDim m_Buffer(length - 1)
    End Sub

    Public Sub AddElement(ByVal value As Single)
        m_Buffer(m_WriteIndex) = value
        m_WriteIndex = (m_WriteIndex + 1) Mod m_Buffer.Length
    End Sub

    ''' <summary>
    ''' Where the next element goes; the newest is at GetWriteIndex() - 1.
    ''' </summary>
    Public Function GetWriteIndex() As Integer
        Return m_WriteIndex
    End Function

    Public Function GetElement(ByVal index As Integer) As Single
        index = index Mod m_Buffer.Length
        If index < 0 Then index += m_Buffer.Length
        Return m_Buffer(index)
    End Function

End Class
