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
    Me.RotationStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.FlipStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ZoomStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.TonalStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.MainViewCaptionLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.MainViewValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ContrastStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.MainViewFitRatioValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.GammaStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ThumbValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ContrastThresholdStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ThumbFitRatioValueLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ManualThresholdStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.CurveStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.BigThumbFitRatioCaptionLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ChannelStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.ProgressLabel = New System.Windows.Forms.ToolStripStatusLabel()
    Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
    Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
    Me.HomeButton = New System.Windows.Forms.ToolStripButton()
    Me.PrevFrameButton = New System.Windows.Forms.ToolStripButton()
    Me.PlayButton = New System.Windows.Forms.ToolStripButton()
    Me.NextFrameButton = New System.Windows.Forms.ToolStripButton()
    Me.CenterButton = New System.Windows.Forms.ToolStripButton()
    Me.ViewImageButton = New System.Windows.Forms.ToolStripButton()
    Me.FitSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.FitButton = New System.Windows.Forms.ToolStripButton()
    Me.ZoomInButton = New System.Windows.Forms.ToolStripButton()
    Me.ZoomOutButton = New System.Windows.Forms.ToolStripButton()
    Me.RotateLeftButton = New System.Windows.Forms.ToolStripButton()
    Me.RotateRightButton = New System.Windows.Forms.ToolStripButton()
    Me.RepeatButton = New System.Windows.Forms.ToolStripButton()
    Me.ConfigSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.ConfigButton = New System.Windows.Forms.ToolStripButton()
    Me.LeftRightSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.LeftRightButton = New System.Windows.Forms.ToolStripButton()
    Me.SlideshowSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.SlideshowButton = New System.Windows.Forms.ToolStripButton()
    Me.PinButton = New System.Windows.Forms.ToolStripButton()
    Me.ThumbSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.ThumbButton = New System.Windows.Forms.ToolStripButton()
    Me.MagnifierButton = New System.Windows.Forms.ToolStripButton()
    Me.BigThumbButton = New System.Windows.Forms.ToolStripButton()
    Me.CopySeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.CopyButton = New System.Windows.Forms.ToolStripButton()
    Me.SaveButton = New System.Windows.Forms.ToolStripButton()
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
    Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CountCaptionLabel, Me.CountValueLabel, Me.RotationStatusLabel, Me.FlipStatusLabel, Me.ZoomStatusLabel, Me.TonalStatusLabel, Me.MainViewCaptionLabel, Me.MainViewValueLabel, Me.ContrastStatusLabel, Me.MainViewFitRatioValueLabel, Me.GammaStatusLabel, Me.ThumbValueLabel, Me.ContrastThresholdStatusLabel, Me.ThumbFitRatioValueLabel, Me.ManualThresholdStatusLabel, Me.CurveStatusLabel, Me.BigThumbFitRatioCaptionLabel, Me.ChannelStatusLabel, Me.ProgressLabel})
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
    'RotationStatusLabel
    '
    Me.RotationStatusLabel.Name = "sszPage"
    Me.RotationStatusLabel.Size = New System.Drawing.Size(38, 17)
    Me.RotationStatusLabel.Text = "Page = "
    '
    'FlipStatusLabel
    '
    Me.FlipStatusLabel.Name = "sszPage2"
    Me.FlipStatusLabel.Size = New System.Drawing.Size(10, 17)
    Me.FlipStatusLabel.Text = "0"
    '
    'ZoomStatusLabel
    '
    Me.ZoomStatusLabel.Name = "sszCurrentImageNumber"
    Me.ZoomStatusLabel.Size = New System.Drawing.Size(39, 17)
    Me.ZoomStatusLabel.Text = "Image = "
    '
    'TonalStatusLabel
    '
    Me.TonalStatusLabel.Name = "sszCurrentImageNumber2"
    Me.TonalStatusLabel.Size = New System.Drawing.Size(10, 17)
    Me.TonalStatusLabel.Text = "0"
    '
    'MainViewCaptionLabel
    '
    Me.MainViewCaptionLabel.Name = "sszMainView"
    Me.MainViewCaptionLabel.Size = New System.Drawing.Size(50, 17)
    Me.MainViewCaptionLabel.Text = "MainView"
    '
    'MainViewValueLabel
    '
    Me.MainViewValueLabel.Name = "sszMainView2"
    Me.MainViewValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.MainViewValueLabel.Text = "0"
    '
    'ContrastStatusLabel
    '
    Me.ContrastStatusLabel.Name = "sszMainViewFitRatio"
    Me.ContrastStatusLabel.Size = New System.Drawing.Size(62, 17)
    Me.ContrastStatusLabel.Text = "Fit Ratio ="
    '
    'MainViewFitRatioValueLabel
    '
    Me.MainViewFitRatioValueLabel.Name = "sszMainViewFitRatio2"
    Me.MainViewFitRatioValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.MainViewFitRatioValueLabel.Text = "0"
    '
    'GammaStatusLabel
    '
    Me.GammaStatusLabel.Name = "sszThumb"
    Me.GammaStatusLabel.Size = New System.Drawing.Size(52, 17)
    Me.GammaStatusLabel.Text = "Thumb ="
    '
    'ThumbValueLabel
    '
    Me.ThumbValueLabel.Name = "sszThumb2"
    Me.ThumbValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.ThumbValueLabel.Text = "0"
    '
    'ContrastThresholdStatusLabel
    '
    Me.ContrastThresholdStatusLabel.Name = "sszThumbFitRatio"
    Me.ContrastThresholdStatusLabel.Size = New System.Drawing.Size(49, 17)
    Me.ContrastThresholdStatusLabel.Text = "Fit Ratio"
    '
    'ThumbFitRatioValueLabel
    '
    Me.ThumbFitRatioValueLabel.Name = "sszThumbFitRatio2"
    Me.ThumbFitRatioValueLabel.Size = New System.Drawing.Size(10, 17)
    Me.ThumbFitRatioValueLabel.Text = "0"
    '
    'ManualThresholdStatusLabel
    '
    Me.ManualThresholdStatusLabel.Name = "sszBigThumb"
    Me.ManualThresholdStatusLabel.Size = New System.Drawing.Size(61, 17)
    Me.ManualThresholdStatusLabel.Text = "BigThumb ="
    '
    'CurveStatusLabel
    '
    Me.CurveStatusLabel.Name = "sszBigThumb2"
    Me.CurveStatusLabel.Size = New System.Drawing.Size(10, 17)
    Me.CurveStatusLabel.Text = "0"
    '
    'BigThumbFitRatioCaptionLabel
    '
    Me.BigThumbFitRatioCaptionLabel.Name = "sszBigThumbFitRatio"
    Me.BigThumbFitRatioCaptionLabel.Size = New System.Drawing.Size(57, 17)
    Me.BigThumbFitRatioCaptionLabel.Text = "Fit Ratio:"
    '
    'ChannelStatusLabel
    '
    Me.ChannelStatusLabel.Name = "sszBigThumbFitRatio2"
    Me.ChannelStatusLabel.Size = New System.Drawing.Size(10, 17)
    Me.ChannelStatusLabel.Text = "0"
    Me.ChannelStatusLabel.TextAlign = System.Drawing.ContentAlignment.TopLeft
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
    Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomeButton, Me.PrevFrameButton, Me.PlayButton, Me.NextFrameButton, Me.CenterButton, Me.ViewImageButton, Me.FitSeparator, Me.FitButton, Me.ZoomInButton, Me.ZoomOutButton, Me.RotateLeftButton, Me.RotateRightButton, Me.RepeatButton, Me.ConfigSeparator, Me.ConfigButton, Me.LeftRightSeparator, Me.LeftRightButton, Me.SlideshowSeparator, Me.SlideshowButton, Me.PinButton, Me.ThumbSeparator, Me.ThumbButton, Me.MagnifierButton, Me.BigThumbButton, Me.CopySeparator, Me.CopyButton, Me.SaveButton, Me.WidenSeparator, Me.WidenPanelButton})
    Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
    Me.MainToolStrip.Name = "toolStrip1"
    Me.MainToolStrip.Size = New System.Drawing.Size(88, 551)
    Me.MainToolStrip.TabIndex = 4
    Me.MainToolStrip.Text = "toolStrip1"
    '
    'HomeButton
    '
    Me.HomeButton.Image = CType(resources.GetObject("HomeButton.Image"), System.Drawing.Image)
    Me.HomeButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.HomeButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.HomeButton.Name = "Home"
    Me.HomeButton.Size = New System.Drawing.Size(85, 20)
    Me.HomeButton.Text = "Home"
    Me.HomeButton.ToolTipText = "Home (Ctrl+R)"
    '
    'PrevFrameButton
    '
    Me.PrevFrameButton.Image = IconResources.PrevFrame()
    Me.PrevFrameButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.PrevFrameButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.PrevFrameButton.Name = "Prev Frame"
    Me.PrevFrameButton.Size = New System.Drawing.Size(85, 20)
    Me.PrevFrameButton.Text = "Prev Frame"
    '
    'PlayButton
    '
    Me.PlayButton.Image = CType(resources.GetObject("PlayButton.Image"), System.Drawing.Image)
    Me.PlayButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.PlayButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.PlayButton.Name = "Play(Pause)"
    Me.PlayButton.Size = New System.Drawing.Size(85, 20)
    Me.PlayButton.Text = "Play"
    Me.PlayButton.ToolTipText = "Play (ctrl+Enter)"
    '
    'NextFrameButton
    '
    Me.NextFrameButton.Image = CType(resources.GetObject("NextFrameButton.Image"), System.Drawing.Image)
    Me.NextFrameButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.NextFrameButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.NextFrameButton.Name = "Next Frame"
    Me.NextFrameButton.Size = New System.Drawing.Size(85, 20)
    Me.NextFrameButton.Text = "Next Frame"
    Me.NextFrameButton.ToolTipText = "Next Frame"
    '
    'CenterButton
    '
    Me.CenterButton.Image = CType(resources.GetObject("CenterButton.Image"), System.Drawing.Image)
    Me.CenterButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.CenterButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.CenterButton.Name = "ViewImage"
    Me.CenterButton.Size = New System.Drawing.Size(85, 20)
    Me.CenterButton.Text = "Center"
    Me.CenterButton.ToolTipText = "Center (Ctrl+D)"
    '
    'ViewImageButton
    '
    Me.ViewImageButton.Image = CType(resources.GetObject("ViewImageButton.Image"), System.Drawing.Image)
    Me.ViewImageButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ViewImageButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ViewImageButton.Name = "CenterView"
    Me.ViewImageButton.Size = New System.Drawing.Size(85, 20)
    Me.ViewImageButton.Text = "ViewImage"
    '
    'FitSeparator
    '
    Me.FitSeparator.Name = "toolStripSeparator2"
    Me.FitSeparator.Size = New System.Drawing.Size(85, 6)
    '
    'FitButton
    '
    Me.FitButton.Image = IconResources.ZoomFit()
    Me.FitButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.FitButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.FitButton.Name = "Zoom(Fit)"
    Me.FitButton.Size = New System.Drawing.Size(85, 20)
    Me.FitButton.Text = "Fit"
    '
    'ZoomInButton
    '
    Me.ZoomInButton.Image = CType(resources.GetObject("ZoomInButton.Image"), System.Drawing.Image)
    Me.ZoomInButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ZoomInButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ZoomInButton.Name = "ZoomIn"
    Me.ZoomInButton.Size = New System.Drawing.Size(85, 20)
    Me.ZoomInButton.Text = "ZoomIn"
    Me.ZoomInButton.ToolTipText = "ZoomIn (Ctrl+Plus)"
    '
    'ZoomOutButton
    '
    Me.ZoomOutButton.Image = CType(resources.GetObject("ZoomOutButton.Image"), System.Drawing.Image)
    Me.ZoomOutButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ZoomOutButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ZoomOutButton.Name = "ZoomOut"
    Me.ZoomOutButton.Size = New System.Drawing.Size(85, 20)
    Me.ZoomOutButton.Text = "ZoomOut"
    Me.ZoomOutButton.ToolTipText = "ZoomOut (Ctrl+Minus)"
    '
    'RotateLeftButton
    '
    Me.RotateLeftButton.Image = CType(resources.GetObject("RotateLeftButton.Image"), System.Drawing.Image)
    Me.RotateLeftButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.RotateLeftButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.RotateLeftButton.Name = "Rotate-"
    Me.RotateLeftButton.Size = New System.Drawing.Size(85, 20)
    Me.RotateLeftButton.Text = "Rotate-"
    Me.RotateLeftButton.ToolTipText = "Rotate Left"
    '
    'RotateRightButton
    '
    Me.RotateRightButton.Image = CType(resources.GetObject("RotateRightButton.Image"), System.Drawing.Image)
    Me.RotateRightButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.RotateRightButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.RotateRightButton.Name = "Rotate+"
    Me.RotateRightButton.Size = New System.Drawing.Size(85, 20)
    Me.RotateRightButton.Text = "Rotate+"
    Me.RotateRightButton.ToolTipText = "Rotate-/Rotate+ (Ctrl+Shift+R/T)"
    '
    'RepeatButton
    '
    Me.RepeatButton.Image = CType(resources.GetObject("RepeatButton.Image"), System.Drawing.Image)
    Me.RepeatButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.RepeatButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.RepeatButton.Name = "Repeat(All)"
    Me.RepeatButton.Size = New System.Drawing.Size(85, 20)
    Me.RepeatButton.Text = "Repeat"
    '
    'ConfigSeparator
    '
    Me.ConfigSeparator.Name = "toolStripSeparator3"
    Me.ConfigSeparator.Size = New System.Drawing.Size(85, 6)
    '
    'ConfigButton
    '
    Me.ConfigButton.Image = CType(resources.GetObject("ConfigButton.Image"), System.Drawing.Image)
    Me.ConfigButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ConfigButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ConfigButton.Name = "Config"
    Me.ConfigButton.Size = New System.Drawing.Size(85, 19)
    Me.ConfigButton.Text = "Config"
    Me.ConfigButton.ToolTipText = "Config"
    '
    'LeftRightSeparator
    '
    Me.LeftRightSeparator.Name = "toolsbarseparateexit"
    Me.LeftRightSeparator.Size = New System.Drawing.Size(85, 6)
    '
    'LeftRightButton
    '
    Me.LeftRightButton.Image = CType(resources.GetObject("LeftRightButton.Image"), System.Drawing.Image)
    Me.LeftRightButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.LeftRightButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.LeftRightButton.Name = "LeftRight"
    Me.LeftRightButton.Size = New System.Drawing.Size(85, 20)
    Me.LeftRightButton.Text = "LeftRight"
    Me.LeftRightButton.ToolTipText = "Left/Right"
    '
    'SlideshowSeparator
    '
    Me.SlideshowSeparator.Name = "toolStripSeparator4"
    Me.SlideshowSeparator.Size = New System.Drawing.Size(85, 6)
    '
    'SlideshowButton
    '
    Me.SlideshowButton.Image = CType(resources.GetObject("SlideshowButton.Image"), System.Drawing.Image)
    Me.SlideshowButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.SlideshowButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.SlideshowButton.Name = "RunSlidewshow"
    Me.SlideshowButton.Size = New System.Drawing.Size(85, 20)
    Me.SlideshowButton.Text = "Slide/Stop"
    Me.SlideshowButton.ToolTipText = "Slideshow Start/Stop"
    '
    'PinButton
    '
    Me.PinButton.Image = CType(resources.GetObject("PinButton.Image"), System.Drawing.Image)
    Me.PinButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.PinButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.PinButton.Name = "Open"
    Me.PinButton.Size = New System.Drawing.Size(85, 20)
    Me.PinButton.Text = "Open"
    '
    'ThumbSeparator
    '
    Me.ThumbSeparator.Name = "toolsbarseparateThumbNail"
    Me.ThumbSeparator.Size = New System.Drawing.Size(85, 6)
    '
    'ThumbButton
    '
    Me.ThumbButton.Image = CType(resources.GetObject("ThumbButton.Image"), System.Drawing.Image)
    Me.ThumbButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ThumbButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ThumbButton.Name = "ThumbNail"
    Me.ThumbButton.Size = New System.Drawing.Size(85, 20)
    Me.ThumbButton.Text = "Thumb"
    Me.ThumbButton.ToolTipText = "Thumb (Ctrl+T)"
    '
    'MagnifierButton
    '
    Me.MagnifierButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.MagnifierButton.Name = "Magnifier"
    Me.MagnifierButton.Size = New System.Drawing.Size(85, 20)
    Me.MagnifierButton.Text = "Magnifier"
    '
    'BigThumbButton
    '
    Me.BigThumbButton.Image = CType(resources.GetObject("BigThumbButton.Image"), System.Drawing.Image)
    Me.BigThumbButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.BigThumbButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.BigThumbButton.Name = "ThumbNailBig"
    Me.BigThumbButton.Size = New System.Drawing.Size(85, 20)
    Me.BigThumbButton.Text = "BigThumb"
    Me.BigThumbButton.ToolTipText = "Big Thumb (Ctrl+H)"
    '
    'CopySeparator
    '
    Me.CopySeparator.Name = "toolStripSeparator1"
    Me.CopySeparator.Size = New System.Drawing.Size(85, 6)
    '
    'CopyButton
    '
    Me.CopyButton.Image = CType(resources.GetObject("CopyButton.Image"), System.Drawing.Image)
    Me.CopyButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.CopyButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.CopyButton.Name = "toolStripButton1"
    Me.CopyButton.Size = New System.Drawing.Size(85, 20)
    Me.CopyButton.Text = "Copy"
    '
    'SaveButton
    '
    Me.SaveButton.Image = CType(resources.GetObject("SaveButton.Image"), System.Drawing.Image)
    Me.SaveButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.SaveButton.Name = "toolStripButton2"
    Me.SaveButton.Size = New System.Drawing.Size(85, 20)
    Me.SaveButton.Text = "Save"
    '
    'WidenSeparator
    '
    Me.WidenSeparator.Name = "toolStripSeparator5"
    Me.WidenSeparator.Size = New System.Drawing.Size(85, 6)
    '
    'WidenPanelButton
    '
    Me.WidenPanelButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.WidenPanelButton.Image = CType(resources.GetObject("WidenPanelButton.Image"), System.Drawing.Image)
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
    Friend WithEvents RotationStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FlipStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ZoomStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TonalStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainViewCaptionLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainViewValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContrastStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainViewFitRatioValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GammaStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ThumbValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContrastThresholdStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ThumbFitRatioValueLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ManualThresholdStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CurveStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BigThumbFitRatioCaptionLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ChannelStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents HomeButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrevFrameButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PlayButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextFrameButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CenterButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewImageButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FitSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FitButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZoomInButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZoomOutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RotateLeftButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RotateRightButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RepeatButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConfigSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LeftRightSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LeftRightButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SlideshowSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SlideshowButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PinButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ThumbSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ThumbButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BigThumbButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopySeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveButton As System.Windows.Forms.ToolStripButton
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
