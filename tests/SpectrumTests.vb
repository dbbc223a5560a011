Imports System.IO

''' <summary>
''' Checks the spectrum and its transform against known sines and random data, with the UI work run
''' through OnUi on the tests' single form thread.
''' </summary>
Public Class SpectrumTests

    <Fact>
    Public Sub SinePeaksAtItsFrequencyThroughTheDefaultWindow()
        OnUi(Sub()
                 Main()
                 HoldSampling()
                 Try
                     ' With no configuration file to read, the window box should keep its default.
                     Load_INI(Path.Combine(Path.GetTempPath(), "No such configuration.txt"))
                     Assert.Equal("BlackmanHarris", ScopeWindow().cmb_Spec_Window.Text)
                     FillFifoWithSine(37, 0.5)
                     Dim p() As Double = ScopeWindow().ScopeChannelSpectrum()
                     Dim peak As Integer = Array.IndexOf(p, p.Max)
                     ' The spectrum's points run from 0 Hz to 250 Hz, half the 500 samples a
                     ' second. With 513 points, for example, one bin is 250 / 512 ≈ 0.488 Hz.
                     Dim binHz As Double = 500 / (2 * (p.Length - 1))
                     ' The peak must lie within half a bin of 37 Hz.
                     Assert.InRange(peak * binHz, 37 - binHz / 2, 37 + binHz / 2)
                     ' The square root of the peak bin must land just under the 0.5 V amplitude
                     ' that was filled in.
                     Assert.InRange(Math.Sqrt(p(peak)), 0.48, 0.5)
                 Finally
                     ' Sampling restarts even when an assert fails, so later tests get live data.
                     ResumeSampling()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub TransformIsTheHartleyTransform()
        Dim rnd As New Random(7)
        Dim x(63) As Double
        For i As Integer = 0 To x.Length - 1
            x(i) = rnd.NextDouble() - 0.5
        Next
        Dim h() As Double = CType(x.Clone, Double())
        ' The transform works in place, hence the copy.
        FHT.Transform(h)
        For k As Integer = 0 To x.Length - 1
            Dim sum As Double = 0
            For n As Integer = 0 To x.Length - 1
                Dim a As Double = 2 * Math.PI * n * k / x.Length
                ' The cas kernel, cos + sin, is summed with no 1/N scaling.
                sum += x(n) * (Math.Cos(a) + Math.Sin(a))
            Next
            Assert.Equal(sum, h(k), 9)
        Next
    End Sub

    <Fact>
    Public Sub EmptyOrWrongFieldsStillDraw()
        Try
            OnUi(Sub()
                     Dim s As Form2 = ShowScopeWithSine(37)
                     s.txt_SpecMinFreq.Text = ""
                     s.txt_SpecMaxFreq.Text = "abc"
                     s.txt_SpecMaxDb.Text = "-130"
                     s.chk_SpecLogX.Checked = True
                     ' Clearing the picture makes the wait below see only a fresh draw.
                     s.pbox_Spectrum.Image = Nothing
                 End Sub)
            ' The peak of the sine stands above the bottom of the picture.
            Assert.True(WaitFor(Function()
                                    Dim img As Bitmap = CType(ScopeWindow().pbox_Spectrum.Image, Bitmap)
                                    If img Is Nothing Then Return False
                                    For x As Integer = 0 To img.Width - 1
                                        ' A pixel with red above 200 in the middle row is taken as
                                        ' the peak showing.
                                        If img.GetPixel(x, img.Height \ 2).R > 200 Then Return True
                                    Next
                                    Return False
                                End Function))
        Finally
            ' The fields go back to their defaults, and sampling restarts after ShowScopeWithSine
            ' held it.
            OnUi(Sub()
                     Dim s As Form2 = ScopeWindow()
                     s.txt_SpecMinFreq.Text = "0"
                     s.txt_SpecMaxFreq.Text = "250"
                     s.txt_SpecMaxDb.Text = "0"
                     s.chk_SpecLogX.Checked = False
                     ResumeSampling()
                 End Sub)
        End Try
    End Sub

End Class
