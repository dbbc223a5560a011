<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.split_Pictures = New System.Windows.Forms.SplitContainer()
        Me.pbox_Scope = New System.Windows.Forms.PictureBox()
        Me.pbox_Spectrum = New System.Windows.Forms.PictureBox()
        Me.pnl_Settings = New System.Windows.Forms.Panel()
        Me.pnl_SettingsTop = New System.Windows.Forms.Panel()
        Me.lbl_Scope = New System.Windows.Forms.Label()
        Me.chk_ScopeNeg = New System.Windows.Forms.CheckBox()
        Me.chk_ScopeTrig = New System.Windows.Forms.CheckBox()
        Me.lbl_ScopeVoltage = New System.Windows.Forms.Label()
        Me.tbar_ScopeVoltage = New MyTrackBar()
        Me.lbl_ScopeTime = New System.Windows.Forms.Label()
        Me.tbar_ScopeTime = New MyTrackBar()
        Me.lbl_Spectrum = New System.Windows.Forms.Label()
        Me.lbl_SpecMaxDb = New System.Windows.Forms.Label()
        Me.txt_SpecMaxDb = New System.Windows.Forms.TextBox()
        Me.lbl_SpecMinDb = New System.Windows.Forms.Label()
        Me.txt_SpecMinDb = New System.Windows.Forms.TextBox()
        Me.lbl_SpecMaxFreq = New System.Windows.Forms.Label()
        Me.txt_SpecMaxFreq = New System.Windows.Forms.TextBox()
        Me.lbl_SpecMinFreq = New System.Windows.Forms.Label()
        Me.txt_SpecMinFreq = New System.Windows.Forms.TextBox()
        Me.chk_SpecLogX = New System.Windows.Forms.CheckBox()
        Me.chk_SpecLogY = New System.Windows.Forms.CheckBox()
        Me.cmb_Spec_Window = New System.Windows.Forms.ComboBox()
        Me.lbl_UserText = New System.Windows.Forms.Label()
        Me.txt_UserText = New System.Windows.Forms.TextBox()
        Me.split_Pictures.Panel1.SuspendLayout()
        Me.split_Pictures.Panel2.SuspendLayout()
        Me.split_Pictures.SuspendLayout()
        Me.pnl_Settings.SuspendLayout()
        Me.pnl_SettingsTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'split_Pictures
        '
        Me.split_Pictures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.split_Pictures.Location = New System.Drawing.Point(0, 0)
        Me.split_Pictures.Name = "split_Pictures"
        Me.split_Pictures.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.split_Pictures.Panel1.Controls.Add(Me.pbox_Scope)
        Me.split_Pictures.Panel2.Controls.Add(Me.pbox_Spectrum)
        Me.split_Pictures.Size = New System.Drawing.Size(530, 500)
        Me.split_Pictures.SplitterDistance = 250
        Me.split_Pictures.TabIndex = 0
        '
        'pbox_Scope
        '
        Me.pbox_Scope.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbox_Scope.Location = New System.Drawing.Point(0, 0)
        Me.pbox_Scope.Name = "pbox_Scope"
        Me.pbox_Scope.Size = New System.Drawing.Size(530, 250)
        Me.pbox_Scope.TabIndex = 0
        Me.pbox_Scope.TabStop = False
        '
        'pbox_Spectrum
        '
        Me.pbox_Spectrum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbox_Spectrum.Location = New System.Drawing.Point(0, 0)
        Me.pbox_Spectrum.Name = "pbox_Spectrum"
        Me.pbox_Spectrum.Size = New System.Drawing.Size(530, 246)
        Me.pbox_Spectrum.TabIndex = 0
        Me.pbox_Spectrum.TabStop = False
        '
        'pnl_SettingsTop
        '
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_Scope)
        Me.pnl_SettingsTop.Controls.Add(Me.chk_ScopeNeg)
        Me.pnl_SettingsTop.Controls.Add(Me.chk_ScopeTrig)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_ScopeVoltage)
        Me.pnl_SettingsTop.Controls.Add(Me.tbar_ScopeVoltage)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_ScopeTime)
        Me.pnl_SettingsTop.Controls.Add(Me.tbar_ScopeTime)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_Spectrum)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_SpecMaxDb)
        Me.pnl_SettingsTop.Controls.Add(Me.txt_SpecMaxDb)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_SpecMinDb)
        Me.pnl_SettingsTop.Controls.Add(Me.txt_SpecMinDb)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_SpecMaxFreq)
        Me.pnl_SettingsTop.Controls.Add(Me.txt_SpecMaxFreq)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_SpecMinFreq)
        Me.pnl_SettingsTop.Controls.Add(Me.txt_SpecMinFreq)
        Me.pnl_SettingsTop.Controls.Add(Me.chk_SpecLogX)
        Me.pnl_SettingsTop.Controls.Add(Me.chk_SpecLogY)
        Me.pnl_SettingsTop.Controls.Add(Me.cmb_Spec_Window)
        Me.pnl_SettingsTop.Controls.Add(Me.lbl_UserText)
        Me.pnl_SettingsTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_SettingsTop.Location = New System.Drawing.Point(6, 0)
        Me.pnl_SettingsTop.Name = "pnl_SettingsTop"
        Me.pnl_SettingsTop.Size = New System.Drawing.Size(158, 380)
        Me.pnl_SettingsTop.TabIndex = 0
        '
        'pnl_Settings
        '
        Me.pnl_Settings.Controls.Add(Me.txt_UserText)
        Me.pnl_Settings.Controls.Add(Me.pnl_SettingsTop)
        Me.pnl_Settings.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl_Settings.Location = New System.Drawing.Point(530, 0)
        Me.pnl_Settings.Name = "pnl_Settings"
        Me.pnl_Settings.Padding = New System.Windows.Forms.Padding(6, 0, 6, 6)
        Me.pnl_Settings.Size = New System.Drawing.Size(170, 500)
        Me.pnl_Settings.TabIndex = 1
        '
        'lbl_Scope
        '
        Me.lbl_Scope.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Scope.Location = New System.Drawing.Point(0, 6)
        Me.lbl_Scope.Name = "lbl_Scope"
        Me.lbl_Scope.Size = New System.Drawing.Size(158, 18)
        Me.lbl_Scope.Text = "Scope"
        '
        'chk_ScopeNeg
        '
        Me.chk_ScopeNeg.Location = New System.Drawing.Point(0, 26)
        Me.chk_ScopeNeg.Name = "chk_ScopeNeg"
        Me.chk_ScopeNeg.Size = New System.Drawing.Size(76, 20)
        Me.chk_ScopeNeg.TabIndex = 1
        Me.chk_ScopeNeg.Text = "Invert"
        '
        'chk_ScopeTrig
        '
        Me.chk_ScopeTrig.Location = New System.Drawing.Point(80, 26)
        Me.chk_ScopeTrig.Name = "chk_ScopeTrig"
        Me.chk_ScopeTrig.Size = New System.Drawing.Size(78, 20)
        Me.chk_ScopeTrig.TabIndex = 2
        Me.chk_ScopeTrig.Text = "Trigger"
        '
        'lbl_ScopeVoltage
        '
        Me.lbl_ScopeVoltage.Location = New System.Drawing.Point(0, 50)
        Me.lbl_ScopeVoltage.Name = "lbl_ScopeVoltage"
        Me.lbl_ScopeVoltage.Size = New System.Drawing.Size(158, 16)
        Me.lbl_ScopeVoltage.Text = "Volt / division"
        '
        'tbar_ScopeVoltage
        '
        Me.tbar_ScopeVoltage.Location = New System.Drawing.Point(0, 66)
        Me.tbar_ScopeVoltage.Maximum = 20
        Me.tbar_ScopeVoltage.Name = "tbar_ScopeVoltage"
        Me.tbar_ScopeVoltage.Size = New System.Drawing.Size(158, 45)
        Me.tbar_ScopeVoltage.TabIndex = 3
        Me.tbar_ScopeVoltage.Value = 17
        '
        'lbl_ScopeTime
        '
        Me.lbl_ScopeTime.Location = New System.Drawing.Point(0, 112)
        Me.lbl_ScopeTime.Name = "lbl_ScopeTime"
        Me.lbl_ScopeTime.Size = New System.Drawing.Size(158, 16)
        Me.lbl_ScopeTime.Text = "Time / division"
        '
        'tbar_ScopeTime
        '
        Me.tbar_ScopeTime.Location = New System.Drawing.Point(0, 128)
        Me.tbar_ScopeTime.Maximum = 9
        Me.tbar_ScopeTime.Name = "tbar_ScopeTime"
        Me.tbar_ScopeTime.Size = New System.Drawing.Size(158, 45)
        Me.tbar_ScopeTime.TabIndex = 4
        Me.tbar_ScopeTime.Value = 6
        '
        'lbl_Spectrum
        '
        Me.lbl_Spectrum.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Spectrum.Location = New System.Drawing.Point(0, 180)
        Me.lbl_Spectrum.Name = "lbl_Spectrum"
        Me.lbl_Spectrum.Size = New System.Drawing.Size(158, 18)
        Me.lbl_Spectrum.Text = "Spectrum"
        '
        'lbl_SpecMaxDb
        '
        Me.lbl_SpecMaxDb.Location = New System.Drawing.Point(0, 204)
        Me.lbl_SpecMaxDb.Name = "lbl_SpecMaxDb"
        Me.lbl_SpecMaxDb.Size = New System.Drawing.Size(80, 16)
        Me.lbl_SpecMaxDb.Text = "Max dB"
        '
        'txt_SpecMaxDb
        '
        Me.txt_SpecMaxDb.Location = New System.Drawing.Point(84, 202)
        Me.txt_SpecMaxDb.Name = "txt_SpecMaxDb"
        Me.txt_SpecMaxDb.Size = New System.Drawing.Size(74, 20)
        Me.txt_SpecMaxDb.TabIndex = 5
        Me.txt_SpecMaxDb.Text = "0"
        '
        'lbl_SpecMinDb
        '
        Me.lbl_SpecMinDb.Location = New System.Drawing.Point(0, 230)
        Me.lbl_SpecMinDb.Name = "lbl_SpecMinDb"
        Me.lbl_SpecMinDb.Size = New System.Drawing.Size(80, 16)
        Me.lbl_SpecMinDb.Text = "Min dB"
        '
        'txt_SpecMinDb
        '
        Me.txt_SpecMinDb.Location = New System.Drawing.Point(84, 228)
        Me.txt_SpecMinDb.Name = "txt_SpecMinDb"
        Me.txt_SpecMinDb.Size = New System.Drawing.Size(74, 20)
        Me.txt_SpecMinDb.TabIndex = 6
        Me.txt_SpecMinDb.Text = "-120"
        '
        'lbl_SpecMaxFreq
        '
        Me.lbl_SpecMaxFreq.Location = New System.Drawing.Point(0, 256)
        Me.lbl_SpecMaxFreq.Name = "lbl_SpecMaxFreq"
        Me.lbl_SpecMaxFreq.Size = New System.Drawing.Size(80, 16)
        Me.lbl_SpecMaxFreq.Text = "Max Hz"
        '
        'txt_SpecMaxFreq
        '
        Me.txt_SpecMaxFreq.Location = New System.Drawing.Point(84, 254)
        Me.txt_SpecMaxFreq.Name = "txt_SpecMaxFreq"
        Me.txt_SpecMaxFreq.Size = New System.Drawing.Size(74, 20)
        Me.txt_SpecMaxFreq.TabIndex = 7
        Me.txt_SpecMaxFreq.Text = "250"
        '
        'lbl_SpecMinFreq
        '
        Me.lbl_SpecMinFreq.Location = New System.Drawing.Point(0, 282)
        Me.lbl_SpecMinFreq.Name = "lbl_SpecMinFreq"
        Me.lbl_SpecMinFreq.Size = New System.Drawing.Size(80, 16)
        Me.lbl_SpecMinFreq.Text = "Min Hz"
        '
        'txt_SpecMinFreq
        '
        Me.txt_SpecMinFreq.Location = New System.Drawing.Point(84, 280)
        Me.txt_SpecMinFreq.Name = "txt_SpecMinFreq"
        Me.txt_SpecMinFreq.Size = New System.Drawing.Size(74, 20)
        Me.txt_SpecMinFreq.TabIndex = 8
        Me.txt_SpecMinFreq.Text = "0"
        '
        'chk_SpecLogX
        '
        Me.chk_SpecLogX.Location = New System.Drawing.Point(0, 306)
        Me.chk_SpecLogX.Name = "chk_SpecLogX"
        Me.chk_SpecLogX.Size = New System.Drawing.Size(76, 20)
        Me.chk_SpecLogX.TabIndex = 9
        Me.chk_SpecLogX.Text = "Log Hz"
        '
        'chk_SpecLogY
        '
        Me.chk_SpecLogY.Checked = True
        Me.chk_SpecLogY.Location = New System.Drawing.Point(80, 306)
        Me.chk_SpecLogY.Name = "chk_SpecLogY"
        Me.chk_SpecLogY.Size = New System.Drawing.Size(78, 20)
        Me.chk_SpecLogY.TabIndex = 10
        Me.chk_SpecLogY.Text = "dB"
        '
        'cmb_Spec_Window
        '
        Me.cmb_Spec_Window.DropDownHeight = 999
        Me.cmb_Spec_Window.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Spec_Window.IntegralHeight = False
        Me.cmb_Spec_Window.Location = New System.Drawing.Point(0, 332)
        Me.cmb_Spec_Window.Name = "cmb_Spec_Window"
        Me.cmb_Spec_Window.Size = New System.Drawing.Size(158, 21)
        Me.cmb_Spec_Window.TabIndex = 11
        '
        'lbl_UserText
        '
        Me.lbl_UserText.Location = New System.Drawing.Point(0, 362)
        Me.lbl_UserText.Name = "lbl_UserText"
        Me.lbl_UserText.Size = New System.Drawing.Size(158, 16)
        Me.lbl_UserText.Text = "Notes"
        '
        'txt_UserText
        '
        Me.txt_UserText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_UserText.Location = New System.Drawing.Point(6, 380)
        Me.txt_UserText.Multiline = True
        Me.txt_UserText.Name = "txt_UserText"
        Me.txt_UserText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_UserText.Size = New System.Drawing.Size(158, 114)
        Me.txt_UserText.TabIndex = 12
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 500)
        Me.Controls.Add(Me.split_Pictures)
        Me.Controls.Add(Me.pnl_Settings)
        Me.Location = New System.Drawing.Point(400, 20)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Scope and Spectrum"
        Me.split_Pictures.Panel1.ResumeLayout(False)
        Me.split_Pictures.Panel2.ResumeLayout(False)
        Me.split_Pictures.ResumeLayout(False)
        Me.pnl_Settings.ResumeLayout(False)
        Me.pnl_Settings.PerformLayout()
        Me.pnl_SettingsTop.ResumeLayout(False)
        Me.pnl_SettingsTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents split_Pictures As System.Windows.Forms.SplitContainer
    Friend WithEvents pbox_Scope As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_Spectrum As System.Windows.Forms.PictureBox
    Friend WithEvents pnl_Settings As System.Windows.Forms.Panel
    Friend WithEvents pnl_SettingsTop As System.Windows.Forms.Panel
    Friend WithEvents lbl_Scope As System.Windows.Forms.Label
    Friend WithEvents chk_ScopeNeg As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ScopeTrig As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_ScopeVoltage As System.Windows.Forms.Label
    Friend WithEvents tbar_ScopeVoltage As MyTrackBar
    Friend WithEvents lbl_ScopeTime As System.Windows.Forms.Label
    Friend WithEvents tbar_ScopeTime As MyTrackBar
    Friend WithEvents lbl_Spectrum As System.Windows.Forms.Label
    Friend WithEvents lbl_SpecMaxDb As System.Windows.Forms.Label
    Friend WithEvents txt_SpecMaxDb As System.Windows.Forms.TextBox
    Friend WithEvents lbl_SpecMinDb As System.Windows.Forms.Label
    Friend WithEvents txt_SpecMinDb As System.Windows.Forms.TextBox
    Friend WithEvents lbl_SpecMaxFreq As System.Windows.Forms.Label
    Friend WithEvents txt_SpecMaxFreq As System.Windows.Forms.TextBox
    Friend WithEvents lbl_SpecMinFreq As System.Windows.Forms.Label
    Friend WithEvents txt_SpecMinFreq As System.Windows.Forms.TextBox
    Friend WithEvents chk_SpecLogX As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SpecLogY As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_Spec_Window As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_UserText As System.Windows.Forms.Label
    Friend WithEvents txt_UserText As System.Windows.Forms.TextBox

End Class
