Public Class Form2

    Private Const SpectrumLen As Integer = 1024       ' samples per spectrum, about 2 s
    Private Const SampleFreq As Double = 500          ' DataSampler rate, so the spectrum ends at 250 Hz
    Private textFont As New Font("Tahoma", 8)
    Private tracePen As New Pen(Color.FromArgb(240, 255, 255))

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Scope.Initialize(pbox_Scope)
        ScopeTrim()
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The close box only hides the window, and Form1's button and labels follow it. Any other
        ' reason, such as the program ending, closes it.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Hide()
        Form1.btn_ScopeAndSpectrum.Checked = False
        Form1.SetLabelColors()
    End Sub

    ''' <summary>
    ''' Applies the steps of both trackbars to Scope.
    ''' </summary>
    Friend Sub ScopeTrim()
        Scope.SetVoltage(Step125(tbar_ScopeVoltage.Value, -3))
        Scope.SetTime(Step125(tbar_ScopeTime.Value, 0))
    End Sub

    Private Sub tbar_Scope_ValueChanged(sender As Object, e As System.EventArgs) Handles tbar_ScopeVoltage.ValueChanged, tbar_ScopeTime.ValueChanged
        ScopeTrim()
    End Sub

    ''' <summary>
    ''' 1-2-5 series from 10^FirstExponent: steps 0, 1, 2, 3 give 1, 2, 5, 10 times it.
    ''' </summary>
    Private Function Step125(ByVal index As Integer, ByVal FirstExponent As Integer) As Single
        Return {1, 2, 5}(index Mod 3) * 10 ^ (index \ 3 + FirstExponent)
    End Function

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If Not Visible Or WindowState = FormWindowState.Minimized Then Exit Sub
        Scope.Update(pbox_Scope, chk_ScopeNeg.Checked, chk_ScopeTrig.Checked)
        DrawSpectrum(pbox_Spectrum)
    End Sub

    ''' <summary>
    ''' Power spectrum of the latest samples of the scope channel, with the window chosen in
    ''' cmb_Spec_Window. Bin k is at k * SampleFreq / SpectrumLen Hz.
    ''' </summary>
    Friend Function ScopeChannelSpectrum() As Double()
        Dim samples(SpectrumLen - 1) As Double
        Dim first As Integer = DataSampler.fifo1.GetWriteIndex() - SpectrumLen
        For i As Integer = 0 To SpectrumLen - 1
            samples(i) = DataSampler.fifo1.GetElement(first + i) / 32768.0
        Next
        Return FHT.PowerSpectrum(samples, CType(cmb_Spec_Window.SelectedIndex, FHT.WindowTypes))
    End Function

    Private Sub DrawSpectrum(ByVal pbox As PictureBox)
        InitPictureboxImage(pbox)
        If pbox.Image Is Nothing Then Exit Sub
        Dim w As Integer = pbox.Image.Width
        Dim h As Integer = pbox.Image.Height
        Dim p() As Double = ScopeChannelSpectrum()
        Dim binHz As Double = SampleFreq / SpectrumLen
        Dim logX As Boolean = chk_SpecLogX.Checked
        Dim logY As Boolean = chk_SpecLogY.Checked

        ' A field that is empty, not a number or out of order gives the full range.
        Dim minF As Double = FieldValue(txt_SpecMinFreq, 0)
        Dim maxF As Double = FieldValue(txt_SpecMaxFreq, SampleFreq / 2)
        If logX Then minF = Math.Max(minF, binHz)
        If Not maxF > minF Then minF = If(logX, binHz, 0) : maxF = SampleFreq / 2
        Dim bottom As Double = 0
        Dim top As Double = 0
        If logY Then
            bottom = FieldValue(txt_SpecMinDb, -120)
            top = FieldValue(txt_SpecMaxDb, 0)
            If Not top > bottom Then bottom = -120 : top = 0
        End If

        ' Values in dB, or in volts of amplitude from 0 to the highest shown
        Dim freqs As New List(Of Double)
        Dim values As New List(Of Double)
        For k As Integer = 0 To p.Length - 1
            Dim f As Double = k * binHz
            If f < minF Or f > maxF Then Continue For
            freqs.Add(f)
            values.Add(If(logY, 10 * Math.Log10(p(k)), Math.Sqrt(p(k))))
        Next
        If Not logY And values.Count > 0 Then top = values.Max
        If Not top > bottom Then top = bottom + 1
        Dim pts(values.Count - 1) As PointF
        For i As Integer = 0 To values.Count - 1
            Dim y As Double = h * (1 - AxisFraction(values(i), bottom, top, False))
            pts(i) = New PointF(CSng(w * AxisFraction(freqs(i), minF, maxF, logX)), CSng(Math.Max(-1, Math.Min(h + 1, y))))
        Next

        Dim g As Graphics = Graphics.FromImage(pbox.Image)
        g.Clear(Color.FromArgb(30, 90, 120))
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        If pts.Length > 1 Then g.DrawLines(tracePen, pts)
        Dim unit As String = If(logY, " dB", " V")
        g.DrawString(top.ToString("0.###", GCI) & unit, textFont, Brushes.Azure, 5.0F, 4.0F)
        g.DrawString(bottom.ToString("0.###", GCI) & unit, textFont, Brushes.Azure, 5.0F, h - 34)
        g.DrawString(minF.ToString("0.##", GCI) & " Hz", textFont, Brushes.Azure, 5.0F, h - 18)
        Dim s As String = maxF.ToString("0.##", GCI) & " Hz"
        g.DrawString(s, textFont, Brushes.Azure, w - g.MeasureString(s, textFont).Width - 3, h - 18)
        g.Dispose()
        pbox.Invalidate()
    End Sub

    ''' <summary>
    ''' Where value lies between min and max, from 0 to 1, on a linear or logarithmic axis.
    ''' </summary>
    Private Function AxisFraction(ByVal value As Double, ByVal min As Double, ByVal max As Double, ByVal logarithmic As Boolean) As Double
        If logarithmic Then Return Math.Log(value / min) / Math.Log(max / min)
        Return (value - min) / (max - min)
    End Function

    ''' <summary>
    ''' The number in a field, or defaultValue where it is empty or not a number.
    ''' </summary>
    Private Function FieldValue(ByVal txt As TextBox, ByVal defaultValue As Double) As Double
        Dim v As Double
        If Double.TryParse(txt.Text, Globalization.NumberStyles.Float, GCI, v) Then Return v
        Return defaultValue
    End Function

End Class
