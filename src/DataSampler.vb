Module DataSampler

    Friend ScopeChannel As Int32
    Friend Const FifoLen As Int32 = 10000
    Friend fifo1 As New FIFO(FifoLen)
    Private WithEvents AccTimer As New AccurateTimer
    Friend DatasamplerSpeed As Single = 100                             ' Speed in % (100 = no filtering, normal speed)
    Friend AnalysisType As String
    Friend MaxVoltage As Single = 3.3                                   ' 3.3 volt = 100% of adc
    Friend Gain As Int32 = 1
    Friend VoltageScale As String

    ' ==================================================================================================
    ' USED INSIDE DATA SAMPLER (if needed by UI then must be copied out)
    ' ==================================================================================================
    Friend Slot(7) As Int32
    Friend Vpeakpos(7) As Single
    Friend Vpeakneg(7) As Single
    Friend Vmax(7) As Single
    Friend Vmin(7) As Single
    Friend Value(7) As Single
    Friend Vpp(7) As Single
    Friend Vmid(7) As Single
    Friend VsumSq(7) As Single
    Friend Veff(7) As Single
    Friend Count(7) As Int32

    ' ==================================================================================================
    ' TIMER - Start Stop UpdateAll
    ' ==================================================================================================
    Friend Sub StartDataSamplerTimer()
        AccTimer.Interval = 2
        AccTimer.Start()
    End Sub
    Friend Sub StopDataSamplerTimer()
        If AccTimer IsNot Nothing Then AccTimer.Stop()
    End Sub

    ' ==================================================================================================
    ' MAIN ROUTINE, READ INPUTS and update values
    ' ==================================================================================================
    ' Max time measured about 150-180us (@2400=3%)
    ' ==================================================================================================
    Private Sub AccTimer_TimerTick(ByVal TotalMillisec As Double) Handles AccTimer.Tick

        ' -------------- main loop
        For i As Int32 = 0 To Slot.Length - 1
            ConvertInputValue(i)
        Next

    End Sub


    ' ==================================================================================================
    ' Force call of all updates
    ' ==================================================================================================
    Friend Sub DataSampler_UpdateAll()
        ' Each update restarts the peak and RMS windows of the channel.
        For i As Int32 = 0 To Slot.Length - 1
            DataSampler_UpdateValues(i)
        Next
    End Sub


    ' ==========================================================================================================================================
    ' DATA SAMPLER
    ' Convert input values    (called at fast rate   2,4,6,14... Hz)        Max time measured about 200us (@2400Hz = 3% of CPU time)
    ' ==========================================================================================================================================
    Friend Sub ConvertInputValue(ByVal i As Int32)
        ' Read value in volts, divided by gain
        Dim v As Single = Pribevel.Slots.ReadSlot_NoNan(Slot(i))
        ' Every later value, including peaks and RMS, is in input-referred volts.
        v /= Gain

        ' Peak detection
        If v > Vpeakpos(i) Then
            Vpeakpos(i) = v
        End If
        If v < Vpeakneg(i) Then
            Vpeakneg(i) = v
        End If

        ' RMS
        Dim vRms As Single = v - Vmid(i)
        VsumSq(i) += vRms * vRms
        Count(i) += 1

        ' Scaled by 32768 for the scope buffer, e.g. 0.5 V is stored as 16384.
        If i = ScopeChannel Then fifo1.AddElement(32768 * v)

    End Sub

    ' ==========================================================================================================================================
    ' DATA SAMPLER
    ' Called rarely (about 10Hz)  20-25us (if called at 15Hz about 0.3% of CPU time)
    ' ==========================================================================================================================================
    Friend Sub DataSampler_UpdateValues(ByVal i As Int32)

        '    b) smooth peaks with selected speed; a window without samples keeps the last peaks
        If Count(i) > 0 Then
            SmoothValue_Pow_Adaptive(Vmax(i), Vpeakpos(i), DatasamplerSpeed)
            SmoothValue_Pow_Adaptive(Vmin(i), Vpeakneg(i), DatasamplerSpeed)
        End If
        ' Reset to the opposite extremes so that the first sample of the next window sets both
        ' peaks.
        Vpeakpos(i) = Single.MinValue
        Vpeakneg(i) = Single.MaxValue

        '    c) derived values
        Vpp(i) = Vmax(i) - Vmin(i)
        Vmid(i) = (Vmax(i) + Vmin(i)) / 2
        ' If no sample arrived since the last update, Veff keeps its value.
        If Count(i) > 0 Then SmoothValue_Pow_Adaptive(Veff(i), Math.Sqrt(VsumSq(i) / Count(i)), DatasamplerSpeed)
        VsumSq(i) = 0
        Count(i) = 0

        '    d) selection of value
        Select Case AnalysisType
            ' A type matching no case leaves Value(i) at its last result.
            Case "MID. voltage"
                Value(i) = MultiplyByScale(Vmid(i))
            Case "P.P. voltage"
                Value(i) = MultiplyByScale(Vpp(i))
            Case "Eff. voltage"
                Value(i) = MultiplyByScale(Veff(i))
            Case "N.F.B."
                'value in bits
                Value(i) = Math.Log(MaxVoltage / Vpp(i), 2)
            Case "S/N"
                ' About 6 dB per bit, so 9.97 bits gives about 59.8.
                Value(i) = 6 * Math.Log(MaxVoltage / Vpp(i), 2)
        End Select


        ' Text for scope display
        If i = ScopeChannel Then
            Dim v As Single = Veff(i)
            ' Exactly 1.0 V falls through to the mV branch and shows "1000.00 mV eff.".
            If v > 1.0 Then
                Scope.ScopeText = v.ToString("0.000", GCI) & " V eff."
            ElseIf v >= 0.001 Then
                Scope.ScopeText = (v * 1000).ToString("0.00", GCI) & " mV eff."
            ElseIf v >= 0.00001 Then
                Scope.ScopeText = (v * 1000000).ToString("0.0", GCI) & " uV eff."
            Else
                Scope.ScopeText = (v * 1000000).ToString("0.00", GCI) & " uV eff."
            End If
        End If


    End Sub

    ''' <summary>
    ''' A scale other than V, mV or uV returns 0, the default function value.
    ''' </summary>
    Private Function MultiplyByScale(v As Single) As Single
        Select Case VoltageScale
            Case "V"
                MultiplyByScale = v
            Case "mV"
                MultiplyByScale = v * 1000
            Case "uV"
                MultiplyByScale = v * 1000000
        End Select
    End Function



End Module
