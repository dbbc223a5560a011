Imports System.Threading

''' <summary>
''' Raises Tick every Interval ms on its own thread. A late tick does not shift the ones after it:
''' the ticks that are owed are raised at once, so the average rate holds over seconds.
''' </summary>
Public Class AccurateTimer

    Public Event Tick(ByVal TotalMillisec As Double)
    Public Property Interval As Double = 1

    Private m_Thread As Thread
    Private m_Running As Boolean

    Public Sub Start()
        If m_Thread IsNot Nothing Then Exit Sub
        m_Running = True
        m_Thread = New Thread(AddressOf Run)
        m_Thread.IsBackground = True
        m_Thread.Priority = ThreadPriority.Highest
        m_Thread.Start()
    End Sub

    ''' <summary>
    ''' Waits for the thread to end, so no Tick follows once this returns.
    ''' </summary>
    Public Sub [Stop]()
        If m_Thread Is Nothing Then Exit Sub
        m_Running = False
        If m_Thread IsNot Thread.CurrentThread Then m_Thread.Join()
        m_Thread = Nothing
    End Sub

    Private Sub Run()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim nextTick As Double = Interval
        While m_Running
            Dim now As Double = sw.Elapsed.TotalMilliseconds
            If now >= nextTick Then
                RaiseEvent Tick(now)
                nextTick += Interval
            Else
                Thread.Sleep(1)
            End If
        End While
    End Sub

End Class
