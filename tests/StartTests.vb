Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub MainFormShowsVersionAndSlotValue()
        Dim f As Form1 = OnUi(Function() Main())
        Dim v As Version = GetType(Form1).Assembly.GetName().Version
        Assert.Equal("Pribevel AdcTester - V" & v.Major & "." & v.Minor, OnUi(Function() f.Text))

        ' Box 8 reads slot 98; full speed lets MID. voltage jump from 0 to the value at once. The
        ' slot is cleared first, as a value left by an earlier run would set the peaks creeping.
        WriteSlot(98, 0)
        OnUi(Sub()
                 f.txt_NumSlot8.Text = "98"
                 f.trk_Speed.Value = 10
                 f.cmb_AnalysisType.SelectedIndex = 0
                 f.cmb_Scale.SelectedIndex = 0
             End Sub)
        Assert.True(WaitFor(Function() f.lbl_Value8.Text = "0.000"))
        WriteSlot(98, 2.345)
        Assert.True(WaitFor(Function() f.lbl_Value8.Text = "2.345"), OnUi(Function() f.lbl_Value8.Text))

        ' A slot past 999, typed on the way to another, reads as 0 and leaves the sampler running.
        ' The value is written first, as the peaks jump from 0 at once but creep between two values.
        OnUi(Sub() f.txt_NumSlot8.Text = "1500")
        Assert.True(WaitFor(Function() f.lbl_Value8.Text = "0.000"), OnUi(Function() f.lbl_Value8.Text))
        WriteSlot(98, 1.234)
        OnUi(Sub() f.txt_NumSlot8.Text = "98")
        Assert.True(WaitFor(Function() f.lbl_Value8.Text = "1.234"), OnUi(Function() f.lbl_Value8.Text))
    End Sub

    <Fact>
    Public Sub SavedImageIsTheFormOnScreen()
        Dim folder As String = OnUi(Function() Application.StartupPath)
        Dim before() As String = Directory.GetFiles(folder, "BelmeVik_*.png")
        Dim f As Form1 = OnUi(Function() Main())
        Threading.Thread.Sleep(500)
        Dim size As Size = OnUi(Function() f.ClientSize)
        ' Where the first slot box lies in the picture
        Dim box As Point = OnUi(Function() f.txt_NumSlot1.Location + New Size(3, 3))
        OnUi(Sub() SaveImage_("BelmeVik_", f))
        Dim added() As String = Directory.GetFiles(folder, "BelmeVik_*.png").Except(before).ToArray
        Assert.Single(added)
        Try
            Assert.Matches("BelmeVik_\d{4}-\d\d-\d\d_\d\d-\d\d-\d\d\.png$", added(0))
            Using img As New Bitmap(added(0))
                Assert.Equal(size, img.Size)
                Assert.Equal(Color.White.ToArgb, img.GetPixel(box.X, box.Y).ToArgb)
            End Using
        Finally
            File.Delete(added(0))
        End Try
    End Sub

End Class
