<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
    Me.MainPictureBox = New System.Windows.Forms.PictureBox()
    Me.StatusBar = New System.Windows.Forms.StatusStrip()
    Me.CountCaptionLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.CountValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot6 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot3 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot4 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.MainViewCaptionLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot9 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot5 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.MainViewFitRatioValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot7 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ThumbValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot8 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ThumbFitRatioValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot11 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot10 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.BigThumbFitRatioCaptionLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.StatusLabelSlot2 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ProgressLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
    Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
    Me.HomeButton = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot9 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot6 = New System.Windows.Forms.ToolStripButton()
    Me.NextFrameButton = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot7 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot8 = New System.Windows.Forms.ToolStripButton()
    Me.SeparatorSlot1 = New System.Windows.Forms.ToolStripSeparator()
    Me.FitButton = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot1 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot2 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot3 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot5 = New System.Windows.Forms.ToolStripButton()
    Me.RepeatButton = New System.Windows.Forms.ToolStripButton()
    Me.SeparatorSlot2 = New System.Windows.Forms.ToolStripSeparator()
    Me.ConfigButton = New System.Windows.Forms.ToolStripButton()
    Me.SeparatorSlot3 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButtonSlot10 = New System.Windows.Forms.ToolStripButton()
    Me.SeparatorSlot4 = New System.Windows.Forms.ToolStripSeparator()
    Me.SlideshowButton = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot14 = New System.Windows.Forms.ToolStripButton()
    Me.SeparatorSlot5 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButtonSlot13 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot4 = New System.Windows.Forms.ToolStripButton()
    Me.BigThumbButton = New System.Windows.Forms.ToolStripButton()
    Me.SeparatorSlot6 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolButtonSlot11 = New System.Windows.Forms.ToolStripButton()
    Me.ToolButtonSlot12 = New System.Windows.Forms.ToolStripButton()
    Me.WidenSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.WidenPanelButton = New System.Windows.Forms.ToolStripButton()
    Me.MainPanel = New System.Windows.Forms.Panel()
    Me.MainImagePictureBox = New System.Windows.Forms.PictureBox()
    Me.ThumbViewPictureBox = New System.Windows.Forms.PictureBox()
    Me.BigPictureBox = New System.Windows.Forms.PictureBox()
    Me.RulerPictureBox = New System.Windows.Forms.PictureBox()
    Me.GridPictureBox = New System.Windows.Forms.PictureBox()
    Me.MainTimer = New System.Windows.Forms.Timer(Me.components)
    CType(Me.MainPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.StatusBar.SuspendLayout()
    CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.MainSplitContainer.Panel1.SuspendLayout()
    Me.MainSplitContainer.Panel2.SuspendLayout()
    Me.MainSplitContainer.SuspendLayout()
    Me.MainToolStrip.SuspendLayout()
    Me.MainPanel.SuspendLayout()
    CType(Me.MainImagePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ThumbViewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BigPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'MainPictureBox
    '
    Me.MainPictureBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.MainPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.MainPictureBox.Location = New System.Drawing.Point(3, 3)
    Me.MainPictureBox.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.MainPictureBox.Name = "picMainView"
    Me.MainPictureBox.Size = New System.Drawing.Size(544, 412)
    Me.MainPictureBox.TabIndex = 0
    Me.MainPictureBox.TabStop = False
    '
    'StatusBar
    '
    Me.StatusBar.ImageScalingSize = New System.Drawing.Size(20, 20)
    Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CountCaptionLabel, Me.CountValueLabel, Me.StatusLabelSlot1, Me.StatusLabelSlot6, Me.StatusLabelSlot3, Me.StatusLabelSlot4, Me.MainViewCaptionLabel, Me.StatusLabelSlot9, Me.StatusLabelSlot5, Me.MainViewFitRatioValueLabel, Me.StatusLabelSlot7, Me.ThumbValueLabel, Me.StatusLabelSlot8, Me.ThumbFitRatioValueLabel, Me.StatusLabelSlot11, Me.StatusLabelSlot10, Me.BigThumbFitRatioCaptionLabel, Me.StatusLabelSlot2, Me.ProgressLabel})
    Me.StatusBar.Location = New System.Drawing.Point(0, 548)
    Me.StatusBar.Name = "statusBar"
    Me.StatusBar.Padding = New System.Windows.Forms.Padding(1, 0, 11, 0)
    Me.StatusBar.Size = New System.Drawing.Size(824, 22)
    Me.StatusBar.TabIndex = 3
    Me.StatusBar.Text = "statusBar"
    '
    'CountCaptionLabel
    '
    Me.CountCaptionLabel.Name = "sszCount"
    Me.CountCaptionLabel.Size = New System.Drawing.Size(53, 17)
    Me.CountCaptionLabel.Text = "Count = "
    '
    'CountValueLabel
    '
    Me.CountValueLabel.Name = "sszCount2"
    Me.CountValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.CountValueLabel.Text = "0"
    '
    'StatusLabelSlot1
    '
    Me.StatusLabelSlot1.Name = "sszPage"
    Me.StatusLabelSlot1.Size = New System.Drawing.Size(38, 17)
    Me.StatusLabelSlot1.Text = "Page = "
    '
    'StatusLabelSlot6
    '
    Me.StatusLabelSlot6.Name = "sszPage2"
    Me.StatusLabelSlot6.Size = New System.Drawing.Size(10, 17)
    Me.StatusLabelSlot6.Text = "0"
    '
    'StatusLabelSlot3
    '
    Me.StatusLabelSlot3.Name = "sszCurrentImageNumber"
    Me.StatusLabelSlot3.Size = New System.Drawing.Size(39, 17)
    Me.StatusLabelSlot3.Text = "Image = "
    '
    'StatusLabelSlot4
    '
    Me.StatusLabelSlot4.Name = "sszCurrentImageNumber2"
    Me.StatusLabelSlot4.Size = New System.Drawing.Size(10, 17)
    Me.StatusLabelSlot4.Text = "0"
    '
    'MainViewCaptionLabel
    '
    Me.MainViewCaptionLabel.Name = "sszMainView"
    Me.MainViewCaptionLabel.Size = New System.Drawing.Size(50, 17)
    Me.MainViewCaptionLabel.Text = "MainView"
    '
    'StatusLabelSlot9
    '
    Me.StatusLabelSlot9.Name = "sszMainView2"
    Me.StatusLabelSlot9.Size = New System.Drawing.Size(10, 17)
    Me.StatusLabelSlot9.Text = "0"
    '
    'StatusLabelSlot5
    '
    Me.StatusLabelSlot5.Name = "sszMainViewFitRatio"
    Me.StatusLabelSlot5.Size = New System.Drawing.Size(62, 17)
    Me.StatusLabelSlot5.Text = "Fit Ratio ="
    '
    'MainViewFitRatioValueLabel
    '
    Me.MainViewFitRatioValueLabel.Name = "sszMainViewFitRatio2"
    Me.MainViewFitRatioValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.MainViewFitRatioValueLabel.Text = "0"
    '
    'StatusLabelSlot7
    '
    Me.StatusLabelSlot7.Name = "sszThumb"
    Me.StatusLabelSlot7.Size = New System.Drawing.Size(52, 17)
    Me.StatusLabelSlot7.Text = "Thumb ="
    '
    'ThumbValueLabel
    '
    Me.ThumbValueLabel.Name = "sszThumb2"
    Me.ThumbValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.ThumbValueLabel.Text = "0"
    '
    'StatusLabelSlot8
    '
    Me.StatusLabelSlot8.Name = "sszThumbFitRatio"
    Me.StatusLabelSlot8.Size = New System.Drawing.Size(49, 17)
    Me.StatusLabelSlot8.Text = "Fit Ratio"
    '
    'ThumbFitRatioValueLabel
    '
    Me.ThumbFitRatioValueLabel.Name = "sszThumbFitRatio2"
    Me.ThumbFitRatioValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.ThumbFitRatioValueLabel.Text = "0"
    '
    'StatusLabelSlot11
    '
    Me.StatusLabelSlot11.Name = "sszBigThumb"
    Me.StatusLabelSlot11.Size = New System.Drawing.Size(61, 17)
    Me.StatusLabelSlot11.Text = "BigThumb ="
    '
    'StatusLabelSlot10
    '
    Me.StatusLabelSlot10.Name = "sszBigThumb2"
    Me.StatusLabelSlot10.Size = New System.Drawing.Size(10, 17)
    Me.StatusLabelSlot10.Text = "0"
    '
    'BigThumbFitRatioCaptionLabel
    '
    Me.BigThumbFitRatioCaptionLabel.Name = "sszBigThumbFitRatio"
    Me.BigThumbFitRatioCaptionLabel.Size = New System.Drawing.Size(57, 17)
    Me.BigThumbFitRatioCaptionLabel.Text = "Fit Ratio:"
    '
    'StatusLabelSlot2
    '
    Me.StatusLabelSlot2.Name = "sszBigThumbFitRatio2"
    Me.StatusLabelSlot2.Size = New System.Drawing.Size(10, 17)
    Me.StatusLabelSlot2.Text = "0"
    Me.StatusLabelSlot2.TextAlign = System.Drawing.ContentAlignment.TopLeft
    '
    'ProgressLabel
    '
    Me.ProgressLabel.Name = "sszPb"
    Me.ProgressLabel.Size = New System.Drawing.Size(42, 17)
    Me.ProgressLabel.Text = "ProgressBar"
    '
    'MainSplitContainer
    '
    Me.MainSplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.MainSplitContainer.Location = New System.Drawing.Point(0, -1)
    Me.MainSplitContainer.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.MainSplitContainer.Name = "splMain"
    '
    'MainSplitContainer.Panel1
    '
    Me.MainSplitContainer.Panel1.Controls.Add(Me.MainToolStrip)
    '
    'MainSplitContainer.Panel2
    '
    Me.MainSplitContainer.Panel2.AutoScroll = True
    Me.MainSplitContainer.Panel2.AutoScrollMargin = New System.Drawing.Size(10, 10)
    Me.MainSplitContainer.Panel2.Controls.Add(Me.MainPanel)
    Me.MainSplitContainer.Size = New System.Drawing.Size(824, 551)
    Me.MainSplitContainer.SplitterDistance = 56
    Me.MainSplitContainer.SplitterWidth = 3
    Me.MainSplitContainer.TabIndex = 4
    '
    'MainToolStrip
    '
    Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.Left
    Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
    Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomeButton, Me.ToolButtonSlot9, Me.ToolButtonSlot6, Me.NextFrameButton, Me.ToolButtonSlot7, Me.ToolButtonSlot8, Me.SeparatorSlot1, Me.FitButton, Me.ToolButtonSlot1, Me.ToolButtonSlot2, Me.ToolButtonSlot3, Me.ToolButtonSlot5, Me.RepeatButton, Me.SeparatorSlot2, Me.ConfigButton, Me.SeparatorSlot3, Me.ToolButtonSlot10, Me.SeparatorSlot4, Me.SlideshowButton, Me.ToolButtonSlot14, Me.SeparatorSlot5, Me.ToolButtonSlot13, Me.ToolButtonSlot4, Me.BigThumbButton, Me.SeparatorSlot6, Me.ToolButtonSlot11, Me.ToolButtonSlot12, Me.WidenSeparator, Me.WidenPanelButton})
    Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
    Me.MainToolStrip.Name = "toolStrip1"
    Me.MainToolStrip.Size = New System.Drawing.Size(88, 551)
    Me.MainToolStrip.TabIndex = 4
    Me.MainToolStrip.Text = "toolStrip1"
    '
    'HomeButton
    '
    Me.HomeButton.Image = CType(resources.GetObject("bc.Image"), System.Drawing.Image)
    Me.HomeButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.HomeButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.HomeButton.Name = "Home"
    Me.HomeButton.Size = New System.Drawing.Size(85, 20)
    Me.HomeButton.Text = "Home"
    Me.HomeButton.ToolTipText = "Home (Ctrl+R)"
    '
    'ToolButtonSlot9
    '
    Me.ToolButtonSlot9.Image = CType(IconResources.bmy(), System.Drawing.Image)
    Me.ToolButtonSlot9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot9.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot9.Name = "Prev Frame"
    Me.ToolButtonSlot9.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot9.Text = "Prev Frame"
    '
    'ToolButtonSlot6
    '
    Me.ToolButtonSlot6.Image = CType(resources.GetObject("bt.Image"), System.Drawing.Image)
    Me.ToolButtonSlot6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot6.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot6.Name = "Play(Pause)"
    Me.ToolButtonSlot6.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot6.Text = "Play"
    Me.ToolButtonSlot6.ToolTipText = "Play (ctrl+Enter)"
    '
    'NextFrameButton
    '
    Me.NextFrameButton.Image = CType(resources.GetObject("cg.Image"), System.Drawing.Image)
    Me.NextFrameButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.NextFrameButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.NextFrameButton.Name = "Next Frame"
    Me.NextFrameButton.Size = New System.Drawing.Size(85, 20)
    Me.NextFrameButton.Text = "Next Frame"
    Me.NextFrameButton.ToolTipText = "Next Frame"
    '
    'ToolButtonSlot7
    '
    Me.ToolButtonSlot7.Image = CType(resources.GetObject("bv.Image"), System.Drawing.Image)
    Me.ToolButtonSlot7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot7.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot7.Name = "ViewImage"
    Me.ToolButtonSlot7.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot7.Text = "Center"
    Me.ToolButtonSlot7.ToolTipText = "Center (Ctrl+D)"
    '
    'ToolButtonSlot8
    '
    Me.ToolButtonSlot8.Image = CType(resources.GetObject("bw.Image"), System.Drawing.Image)
    Me.ToolButtonSlot8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot8.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot8.Name = "CenterView"
    Me.ToolButtonSlot8.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot8.Text = "ViewImage"
    '
    'SeparatorSlot1
    '
    Me.SeparatorSlot1.Name = "toolStripSeparator2"
    Me.SeparatorSlot1.Size = New System.Drawing.Size(85, 6)
    '
    'FitButton
    '
    Me.FitButton.Image = CType(IconResources.bna(), System.Drawing.Image)
    Me.FitButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.FitButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.FitButton.Name = "Zoom(Fit)"
    Me.FitButton.Size = New System.Drawing.Size(85, 20)
    Me.FitButton.Text = "Fit"
    '
    'ToolButtonSlot1
    '
    Me.ToolButtonSlot1.Image = CType(resources.GetObject("be.Image"), System.Drawing.Image)
    Me.ToolButtonSlot1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot1.Name = "ZoomIn"
    Me.ToolButtonSlot1.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot1.Text = "ZoomIn"
    Me.ToolButtonSlot1.ToolTipText = "ZoomIn (Ctrl+Plus)"
    '
    'ToolButtonSlot2
    '
    Me.ToolButtonSlot2.Image = CType(resources.GetObject("bf.Image"), System.Drawing.Image)
    Me.ToolButtonSlot2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot2.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot2.Name = "ZoomOut"
    Me.ToolButtonSlot2.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot2.Text = "ZoomOut"
    Me.ToolButtonSlot2.ToolTipText = "ZoomOut (Ctrl+Minus)"
    '
    'ToolButtonSlot3
    '
    Me.ToolButtonSlot3.Image = CType(resources.GetObject("bg.Image"), System.Drawing.Image)
    Me.ToolButtonSlot3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot3.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot3.Name = "Rotate-"
    Me.ToolButtonSlot3.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot3.Text = "Rotate-"
    Me.ToolButtonSlot3.ToolTipText = "Rotate Left"
    '
    'ToolButtonSlot5
    '
    Me.ToolButtonSlot5.Image = CType(resources.GetObject("ci.Image"), System.Drawing.Image)
    Me.ToolButtonSlot5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot5.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot5.Name = "Rotate+"
    Me.ToolButtonSlot5.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot5.Text = "Rotate+"
    Me.ToolButtonSlot5.ToolTipText = "Rotate-/Rotate+ (Ctrl+Shift+R/T)"
    '
    'RepeatButton
    '
    Me.RepeatButton.Image = CType(resources.GetObject("cj.Image"), System.Drawing.Image)
    Me.RepeatButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.RepeatButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.RepeatButton.Name = "Repeat(All)"
    Me.RepeatButton.Size = New System.Drawing.Size(85, 20)
    Me.RepeatButton.Text = "Repeat"
    '
    'SeparatorSlot2
    '
    Me.SeparatorSlot2.Name = "toolStripSeparator3"
    Me.SeparatorSlot2.Size = New System.Drawing.Size(85, 6)
    '
    'ConfigButton
    '
    Me.ConfigButton.Image = CType(resources.GetObject("ba.Image"), System.Drawing.Image)
    Me.ConfigButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ConfigButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ConfigButton.Name = "Config"
    Me.ConfigButton.Size = New System.Drawing.Size(85, 19)
    Me.ConfigButton.Text = "Config"
    Me.ConfigButton.ToolTipText = "Config"
    '
    'SeparatorSlot3
    '
    Me.SeparatorSlot3.Name = "toolsbarseparateexit"
    Me.SeparatorSlot3.Size = New System.Drawing.Size(85, 6)
    '
    'ToolButtonSlot10
    '
    Me.ToolButtonSlot10.Image = CType(resources.GetObject("bz1.Image"), System.Drawing.Image)
    Me.ToolButtonSlot10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot10.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot10.Name = "LeftRight"
    Me.ToolButtonSlot10.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot10.Text = "LeftRight"
    Me.ToolButtonSlot10.ToolTipText = "Left/Right"
    '
    'SeparatorSlot4
    '
    Me.SeparatorSlot4.Name = "toolStripSeparator4"
    Me.SeparatorSlot4.Size = New System.Drawing.Size(85, 6)
    '
    'SlideshowButton
    '
    Me.SlideshowButton.Image = CType(resources.GetObject("aw.Image"), System.Drawing.Image)
    Me.SlideshowButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.SlideshowButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.SlideshowButton.Name = "RunSlidewshow"
    Me.SlideshowButton.Size = New System.Drawing.Size(85, 20)
    Me.SlideshowButton.Text = "Slide/Stop"
    Me.SlideshowButton.ToolTipText = "Slideshow Start/Stop"
    '
    'ToolButtonSlot14
    '
    Me.ToolButtonSlot14.Image = CType(resources.GetObject("ax.Image"), System.Drawing.Image)
    Me.ToolButtonSlot14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot14.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot14.Name = "Open"
    Me.ToolButtonSlot14.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot14.Text = "Open"
    '
    'SeparatorSlot5
    '
    Me.SeparatorSlot5.Name = "toolsbarseparateThumbNail"
    Me.SeparatorSlot5.Size = New System.Drawing.Size(85, 6)
    '
    'ToolButtonSlot13
    '
    Me.ToolButtonSlot13.Image = CType(resources.GetObject("ay.Image"), System.Drawing.Image)
    Me.ToolButtonSlot13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot13.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot13.Name = "ThumbNail"
    Me.ToolButtonSlot13.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot13.Text = "Thumb"
    Me.ToolButtonSlot13.ToolTipText = "Thumb (Ctrl+T)"
    '
    'ToolButtonSlot4
    '
    Me.ToolButtonSlot4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot4.Name = "Magnifier"
    Me.ToolButtonSlot4.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot4.Text = "Magnifier"
    '
    'BigThumbButton
    '
    Me.BigThumbButton.Image = CType(resources.GetObject("bj1.Image"), System.Drawing.Image)
    Me.BigThumbButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.BigThumbButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.BigThumbButton.Name = "ThumbNailBig"
    Me.BigThumbButton.Size = New System.Drawing.Size(85, 20)
    Me.BigThumbButton.Text = "BigThumb"
    Me.BigThumbButton.ToolTipText = "Big Thumb (Ctrl+H)"
    '
    'SeparatorSlot6
    '
    Me.SeparatorSlot6.Name = "toolStripSeparator1"
    Me.SeparatorSlot6.Size = New System.Drawing.Size(85, 6)
    '
    'ToolButtonSlot11
    '
    Me.ToolButtonSlot11.Image = CType(resources.GetObject("toolStripButton1.Image"), System.Drawing.Image)
    Me.ToolButtonSlot11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot11.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot11.Name = "toolStripButton1"
    Me.ToolButtonSlot11.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot11.Text = "Copy"
    '
    'ToolButtonSlot12
    '
    Me.ToolButtonSlot12.Image = CType(resources.GetObject("toolStripButton2.Image"), System.Drawing.Image)
    Me.ToolButtonSlot12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolButtonSlot12.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolButtonSlot12.Name = "toolStripButton2"
    Me.ToolButtonSlot12.Size = New System.Drawing.Size(85, 20)
    Me.ToolButtonSlot12.Text = "Save"
    '
    'WidenSeparator
    '
    Me.WidenSeparator.Name = "toolStripSeparator5"
    Me.WidenSeparator.Size = New System.Drawing.Size(85, 6)
    '
    'WidenPanelButton
    '
    Me.WidenPanelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.WidenPanelButton.Image = CType(resources.GetObject("bk1.Image"), System.Drawing.Image)
    Me.WidenPanelButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.WidenPanelButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.WidenPanelButton.Name = "WidenPanel"
    Me.WidenPanelButton.Size = New System.Drawing.Size(85, 19)
    Me.WidenPanelButton.Text = "Widen>"
    Me.WidenPanelButton.ToolTipText = "Widen> (Ctrl+Right)"
    '
    'MainPanel
    '
    Me.MainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.MainPanel.AutoScroll = True
    Me.MainPanel.AutoScrollMargin = New System.Drawing.Size(10, 10)
    Me.MainPanel.AutoSize = True
    Me.MainPanel.Controls.Add(Me.RulerPictureBox)
    Me.MainPanel.Controls.Add(Me.GridPictureBox)
    Me.MainPanel.Controls.Add(Me.MainImagePictureBox)
    Me.MainPanel.Controls.Add(Me.ThumbViewPictureBox)
    Me.MainPanel.Controls.Add(Me.BigPictureBox)
    Me.MainPanel.Controls.Add(Me.MainPictureBox)
    Me.MainPanel.Location = New System.Drawing.Point(2, 3)
    Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.MainPanel.Name = "panelMain"
    Me.MainPanel.Size = New System.Drawing.Size(874, 630)
    Me.MainPanel.TabIndex = 1
    '
    'MainImagePictureBox
    '
    Me.MainImagePictureBox.Location = New System.Drawing.Point(229, 184)
    Me.MainImagePictureBox.Name = "picMainImage"
    Me.MainImagePictureBox.Size = New System.Drawing.Size(144, 174)
    Me.MainImagePictureBox.TabIndex = 3
    Me.MainImagePictureBox.TabStop = False
    '
    'ThumbViewPictureBox
    '
    Me.ThumbViewPictureBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ThumbViewPictureBox.Location = New System.Drawing.Point(3, 225)
    Me.ThumbViewPictureBox.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.ThumbViewPictureBox.Name = "picThumbView"
    Me.ThumbViewPictureBox.Size = New System.Drawing.Size(833, 399)
    Me.ThumbViewPictureBox.TabIndex = 2
    Me.ThumbViewPictureBox.TabStop = False
    '
    'BigPictureBox
    '
    Me.BigPictureBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.BigPictureBox.Location = New System.Drawing.Point(311, 3)
    Me.BigPictureBox.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.BigPictureBox.Name = "pictureBoxBig"
    Me.BigPictureBox.Size = New System.Drawing.Size(525, 412)
    Me.BigPictureBox.TabIndex = 1
    Me.BigPictureBox.TabStop = False
    '
    'RulerPictureBox
    '
    Me.RulerPictureBox.Name = "picRuler"
    Me.RulerPictureBox.Visible = False
    '
    'GridPictureBox
    '
    Me.GridPictureBox.Name = "picGrid"
    Me.GridPictureBox.Visible = False
    '
    'MainForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(824, 570)
    Me.Controls.Add(Me.MainSplitContainer)
    Me.Controls.Add(Me.StatusBar)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.Name = "AViewer"
    Me.Text = "LanraRa Viewer"
    CType(Me.MainPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
    Me.StatusBar.ResumeLayout(False)
    Me.StatusBar.PerformLayout()
    Me.MainSplitContainer.Panel1.ResumeLayout(False)
    Me.MainSplitContainer.Panel1.PerformLayout()
    Me.MainSplitContainer.Panel2.ResumeLayout(False)
    Me.MainSplitContainer.Panel2.PerformLayout()
    CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
    Me.MainSplitContainer.ResumeLayout(False)
    Me.MainToolStrip.ResumeLayout(False)
    Me.MainToolStrip.PerformLayout()
    Me.MainPanel.ResumeLayout(False)
    CType(Me.MainImagePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ThumbViewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BigPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub

    Friend WithEvents MainPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents CountCaptionLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CountValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainViewCaptionLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot9 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainViewFitRatioValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ThumbValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ThumbFitRatioValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot11 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BigThumbFitRatioCaptionLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabelSlot2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents HomeButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextFrameButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparatorSlot1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FitButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RepeatButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparatorSlot2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparatorSlot3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButtonSlot10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparatorSlot4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SlideshowButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparatorSlot5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButtonSlot13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BigThumbButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparatorSlot6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButtonSlot11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButtonSlot12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents WidenSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WidenPanelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents MainImagePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThumbViewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BigPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RulerPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents GridPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents MainTimer As System.Windows.Forms.Timer
End Class
