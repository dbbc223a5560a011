''' <summary>
''' Fast Hartley transform of a power-of-two block, and the windowed power spectrum that comes
''' from it.
''' </summary>
Public Class FHT

    ''' <summary>
    ''' Form2.cmb_Spec_Window lists these names in this order and selects BlackmanHarris by default.
    ''' </summary>
    Public Enum WindowTypes
        Rectangular
        Triangular
        Welch
        Sine
        Hann
        Hamming
        Blackman
        BlackmanExact
        Nuttall
        BlackmanNuttall
        FlatTop
        Gaussian
        Tukey
        BartlettHann
        Lanczos
        BlackmanHarris
    End Enum

    ''' <summary>
    ''' Weight of sample i of count under the window.
    ''' </summary>
    Friend Shared Function WindowValue(ByVal type As WindowTypes, ByVal i As Integer, ByVal count As Integer) As Double
        Dim x As Double = i / (count - 1)
        Select Case type
            Case WindowTypes.Triangular
                Return 1 - Math.Abs(2 * x - 1)
            Case WindowTypes.Welch
                Return 1 - (2 * x - 1) ^ 2
            Case WindowTypes.Sine
                Return Math.Sin(Math.PI * x)
            Case WindowTypes.Hann
                Return CosineSum(x, 0.5, 0.5)
            Case WindowTypes.Hamming
                Return CosineSum(x, 0.54, 0.46)
            Case WindowTypes.Blackman
                Return CosineSum(x, 0.42, 0.5, 0.08)
            Case WindowTypes.BlackmanExact
                Return CosineSum(x, 7938 / 18608, 9240 / 18608, 1430 / 18608)
            Case WindowTypes.Nuttall
                Return CosineSum(x, 0.355768, 0.487396, 0.144232, 0.012604)
            Case WindowTypes.BlackmanNuttall
                Return CosineSum(x, 0.3635819, 0.4891775, 0.1365995, 0.0106411)
            Case WindowTypes.FlatTop
                Return CosineSum(x, 0.21557895, 0.41663158, 0.277263158, 0.083578947, 0.006947368)
            Case WindowTypes.Gaussian
                Return Math.Exp(-0.5 * ((2 * x - 1) / 0.4) ^ 2)
            Case WindowTypes.Tukey
                ' Flat in the middle half, cosine tapers in the outer quarters.
                Dim d As Double = Math.Min(x, 1 - x)
                If d >= 0.25 Then Return 1
                Return 0.5 * (1 - Math.Cos(Math.PI * d / 0.25))
            Case WindowTypes.BartlettHann
                Return 0.62 - 0.48 * Math.Abs(x - 0.5) - 0.38 * Math.Cos(2 * Math.PI * x)
            Case WindowTypes.Lanczos
                Dim t As Double = Math.PI * (2 * x - 1)
                If t = 0 Then Return 1
                Return Math.Sin(t) / t
            Case WindowTypes.BlackmanHarris
                Return CosineSum(x, 0.35875, 0.48829, 0.14128, 0.01168)
            Case Else
                ' Rectangular
                Return 1
        End Select
    End Function

    Private Shared Function CosineSum(ByVal x As Double, ByVal ParamArray a() As Double) As Double
        Dim w As Double = 0
        For k As Integer = 0 To a.Length - 1
            w += If(k Mod 2 = 0, a(k), -a(k)) * Math.Cos(2 * Math.PI * k * x)
        Next
        Return w
    End Function

    ''' <summary>
    ''' Replaces x, whose length is a power of two, with its discrete Hartley transform:
    ''' H(k) = sum of x(n) * (cos + sin)(2 pi n k / N).
    ''' </summary>
    Friend Shared Sub Transform(ByVal x() As Double)
        Dim count As Integer = x.Length
        ' Bit-reversed order, so that each stage joins the transforms of even and odd samples.
        Dim j As Integer = 0
        For i As Integer = 0 To count - 2
            If i < j Then
                Dim t As Double = x(i) : x(i) = x(j) : x(j) = t
            End If
            Dim m As Integer = count \ 2
            While j >= m
                j -= m
                m \= 2
            End While
            j += m
        Next
        Dim tmp(count - 1) As Double
        Dim size As Integer = 2
        While size <= count
            Dim half As Integer = size \ 2
            For start As Integer = 0 To count - 1 Step size
                For k As Integer = 0 To half - 1
                    Dim a As Double = 2 * Math.PI * k / size
                    Dim o As Double = x(start + half + k) * Math.Cos(a) + x(start + half + (half - k) Mod half) * Math.Sin(a)
                    tmp(start + k) = x(start + k) + o
                    tmp(start + half + k) = x(start + k) - o
                Next
            Next
            Array.Copy(tmp, x, count)
            size *= 2
        End While
    End Sub

    ''' <summary>
    ''' Power of bins 0 to N/2 of the windowed samples, in squared peak amplitude: a sine of
    ''' amplitude A in the middle of a bin gives A^2 there.
    ''' </summary>
    Friend Shared Function PowerSpectrum(ByVal samples() As Double, ByVal window As WindowTypes) As Double()
        Dim count As Integer = samples.Length
        Dim x(count - 1) As Double
        Dim gain As Double = 0
        For i As Integer = 0 To count - 1
            Dim w As Double = WindowValue(window, i, count)
            x(i) = samples(i) * w
            gain += w
        Next
        Transform(x)
        Dim p(count \ 2) As Double
        For k As Integer = 0 To count \ 2
            Dim h1 As Double = x(k)
            Dim h2 As Double = x((count - k) Mod count)
            ' |F(k)|^2 = (H(k)^2 + H(N-k)^2) / 2, and the peak amplitude is 2 |F(k)| / sum of weights.
            p(k) = 2 * (h1 * h1 + h2 * h2) / (gain * gain)
        Next
        Return p
    End Function

End Class
