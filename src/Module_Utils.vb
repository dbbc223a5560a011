' Shared helpers for a WinForms program: version strings built from the assembly info, a reusable
' 32-bit bitmap for picture boxes, a screen capture saved as PNG, cleanup of text lines, and
' starting, waiting on and closing external processes. The module-level HalProcess is shared by
' StartPribevelHAL and StopPribevelHAL. A start is skipped while an earlier one is still running,
' and a stop clears HalProcess so that the next start launches it again. The three SmoothValue
' routines move a value toward a target by a step that depends on the remaining distance, so they
' are meant to be called repeatedly.
Imports System.IO
Imports System.Threading
Module Module_Utils
  Public ReportString As String
  ''' <summary>
  ''' The invariant culture keeps numbers and timestamps free of the user's locale, so a decimal
  ''' point stays "." in labels and file names.
  ''' </summary>
  Friend GCI As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture


  Friend Function AppTitleAndVersion(Optional ByVal Title As String = "") As String
    If Title = "" Then Title = Replace(My.Application.Info.AssemblyName, "_", " ")
    Dim s() As String = Split(My.Application.Info.Version.ToString, ".")
    AppTitleAndVersion = Title & " - V" & s(0) & "." & s(1)
  End Function
  ''' <summary>
  ''' The minor part is padded to two digits through Val and a format, so version 2.7.x.x gives
  ''' "2.07".
  ''' </summary>
  Friend Function AppVersion() As String
    Dim s() As String = Split(My.Application.Info.Version.ToString, ".")
    AppVersion = s(0) & "." & Val(s(1)).ToString("00")
  End Function

  Friend Sub InitPictureboxImage(ByVal pbox As PictureBox)
    With pbox
      If .ClientSize.Width < 1 Or .ClientSize.Height < 1 Then Exit Sub
      ' The bitmap is recreated only on a size change and is otherwise reused between frames; the
      ' old one is disposed once replaced.
      ' 32 bits, because Mono's PictureBox draws nothing of a 24-bit image as large as the box.
      If .Image Is Nothing OrElse .Image.Width <> .ClientSize.Width OrElse .Image.Height <> .ClientSize.Height Then
        Dim old As Image = .Image
        .Image = New Bitmap(.ClientRectangle.Width, .ClientRectangle.Height, Imaging.PixelFormat.Format32bppRgb)
        If old IsNot Nothing Then old.Dispose()
      End If
    End With
  End Sub

  ''' <summary>
  ''' Saves a PNG of the form as it is on the screen into the program's folder, named with the
  ''' prefix and the date and time. CopyFromScreen takes the child controls too. The client area is
  ''' taken, because under Mono the frame belongs to the window manager and Bounds has only its origin.
  ''' </summary>
  Friend Sub SaveImage_(ByVal prefix As String, ByVal frm As Form)
    Dim r As Rectangle = frm.RectangleToScreen(frm.ClientRectangle)
    Using bmp As New Bitmap(r.Width, r.Height)
      Using g As Graphics = Graphics.FromImage(bmp)
        g.CopyFromScreen(r.Location, Point.Empty, r.Size)
      End Using
      ' The timestamp uses the invariant culture, and the backslash-joined path passes through
      ' Pribevel.PlatformAdjustedFileName before the save.
      bmp.Save(Pribevel.PlatformAdjustedFileName(Application.StartupPath & "\" & prefix & Now.ToString("yyyy-MM-dd_HH-mm-ss", GCI) & ".png", ""), Imaging.ImageFormat.Png)
    End Using
  End Sub

  ''' <summary>
  ''' Tabs are turned into spaces first so they collapse too. The loop is needed because one Replace
  ''' pass only halves a run: four spaces become two, then one.
  ''' </summary>
  Friend Function ReplaceMultipleSpacesAndTrim(ByVal s As String) As String
    s = s.Replace(vbTab, " ")
    While s.Contains("  ")
      s = s.Replace("  ", " ")
    End While
    ReplaceMultipleSpacesAndTrim = s.Trim
  End Function

  ''' <summary>
  ''' The line is cut at the first apostrophe anywhere and the rest is right-trimmed. An apostrophe
  ''' at position 0 empties the line, and a line without one is returned unchanged.
  ''' </summary>
  Friend Function RemoveComments(ByVal s As String) As String
    Dim i As Integer = s.IndexOf("'")
    If i > 0 Then s = s.Remove(i).TrimEnd
    If i = 0 Then s = ""
    RemoveComments = s
  End Function

  Friend Sub CreateFolderIfNotExixts(ByVal fname As String)
    If Not My.Computer.FileSystem.DirectoryExists(fname) Then
      My.Computer.FileSystem.CreateDirectory(fname)
    End If
  End Sub

  Friend Sub Combo_InitFromEnum(ByVal combo As ComboBox, ByVal enumType As System.Type)
    Dim s As String
    combo.Items.Clear()
    For Each s In System.Enum.GetNames(enumType)
      combo.Items.Add(s)
    Next
  End Sub

  ''' <summary>
  ''' A missing file returns at once. Otherwise the calling thread blocks, polling every 100 ms
  ''' until the process exits.
  ''' </summary>
  Friend Sub ProcessStartAndWait(ByVal fname As String)
    If Not My.Computer.FileSystem.FileExists(fname) Then
      Exit Sub
    End If
    Dim p As Process = Process.Start(fname)
    ' A document handed to an application that is already running starts no process to wait for.
    If p Is Nothing Then Exit Sub
    Do : System.Threading.Thread.Sleep(100) : Loop Until p.HasExited
    p.Dispose()
  End Sub

  Dim HalProcess As Process = Nothing

  ''' <summary>
  ''' The executable is looked for beside this program first, then in a Pribevel_HAL subfolder, and
  ''' it runs with its own folder as working directory. SynchronizingObject makes the process events
  ''' arrive on the form's thread. The loop waits up to 100 × 100 ms, about 10 s, and stops early
  ''' once the main window title contains a dot.
  ''' </summary>
  Friend Sub StartPribevelHAL(ByVal SyncObject As Form)
    If HalProcess Is Nothing OrElse HalProcess.HasExited Then
      Dim fName As String = Application.StartupPath & "\Pribevel_HAL.exe"
      If Not My.Computer.FileSystem.FileExists(fName) Then
        fName = Application.StartupPath & "\Pribevel_HAL\Pribevel_HAL.exe"
      End If
      If My.Computer.FileSystem.FileExists(fName) Then
        Dim Psi As New ProcessStartInfo
        Psi.WorkingDirectory = Path.GetDirectoryName(fName)
        Psi.FileName = fName
        HalProcess = Process.Start(Psi)
        HalProcess.SynchronizingObject = SyncObject
        For i As Integer = 1 To 100
          Thread.Sleep(100)
          HalProcess.Refresh()
          If HalProcess.MainWindowTitle.Contains(".") Then Exit For
        Next
      End If
    End If
  End Sub

  Friend Sub StopPribevelHAL()
    If HalProcess Is Nothing Then
      Exit Sub
    End If
    If HalProcess.HasExited Then
      HalProcess = Nothing
      Exit Sub
    End If
    ' Asks for up to about 10 s before killing. Clearing HalProcess lets StartPribevelHAL start it
    ' again.
    For i As Integer = 1 To 100
      HalProcess.CloseMainWindow()
      HalProcess.Refresh()
      Thread.Sleep(100)
      If HalProcess.HasExited Then
        HalProcess = Nothing
        Exit Sub
      End If
    Next
    HalProcess.Kill()
    HalProcess = Nothing
  End Sub

  ''' <summary>
  ''' Processes are matched by ProcessName, which has no extension, and this program's own process
  ''' is skipped. The first pass asks each match to close. The second pass gives each remaining
  ''' match up to 1 s and then kills it. Exceptions from processes that exit or cannot be accessed
  ''' meanwhile are swallowed.
  ''' </summary>
  Friend Sub CloseAppByFilename(ByVal FileName As String)
    Dim procColl As Process()
    procColl = System.Diagnostics.Process.GetProcesses()
    For i As Integer = 0 To procColl.Length - 1
      Try
        If procColl(i).Id = Process.GetCurrentProcess.Id Then Continue For
        If procColl(i).ProcessName <> FileName Then Continue For
        procColl(i).CloseMainWindow()
        procColl(i).Close()
      Catch
      End Try
    Next

    ' Wait 1 second and kill
    procColl = System.Diagnostics.Process.GetProcesses()
    For i As Integer = 0 To procColl.Length - 1
      Try
        If procColl(i).Id = Process.GetCurrentProcess.Id Then Continue For
        If procColl(i).ProcessName <> FileName Then Continue For
        If procColl(i).WaitForExit(1000) = False Then
          Try
            procColl(i).Kill()
          Catch ex As Exception
          End Try
        End If
      Catch
      End Try
    Next
  End Sub

  ''' <summary>
  ''' The step is 0.3% of the distance times speed. For example, value 0, target 100 and speed 10
  ''' give a step of 3, so value becomes 3. Once speed × 0.003 reaches 1, the value snaps to the
  ''' target.
  ''' </summary>
  Friend Sub SmoothValue(ByRef value As Single, ByVal new_value As Single, ByVal speed As Single)
    Dim D As Single = new_value - value
    Dim sgn As Single = Math.Sign(D)
    Dim abs As Single = Math.Abs(D)
    Dim smt As Single = 0.003 * speed * abs
    If smt >= abs Then
      value = new_value
    Else
      value += sgn * smt
    End If
  End Sub

  ''' <summary>
  ''' The linear step is squared, so large gaps close fast and small ones crawl. With speed 10, a
  ''' distance of 100 gives a step of 9, while a distance of 1 gives 0.0009.
  ''' </summary>
  Friend Sub SmoothValue_Pow(ByRef value As Single, ByVal new_value As Single, ByVal speed As Single)
    Dim D As Single = new_value - value
    Dim sgn As Single = Math.Sign(D)
    Dim abs As Single = Math.Abs(D)
    Dim smt As Single = (0.003 * speed * abs) ^ 2
    If smt >= abs Then
      value = new_value
    Else
      value += sgn * smt
    End If
  End Sub

  ''' <summary>
  ''' The step is the distance squared times speed, divided by the size of the current value unless
  ''' the value is 0. For example, value 50, target 60 and speed 0.1 give 100 × 0.1 / 50 = 0.2, so
  ''' value becomes 50.2.
  ''' </summary>
  Friend Sub SmoothValue_Pow_Adaptive(ByRef value As Single, ByVal new_value As Single, ByVal speed As Single)
    Dim D As Single = new_value - value
    Dim sgn As Single = Math.Sign(D)
    Dim abs As Single = Math.Abs(D)
    Dim smt As Single = CSng(abs ^ 2) * speed
    If value <> 0 Then
      smt /= Math.Abs(value)
    End If
    If smt >= abs Then
      value = new_value
    Else
      value += sgn * smt
    End If
  End Sub

End Module
