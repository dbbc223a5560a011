Imports System.IO
Imports System.IO.MemoryMappedFiles
Imports System.Threading

''' <summary>
''' The tests' forms live on one thread whose message loop runs between calls, as the program's
''' own does; My.Forms keeps its default instances per thread.
''' </summary>
Friend Module Ui

    Private m_Invoker As Control
    Private m_Slots As MemoryMappedViewAccessor

    Friend Sub OnUi(ByVal action As Action)
        Invoker().Invoke(action)
    End Sub

    Friend Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Invoker().Invoke(f), T)
    End Function

    Private Function Invoker() As Control
        SyncLock GetType(Ui)
            If m_Invoker Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        m_Invoker = New Control
                                        Dim handle As IntPtr = m_Invoker.Handle
                                        ready.Set()
                                        Application.Run()
                                    End Sub)
                t.IsBackground = True
                t.Start()
                ready.WaitOne()
                ' The loop ends before the run's domain unloads, which would else abort the thread,
                ' perhaps in the middle of a paint.
                AddHandler AppDomain.CurrentDomain.DomainUnload, Sub(s, e)
                                                                     m_Invoker.Invoke(New MethodInvoker(AddressOf Application.ExitThread))
                                                                     t.Join(5000)
                                                                 End Sub
            End If
            Return m_Invoker
        End SyncLock
    End Function

    ''' <summary>
    ''' Form1 shown as the program shows its main form, once for all tests, without the INI of an
    ''' earlier run. Call it on the UI thread.
    ''' </summary>
    Friend Function Main() As Form1
        Dim f As Form1 = Global.BelmeVik.My.MyProject.Forms.Form1
        If Not f.Visible Then
            File.Delete(Path.Combine(Application.StartupPath, "BelmeVik_INI.txt"))
            f.Show()
        End If
        Return f
    End Function

    ''' <summary>
    ''' Holds the sampler together with Form1's updates, whose RMS needs samples in each window.
    ''' Call it on the UI thread.
    ''' </summary>
    Friend Sub HoldSampling()
        Main().Timer1.Stop()
        DataSampler.StopDataSamplerTimer()
    End Sub

    Friend Sub ResumeSampling()
        DataSampler.StartDataSamplerTimer()
        Main().Timer1.Start()
    End Sub

    ''' <summary>
    ''' Shows "Scope and Spectrum" as its button does, with a sine of 0.5 V in the scope buffer; the
    ''' sampling is held so that the buffer keeps it. Call it on the UI thread.
    ''' </summary>
    Friend Function ShowScopeWithSine(ByVal hz As Double) As Form2
        Dim f As Form1 = Main()
        HoldSampling()
        FillFifoWithSine(hz, 0.5)
        If Not f.btn_ScopeAndSpectrum.Checked Then f.btn_ScopeAndSpectrum.PerformClick()
        Return ScopeWindow()
    End Function

    Friend Function ScopeWindow() As Form2
        Return Global.BelmeVik.My.MyProject.Forms.Form2
    End Function

    ''' <summary>
    ''' Polls the condition on the UI thread until it holds or the seconds have passed.
    ''' </summary>
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            If OnUi(condition) Then Return True
            Thread.Sleep(50)
        Loop While sw.Elapsed.TotalSeconds < seconds
        Return False
    End Function

    ''' <summary>
    ''' Writes a value into a slot of the file that the Pribevel HAL shares.
    ''' </summary>
    Friend Sub WriteSlot(ByVal slot As Integer, ByVal value As Single)
        If m_Slots Is Nothing Then
            m_Slots = MemoryMappedFile.CreateFromFile(Path.Combine(Path.GetTempPath(), "Pribevel_Slots"), _
                                                      FileMode.OpenOrCreate, Nothing, 4000).CreateViewAccessor()
        End If
        m_Slots.Write(4 * slot, value)
    End Sub

    ''' <summary>
    ''' Fills DataSampler.fifo1 with a sine of amplitude volts at 500 samples a second, scaled as
    ''' DataSampler stores them.
    ''' </summary>
    Friend Sub FillFifoWithSine(ByVal hz As Double, ByVal volts As Double)
        For i As Integer = 0 To DataSampler.FifoLen - 1
            DataSampler.fifo1.AddElement(CSng(32768 * volts * Math.Sin(2 * Math.PI * hz * i / 500)))
        Next
    End Sub

End Module
