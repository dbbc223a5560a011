''' <summary>
''' Feeds known signals through Pribevel slots into DataSampler and checks the values it reports for
''' each analysis type, scale and gain setting on Form1, then checks how FIFO indexes wrap and that
''' AccurateTimer catches up after a late tick and stops ticking once stopped. The measuring test
''' clears the peak, extreme, mid, sum-of-squares and effective arrays so earlier readings cannot
''' leak in, and restores the input-referred box and sampling in Finally.
''' </summary>
Public Class MeasuringTests

    ''' <summary>
    ''' Box 1 reads a square wave between 0.2 V and 0.6 V in slot 11, box 2 a steady 1.5 V in slot
    ''' 12. Four windows of samples, each closed by the update that Form1's timer makes, bring a
    ''' fresh channel to its values; the sampler's own timer is held meanwhile.
    ''' </summary>
    Private Sub Sample()
        DataSampler.DatasamplerSpeed = 100
        For window As Integer = 1 To 4
            For n As Integer = 0 To 99
                ' Alternating 0.6 and 0.2 from sample to sample gives a mid of 0.4, a peak-to-peak
                ' of 0.4 and a swing of 0.2 either side of the mid.
                WriteSlot(11, If(n Mod 2 = 0, 0.6F, 0.2F))
                WriteSlot(12, 1.5F)
                For i As Integer = 0 To 7
                    DataSampler.ConvertInputValue(i)
                Next
            Next
            DataSampler.DataSampler_UpdateAll()
        Next
    End Sub

    Private Sub AssertValues(ByVal square As Double, ByVal steady As Double)
        Assert.Equal(square, DataSampler.Value(0), 3)
        Assert.Equal(steady, DataSampler.Value(1), 3)
    End Sub

    <Fact>
    Public Sub KnownSignalsGiveTheirValues()
        OnUi(Sub()
                 Dim f As Form1 = Main()
                 HoldSampling()
                 Try
                     For Each a As Single() In {DataSampler.Vpeakpos, DataSampler.Vpeakneg, DataSampler.Vmax, DataSampler.Vmin, _
                                                DataSampler.Vmid, DataSampler.VsumSq, DataSampler.Veff}
                         Array.Clear(a, 0, a.Length)
                     Next
                     f.txt_NumSlot1.NumericValueInteger = 11
                     f.txt_NumSlot2.NumericValueInteger = 12
                     f.chk_InputReferred.Checked = False
                     f.cmb_AnalysisType.Text = "MID. voltage"
                     f.cmb_Scale.Text = "Volt"
                     Sample()
                     AssertValues(0.4, 1.5)
                     f.cmb_Scale.Text = "mV"
                     Sample()
                     ' The mV scale gives 1000 times the volt readings: 0.4 V is 400, 1.5 V is
                     ' 1500.
                     AssertValues(400, 1500)
                     f.cmb_AnalysisType.Text = "P.P. voltage"
                     f.cmb_Scale.Text = "Volt"
                     Sample()
                     ' Peak to peak, 0.6 - 0.2 = 0.4 for the square wave and 0 for the steady
                     ' level.
                     AssertValues(0.4, 0)
                     ' An update with no sample since the last one keeps the values.
                     DataSampler.DataSampler_UpdateAll()
                     AssertValues(0.4, 0)
                     f.cmb_AnalysisType.Text = "Eff. voltage"
                     f.cmb_Scale.Text = "mV"
                     Sample()
                     ' The effective value counts only the swing about the mid: 0.2 V, shown as
                     ' 200 mV, and 0 for the steady input.
                     AssertValues(200, 0)
                     DataSampler.DataSampler_UpdateAll()
                     AssertValues(200, 0)

                     f.cmb_AnalysisType.Text = "N.F.B."
                     f.cmb_MaxVoltage.Text = "3.3 V"
                     Sample()
                     ' 3.3 / 0.4 = 8.25, and log2 of 8.25 is about 3.044.
                     Assert.Equal(Math.Log(3.3 / 0.4, 2), DataSampler.Value(0), 3)
                     f.cmb_AnalysisType.Text = "S/N"
                     Sample()
                     Assert.Equal(6 * Math.Log(3.3 / 0.4, 2), DataSampler.Value(0), 3)

                     ' Input referred: every value is divided by the gain.
                     f.cmb_AnalysisType.Text = "MID. voltage"
                     f.cmb_Scale.Text = "Volt"
                     f.chk_InputReferred.Checked = True
                     f.cmb_Gain.Text = "2"
                     Sample()
                     ' Gain 2 halves both readings: 0.4 to 0.2 and 1.5 to 0.75.
                     AssertValues(0.2, 0.75)
                 Finally
                     f.chk_InputReferred.Checked = False
                     ResumeSampling()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub FifoIndexesWrapAroundTheRing()
        Dim fifo As New FIFO(4)
        For v As Integer = 1 To 6
            fifo.AddElement(v)
        Next
        Assert.Equal(2, fifo.GetWriteIndex())
        ' After 1 to 6 the ring holds 5, 6, 3, 4 and the write index is 6 mod 4 = 2, so index 1
        ' holds the newest value and index 2 the oldest.
        Assert.Equal(6.0F, fifo.GetElement(fifo.GetWriteIndex() - 1))
        Assert.Equal(3.0F, fifo.GetElement(fifo.GetWriteIndex()))
        Assert.Equal(6.0F, fifo.GetElement(5))
        ' 5 mod 4 is 1, holding 6; -5 mod 4 is -1, and adding 4 gives index 3, holding 4.
        Assert.Equal(4.0F, fifo.GetElement(-5))
    End Sub

    <Fact>
    Public Sub TimerKeepsItsRateAfterALateTickAndStopsWhenStopped()
        Dim t As New AccurateTimer With {.Interval = 2}
        Dim ticks As Integer = 0
        AddHandler t.Tick, Sub(ms)
                               ticks += 1
                               ' The first tick holds the timer thread for 200 ms; the roughly 100
                               ' ticks owed are then raised back to back.
                               If ticks = 1 Then Threading.Thread.Sleep(200)
                           End Sub
        t.Start()
        Threading.Thread.Sleep(1000)
        t.Stop()
        Dim counted As Integer = ticks
        ' At 2 ms a tick, 1000 ms comes to about 500 ticks whether or not one ran late.
        Assert.InRange(counted, 470, 530)
        Threading.Thread.Sleep(50)
        Assert.Equal(counted, ticks)
    End Sub

End Class
