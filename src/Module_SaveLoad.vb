''' <summary>
''' Saves and restores the settings of two forms as a text file of "name=value" lines, and keeps the
''' windows on the visible screen area. Save_INI writes each control's value under a fixed key
''' through TabString, which pads names so the values line up. Load_INI reads the file line by line,
''' splits each line at its first "=" with ExtractParamName and assigns by key, so header lines and
''' unknown keys are ignored. Window positions are always written but are restored only from the
''' default settings file beside the executable, not from a configuration the user picks. Both forms
''' are then clamped by LimitFormPosition into the union of all screens' working areas.
''' </summary>
Module Module_SaveLoad

    Friend EventsAreEnabled As Boolean
    Friend Form1_StartWindowState As FormWindowState
    Friend Form2_VisibleAtStart As Boolean

    ' ===========================================================================
    '   Functions
    ' ===========================================================================

    Public Function GetExtension(ByVal str As String) As String
        ' An invalid path makes Path.GetExtension throw; the error is skipped and the function
        ' returns Nothing. The dot is kept, so "Data.TXT" gives ".txt".
        On Error Resume Next
        Return LCase(IO.Path.GetExtension(str))
    End Function

    Public Function RemoveExtension(ByVal str As String) As String
        On Error Resume Next
        ' Rebuilds the directory and the bare name, so "C:\a\b.txt" becomes "C:\a\b" before it is
        ' passed on.
        Return Pribevel.PlatformAdjustedFileName(IO.Path.GetDirectoryName(str) & "\" & IO.Path.GetFileNameWithoutExtension(str), "")
    End Function

    Public Function FileExists(ByVal fileName As String) As Boolean

        FileExists = My.Computer.FileSystem.FileExists(fileName)

    End Function

    Public Function FolderExists(ByVal FolderName As String) As Boolean

        ' Names shorter than two characters count as missing without touching the disk.
        If FolderName.Length < 2 Then Return False

        FolderName = LCase(FolderName)

        ' The name is already lowercased, so "C:\" matches here. A drive root returns True without
        ' checking that the drive is present; "C:" without the backslash goes to DirectoryExists.
        Select Case FolderName
            Case "a:\", "b:\", "c:\", "d:\", "e:\", "f:\", "g:\", "h:\", "i:\", "j:\", "k:\", "l:\", _
                 "m:\", "n:\", "o:\", "p:\", "q:\", "r:\", "s:\", "t:\", "u:\", "v:\", "z:\", "w:\", "x:\", "y:\" : Return True
            Case Else : Return My.Computer.FileSystem.DirectoryExists(FolderName)
        End Select

    End Function

    Friend Sub LimitFormPosition(ByVal f As Form)
        ' Maximized and minimized windows are skipped, so their restore bounds are left as they
        ' are.
        If f.WindowState <> FormWindowState.Normal Then Exit Sub
        GetMaxScreenBounds()
        EnsureFormVisible(f)
    End Sub

    ''' <summary>
    ''' Shared between GetMaxScreenBounds and EnsureFormVisible, so it must be refilled before each
    ''' clamp. Rectangle.Union does not skip the empty start value, so the result also spans the
    ''' origin (0,0).
    ''' </summary>
    Dim SB As Rectangle
    Private Sub GetMaxScreenBounds()
        ' Started afresh, so a screen removed since the last call no longer counts.
        SB = Rectangle.Empty
        For Each s As Screen In Screen.AllScreens
            SB = Rectangle.Union(SB, s.WorkingArea)
        Next
    End Sub

    ''' <summary>
    ''' Size is clamped before position because the left limit depends on the final width. With SB =
    ''' (0,0,1920,1040), a 400-wide form at Left = -500 moves to Max(-500, 100 - 400) = -300,
    ''' leaving 100 pixels on screen.
    ''' </summary>
    Private Sub EnsureFormVisible(ByVal frm As Form)
        With frm
            ' A form larger than all screens together is shrunk to fit them.
            .Width = Math.Min(.Width, SB.Width)
            .Height = Math.Min(.Height, SB.Height)
            ' limits aggiunti per evitare che la forma sia minuscola o negativa
            .Width = Math.Max(.Width, 32)
            .Height = Math.Max(.Height, 24)
            ' Keeps at least 50 pixels of the form's left side inside the right edge, and 100
            ' pixels of its top inside the bottom edge.
            .Left = Math.Min(.Left, SB.Right - 50)
            .Top = Math.Min(.Top, SB.Bottom - 100)
            ' Keeps at least 100 pixels of the right side visible, and lets the title bar go no
            ' more than 10 pixels above the top.
            .Left = Math.Max(.Left, SB.Left + 100 - .Width)
            .Top = Math.Max(.Top, SB.Top - 10)
        End With
    End Sub

    ''' <summary>
    ''' When the window is maximized or minimized, RestoreBounds gives the normal-state bounds, so
    ''' the saved position is where the window returns to.
    ''' </summary>
    Friend Function GetFormRectangle(ByVal frm As Form) As Rectangle
        If frm.WindowState = FormWindowState.Normal Then
            Return frm.Bounds
        Else
            Return frm.RestoreBounds
        End If
    End Function

    ''' <summary>
    ''' Pads after the "=" so values start in the same column for names up to 22 characters: "Speed"
    ''' gets 17 spaces. With the default NaN, only the name is returned, with no "=". Integer and
    ''' enum arguments also arrive here as Double, so WindowState is written as its number.
    ''' </summary>
    Private Function TabString(ByVal Name As String, Optional ByVal Value As Double = Double.NaN, _
        Optional ByVal fmt As String = "") As String

        Dim l As Integer = Math.Max(0, 22 - Name.Length)
        If Double.IsNaN(Value) Then
            Return Name
        Else
            Return Name & "=" & StrDup(l, " ") & Value.ToString(fmt)
        End If
    End Function

    ''' <summary>
    ''' Boolean.ToString always gives "True" or "False", which is what Load_INI compares against.
    ''' </summary>
    Private Function TabString(ByVal Name As String, ByVal Value As Boolean) As String
        Dim l As Integer = Math.Max(0, 22 - Name.Length)

        Return Name & "=" & StrDup(l, " ") & Value.ToString
    End Function

    ''' <summary>
    ''' Leading and trailing spaces of the value are lost on reload, because ExtractParamName trims
    ''' it.
    ''' </summary>
    Private Function TabString(ByVal Name As String, ByVal Value As String) As String
        Dim l As Integer = Math.Max(0, 22 - Name.Length)

        Return Name & "=" & StrDup(l, " ") & Value
    End Function

    ''' <summary>
    ''' Val only takes "." as the decimal mark and stops at the first other character. A value
    ''' written under a culture that uses a comma, such as "1,5", would read as 1 without this
    ''' replacement, and reads as 1.5 with it.
    ''' </summary>
    Private Function Val_Single(ByVal l As String) As Single
        Return Val(l.Replace(",", "."))
    End Function

    Private Function Val_Double(ByVal l As String) As Double
        Return Val(l.Replace(",", "."))
    End Function

    ''' <summary>
    ''' The Double from Val is rounded to Integer, so "3.7" gives 4, and an empty or non-numeric
    ''' text gives 0.
    ''' </summary>
    Private Function Val_Int(ByVal l As String) As Integer
        Return Val(l)
    End Function

    ''' <summary>
    ''' Returns the trimmed name and leaves the trimmed value in s. "Speed=     42" returns "Speed"
    ''' and leaves s = "42". Only the first "=" splits the line, so later ones stay in the value. A
    ''' line without "=" is all name, with an empty value.
    ''' </summary>
    Friend Function ExtractParamName(ByRef s As String) As String
        Dim i As Integer = InStr(s, "=")
        If i > 0 Then
            ExtractParamName = Trim(Left$(s, i - 1))
            s = Trim$(Mid$(s, i + 1))
        Else
            ExtractParamName = Trim(s)
            s = ""
        End If
    End Function

    ''' <summary>
    ''' The settings file is named after the executing assembly.
    ''' </summary>
    Private Function AssemblyName() As String

        Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Name

    End Function

    Private Function MultilineToString(ByVal s As String) As String

        ' Keeps multiline text on one line of the file, whether its lines end in vbCrLf or, as Mono's
        ' TextBox writes them, in vbLf; text that already contains "%M" comes back as a line break.
        Return s.Replace(vbCrLf, "%M").Replace(vbLf, "%M")

    End Function

    Private Function StringToMultiline(ByVal s As String) As String

        ' Every marker comes back as vbCrLf, so text saved from vbLf lines is restored with
        ' vbCrLf.
        Return s.Replace("%M", vbCrLf)

    End Function

#Region " Save and Load configurations "

    Friend Sub SaveConfigurationAs()

        Dim d As New System.Windows.Forms.SaveFileDialog
        d.DefaultExt = ".txt"
        d.InitialDirectory = Application.StartupPath & "\AdcTester_Configurations\"
        ' CreateDirectory does nothing if the folder already exists, so the dialog always opens in
        ' an existing folder.
        System.IO.Directory.CreateDirectory(d.InitialDirectory)
        d.Filter = "Configuration file (*.txt)|*.txt"
        d.OverwritePrompt = True
        d.FileName = "AdcTester_Configuration"
        ' Cancelling leaves everything unchanged.
        If d.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' Save into the user selected file
        Save_INI(d.FileName)

    End Sub


    Friend Sub LoadConfiguration()

        Dim d As New OpenFileDialog()

        d.InitialDirectory = Application.StartupPath & "\AdcTester_Configurations\"
        System.IO.Directory.CreateDirectory(d.InitialDirectory)
        d.Filter = "Configuration file (*.txt)|*.txt"

        If d.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' A non-empty name means positions and window states in the file are not applied.
        Load_INI(d.FileName)

    End Sub

#End Region

#Region " _INI.txt "

    Friend Sub Save_INI(Optional ByVal iniFileName As String = "")

        ' A failed save is reported only for a configuration that the user picked; the settings file
        ' is saved silently, on every lost focus and at close.
        Dim ReportError As Boolean = (iniFileName <> "")
        ' An empty name selects the settings file beside the executable, the same one Load_INI
        ' reads by default.
        If iniFileName = "" Then iniFileName = Pribevel.PlatformAdjustedFileName(Application.StartupPath & "\" & AssemblyName() & "_INI.txt", "")
        Dim sw As System.IO.StreamWriter = Nothing

        Try

            ' A write error ends the save, so the file may be left partly written.
            sw = IO.File.CreateText(iniFileName)

            ' ================================================
            '     Form 1
            ' ================================================
            sw.WriteLine("")
            sw.WriteLine("===========================================")
            sw.WriteLine(" Form 1")
            sw.WriteLine("===========================================")
            ' Uses the normal-state bounds, so a maximized window still saves the place where it
            ' will be restored.
            With GetFormRectangle(Form1)
                sw.WriteLine(TabString("Form1_Top", .Top))
                sw.WriteLine(TabString("Form1_Left", .Left))
            End With
            sw.WriteLine(TabString("Form1_WindowState", Form1.WindowState))

            sw.WriteLine("")
            sw.WriteLine(TabString("NumSlot1", Form1.txt_NumSlot1.NumericValue))
            sw.WriteLine(TabString("NumSlot2", Form1.txt_NumSlot2.NumericValue))
            sw.WriteLine(TabString("NumSlot3", Form1.txt_NumSlot3.NumericValue))
            sw.WriteLine(TabString("NumSlot4", Form1.txt_NumSlot4.NumericValue))
            sw.WriteLine(TabString("NumSlot5", Form1.txt_NumSlot5.NumericValue))
            sw.WriteLine(TabString("NumSlot6", Form1.txt_NumSlot6.NumericValue))
            sw.WriteLine(TabString("NumSlot7", Form1.txt_NumSlot7.NumericValue))
            sw.WriteLine(TabString("NumSlot8", Form1.txt_NumSlot8.NumericValue))

            sw.WriteLine(TabString("AnalysisType", Form1.cmb_AnalysisType.Text))
            sw.WriteLine(TabString("Scale", Form1.cmb_Scale.Text))
            sw.WriteLine(TabString("MaxVoltage", Form1.cmb_MaxVoltage.Text))
            sw.WriteLine(TabString("InputReferred", Form1.chk_InputReferred.Checked))
            sw.WriteLine(TabString("Gain", Form1.cmb_Gain.Text))
            sw.WriteLine(TabString("Speed", Form1.trk_Speed.Value))

            ' ================================================
            '     Form 2
            ' ================================================
            sw.WriteLine("")
            sw.WriteLine("===========================================")
            sw.WriteLine(" Form 2")
            sw.WriteLine("===========================================")
            With GetFormRectangle(Form2)
                sw.WriteLine(TabString("Form2_Top", .Top))
                sw.WriteLine(TabString("Form2_Left", .Left))
                sw.WriteLine(TabString("Form2_Width", .Width))
                sw.WriteLine(TabString("Form2_Height", .Height))
            End With
            ' A minimized Form2 is saved as not visible.
            sw.WriteLine(TabString("Form2_VisibleAtStart", Form2.Visible And Form2.WindowState <> FormWindowState.Minimized))
            sw.WriteLine(TabString("UserText", MultilineToString(Form2.txt_UserText.Text)))

            ' ==== Scope
            sw.WriteLine("")
            sw.WriteLine(" Scope")
            sw.WriteLine("===========================================")
            ' This value comes from DataSampler, not from a control.
            sw.WriteLine(TabString("ScopeChannel", DataSampler.ScopeChannel))
            sw.WriteLine(TabString("ScopeNeg", Form2.chk_ScopeNeg.Checked))
            sw.WriteLine(TabString("ScopeTrig", Form2.chk_ScopeTrig.Checked))
            sw.WriteLine(TabString("ScopeVoltage", Form2.tbar_ScopeVoltage.Value))
            sw.WriteLine(TabString("ScopeTime", Form2.tbar_ScopeTime.Value))

            ' ==== Spectrum
            sw.WriteLine("")
            sw.WriteLine(" Spectrum")
            sw.WriteLine("===========================================")
            sw.WriteLine(TabString("SpecMaxDb", Form2.txt_SpecMaxDb.Text))
            sw.WriteLine(TabString("SpecMinDb", Form2.txt_SpecMinDb.Text))
            sw.WriteLine(TabString("SpecMaxFreq", Form2.txt_SpecMaxFreq.Text))
            sw.WriteLine(TabString("SpecMinFreq", Form2.txt_SpecMinFreq.Text))
            sw.WriteLine(TabString("SpecLogX", Form2.chk_SpecLogX.Checked))
            sw.WriteLine(TabString("SpecLogY", Form2.chk_SpecLogY.Checked))
            sw.WriteLine(TabString("Spec_Window", Form2.cmb_Spec_Window.Text))


        Catch ex As Exception
            ' ReportError is cleared so that the failing Close that follows does not show a second
            ' message.
            If ReportError Then MsgBox("The configuration was not saved: " & ex.Message, MsgBoxStyle.Exclamation) : ReportError = False
        End Try

        Try
            ' If CreateText failed, sw is Nothing and Close throws; the catch absorbs that
            ' silently. Close also flushes buffered text, so a write error can first appear here.
            sw.Close()
        Catch ex As Exception
            If ReportError Then MsgBox("The configuration was not saved: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Friend Sub Load_INI(Optional ByVal iniFileName As String = "")
        ' The spectrum window list is filled and given its default selection before any error
        ' handling, so a missing file or a missing "Spec_Window" key leaves BlackmanHarris selected.
        Combo_InitFromEnum(Form2.cmb_Spec_Window, GetType(FHT.WindowTypes))
        Form2.cmb_Spec_Window.SelectedIndex = FHT.WindowTypes.BlackmanHarris
        ' From here, any failing statement is skipped and the next one runs. For example, a track
        ' bar value out of range is ignored and loading goes on with the next line.
        On Error Resume Next ' maybe no file
        Dim lineStr As String
        ' True only for the default settings file, and it gates every position, window state and
        ' Form2_VisibleAtStart key.
        Dim LoadIniPositions As Boolean = False

        If iniFileName = "" Then _
           iniFileName = Pribevel.PlatformAdjustedFileName(Application.StartupPath & "\" & AssemblyName() & "_INI.txt", "") : _
           LoadIniPositions = True

        ' Even without a file, both forms are clamped to the screens.
        If My.Computer.FileSystem.FileExists(iniFileName) = False Then _
        LimitFormPosition(Form1) : _
        LimitFormPosition(Form2) : _
        Exit Sub

        Dim sr As System.IO.StreamReader = System.IO.File.OpenText(iniFileName)
        Dim lineNum As Integer = 0
        ' A file that cannot be opened leaves sr Nothing; the loop is then skipped, not entered on
        ' the error of its test.
        While sr IsNot Nothing AndAlso sr.EndOfStream = False
            lineStr = sr.ReadLine

            ' Header lines give either an empty name (a line of "=") or " Form 1"-style text, and
            ' neither matches a case.
            Select Case ExtractParamName(lineStr)

                Case "Form1_Top" : If LoadIniPositions Then Form1.Top = Val_Int(lineStr)
                Case "Form1_Left" : If LoadIniPositions Then Form1.Left = Val_Int(lineStr)
                ' The single-line If covers Refresh too, so the refresh happens only when the
                ' state is applied.
                Case "Form1_WindowState" : If LoadIniPositions Then Form1.WindowState = Val(lineStr) : Form1.Refresh()

                Case "NumSlot1" : Form1.txt_NumSlot1.NumericValue = Val_Single(lineStr)
                Case "NumSlot2" : Form1.txt_NumSlot2.NumericValue = Val_Single(lineStr)
                Case "NumSlot3" : Form1.txt_NumSlot3.NumericValue = Val_Single(lineStr)
                Case "NumSlot4" : Form1.txt_NumSlot4.NumericValue = Val_Single(lineStr)
                Case "NumSlot5" : Form1.txt_NumSlot5.NumericValue = Val_Single(lineStr)
                Case "NumSlot6" : Form1.txt_NumSlot6.NumericValue = Val_Single(lineStr)
                Case "NumSlot7" : Form1.txt_NumSlot7.NumericValue = Val_Single(lineStr)
                Case "NumSlot8" : Form1.txt_NumSlot8.NumericValue = Val_Single(lineStr)

                Case "AnalysisType" : Form1.cmb_AnalysisType.Text = lineStr
                Case "Scale" : Form1.cmb_Scale.Text = lineStr
                Case "MaxVoltage" : Form1.cmb_MaxVoltage.Text = lineStr
                ' Any text other than exactly "True", including a missing value, unchecks the box.
                Case "InputReferred" : Form1.chk_InputReferred.Checked = (lineStr = "True")
                Case "Gain" : Form1.cmb_Gain.Text = lineStr
                Case "Speed" : Form1.trk_Speed.Value = Val_Int(lineStr)

                ' Width and Height from the file may exceed the screens; the clamp at the end
                ' shrinks them.
                Case "Form2_Top" : If LoadIniPositions Then Form2.Top = Val(lineStr)
                Case "Form2_Left" : If LoadIniPositions Then Form2.Left = Val(lineStr)
                Case "Form2_Width" : If LoadIniPositions Then Form2.Width = Val(lineStr)
                Case "Form2_Height" : If LoadIniPositions Then Form2.Height = Val(lineStr)

                Case "Form2_VisibleAtStart" : If LoadIniPositions Then Form2_VisibleAtStart = (lineStr = "True")

                Case "UserText" : Form2.txt_UserText.Text = StringToMultiline(lineStr)

                Case "ScopeChannel" : DataSampler.ScopeChannel = Val_Int(lineStr)
                Case "ScopeNeg" : Form2.chk_ScopeNeg.Checked = (lineStr = "True")
                Case "ScopeTrig" : Form2.chk_ScopeTrig.Checked = (lineStr = "True")
                Case "ScopeVoltage" : Form2.tbar_ScopeVoltage.Value = Val_Int(lineStr)
                Case "ScopeTime" : Form2.tbar_ScopeTime.Value = Val_Int(lineStr)

                Case "SpecMaxDb" : Form2.txt_SpecMaxDb.Text = lineStr
                Case "SpecMinDb" : Form2.txt_SpecMinDb.Text = lineStr
                Case "SpecMaxFreq" : Form2.txt_SpecMaxFreq.Text = lineStr
                Case "SpecMinFreq" : Form2.txt_SpecMinFreq.Text = lineStr
                Case "SpecLogX" : Form2.chk_SpecLogX.Checked = (lineStr = "True")
                Case "SpecLogY" : Form2.chk_SpecLogY.Checked = (lineStr = "True")

                Case "Spec_Window" : Form2.cmb_Spec_Window.Text = lineStr

            End Select

        End While

        ' When the file could not be opened, sr is Nothing and this error is skipped.
        sr.Close()

        ' Positions saved under another monitor layout are pulled back onto the current screens.
        LimitFormPosition(Form1)
        LimitFormPosition(Form2)

    End Sub

#End Region

End Module
