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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.rb_Screen_metres = New System.Windows.Forms.RadioButton()
        Me.rb_Screen_feet = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tb_ScreenWidth = New System.Windows.Forms.TextBox()
        Me.tb_ScreenAspect = New System.Windows.Forms.TextBox()
        Me.tb_ScreenHeight = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tb_Lumens = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gb_Manual = New System.Windows.Forms.GroupBox()
        Me.tbar_ProjectorCount = New System.Windows.Forms.TrackBar()
        Me.tb_ProjectorCount = New System.Windows.Forms.TextBox()
        Me.lbl_ProjectorExactCount = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tb_ProjectorSeparation = New System.Windows.Forms.TextBox()
        Me.cb_NativeResolution = New System.Windows.Forms.ComboBox()
        Me.rb_Projector_feet = New System.Windows.Forms.RadioButton()
        Me.lbl_ProjectorSeparation = New System.Windows.Forms.Label()
        Me.rb_Projector_metres = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tb_Throw = New System.Windows.Forms.TextBox()
        Me.tb_LensRatio = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tb_PixelSpace = New System.Windows.Forms.TextBox()
        Me.gb_Blend = New System.Windows.Forms.GroupBox()
        Me.gb_Overshoot = New System.Windows.Forms.GroupBox()
        Me.tb_Effective_PixelSpace = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tb_EffLumens = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gb_Overlap = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tb_OverlapPercentage = New System.Windows.Forms.TextBox()
        Me.tb_OverlapPixels = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetOverlapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LensRatioThrowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadBackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearBackgroundImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LuminanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gb_Manual.SuspendLayout()
        CType(Me.tbar_ProjectorCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_Blend.SuspendLayout()
        Me.gb_Overshoot.SuspendLayout()
        Me.gb_Overlap.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rb_Screen_metres
        '
        Me.rb_Screen_metres.AutoSize = True
        Me.rb_Screen_metres.Checked = True
        Me.rb_Screen_metres.Location = New System.Drawing.Point(9, 128)
        Me.rb_Screen_metres.Name = "rb_Screen_metres"
        Me.rb_Screen_metres.Size = New System.Drawing.Size(56, 17)
        Me.rb_Screen_metres.TabIndex = 25
        Me.rb_Screen_metres.TabStop = True
        Me.rb_Screen_metres.Text = "metres"
        Me.rb_Screen_metres.UseVisualStyleBackColor = True
        '
        'rb_Screen_feet
        '
        Me.rb_Screen_feet.AutoSize = True
        Me.rb_Screen_feet.Location = New System.Drawing.Point(9, 151)
        Me.rb_Screen_feet.Name = "rb_Screen_feet"
        Me.rb_Screen_feet.Size = New System.Drawing.Size(43, 17)
        Me.rb_Screen_feet.TabIndex = 25
        Me.rb_Screen_feet.Text = "feet"
        Me.rb_Screen_feet.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.tb_ScreenWidth)
        Me.GroupBox2.Controls.Add(Me.tb_ScreenAspect)
        Me.GroupBox2.Controls.Add(Me.tb_ScreenHeight)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.rb_Screen_feet)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.rb_Screen_metres)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(148, 178)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Screen"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(121, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = ":1"
        '
        'tb_ScreenWidth
        '
        Me.tb_ScreenWidth.Location = New System.Drawing.Point(81, 25)
        Me.tb_ScreenWidth.Name = "tb_ScreenWidth"
        Me.tb_ScreenWidth.Size = New System.Drawing.Size(44, 20)
        Me.tb_ScreenWidth.TabIndex = 1
        Me.tb_ScreenWidth.Text = "10.00"
        Me.tb_ScreenWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb_ScreenAspect
        '
        Me.tb_ScreenAspect.Location = New System.Drawing.Point(81, 82)
        Me.tb_ScreenAspect.Name = "tb_ScreenAspect"
        Me.tb_ScreenAspect.ReadOnly = True
        Me.tb_ScreenAspect.Size = New System.Drawing.Size(38, 20)
        Me.tb_ScreenAspect.TabIndex = 0
        Me.tb_ScreenAspect.TabStop = False
        Me.tb_ScreenAspect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb_ScreenHeight
        '
        Me.tb_ScreenHeight.Location = New System.Drawing.Point(81, 54)
        Me.tb_ScreenHeight.Name = "tb_ScreenHeight"
        Me.tb_ScreenHeight.Size = New System.Drawing.Size(44, 20)
        Me.tb_ScreenHeight.TabIndex = 2
        Me.tb_ScreenHeight.Text = "3.00"
        Me.tb_ScreenHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Aspect Ratio"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Width"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Height"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tb_Lumens)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.gb_Manual)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.tb_ProjectorSeparation)
        Me.GroupBox1.Controls.Add(Me.cb_NativeResolution)
        Me.GroupBox1.Controls.Add(Me.rb_Projector_feet)
        Me.GroupBox1.Controls.Add(Me.lbl_ProjectorSeparation)
        Me.GroupBox1.Controls.Add(Me.rb_Projector_metres)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tb_Throw)
        Me.GroupBox1.Controls.Add(Me.tb_LensRatio)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(166, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(413, 178)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Projection"
        '
        'tb_Lumens
        '
        Me.tb_Lumens.Location = New System.Drawing.Point(342, 26)
        Me.tb_Lumens.Name = "tb_Lumens"
        Me.tb_Lumens.Size = New System.Drawing.Size(51, 20)
        Me.tb_Lumens.TabIndex = 27
        Me.tb_Lumens.Text = "10000"
        Me.tb_Lumens.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(292, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Lumens"
        '
        'gb_Manual
        '
        Me.gb_Manual.Controls.Add(Me.tbar_ProjectorCount)
        Me.gb_Manual.Controls.Add(Me.tb_ProjectorCount)
        Me.gb_Manual.Controls.Add(Me.lbl_ProjectorExactCount)
        Me.gb_Manual.Controls.Add(Me.Label14)
        Me.gb_Manual.Location = New System.Drawing.Point(245, 75)
        Me.gb_Manual.Name = "gb_Manual"
        Me.gb_Manual.Size = New System.Drawing.Size(148, 80)
        Me.gb_Manual.TabIndex = 17
        Me.gb_Manual.TabStop = False
        Me.gb_Manual.Text = "Number of Projectors"
        '
        'tbar_ProjectorCount
        '
        Me.tbar_ProjectorCount.LargeChange = 1
        Me.tbar_ProjectorCount.Location = New System.Drawing.Point(3, 12)
        Me.tbar_ProjectorCount.Name = "tbar_ProjectorCount"
        Me.tbar_ProjectorCount.Size = New System.Drawing.Size(104, 45)
        Me.tbar_ProjectorCount.TabIndex = 16
        Me.tbar_ProjectorCount.TabStop = False
        Me.tbar_ProjectorCount.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'tb_ProjectorCount
        '
        Me.tb_ProjectorCount.Location = New System.Drawing.Point(113, 22)
        Me.tb_ProjectorCount.Name = "tb_ProjectorCount"
        Me.tb_ProjectorCount.ReadOnly = True
        Me.tb_ProjectorCount.Size = New System.Drawing.Size(27, 20)
        Me.tb_ProjectorCount.TabIndex = 19
        Me.tb_ProjectorCount.TabStop = False
        Me.tb_ProjectorCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_ProjectorExactCount
        '
        Me.lbl_ProjectorExactCount.AutoSize = True
        Me.lbl_ProjectorExactCount.Location = New System.Drawing.Point(88, 57)
        Me.lbl_ProjectorExactCount.Name = "lbl_ProjectorExactCount"
        Me.lbl_ProjectorExactCount.Size = New System.Drawing.Size(13, 13)
        Me.lbl_ProjectorExactCount.TabIndex = 17
        Me.lbl_ProjectorExactCount.Text = "3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(184, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = ":1"
        '
        'tb_ProjectorSeparation
        '
        Me.tb_ProjectorSeparation.Location = New System.Drawing.Point(142, 83)
        Me.tb_ProjectorSeparation.Name = "tb_ProjectorSeparation"
        Me.tb_ProjectorSeparation.ReadOnly = True
        Me.tb_ProjectorSeparation.Size = New System.Drawing.Size(51, 20)
        Me.tb_ProjectorSeparation.TabIndex = 12
        Me.tb_ProjectorSeparation.TabStop = False
        Me.tb_ProjectorSeparation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cb_NativeResolution
        '
        Me.cb_NativeResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_NativeResolution.FormattingEnabled = True
        Me.cb_NativeResolution.Location = New System.Drawing.Point(142, 25)
        Me.cb_NativeResolution.Name = "cb_NativeResolution"
        Me.cb_NativeResolution.Size = New System.Drawing.Size(121, 21)
        Me.cb_NativeResolution.TabIndex = 3
        '
        'rb_Projector_feet
        '
        Me.rb_Projector_feet.AutoSize = True
        Me.rb_Projector_feet.Location = New System.Drawing.Point(9, 152)
        Me.rb_Projector_feet.Name = "rb_Projector_feet"
        Me.rb_Projector_feet.Size = New System.Drawing.Size(43, 17)
        Me.rb_Projector_feet.TabIndex = 25
        Me.rb_Projector_feet.Text = "feet"
        Me.rb_Projector_feet.UseVisualStyleBackColor = True
        '
        'lbl_ProjectorSeparation
        '
        Me.lbl_ProjectorSeparation.AutoSize = True
        Me.lbl_ProjectorSeparation.Location = New System.Drawing.Point(47, 86)
        Me.lbl_ProjectorSeparation.Name = "lbl_ProjectorSeparation"
        Me.lbl_ProjectorSeparation.Size = New System.Drawing.Size(89, 13)
        Me.lbl_ProjectorSeparation.TabIndex = 11
        Me.lbl_ProjectorSeparation.Text = "Projector spacing"
        '
        'rb_Projector_metres
        '
        Me.rb_Projector_metres.AutoSize = True
        Me.rb_Projector_metres.Checked = True
        Me.rb_Projector_metres.Location = New System.Drawing.Point(9, 129)
        Me.rb_Projector_metres.Name = "rb_Projector_metres"
        Me.rb_Projector_metres.Size = New System.Drawing.Size(56, 17)
        Me.rb_Projector_metres.TabIndex = 25
        Me.rb_Projector_metres.TabStop = True
        Me.rb_Projector_metres.Text = "metres"
        Me.rb_Projector_metres.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Native Resolution"
        '
        'tb_Throw
        '
        Me.tb_Throw.Location = New System.Drawing.Point(142, 54)
        Me.tb_Throw.Name = "tb_Throw"
        Me.tb_Throw.Size = New System.Drawing.Size(51, 20)
        Me.tb_Throw.TabIndex = 4
        Me.tb_Throw.Text = "8.00"
        Me.tb_Throw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb_LensRatio
        '
        Me.tb_LensRatio.BackColor = System.Drawing.SystemColors.Window
        Me.tb_LensRatio.Location = New System.Drawing.Point(142, 112)
        Me.tb_LensRatio.Name = "tb_LensRatio"
        Me.tb_LensRatio.ReadOnly = True
        Me.tb_LensRatio.Size = New System.Drawing.Size(40, 20)
        Me.tb_LensRatio.TabIndex = 8
        Me.tb_LensRatio.TabStop = False
        Me.tb_LensRatio.Text = "2.0"
        Me.tb_LensRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(54, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Throw Distance"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(78, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Lens Ratio"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "PixelSpace"
        '
        'tb_PixelSpace
        '
        Me.tb_PixelSpace.Location = New System.Drawing.Point(69, 42)
        Me.tb_PixelSpace.Name = "tb_PixelSpace"
        Me.tb_PixelSpace.ReadOnly = True
        Me.tb_PixelSpace.Size = New System.Drawing.Size(73, 20)
        Me.tb_PixelSpace.TabIndex = 13
        Me.tb_PixelSpace.TabStop = False
        Me.tb_PixelSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gb_Blend
        '
        Me.gb_Blend.Controls.Add(Me.gb_Overshoot)
        Me.gb_Blend.Controls.Add(Me.gb_Overlap)
        Me.gb_Blend.Controls.Add(Me.tb_PixelSpace)
        Me.gb_Blend.Controls.Add(Me.Label11)
        Me.gb_Blend.Location = New System.Drawing.Point(585, 27)
        Me.gb_Blend.Name = "gb_Blend"
        Me.gb_Blend.Size = New System.Drawing.Size(255, 178)
        Me.gb_Blend.TabIndex = 0
        Me.gb_Blend.TabStop = False
        Me.gb_Blend.Text = "Blend"
        '
        'gb_Overshoot
        '
        Me.gb_Overshoot.Controls.Add(Me.tb_Effective_PixelSpace)
        Me.gb_Overshoot.Controls.Add(Me.Label16)
        Me.gb_Overshoot.Controls.Add(Me.tb_EffLumens)
        Me.gb_Overshoot.Controls.Add(Me.Label15)
        Me.gb_Overshoot.Location = New System.Drawing.Point(10, 94)
        Me.gb_Overshoot.Name = "gb_Overshoot"
        Me.gb_Overshoot.Size = New System.Drawing.Size(233, 78)
        Me.gb_Overshoot.TabIndex = 0
        Me.gb_Overshoot.TabStop = False
        Me.gb_Overshoot.Text = "OverShoot"
        '
        'tb_Effective_PixelSpace
        '
        Me.tb_Effective_PixelSpace.Location = New System.Drawing.Point(119, 45)
        Me.tb_Effective_PixelSpace.Name = "tb_Effective_PixelSpace"
        Me.tb_Effective_PixelSpace.ReadOnly = True
        Me.tb_Effective_PixelSpace.Size = New System.Drawing.Size(66, 20)
        Me.tb_Effective_PixelSpace.TabIndex = 5
        Me.tb_Effective_PixelSpace.TabStop = False
        Me.tb_Effective_PixelSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Effective PixelSpace"
        '
        'tb_EffLumens
        '
        Me.tb_EffLumens.Location = New System.Drawing.Point(119, 19)
        Me.tb_EffLumens.Name = "tb_EffLumens"
        Me.tb_EffLumens.ReadOnly = True
        Me.tb_EffLumens.Size = New System.Drawing.Size(66, 20)
        Me.tb_EffLumens.TabIndex = 3
        Me.tb_EffLumens.TabStop = False
        Me.tb_EffLumens.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Effective Lumens"
        '
        'gb_Overlap
        '
        Me.gb_Overlap.Controls.Add(Me.Label13)
        Me.gb_Overlap.Controls.Add(Me.Label8)
        Me.gb_Overlap.Controls.Add(Me.tb_OverlapPercentage)
        Me.gb_Overlap.Controls.Add(Me.tb_OverlapPixels)
        Me.gb_Overlap.Location = New System.Drawing.Point(148, 10)
        Me.gb_Overlap.Name = "gb_Overlap"
        Me.gb_Overlap.Size = New System.Drawing.Size(95, 78)
        Me.gb_Overlap.TabIndex = 0
        Me.gb_Overlap.TabStop = False
        Me.gb_Overlap.Text = "Overlap"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "%"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Pixels"
        '
        'tb_OverlapPercentage
        '
        Me.tb_OverlapPercentage.Location = New System.Drawing.Point(46, 49)
        Me.tb_OverlapPercentage.Name = "tb_OverlapPercentage"
        Me.tb_OverlapPercentage.ReadOnly = True
        Me.tb_OverlapPercentage.Size = New System.Drawing.Size(37, 20)
        Me.tb_OverlapPercentage.TabIndex = 1
        Me.tb_OverlapPercentage.TabStop = False
        Me.tb_OverlapPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb_OverlapPixels
        '
        Me.tb_OverlapPixels.Location = New System.Drawing.Point(46, 20)
        Me.tb_OverlapPixels.Name = "tb_OverlapPixels"
        Me.tb_OverlapPixels.ReadOnly = True
        Me.tb_OverlapPixels.Size = New System.Drawing.Size(37, 20)
        Me.tb_OverlapPixels.TabIndex = 0
        Me.tb_OverlapPixels.TabStop = False
        Me.tb_OverlapPixels.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.LuminanceToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(852, 24)
        Me.MenuStrip1.TabIndex = 16
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetOverlapsToolStripMenuItem, Me.LensRatioThrowToolStripMenuItem, Me.LoadBackgroundToolStripMenuItem, Me.ClearBackgroundImageToolStripMenuItem, Me.PrintToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'SetOverlapsToolStripMenuItem
        '
        Me.SetOverlapsToolStripMenuItem.Image = My.Resources.Resources.tools
        Me.SetOverlapsToolStripMenuItem.Name = "SetOverlapsToolStripMenuItem"
        Me.SetOverlapsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.SetOverlapsToolStripMenuItem.Text = "Set Overlap"
        '
        'LensRatioThrowToolStripMenuItem
        '
        Me.LensRatioThrowToolStripMenuItem.Image = My.Resources.Resources.tools2
        Me.LensRatioThrowToolStripMenuItem.Name = "LensRatioThrowToolStripMenuItem"
        Me.LensRatioThrowToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.LensRatioThrowToolStripMenuItem.Text = "Lens Ratio / Throw"
        '
        'LoadBackgroundToolStripMenuItem
        '
        Me.LoadBackgroundToolStripMenuItem.Image = My.Resources.Resources.openfile
        Me.LoadBackgroundToolStripMenuItem.Name = "LoadBackgroundToolStripMenuItem"
        Me.LoadBackgroundToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.LoadBackgroundToolStripMenuItem.Text = "Load background image..."
        '
        'ClearBackgroundImageToolStripMenuItem
        '
        Me.ClearBackgroundImageToolStripMenuItem.Name = "ClearBackgroundImageToolStripMenuItem"
        Me.ClearBackgroundImageToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.ClearBackgroundImageToolStripMenuItem.Text = "Clear background image"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = My.Resources.Resources.print
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PrintToolStripMenuItem.Text = "Print..."
        '
        'LuminanceToolStripMenuItem
        '
        Me.LuminanceToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LuminanceToolStripMenuItem.Name = "LuminanceToolStripMenuItem"
        Me.LuminanceToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.LuminanceToolStripMenuItem.Text = "Luminance"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.HelpContentsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.help
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'HelpContentsToolStripMenuItem
        '
        Me.HelpContentsToolStripMenuItem.Image = My.Resources.Resources.guide
        Me.HelpContentsToolStripMenuItem.Name = "HelpContentsToolStripMenuItem"
        Me.HelpContentsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.HelpContentsToolStripMenuItem.Text = "Instructions"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 211)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(852, 457)
        Me.Panel1.TabIndex = 17
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(175, 101)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 668)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gb_Blend)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "BlendCalc 2.5"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gb_Manual.ResumeLayout(False)
        Me.gb_Manual.PerformLayout()
        CType(Me.tbar_ProjectorCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_Blend.ResumeLayout(False)
        Me.gb_Blend.PerformLayout()
        Me.gb_Overshoot.ResumeLayout(False)
        Me.gb_Overshoot.PerformLayout()
        Me.gb_Overlap.ResumeLayout(False)
        Me.gb_Overlap.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rb_Screen_metres As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Screen_feet As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tb_ScreenWidth As System.Windows.Forms.TextBox
    Friend WithEvents tb_ScreenAspect As System.Windows.Forms.TextBox
    Friend WithEvents tb_ScreenHeight As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tb_Throw As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tb_LensRatio As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tb_PixelSpace As System.Windows.Forms.TextBox
    Friend WithEvents tb_ProjectorSeparation As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ProjectorSeparation As System.Windows.Forms.Label
    Friend WithEvents rb_Projector_feet As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Projector_metres As System.Windows.Forms.RadioButton
    Friend WithEvents gb_Blend As System.Windows.Forms.GroupBox
    Friend WithEvents gb_Overlap As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tb_OverlapPercentage As System.Windows.Forms.TextBox
    Friend WithEvents tb_OverlapPixels As System.Windows.Forms.TextBox
    Friend WithEvents cb_NativeResolution As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents gb_Overshoot As System.Windows.Forms.GroupBox
    Friend WithEvents tb_EffLumens As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tb_Effective_PixelSpace As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbar_ProjectorCount As System.Windows.Forms.TrackBar
    Friend WithEvents lbl_ProjectorExactCount As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tb_ProjectorCount As System.Windows.Forms.TextBox
    Friend WithEvents gb_Manual As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents HelpContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SetOverlapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LensRatioThrowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LoadBackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ClearBackgroundImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents tb_Lumens As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LuminanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
