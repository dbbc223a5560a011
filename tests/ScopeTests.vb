Imports System.IO

''' <summary>
''' Each test makes its form changes inside OnUi, checks the drawn trace through WaitFor outside it,
''' and resumes sampling in Finally.
''' </summary>
Public Class ScopeTests

    ''' <summary>
    ''' Distance in divisions from the centre to the highest bright pixel of the trace, away from
    ''' the texts at the top and the bottom.
    ''' </summary>
    Private Function TraceTopDivisions() As Double
        Dim img As Bitmap = CType(ScopeWindow().pbox_Scope.Image, Bitmap)
        If img Is Nothing Then Return Double.NaN
        ' Rows are scanned from the top, so the first pixel with red above 200 is the highest
        ' point of the trace.
        For y As Integer = 20 To img.Height - 26
            For x As Integer = 0 To img.Width - 1
                ' The centre is half the height and a division an eighth of it: on a 400-pixel
                ' image, a hit at row 150 gives (200 - 150) / 50 = 1 division.
                If img.GetPixel(x, y).R > 200 Then Return (img.Height / 2 - y) / (img.Height / 8)
            Next
        Next
        ' NaN compares false with anything, so the checks on the result fail while there is no
        ' image or no trace.
        Return Double.NaN
    End Function

    <Fact>
    Public Sub TriggeredSineGivesTraceAndPeriod()
        Try
            OnUi(Sub()
                     Dim s As Form2 = ShowScopeWithSine(10)
                     s.chk_ScopeNeg.Checked = False
                     s.chk_ScopeTrig.Checked = True
                     ' Step125(17, -3): 17 mod 3 = 2 picks 5, and 10^(17 \ 3 - 3) = 100, giving
                     ' 500.
                     s.tbar_ScopeVoltage.Value = 17
                     ' Zeroing the period first means the wait can only pass on a value measured
                     ' after this point.
                     Global.BelmeVik.Scope.TriggerMillisec = 0
                 End Sub)
            ' Edges 50 samples apart at 500 samples a second
            Assert.True(WaitFor(Function() Global.BelmeVik.Scope.TriggerMillisec = 100))
            ' 0.5 V at 500 mV per division reaches one division above the centre.
            Assert.True(WaitFor(Function() Math.Abs(TraceTopDivisions() - 1) < 0.06), OnUi(Function() TraceTopDivisions()).ToString)
        Finally
            OnUi(AddressOf ResumeSampling)
        End Try
    End Sub

    <Fact>
    Public Sub ConfigurationBringsBackSettingsButNotPositions()
        Dim config As String = Path.Combine(Path.GetTempPath(), "AdcTester_Configuration_Test.txt")
        Try
            OnUi(Sub()
                     Dim s As Form2 = ShowScopeWithSine(10)
                     Dim f As Form1 = Main()
                     f.txt_NumSlot3.NumericValueInteger = 33
                     f.cmb_AnalysisType.Text = "P.P. voltage"
                     f.trk_Speed.Value = 7
                     ' The bare line feed must come back after loading as CR LF, which the later
                     ' check expects.
                     s.txt_UserText.Text = "first" & vbLf & "second"
                     s.chk_ScopeTrig.Checked = True
                     s.tbar_ScopeVoltage.Value = 16
                     s.txt_SpecMaxFreq.Text = "100"
                     s.cmb_Spec_Window.Text = "Hann"
                     ' Top is read before saving and the form is moved 40 pixels before loading,
                     ' which must leave it moved.
                     Dim top As Integer = f.Top
                     Save_INI(config)

                     ' Every saved setting is changed away before loading, so each check after it
                     ' proves the load restored that value.
                     f.txt_NumSlot3.NumericValueInteger = 3
                     f.cmb_AnalysisType.Text = "MID. voltage"
                     f.trk_Speed.Value = 1
                     s.txt_UserText.Text = ""
                     s.chk_ScopeTrig.Checked = False
                     s.tbar_ScopeVoltage.Value = 17
                     s.txt_SpecMaxFreq.Text = "250"
                     s.cmb_Spec_Window.SelectedIndex = 0
                     f.Top = top + 40
                     Load_INI(config)
                     ' ScopeTrim applies the loaded trackbar step to Scope before the trace is
                     ' measured.
                     s.ScopeTrim()

                     Assert.Equal("33", f.txt_NumSlot3.Text)
                     ' The loaded field also reaches the sampler: the third slot, index 2, reads
                     ' 33.
                     Assert.Equal(33, DataSampler.Slot(2))
                     Assert.Equal("P.P. voltage", f.cmb_AnalysisType.Text)
                     Assert.Equal(7, f.trk_Speed.Value)
                     Assert.Equal("first" & vbCrLf & "second", s.txt_UserText.Text)
                     Assert.True(s.chk_ScopeTrig.Checked)
                     Assert.Equal(16, s.tbar_ScopeVoltage.Value)
                     Assert.Equal("100", s.txt_SpecMaxFreq.Text)
                     Assert.Equal("Hann", s.cmb_Spec_Window.Text)
                     Assert.Equal(top + 40, f.Top)

                     ' A configuration that another program holds open loads nothing, and the load returns.
                     f.trk_Speed.Value = 1
                     ' FileShare.None refuses any other open of the file while this stream lives.
                     Using lock As New FileStream(config, FileMode.Open, FileAccess.Read, FileShare.None)
                         Load_INI(config)
                     End Using
                     Assert.Equal(1, f.trk_Speed.Value)
                 End Sub)
            ' Step 16 is 200 mV per division, so 0.5 V reaches 2.5 divisions.
            Assert.True(WaitFor(Function() Math.Abs(TraceTopDivisions() - 2.5) < 0.06), OnUi(Function() TraceTopDivisions()).ToString)
        Finally
            OnUi(AddressOf ResumeSampling)
            File.Delete(config)
        End Try
    End Sub

    <Fact>
    Public Sub CloseBoxHidesWindowAndUnchecksButton()
        OnUi(Sub()
                 Dim f As Form1 = Main()
                 ' Clicking only when unchecked leaves the button checked either way before the
                 ' window's visibility is checked.
                 If Not f.btn_ScopeAndSpectrum.Checked Then f.btn_ScopeAndSpectrum.PerformClick()
                 DataSampler.ScopeChannel = 1
                 f.SetLabelColors()
                 Dim s As Form2 = ScopeWindow()
                 Assert.True(s.Visible)
                 Assert.Equal(Color.Yellow, f.lbl_Value2.BackColor)

                 ' Form.Close reports CloseReason.UserClosing, so the FormClosing handler cancels
                 ' it and hides the window instead of disposing it.
                 s.Close()
                 Assert.False(s.Visible)
                 Assert.False(s.IsDisposed)
                 Assert.False(f.btn_ScopeAndSpectrum.Checked)
                 Assert.Equal(Color.White, f.lbl_Value2.BackColor)
             End Sub)
    End Sub

End Class
