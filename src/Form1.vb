''' <summary>
''' Main window of an eight-channel measurement tool. It copies the settings from its combo boxes,
''' check box, trackbar and slot fields into the shared DataSampler, and on a 200 ms timer reads
''' eight values back and prints them with the current FormatString. Load runs a fixed sequence
''' before EventsAreEnabled is set, so the guarded change handlers stay quiet during setup: restart
''' the HAL helper, set defaults, load the INI, apply the settings, then show or hide Form2.
''' SetParams is where the combo, check box and trackbar handlers turn control state into
''' DataSampler fields. Clicking a value label picks the scope channel, and SetLabelColors
''' highlights it only while the scope button is on.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Text = AppTitleAndVersion("Pribevel AdcTester")
        ' Called before StartPribevelHAL so the new start does not run next to an instance already
        ' found under that filename.
        CloseAppByFilename("Pribevel_HAL")
        StartPribevelHAL(Me)

        ' Setting SelectedIndex raises SelectedIndexChanged, but the handlers exit because
        ' EventsAreEnabled is set True only further down. These selections give SetParams valid
        ' text to read.
        cmb_AnalysisType.SelectedIndex = 0
        cmb_Scale.SelectedIndex = 0
        cmb_MaxVoltage.SelectedIndex = 0
        cmb_Gain.SelectedIndex = 0

        ' Order matters: defaults first, then Load_INI, then SetParams. Anything Load_INI puts
        ' into the controls lands on top of the defaults, and SetParams then copies the result
        ' into DataSampler once.
        SetDefaultValues()
        Load_INI("")
        SetParams()

        ' Opacity to 0.0 is an artifice to open Form2 maximized and not show frame (is shown when minimized).
        Form2.Opacity = 0.0
        ' Form2 is shown once even when it should start hidden. In that case it is hidden at once
        ' while still fully transparent, and opacity is restored afterwards so later Show calls
        ' display it normally.
        Form2.Show()
        If Form2_VisibleAtStart Then
            btn_ScopeAndSpectrum.Checked = True
        Else
            Form2.Visible = False
            btn_ScopeAndSpectrum.Checked = False
        End If
        Form2.Opacity = 1.0

        SetLabelColors()

        lbl_Value1.Focus()

        ' Enabled only now, after every control holds its final value. Form_Move,
        ' SaveParamsOnLostFocus and the change handlers all exit while this is False.
        EventsAreEnabled = True

        ' Timer1 refreshes the labels five times a second. DataSampler runs its own separate
        ' timer.
        Timer1.Interval = 200
        Timer1.Start()
        DataSampler.StartDataSamplerTimer()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Save_INI("")
        ' Turned off after saving, so Move, Resize and LostFocus events raised while closing do
        ' not call LimitFormPosition, Form2 or Save_INI again.
        EventsAreEnabled = False
        Me.Refresh()
        e.Cancel = False

        ' Stop the DataSampler
        DataSampler.StopDataSamplerTimer()
        StopPribevelHAL()
    End Sub

    Private Sub Form_Move(sender As Object, e As System.EventArgs) Handles Me.Move, Me.Resize
        ' Move and Resize also fire during setup and after closing starts. The guard keeps
        ' LimitFormPosition and Form2 out of those phases. Under Mono, minimizing and restoring
        ' raise only Resize.
        If EventsAreEnabled = False Then Exit Sub
        LimitFormPosition(Me)

        ' Form2 follows the main window only while the scope button is on: it is hidden on
        ' minimize and shown again on restore.
        If btn_ScopeAndSpectrum.Checked Then
            If Me.WindowState = FormWindowState.Minimized And Form2.Visible Then Form2.Hide()
            If Me.WindowState <> FormWindowState.Minimized And Form2.Visible = False Then Form2.Show()
        End If
    End Sub

    ''' <summary>
    ''' Slots default to 1 through 8. The TextChanged handlers below copy each field into
    ''' DataSampler.Slot(0) through Slot(7).
    ''' </summary>
    Private Sub SetDefaultValues()
        txt_NumSlot1.NumericValueInteger = 1
        txt_NumSlot2.NumericValueInteger = 2
        txt_NumSlot3.NumericValueInteger = 3
        txt_NumSlot4.NumericValueInteger = 4
        txt_NumSlot5.NumericValueInteger = 5
        txt_NumSlot6.NumericValueInteger = 6
        txt_NumSlot7.NumericValueInteger = 7
        txt_NumSlot8.NumericValueInteger = 8
    End Sub

    ''' <summary>
    ''' Number format for the eight value labels: "0.000" for V and mV, "0.00" for uV, "0.0" for
    ''' noise-free bits and "0" for S/N. For example, 1.23456 shows as "1.235" under "0.000" and as
    ''' "1" under "0".
    ''' </summary>
    Private FormatString As String = "0.000"
    ''' <summary>
    ''' The three voltage modes show Scale and hide MaxVoltage, while N.F.B. and S/N do the reverse.
    ''' An analysis text matching no Case leaves the scale label and FormatString as they were.
    ''' </summary>
    Private Sub SetParams()

        DataSampler.AnalysisType = cmb_AnalysisType.Text
        Select Case DataSampler.AnalysisType
            Case "MID. voltage"
                ShowScaleOrMaxVoltage(True)
                SetVoltageScale()
                lbl_VoltageScale.Text = DataSampler.VoltageScale & " mid."

            Case "P.P. voltage"
                ShowScaleOrMaxVoltage(True)
                SetVoltageScale()
                lbl_VoltageScale.Text = DataSampler.VoltageScale & " p.p."

            Case "Eff. voltage"
                ShowScaleOrMaxVoltage(True)
                SetVoltageScale()
                lbl_VoltageScale.Text = DataSampler.VoltageScale & " eff."

            Case "N.F.B."
                lbl_VoltageScale.Text = "Noise free bits"
                FormatString = "0.0"
                ShowScaleOrMaxVoltage(False)

            Case "S/N"
                lbl_VoltageScale.Text = "Signal/Noise dB"
                FormatString = "0"
                ShowScaleOrMaxVoltage(False)

        End Select

        ' Copied in every mode, even when its combo is hidden. Val reads only the leading number
        ' of the text, so text starting with "2.5" gives 2.5, and text with no leading number
        ' gives 0.
        DataSampler.MaxVoltage = Val(cmb_MaxVoltage.Text)

        ' When input referral is off, Gain is forced to 1 and its controls are hidden, whatever
        ' cmb_Gain holds.
        If chk_InputReferred.Checked Then
            lbl_Gain.Visible = True
            cmb_Gain.Visible = True
            DataSampler.Gain = Val(cmb_Gain.Text)

        Else
            lbl_Gain.Visible = False
            cmb_Gain.Visible = False
            DataSampler.Gain = 1
        End If

        ' Square of the trackbar value times 0.01: value 10 gives 1.0, value 5 gives 0.25 and 0
        ' gives 0. Squaring gives finer steps at the low end of the bar.
        DataSampler.DatasamplerSpeed = (trk_Speed.Value ^ 2) * 0.01
    End Sub

    ''' <summary>
    ''' Scale and MaxVoltage share one spot. MaxVoltage is moved to Scale's Top, and exactly one of
    ''' the two pairs is visible.
    ''' </summary>
    Private Sub ShowScaleOrMaxVoltage(ByVal enable As Boolean)
        lbl_Scale.Visible = enable
        cmb_Scale.Visible = enable

        lbl_MaxVoltage.Top = lbl_Scale.Top
        cmb_MaxVoltage.Top = cmb_Scale.Top

        lbl_MaxVoltage.Visible = Not enable
        cmb_MaxVoltage.Visible = Not enable

    End Sub

    Private Sub SetVoltageScale()
        ' A scale text matching no Case leaves VoltageScale and FormatString unchanged.
        Select Case cmb_Scale.Text
            Case "Volt"
                DataSampler.VoltageScale = "V"
                FormatString = "0.000"

            Case "mV"
                DataSampler.VoltageScale = "mV"
                FormatString = "0.000"

            Case "uV"
                DataSampler.VoltageScale = "uV"
                FormatString = "0.00"
        End Select
    End Sub

    Private Sub SaveParamsOnLostFocus(sender As Object, e As System.EventArgs) _
Handles cmb_AnalysisType.LostFocus, cmb_Scale.LostFocus, cmb_MaxVoltage.LostFocus, chk_InputReferred.LostFocus, cmb_Gain.LostFocus, _
btn_ScopeAndSpectrum.LostFocus, txt_NumSlot1.LostFocus, txt_NumSlot2.LostFocus, _
txt_NumSlot3.LostFocus, txt_NumSlot4.LostFocus, txt_NumSlot5.LostFocus, txt_NumSlot6.LostFocus, txt_NumSlot7.LostFocus, txt_NumSlot8.LostFocus

        ' Settings are written when focus leaves a control rather than on every change, and not at
        ' all before setup ends or after closing starts.
        If EventsAreEnabled = False Then Exit Sub
        Save_INI("")
    End Sub

    Private Sub txt_NumSlot1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot1.TextChanged
        ' Val gives 0 for empty or non-numeric text, so clearing a field stores 0 in that slot.
        ' These handlers have no EventsAreEnabled guard, so they also run during Load.
        DataSampler.Slot(0) = Val(txt_NumSlot1.Text)
    End Sub

    Private Sub txt_NumSlot2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot2.TextChanged
        DataSampler.Slot(1) = Val(txt_NumSlot2.Text)
    End Sub

    Private Sub txt_NumSlot3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot3.TextChanged
        DataSampler.Slot(2) = Val(txt_NumSlot3.Text)
    End Sub

    Private Sub txt_NumSlot4_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot4.TextChanged
        DataSampler.Slot(3) = Val(txt_NumSlot4.Text)
    End Sub

    Private Sub txt_NumSlot5_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot5.TextChanged
        DataSampler.Slot(4) = Val(txt_NumSlot5.Text)
    End Sub

    Private Sub txt_NumSlot6_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot6.TextChanged
        DataSampler.Slot(5) = Val(txt_NumSlot6.Text)
    End Sub

    Private Sub txt_NumSlot7_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot7.TextChanged
        DataSampler.Slot(6) = Val(txt_NumSlot7.Text)
    End Sub

    Private Sub txt_NumSlot8_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_NumSlot8.TextChanged
        DataSampler.Slot(7) = Val(txt_NumSlot8.Text)
    End Sub

    Private Sub cmb_AnalysisType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_AnalysisType.SelectedIndexChanged
        ' The guard keeps SetParams from running while Form_Load sets SelectedIndex; Load calls
        ' SetParams itself once. The handlers below follow the same pattern.
        If EventsAreEnabled = False Then Exit Sub
        SetParams()
    End Sub
    Private Sub cmb_Scale_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_Scale.SelectedIndexChanged
        If EventsAreEnabled = False Then Exit Sub
        SetParams()
    End Sub
    Private Sub cmb_MaxVoltage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_MaxVoltage.SelectedIndexChanged
        If EventsAreEnabled = False Then Exit Sub
        SetParams()
    End Sub
    Private Sub chk_InputReferred_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_InputReferred.CheckedChanged
        If EventsAreEnabled = False Then Exit Sub
        SetParams()
    End Sub
    Private Sub cmb_Gain_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_Gain.SelectedIndexChanged
        If EventsAreEnabled = False Then Exit Sub
        SetParams()
    End Sub

    Private Sub trk_Speed_ValueChanged(sender As Object, e As System.EventArgs) Handles trk_Speed.ValueChanged
        If EventsAreEnabled = False Then Exit Sub
        SetParams()
    End Sub

    Private Sub btn_ScopeAndSpectrum_ClickButtonArea(sender As System.Object, e As System.EventArgs) Handles btn_ScopeAndSpectrum.ClickButtonArea
        OpenCloseForm2()

    End Sub
    ''' <summary>
    ''' Form2 follows the button's Checked state, then the labels are recolored because the
    ''' highlight depends on that same state.
    ''' </summary>
    Private Sub OpenCloseForm2()
        'Using "ClickButtonArea" of the Button, is not done Opacity trick
        If btn_ScopeAndSpectrum.Checked Then
            Form2.Show()
        Else
            Form2.Hide()
        End If
        SetLabelColors()
    End Sub

    Private Sub btn_SaveImage_ClickButtonArea(Sender As Object, e As System.EventArgs) Handles btn_SaveImage.ClickButtonArea
        SaveImage_("BelmeVik_", Me)
    End Sub

    Private Sub btn_LoadConfig_ClickButtonArea(Sender As Object, e As System.EventArgs) Handles btn_LoadConfig.ClickButtonArea
        ' SetParams pushes the newly loaded control state into DataSampler, then Form2.ScopeTrim
        ' is called.
        LoadConfiguration()
        SetParams()
        Form2.ScopeTrim()
    End Sub

    Private Sub btn_SaveConfig_ClickButtonArea(Sender As Object, e As System.EventArgs) Handles btn_SaveConfig.ClickButtonArea
        SaveConfigurationAs()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' No refresh while minimized. DataSampler_UpdateAll runs before Value(0) to Value(7) are
        ' read, and all labels use the same FormatString and GCI.
        If WindowState = FormWindowState.Minimized Then Exit Sub

        DataSampler_UpdateAll()

        lbl_Value1.Text = DataSampler.Value(0).ToString(FormatString, GCI)
        lbl_Value2.Text = DataSampler.Value(1).ToString(FormatString, GCI)
        lbl_Value3.Text = DataSampler.Value(2).ToString(FormatString, GCI)
        lbl_Value4.Text = DataSampler.Value(3).ToString(FormatString, GCI)
        lbl_Value5.Text = DataSampler.Value(4).ToString(FormatString, GCI)
        lbl_Value6.Text = DataSampler.Value(5).ToString(FormatString, GCI)
        lbl_Value7.Text = DataSampler.Value(6).ToString(FormatString, GCI)
        lbl_Value8.Text = DataSampler.Value(7).ToString(FormatString, GCI)
    End Sub
    '-------------------------------------------------------------------------------------------------
    ' Change the slot that is displayed
    '-------------------------------------------------------------------------------------------------

    Private Sub lbl_Value1_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value1.Click
        ' Label n selects ScopeChannel n−1, and the recolor shows the choice at once.
        DataSampler.ScopeChannel = 0
        SetLabelColors()
    End Sub

    Private Sub lbl_Value2_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value2.Click
        DataSampler.ScopeChannel = 1
        SetLabelColors()
    End Sub

    Private Sub lbl_Value3_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value3.Click
        DataSampler.ScopeChannel = 2
        SetLabelColors()
    End Sub

    Private Sub lbl_Value4_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value4.Click
        DataSampler.ScopeChannel = 3
        SetLabelColors()
    End Sub

    Private Sub lbl_Value5_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value5.Click
        DataSampler.ScopeChannel = 4
        SetLabelColors()
    End Sub

    Private Sub lbl_Value6_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value6.Click
        DataSampler.ScopeChannel = 5
        SetLabelColors()
    End Sub

    Private Sub lbl_Value7_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value7.Click
        DataSampler.ScopeChannel = 6
        SetLabelColors()
    End Sub

    Private Sub lbl_Value8_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Value8.Click
        DataSampler.ScopeChannel = 7
        SetLabelColors()
    End Sub

    ''' <summary>
    ''' With the scope button off, ch becomes −1, which matches no label, so all labels show white
    ''' with black text. For example, ScopeChannel 2 with the button on makes lbl_Value3 yellow with
    ''' dark red text.
    ''' </summary>
    Friend Sub SetLabelColors()
        Dim ScopeForeColor As Color = Color.FromArgb(90, 0, 0)
        Dim ch As Integer = DataSampler.ScopeChannel
        If btn_ScopeAndSpectrum.Checked = False Then ch = -1

        lbl_Value1.BackColor = If(ch = 0, Color.Yellow, Color.White)
        lbl_Value2.BackColor = If(ch = 1, Color.Yellow, Color.White)
        lbl_Value3.BackColor = If(ch = 2, Color.Yellow, Color.White)
        lbl_Value4.BackColor = If(ch = 3, Color.Yellow, Color.White)
        lbl_Value5.BackColor = If(ch = 4, Color.Yellow, Color.White)
        lbl_Value6.BackColor = If(ch = 5, Color.Yellow, Color.White)
        lbl_Value7.BackColor = If(ch = 6, Color.Yellow, Color.White)
        lbl_Value8.BackColor = If(ch = 7, Color.Yellow, Color.White)

        lbl_Value1.ForeColor = If(ch = 0, ScopeForeColor, Color.Black)
        lbl_Value2.ForeColor = If(ch = 1, ScopeForeColor, Color.Black)
        lbl_Value3.ForeColor = If(ch = 2, ScopeForeColor, Color.Black)
        lbl_Value4.ForeColor = If(ch = 3, ScopeForeColor, Color.Black)
        lbl_Value5.ForeColor = If(ch = 4, ScopeForeColor, Color.Black)
        lbl_Value6.ForeColor = If(ch = 5, ScopeForeColor, Color.Black)
        lbl_Value7.ForeColor = If(ch = 6, ScopeForeColor, Color.Black)
        lbl_Value8.ForeColor = If(ch = 7, ScopeForeColor, Color.Black)
    End Sub

End Class
