<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim DesignerRectTracker1 As DesignerRectTracker = New DesignerRectTracker()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim cBlendItems1 As cBlendItems = New cBlendItems()
        Dim cBlendItems2 As cBlendItems = New cBlendItems()
        Dim DesignerRectTracker2 As DesignerRectTracker = New DesignerRectTracker()
        Dim DesignerRectTracker3 As DesignerRectTracker = New DesignerRectTracker()
        Dim cBlendItems3 As cBlendItems = New cBlendItems()
        Dim cBlendItems4 As cBlendItems = New cBlendItems()
        Dim DesignerRectTracker4 As DesignerRectTracker = New DesignerRectTracker()
        Dim DesignerRectTracker5 As DesignerRectTracker = New DesignerRectTracker()
        Dim cBlendItems5 As cBlendItems = New cBlendItems()
        Dim cBlendItems6 As cBlendItems = New cBlendItems()
        Dim DesignerRectTracker6 As DesignerRectTracker = New DesignerRectTracker()
        Dim DesignerRectTracker7 As DesignerRectTracker = New DesignerRectTracker()
        Dim cBlendItems7 As cBlendItems = New cBlendItems()
        Dim cBlendItems8 As cBlendItems = New cBlendItems()
        Dim DesignerRectTracker8 As DesignerRectTracker = New DesignerRectTracker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_Slot = New System.Windows.Forms.Label()
        Me.lbl_VoltageScale = New System.Windows.Forms.Label()
        Me.lbl_Value1 = New System.Windows.Forms.Label()
        Me.lbl_Value2 = New System.Windows.Forms.Label()
        Me.lbl_Value3 = New System.Windows.Forms.Label()
        Me.lbl_Value4 = New System.Windows.Forms.Label()
        Me.lbl_Value5 = New System.Windows.Forms.Label()
        Me.lbl_Value6 = New System.Windows.Forms.Label()
        Me.lbl_Value7 = New System.Windows.Forms.Label()
        Me.lbl_Value8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_AnalysisType = New System.Windows.Forms.ComboBox()
        Me.cmb_Gain = New System.Windows.Forms.ComboBox()
        Me.lbl_Gain = New System.Windows.Forms.Label()
        Me.chk_InputReferred = New System.Windows.Forms.CheckBox()
        Me.cmb_MaxVoltage = New System.Windows.Forms.ComboBox()
        Me.lbl_MaxVoltage = New System.Windows.Forms.Label()
        Me.cmb_Scale = New System.Windows.Forms.ComboBox()
        Me.lbl_Scale = New System.Windows.Forms.Label()
        Me.trk_Speed = New MyTrackBar()
        Me.btn_LoadConfig = New MyButton()
        Me.btn_SaveConfig = New MyButton()
        Me.btn_ScopeAndSpectrum = New MyButton()
        Me.btn_SaveImage = New MyButton()
        Me.txt_NumSlot8 = New MyTextBox()
        Me.txt_NumSlot7 = New MyTextBox()
        Me.txt_NumSlot6 = New MyTextBox()
        Me.txt_NumSlot5 = New MyTextBox()
        Me.txt_NumSlot4 = New MyTextBox()
        Me.txt_NumSlot3 = New MyTextBox()
        Me.txt_NumSlot2 = New MyTextBox()
        Me.txt_NumSlot1 = New MyTextBox()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 25
        '
        'lbl_Slot
        '
        Me.lbl_Slot.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Slot.Location = New System.Drawing.Point(11, 9)
        Me.lbl_Slot.Name = "lbl_Slot"
        Me.lbl_Slot.Size = New System.Drawing.Size(61, 18)
        Me.lbl_Slot.TabIndex = 199
        Me.lbl_Slot.Text = "Slot"
        Me.lbl_Slot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_VoltageScale
        '
        Me.lbl_VoltageScale.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VoltageScale.Location = New System.Drawing.Point(78, 9)
        Me.lbl_VoltageScale.Name = "lbl_VoltageScale"
        Me.lbl_VoltageScale.Size = New System.Drawing.Size(108, 19)
        Me.lbl_VoltageScale.TabIndex = 234
        Me.lbl_VoltageScale.Text = "Volt"
        Me.lbl_VoltageScale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Value1
        '
        Me.lbl_Value1.BackColor = System.Drawing.Color.White
        Me.lbl_Value1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value1.Location = New System.Drawing.Point(78, 36)
        Me.lbl_Value1.Name = "lbl_Value1"
        Me.lbl_Value1.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value1.TabIndex = 250
        Me.lbl_Value1.Text = "0.000"
        Me.lbl_Value1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Value2
        '
        Me.lbl_Value2.BackColor = System.Drawing.Color.White
        Me.lbl_Value2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value2.Location = New System.Drawing.Point(78, 66)
        Me.lbl_Value2.Name = "lbl_Value2"
        Me.lbl_Value2.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value2.TabIndex = 251
        Me.lbl_Value2.Text = "0.000"
        Me.lbl_Value2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Value3
        '
        Me.lbl_Value3.BackColor = System.Drawing.Color.White
        Me.lbl_Value3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value3.Location = New System.Drawing.Point(78, 96)
        Me.lbl_Value3.Name = "lbl_Value3"
        Me.lbl_Value3.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value3.TabIndex = 252
        Me.lbl_Value3.Text = "0.000"
        Me.lbl_Value3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Value4
        '
        Me.lbl_Value4.BackColor = System.Drawing.Color.White
        Me.lbl_Value4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value4.Location = New System.Drawing.Point(78, 126)
        Me.lbl_Value4.Name = "lbl_Value4"
        Me.lbl_Value4.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value4.TabIndex = 253
        Me.lbl_Value4.Text = "0.000"
        Me.lbl_Value4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Value5
        '
        Me.lbl_Value5.BackColor = System.Drawing.Color.White
        Me.lbl_Value5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value5.Location = New System.Drawing.Point(78, 156)
        Me.lbl_Value5.Name = "lbl_Value5"
        Me.lbl_Value5.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value5.TabIndex = 254
        Me.lbl_Value5.Text = "0.000"
        Me.lbl_Value5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Value6
        '
        Me.lbl_Value6.BackColor = System.Drawing.Color.White
        Me.lbl_Value6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value6.Location = New System.Drawing.Point(78, 186)
        Me.lbl_Value6.Name = "lbl_Value6"
        Me.lbl_Value6.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value6.TabIndex = 255
        Me.lbl_Value6.Text = "0.000"
        Me.lbl_Value6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Value7
        '
        Me.lbl_Value7.BackColor = System.Drawing.Color.White
        Me.lbl_Value7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value7.Location = New System.Drawing.Point(78, 216)
        Me.lbl_Value7.Name = "lbl_Value7"
        Me.lbl_Value7.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value7.TabIndex = 256
        Me.lbl_Value7.Text = "0.000"
        Me.lbl_Value7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Value8
        '
        Me.lbl_Value8.BackColor = System.Drawing.Color.White
        Me.lbl_Value8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Value8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Value8.Location = New System.Drawing.Point(78, 246)
        Me.lbl_Value8.Name = "lbl_Value8"
        Me.lbl_Value8.Size = New System.Drawing.Size(108, 23)
        Me.lbl_Value8.TabIndex = 257
        Me.lbl_Value8.Text = "0.000"
        Me.lbl_Value8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(211, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 19)
        Me.Label3.TabIndex = 258
        Me.Label3.Text = "Analysis type"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_AnalysisType
        '
        Me.cmb_AnalysisType.DropDownHeight = 999
        Me.cmb_AnalysisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_AnalysisType.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_AnalysisType.FormattingEnabled = True
        Me.cmb_AnalysisType.IntegralHeight = False
        Me.cmb_AnalysisType.Items.AddRange(New Object() {"MID. voltage", "P.P. voltage", "Eff. voltage", "N.F.B.", "S/N"})
        Me.cmb_AnalysisType.Location = New System.Drawing.Point(211, 34)
        Me.cmb_AnalysisType.Name = "cmb_AnalysisType"
        Me.cmb_AnalysisType.Size = New System.Drawing.Size(120, 26)
        Me.cmb_AnalysisType.TabIndex = 259
        '
        'cmb_Gain
        '
        Me.cmb_Gain.DropDownHeight = 999
        Me.cmb_Gain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Gain.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Gain.FormattingEnabled = True
        Me.cmb_Gain.IntegralHeight = False
        Me.cmb_Gain.ItemHeight = 18
        Me.cmb_Gain.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64", "128", "200", "300", "500", "1000", "2000", "3000", "4000", "5000", "10000"})
        Me.cmb_Gain.Location = New System.Drawing.Point(251, 128)
        Me.cmb_Gain.Name = "cmb_Gain"
        Me.cmb_Gain.Size = New System.Drawing.Size(80, 26)
        Me.cmb_Gain.TabIndex = 265
        '
        'lbl_Gain
        '
        Me.lbl_Gain.AutoSize = True
        Me.lbl_Gain.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gain.Location = New System.Drawing.Point(211, 132)
        Me.lbl_Gain.Name = "lbl_Gain"
        Me.lbl_Gain.Size = New System.Drawing.Size(36, 18)
        Me.lbl_Gain.TabIndex = 264
        Me.lbl_Gain.Text = "Gain"
        '
        'chk_InputReferred
        '
        Me.chk_InputReferred.AutoSize = True
        Me.chk_InputReferred.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_InputReferred.Location = New System.Drawing.Point(211, 106)
        Me.chk_InputReferred.Name = "chk_InputReferred"
        Me.chk_InputReferred.Size = New System.Drawing.Size(119, 22)
        Me.chk_InputReferred.TabIndex = 266
        Me.chk_InputReferred.Text = "Input referred"
        Me.chk_InputReferred.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_InputReferred.UseVisualStyleBackColor = True
        '
        'cmb_MaxVoltage
        '
        Me.cmb_MaxVoltage.DropDownHeight = 999
        Me.cmb_MaxVoltage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_MaxVoltage.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_MaxVoltage.FormattingEnabled = True
        Me.cmb_MaxVoltage.IntegralHeight = False
        Me.cmb_MaxVoltage.ItemHeight = 18
        Me.cmb_MaxVoltage.Items.AddRange(New Object() {"6.6 V", "3.3 V"})
        Me.cmb_MaxVoltage.Location = New System.Drawing.Point(258, 79)
        Me.cmb_MaxVoltage.Name = "cmb_MaxVoltage"
        Me.cmb_MaxVoltage.Size = New System.Drawing.Size(72, 26)
        Me.cmb_MaxVoltage.TabIndex = 268
        '
        'lbl_MaxVoltage
        '
        Me.lbl_MaxVoltage.AutoSize = True
        Me.lbl_MaxVoltage.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MaxVoltage.Location = New System.Drawing.Point(210, 89)
        Me.lbl_MaxVoltage.Name = "lbl_MaxVoltage"
        Me.lbl_MaxVoltage.Size = New System.Drawing.Size(36, 18)
        Me.lbl_MaxVoltage.TabIndex = 267
        Me.lbl_MaxVoltage.Text = "Max"
        '
        'cmb_Scale
        '
        Me.cmb_Scale.DropDownHeight = 999
        Me.cmb_Scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Scale.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Scale.FormattingEnabled = True
        Me.cmb_Scale.IntegralHeight = False
        Me.cmb_Scale.ItemHeight = 18
        Me.cmb_Scale.Items.AddRange(New Object() {"Volt", "mV", "uV"})
        Me.cmb_Scale.Location = New System.Drawing.Point(258, 68)
        Me.cmb_Scale.Name = "cmb_Scale"
        Me.cmb_Scale.Size = New System.Drawing.Size(72, 26)
        Me.cmb_Scale.TabIndex = 270
        '
        'lbl_Scale
        '
        Me.lbl_Scale.AutoSize = True
        Me.lbl_Scale.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Scale.Location = New System.Drawing.Point(210, 72)
        Me.lbl_Scale.Name = "lbl_Scale"
        Me.lbl_Scale.Size = New System.Drawing.Size(41, 18)
        Me.lbl_Scale.TabIndex = 269
        Me.lbl_Scale.Text = "Scale"
        '
        'trk_Speed
        '
        Me.trk_Speed.BackColor = System.Drawing.Color.Transparent
        Me.trk_Speed.BorderRoundRectSize = New System.Drawing.Size(8, 8)
        Me.trk_Speed.LargeChange = CType(5, UInt32)
        Me.trk_Speed.Location = New System.Drawing.Point(344, 14)
        Me.trk_Speed.Logaritmicity = 1.0!
        Me.trk_Speed.Minimum = 1
        Me.trk_Speed.Name = "trk_Speed"
        Me.trk_Speed.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trk_Speed.ShowTextAlways = True
        Me.trk_Speed.Size = New System.Drawing.Size(33, 255)
        Me.trk_Speed.SmallChange = CType(1, UInt32)
        Me.trk_Speed.TabIndex = 275
        Me.trk_Speed.Text = "Speed"
        Me.trk_Speed.TextColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.trk_Speed.ThumbRoundRectSize = New System.Drawing.Size(12, 12)
        Me.trk_Speed.ThumbSize = 20
        Me.trk_Speed.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'btn_LoadConfig
        '
        Me.btn_LoadConfig.BorderColor = System.Drawing.Color.DarkGray
        DesignerRectTracker1.IsActive = False
        DesignerRectTracker1.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker1.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_LoadConfig.CenterPtTracker = DesignerRectTracker1
        cBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))}
        cBlendItems1.iPoint = New Single() {0.0!, 0.8683274!, 1.0!}
        Me.btn_LoadConfig.ColorFillBlend = cBlendItems1
        cBlendItems2.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))}
        cBlendItems2.iPoint = New Single() {0.0!, 0.2491103!, 1.0!}
        Me.btn_LoadConfig.ColorFillBlendChecked = cBlendItems2
        Me.btn_LoadConfig.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_LoadConfig.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_LoadConfig.Corners.All = CType(6, Short)
        Me.btn_LoadConfig.Corners.LowerLeft = CType(6, Short)
        Me.btn_LoadConfig.Corners.LowerRight = CType(6, Short)
        Me.btn_LoadConfig.Corners.UpperLeft = CType(6, Short)
        Me.btn_LoadConfig.Corners.UpperRight = CType(6, Short)
        Me.btn_LoadConfig.DimFactorOver = 30
        Me.btn_LoadConfig.FillType = MyButton.eFillType.LinearVertical
        Me.btn_LoadConfig.FillTypeChecked = MyButton.eFillType.LinearVertical
        Me.btn_LoadConfig.FocalPoints.CenterPtX = 1.0!
        Me.btn_LoadConfig.FocalPoints.CenterPtY = 1.0!
        Me.btn_LoadConfig.FocalPoints.FocusPtX = 0.0!
        Me.btn_LoadConfig.FocalPoints.FocusPtY = 0.0!
        Me.btn_LoadConfig.FocalPointsChecked.CenterPtX = 0.0!
        Me.btn_LoadConfig.FocalPointsChecked.CenterPtY = 0.0!
        Me.btn_LoadConfig.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_LoadConfig.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker2.IsActive = False
        DesignerRectTracker2.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker2.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_LoadConfig.FocusPtTracker = DesignerRectTracker2
        Me.btn_LoadConfig.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LoadConfig.Image = Nothing
        Me.btn_LoadConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_LoadConfig.ImageIndex = 0
        Me.btn_LoadConfig.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_LoadConfig.Location = New System.Drawing.Point(202, 245)
        Me.btn_LoadConfig.Name = "btn_LoadConfig"
        Me.btn_LoadConfig.Shape = MyButton.eShape.Rectangle
        Me.btn_LoadConfig.SideImage = Nothing
        Me.btn_LoadConfig.SideImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_LoadConfig.SideImageSize = New System.Drawing.Size(32, 32)
        Me.btn_LoadConfig.Size = New System.Drawing.Size(130, 24)
        Me.btn_LoadConfig.TabIndex = 274
        Me.btn_LoadConfig.Text = "Load configuration"
        Me.btn_LoadConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_LoadConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_LoadConfig.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btn_LoadConfig.TextShadow = System.Drawing.Color.Transparent
        '
        'btn_SaveConfig
        '
        Me.btn_SaveConfig.BorderColor = System.Drawing.Color.DarkGray
        DesignerRectTracker3.IsActive = False
        DesignerRectTracker3.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker3.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_SaveConfig.CenterPtTracker = DesignerRectTracker3
        cBlendItems3.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))}
        cBlendItems3.iPoint = New Single() {0.0!, 0.8683274!, 1.0!}
        Me.btn_SaveConfig.ColorFillBlend = cBlendItems3
        cBlendItems4.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))}
        cBlendItems4.iPoint = New Single() {0.0!, 0.2491103!, 1.0!}
        Me.btn_SaveConfig.ColorFillBlendChecked = cBlendItems4
        Me.btn_SaveConfig.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_SaveConfig.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_SaveConfig.Corners.All = CType(6, Short)
        Me.btn_SaveConfig.Corners.LowerLeft = CType(6, Short)
        Me.btn_SaveConfig.Corners.LowerRight = CType(6, Short)
        Me.btn_SaveConfig.Corners.UpperLeft = CType(6, Short)
        Me.btn_SaveConfig.Corners.UpperRight = CType(6, Short)
        Me.btn_SaveConfig.DimFactorOver = 30
        Me.btn_SaveConfig.FillType = MyButton.eFillType.LinearVertical
        Me.btn_SaveConfig.FillTypeChecked = MyButton.eFillType.LinearVertical
        Me.btn_SaveConfig.FocalPoints.CenterPtX = 1.0!
        Me.btn_SaveConfig.FocalPoints.CenterPtY = 1.0!
        Me.btn_SaveConfig.FocalPoints.FocusPtX = 0.0!
        Me.btn_SaveConfig.FocalPoints.FocusPtY = 0.0!
        Me.btn_SaveConfig.FocalPointsChecked.CenterPtX = 0.0!
        Me.btn_SaveConfig.FocalPointsChecked.CenterPtY = 0.0!
        Me.btn_SaveConfig.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_SaveConfig.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker4.IsActive = False
        DesignerRectTracker4.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker4.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_SaveConfig.FocusPtTracker = DesignerRectTracker4
        Me.btn_SaveConfig.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SaveConfig.Image = Nothing
        Me.btn_SaveConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveConfig.ImageIndex = 0
        Me.btn_SaveConfig.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_SaveConfig.Location = New System.Drawing.Point(202, 218)
        Me.btn_SaveConfig.Name = "btn_SaveConfig"
        Me.btn_SaveConfig.Shape = MyButton.eShape.Rectangle
        Me.btn_SaveConfig.SideImage = Nothing
        Me.btn_SaveConfig.SideImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveConfig.SideImageSize = New System.Drawing.Size(32, 32)
        Me.btn_SaveConfig.Size = New System.Drawing.Size(130, 24)
        Me.btn_SaveConfig.TabIndex = 273
        Me.btn_SaveConfig.Text = "Save configuration"
        Me.btn_SaveConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_SaveConfig.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btn_SaveConfig.TextShadow = System.Drawing.Color.Transparent
        '
        'btn_ScopeAndSpectrum
        '
        Me.btn_ScopeAndSpectrum.BorderColor = System.Drawing.Color.DarkGray
        DesignerRectTracker5.IsActive = False
        DesignerRectTracker5.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker5.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_ScopeAndSpectrum.CenterPtTracker = DesignerRectTracker5
        Me.btn_ScopeAndSpectrum.CheckButton = True
        cBlendItems5.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))}
        cBlendItems5.iPoint = New Single() {0.0!, 0.8683274!, 1.0!}
        Me.btn_ScopeAndSpectrum.ColorFillBlend = cBlendItems5
        cBlendItems6.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))}
        cBlendItems6.iPoint = New Single() {0.0!, 0.2491103!, 1.0!}
        Me.btn_ScopeAndSpectrum.ColorFillBlendChecked = cBlendItems6
        Me.btn_ScopeAndSpectrum.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_ScopeAndSpectrum.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_ScopeAndSpectrum.Corners.All = CType(6, Short)
        Me.btn_ScopeAndSpectrum.Corners.LowerLeft = CType(6, Short)
        Me.btn_ScopeAndSpectrum.Corners.LowerRight = CType(6, Short)
        Me.btn_ScopeAndSpectrum.Corners.UpperLeft = CType(6, Short)
        Me.btn_ScopeAndSpectrum.Corners.UpperRight = CType(6, Short)
        Me.btn_ScopeAndSpectrum.DimFactorOver = 30
        Me.btn_ScopeAndSpectrum.FillType = MyButton.eFillType.LinearVertical
        Me.btn_ScopeAndSpectrum.FillTypeChecked = MyButton.eFillType.LinearVertical
        Me.btn_ScopeAndSpectrum.FocalPoints.CenterPtX = 1.0!
        Me.btn_ScopeAndSpectrum.FocalPoints.CenterPtY = 1.0!
        Me.btn_ScopeAndSpectrum.FocalPoints.FocusPtX = 0.0!
        Me.btn_ScopeAndSpectrum.FocalPoints.FocusPtY = 0.0!
        Me.btn_ScopeAndSpectrum.FocalPointsChecked.CenterPtX = 0.0!
        Me.btn_ScopeAndSpectrum.FocalPointsChecked.CenterPtY = 0.0!
        Me.btn_ScopeAndSpectrum.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_ScopeAndSpectrum.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker6.IsActive = False
        DesignerRectTracker6.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker6.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_ScopeAndSpectrum.FocusPtTracker = DesignerRectTracker6
        Me.btn_ScopeAndSpectrum.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ScopeAndSpectrum.ForeColorChecked = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_ScopeAndSpectrum.Image = Nothing
        Me.btn_ScopeAndSpectrum.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_ScopeAndSpectrum.ImageIndex = 0
        Me.btn_ScopeAndSpectrum.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_ScopeAndSpectrum.Location = New System.Drawing.Point(202, 164)
        Me.btn_ScopeAndSpectrum.Name = "btn_ScopeAndSpectrum"
        Me.btn_ScopeAndSpectrum.Shape = MyButton.eShape.Rectangle
        Me.btn_ScopeAndSpectrum.SideImage = Nothing
        Me.btn_ScopeAndSpectrum.SideImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_ScopeAndSpectrum.SideImageSize = New System.Drawing.Size(32, 32)
        Me.btn_ScopeAndSpectrum.Size = New System.Drawing.Size(130, 24)
        Me.btn_ScopeAndSpectrum.TabIndex = 272
        Me.btn_ScopeAndSpectrum.Text = "Scope and Spectrum"
        Me.btn_ScopeAndSpectrum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_ScopeAndSpectrum.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_ScopeAndSpectrum.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btn_ScopeAndSpectrum.TextShadow = System.Drawing.Color.Transparent
        Me.btn_ScopeAndSpectrum.TextShadowChecked = System.Drawing.Color.Transparent
        '
        'btn_SaveImage
        '
        Me.btn_SaveImage.BorderColor = System.Drawing.Color.DarkGray
        DesignerRectTracker7.IsActive = False
        DesignerRectTracker7.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker7.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_SaveImage.CenterPtTracker = DesignerRectTracker7
        cBlendItems7.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))}
        cBlendItems7.iPoint = New Single() {0.0!, 0.8683274!, 1.0!}
        Me.btn_SaveImage.ColorFillBlend = cBlendItems7
        cBlendItems8.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))}
        cBlendItems8.iPoint = New Single() {0.0!, 0.2491103!, 1.0!}
        Me.btn_SaveImage.ColorFillBlendChecked = cBlendItems8
        Me.btn_SaveImage.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_SaveImage.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_SaveImage.Corners.All = CType(6, Short)
        Me.btn_SaveImage.Corners.LowerLeft = CType(6, Short)
        Me.btn_SaveImage.Corners.LowerRight = CType(6, Short)
        Me.btn_SaveImage.Corners.UpperLeft = CType(6, Short)
        Me.btn_SaveImage.Corners.UpperRight = CType(6, Short)
        Me.btn_SaveImage.DimFactorOver = 30
        Me.btn_SaveImage.FillType = MyButton.eFillType.LinearVertical
        Me.btn_SaveImage.FillTypeChecked = MyButton.eFillType.LinearVertical
        Me.btn_SaveImage.FocalPoints.CenterPtX = 1.0!
        Me.btn_SaveImage.FocalPoints.CenterPtY = 1.0!
        Me.btn_SaveImage.FocalPoints.FocusPtX = 0.0!
        Me.btn_SaveImage.FocalPoints.FocusPtY = 0.0!
        Me.btn_SaveImage.FocalPointsChecked.CenterPtX = 0.0!
        Me.btn_SaveImage.FocalPointsChecked.CenterPtY = 0.0!
        Me.btn_SaveImage.FocalPointsChecked.FocusPtX = 0.0!
        Me.btn_SaveImage.FocalPointsChecked.FocusPtY = 0.0!
        DesignerRectTracker8.IsActive = False
        DesignerRectTracker8.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker8.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_SaveImage.FocusPtTracker = DesignerRectTracker8
        Me.btn_SaveImage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SaveImage.Image = Nothing
        Me.btn_SaveImage.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveImage.ImageIndex = 0
        Me.btn_SaveImage.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_SaveImage.Location = New System.Drawing.Point(202, 191)
        Me.btn_SaveImage.Name = "btn_SaveImage"
        Me.btn_SaveImage.Shape = MyButton.eShape.Rectangle
        Me.btn_SaveImage.SideImage = Nothing
        Me.btn_SaveImage.SideImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveImage.SideImageSize = New System.Drawing.Size(32, 32)
        Me.btn_SaveImage.Size = New System.Drawing.Size(130, 24)
        Me.btn_SaveImage.TabIndex = 271
        Me.btn_SaveImage.Text = "Save as image"
        Me.btn_SaveImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_SaveImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_SaveImage.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btn_SaveImage.TextShadow = System.Drawing.Color.Transparent
        '
        'txt_NumSlot8
        '
        Me.txt_NumSlot8.ArrowsIncrement = 1.0R
        Me.txt_NumSlot8.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot8.Increment = 1.0R
        Me.txt_NumSlot8.Location = New System.Drawing.Point(11, 246)
        Me.txt_NumSlot8.MaxValue = 999.0R
        Me.txt_NumSlot8.MinValue = 1.0R
        Me.txt_NumSlot8.Multiline = True
        Me.txt_NumSlot8.Name = "txt_NumSlot8"
        Me.txt_NumSlot8.NumericValue = 8.0R
        Me.txt_NumSlot8.NumericValueInteger = 8
        Me.txt_NumSlot8.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot8.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot8.RoundingStep = 0.0R
        Me.txt_NumSlot8.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot8.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot8.TabIndex = 248
        Me.txt_NumSlot8.Text = "8"
        Me.txt_NumSlot8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NumSlot7
        '
        Me.txt_NumSlot7.ArrowsIncrement = 1.0R
        Me.txt_NumSlot7.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot7.Increment = 1.0R
        Me.txt_NumSlot7.Location = New System.Drawing.Point(11, 216)
        Me.txt_NumSlot7.MaxValue = 999.0R
        Me.txt_NumSlot7.MinValue = 1.0R
        Me.txt_NumSlot7.Multiline = True
        Me.txt_NumSlot7.Name = "txt_NumSlot7"
        Me.txt_NumSlot7.NumericValue = 7.0R
        Me.txt_NumSlot7.NumericValueInteger = 7
        Me.txt_NumSlot7.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot7.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot7.RoundingStep = 0.0R
        Me.txt_NumSlot7.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot7.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot7.TabIndex = 243
        Me.txt_NumSlot7.Text = "7"
        Me.txt_NumSlot7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NumSlot6
        '
        Me.txt_NumSlot6.ArrowsIncrement = 1.0R
        Me.txt_NumSlot6.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot6.Increment = 1.0R
        Me.txt_NumSlot6.Location = New System.Drawing.Point(11, 186)
        Me.txt_NumSlot6.MaxValue = 999.0R
        Me.txt_NumSlot6.MinValue = 1.0R
        Me.txt_NumSlot6.Multiline = True
        Me.txt_NumSlot6.Name = "txt_NumSlot6"
        Me.txt_NumSlot6.NumericValue = 6.0R
        Me.txt_NumSlot6.NumericValueInteger = 6
        Me.txt_NumSlot6.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot6.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot6.RoundingStep = 0.0R
        Me.txt_NumSlot6.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot6.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot6.TabIndex = 208
        Me.txt_NumSlot6.Text = "6"
        Me.txt_NumSlot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NumSlot5
        '
        Me.txt_NumSlot5.ArrowsIncrement = 1.0R
        Me.txt_NumSlot5.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot5.Increment = 1.0R
        Me.txt_NumSlot5.Location = New System.Drawing.Point(11, 156)
        Me.txt_NumSlot5.MaxValue = 999.0R
        Me.txt_NumSlot5.MinValue = 1.0R
        Me.txt_NumSlot5.Multiline = True
        Me.txt_NumSlot5.Name = "txt_NumSlot5"
        Me.txt_NumSlot5.NumericValue = 5.0R
        Me.txt_NumSlot5.NumericValueInteger = 5
        Me.txt_NumSlot5.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot5.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot5.RoundingStep = 0.0R
        Me.txt_NumSlot5.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot5.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot5.TabIndex = 207
        Me.txt_NumSlot5.Text = "5"
        Me.txt_NumSlot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NumSlot4
        '
        Me.txt_NumSlot4.ArrowsIncrement = 1.0R
        Me.txt_NumSlot4.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot4.Increment = 1.0R
        Me.txt_NumSlot4.Location = New System.Drawing.Point(11, 126)
        Me.txt_NumSlot4.MaxValue = 999.0R
        Me.txt_NumSlot4.MinValue = 1.0R
        Me.txt_NumSlot4.Multiline = True
        Me.txt_NumSlot4.Name = "txt_NumSlot4"
        Me.txt_NumSlot4.NumericValue = 4.0R
        Me.txt_NumSlot4.NumericValueInteger = 4
        Me.txt_NumSlot4.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot4.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot4.RoundingStep = 0.0R
        Me.txt_NumSlot4.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot4.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot4.TabIndex = 206
        Me.txt_NumSlot4.Text = "4"
        Me.txt_NumSlot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NumSlot3
        '
        Me.txt_NumSlot3.ArrowsIncrement = 1.0R
        Me.txt_NumSlot3.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot3.Increment = 1.0R
        Me.txt_NumSlot3.Location = New System.Drawing.Point(11, 96)
        Me.txt_NumSlot3.MaxValue = 999.0R
        Me.txt_NumSlot3.MinValue = 1.0R
        Me.txt_NumSlot3.Multiline = True
        Me.txt_NumSlot3.Name = "txt_NumSlot3"
        Me.txt_NumSlot3.NumericValue = 3.0R
        Me.txt_NumSlot3.NumericValueInteger = 3
        Me.txt_NumSlot3.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot3.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot3.RoundingStep = 0.0R
        Me.txt_NumSlot3.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot3.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot3.TabIndex = 205
        Me.txt_NumSlot3.Text = "3"
        Me.txt_NumSlot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NumSlot2
        '
        Me.txt_NumSlot2.ArrowsIncrement = 1.0R
        Me.txt_NumSlot2.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot2.Increment = 1.0R
        Me.txt_NumSlot2.Location = New System.Drawing.Point(11, 66)
        Me.txt_NumSlot2.MaxValue = 999.0R
        Me.txt_NumSlot2.MinValue = 1.0R
        Me.txt_NumSlot2.Multiline = True
        Me.txt_NumSlot2.Name = "txt_NumSlot2"
        Me.txt_NumSlot2.NumericValue = 2.0R
        Me.txt_NumSlot2.NumericValueInteger = 2
        Me.txt_NumSlot2.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot2.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot2.RoundingStep = 0.0R
        Me.txt_NumSlot2.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot2.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot2.TabIndex = 204
        Me.txt_NumSlot2.Text = "2"
        Me.txt_NumSlot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_NumSlot1
        '
        Me.txt_NumSlot1.ArrowsIncrement = 1.0R
        Me.txt_NumSlot1.BackColor_Over = System.Drawing.SystemColors.Window
        Me.txt_NumSlot1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NumSlot1.ForeColor = System.Drawing.Color.Black
        Me.txt_NumSlot1.Increment = 1.0R
        Me.txt_NumSlot1.Location = New System.Drawing.Point(11, 36)
        Me.txt_NumSlot1.MaxValue = 999.0R
        Me.txt_NumSlot1.MinValue = 1.0R
        Me.txt_NumSlot1.Multiline = True
        Me.txt_NumSlot1.Name = "txt_NumSlot1"
        Me.txt_NumSlot1.NumericValue = 1.0R
        Me.txt_NumSlot1.NumericValueInteger = 1
        Me.txt_NumSlot1.RectangleColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot1.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.txt_NumSlot1.RoundingStep = 0.0R
        Me.txt_NumSlot1.ShadowColor = System.Drawing.Color.Transparent
        Me.txt_NumSlot1.Size = New System.Drawing.Size(61, 24)
        Me.txt_NumSlot1.TabIndex = 203
        Me.txt_NumSlot1.Text = "1"
        Me.txt_NumSlot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(381, 277)
        Me.Controls.Add(Me.trk_Speed)
        Me.Controls.Add(Me.btn_LoadConfig)
        Me.Controls.Add(Me.btn_SaveConfig)
        Me.Controls.Add(Me.btn_ScopeAndSpectrum)
        Me.Controls.Add(Me.btn_SaveImage)
        Me.Controls.Add(Me.cmb_Scale)
        Me.Controls.Add(Me.lbl_Scale)
        Me.Controls.Add(Me.cmb_MaxVoltage)
        Me.Controls.Add(Me.lbl_MaxVoltage)
        Me.Controls.Add(Me.cmb_Gain)
        Me.Controls.Add(Me.lbl_Gain)
        Me.Controls.Add(Me.chk_InputReferred)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmb_AnalysisType)
        Me.Controls.Add(Me.lbl_Value8)
        Me.Controls.Add(Me.lbl_Value7)
        Me.Controls.Add(Me.lbl_Value6)
        Me.Controls.Add(Me.lbl_Value5)
        Me.Controls.Add(Me.lbl_Value4)
        Me.Controls.Add(Me.lbl_Value3)
        Me.Controls.Add(Me.lbl_Value2)
        Me.Controls.Add(Me.lbl_Value1)
        Me.Controls.Add(Me.txt_NumSlot8)
        Me.Controls.Add(Me.txt_NumSlot7)
        Me.Controls.Add(Me.lbl_VoltageScale)
        Me.Controls.Add(Me.txt_NumSlot6)
        Me.Controls.Add(Me.txt_NumSlot5)
        Me.Controls.Add(Me.txt_NumSlot4)
        Me.Controls.Add(Me.txt_NumSlot3)
        Me.Controls.Add(Me.txt_NumSlot2)
        Me.Controls.Add(Me.txt_NumSlot1)
        Me.Controls.Add(Me.lbl_Slot)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Tag = ""
        Me.Text = "Pribevel AdcTester"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbl_Slot As System.Windows.Forms.Label
    Friend WithEvents txt_NumSlot1 As MyTextBox
    Friend WithEvents txt_NumSlot2 As MyTextBox
    Friend WithEvents txt_NumSlot3 As MyTextBox
    Friend WithEvents txt_NumSlot4 As MyTextBox
    Friend WithEvents txt_NumSlot5 As MyTextBox
    Friend WithEvents txt_NumSlot6 As MyTextBox
    Friend WithEvents lbl_VoltageScale As System.Windows.Forms.Label
    Friend WithEvents txt_NumSlot7 As MyTextBox
    Friend WithEvents txt_NumSlot8 As MyTextBox
    Friend WithEvents lbl_Value1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Value2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Value3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Value4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Value5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Value6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Value7 As System.Windows.Forms.Label
    Friend WithEvents lbl_Value8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_AnalysisType As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Gain As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Gain As System.Windows.Forms.Label
    Friend WithEvents chk_InputReferred As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_MaxVoltage As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_MaxVoltage As System.Windows.Forms.Label
    Friend WithEvents cmb_Scale As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Scale As System.Windows.Forms.Label
    Friend WithEvents btn_SaveImage As MyButton
    Friend WithEvents btn_ScopeAndSpectrum As MyButton
    Friend WithEvents btn_SaveConfig As MyButton
    Friend WithEvents btn_LoadConfig As MyButton
    Friend WithEvents trk_Speed As MyTrackBar

End Class
