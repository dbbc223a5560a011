' Draws an oscilloscope trace of the samples in DataSampler.fifo1 into a picture box's bitmap.
' SetVoltage and SetTime store the vertical and horizontal scales that the next Update uses.
' Update scans backward from the newest sample to find the signal range and two threshold
' crossings, then derives the thresholds for the following call from this frame's range. When trig
' is set, the trace is aligned on the first crossing found. Lev0, LevSignal and TriggerMillisec
' persist between calls.
Imports System.Math

Module Scope

  ' Level of zero and signal
  Dim Lev0 As Single
  ''' <summary>
  ''' These thresholds come from the previous Update and are 0 before the first one.
  ''' </summary>
  Dim LevSignal As Single

  'display constants
  Private m_SampleFreq As Integer = 500
  ''' <summary>
  ''' 2 ms is the sample period at 500 Hz (1000 / 500), and it is used to turn sample counts into
  ''' trigger times.
  ''' </summary>
  Private m_SampleMillisec As Integer = 2
  Friend TriggerMillisec As Single
  Friend ScopeText As String
  Private m_mvDiv As Single = 500
  Private m_msDiv As Single = 100

  ' colors
  Private textFont As New Font("Tahoma", 8)
  Private BackColor As Color = Color.FromArgb(30, 90, 120)
  Private scalePen As New Pen(Color.FromArgb(45, 58, 70))
  Private tracePen As New Pen(Color.FromArgb(240, 255, 255))


  Friend Sub Initialize(ByVal pbox As PictureBox)
    CloseAll()
  End Sub

  Friend Sub CloseAll()
  End Sub

  Friend Sub SetVoltage(ByVal mvDiv As Single)
    m_mvDiv = mvDiv
  End Sub

  Friend Sub SetTime(ByVal msDiv As Single)
    m_msDiv = msDiv
  End Sub

  Friend Sub Update(ByVal pbox As PictureBox, ByVal neg As Boolean, ByVal trig As Boolean)
    InitPictureboxImage(pbox)

    Dim index As Integer
    Dim h As Integer = pbox.Image.Height
    Dim w As Integer = pbox.Image.Width
    Dim ry As Single = h / 2
    ' Pixels per full-scale unit over 8 vertical divisions: h=400 at 500 mV/div gives 100, so a
    ' half-scale sample sits 50 px above the centre.
    Dim rvScale As Single = h * 1000 / 8 / m_mvDiv
    ' Spread over ten horizontal divisions: 500 Hz at 100 ms/div with w=500 gives 1 sample per
    ' pixel.
    Dim samplesPerPixel As Single = m_SampleFreq / 100 * m_msDiv / w

    Dim g As Graphics = Graphics.FromImage(pbox.Image)
    g.Clear(BackColor)

    ' Y cancelli
    For i As Integer = 0 To 9
      Dim x As Single = (w * i / 10)
      g.DrawLine(scalePen, x, 0, x, h)
    Next
    For i As Integer = 0 To 7
      Dim y As Single = (h * i / 8)
      g.DrawLine(scalePen, 0, y, w, y)
    Next

    index = DataSampler.fifo1.GetWriteIndex() - 1   'last sample written

    ' Three screens' worth of samples are scanned, capped at 5000, so that two crossings can be
    ' found. For example, w=500 at 1 sample per pixel scans 1500.
    Dim scan As Integer = Min(3 * CInt(w * samplesPerPixel), 5000)
    Dim vMin As Single = Single.MaxValue
    Dim vMax As Single = Single.MinValue
    Dim iState As Integer = 0
    Dim trigIndex As Integer

    For i As Integer = index To index - scan Step -1
      Dim v As Single = DataSampler.fifo1.GetElement(i) / 32768.0F
      If neg Then v = -v
      If v > vMax Then vMax = v
      If v < vMin Then vMin = v

      ' State machine for finding rising trigger edge
      Select Case iState
        Case 0
          If v < Lev0 Then iState = 1
        Case 1
          If v > LevSignal Then
            iState = 2
            If trig Then index = i
            trigIndex = i
          End If
        Case 2
          If v < Lev0 Then iState = 3
        Case 3
          If v > LevSignal Then
            iState = 4
            ' The period is the number of samples between the two crossings times 2 ms. For
            ' example, 250 samples give 500 ms, which is shown as 2.00 Hz.
            TriggerMillisec = (trigIndex - i) * m_SampleMillisec
          End If
      End Select
    Next
    ' The thresholds sit at 25% and 75% of the range. For example, vMin -0.4 and vMax 0.6 give l1
    ' = 0.25, LevSignal = 0.35 and Lev0 = -0.15.
    Dim l1 As Single = (vMax - vMin) * 0.25F
    LevSignal = vMax - l1
    Lev0 = vMin + l1

    ' Stepping back one screen makes the trace end at index, which is the newest sample or the
    ' trigger point.
    index -= CInt(w * samplesPerPixel)

    ' antialiasing
    g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

    ' draw samples
    Dim lastx As Integer = -1
    Dim lasty As Single = 0
    For x As Integer = 0 To w - 1
      'for every pixel we draw
      Dim ix As Integer = CInt(x * samplesPerPixel)
      ' When there are several samples per pixel, each one is drawn as a segment within the same x
      ' column.
      For i As Integer = ix To (x + 1) * samplesPerPixel - 1
        Dim sample As Single = DataSampler.fifo1.GetElement(index + i) / 32768.0F
        If neg Then sample = -sample
        'draw pixel
        Dim y As Single = ry - rvScale * sample
        ' No line is drawn before the first point, nor to a y that is 10000 px or more from the
        ' top.
        If (lastx >= 0 And Abs(y) < 10000) Then g.DrawLine(tracePen, lastx, lasty, x, y)
        lastx = x
        lasty = y
      Next i
    Next x

    ' The unit is chosen from the scale. For example, 2000 gives "2 V" and 0.5 gives "500 uV".
    If m_mvDiv >= 1000 Then
      g.DrawString((m_mvDiv / 1000).ToString(GCI) & " V", textFont, Brushes.Azure, 5.0F, h - 20)
    ElseIf m_mvDiv >= 1 Then
      g.DrawString(m_mvDiv.ToString(GCI) & " mV", textFont, Brushes.Azure, 5.0F, h - 20)
    Else
      g.DrawString((m_mvDiv * 1000).ToString(GCI) & " uV", textFont, Brushes.Azure, 5.0F, h - 20)
    End If
    If m_msDiv >= 1.0 Then
      g.DrawString(m_msDiv.ToString(GCI) & " mS", textFont, Brushes.Azure, w - 46, h - 20)
    Else
      g.DrawString((m_msDiv * 1000).ToString(GCI) & " uS", textFont, Brushes.Azure, w - 45, h - 20)
    End If
    ' The frequency appears only when triggering is on and both crossings were found in this
    ' frame.
    If (trig AndAlso iState = 4) Then
      PrintXY_Left(g, "Trigger = " & TriggerMillisec.ToString("0", GCI) & " mS  " & (1000 / TriggerMillisec).ToString("0.00", GCI) & " Hz", Brushes.Azure, w - 3, 3.0F)
    End If
    pbox.Invalidate()
    g.DrawString(ScopeText, textFont, Brushes.Azure, 5.0F, 4.0F)
    g.Dispose()
  End Sub
  ''' <summary>
  ''' Here x is the right edge: the text width is subtracted so that the string ends at x.
  ''' </summary>
  Private Sub PrintXY_Left(ByVal g As Graphics, ByVal str As String, ByVal br1 As Brush, ByVal x As Single, ByVal y As Single)
    x -= g.MeasureString(str, textFont).Width
    g.DrawString(str, textFont, br1, x, y)
  End Sub
End Module
