<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Effect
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
        Me.components = New System.ComponentModel.Container
        Dim CircularGauge1 As Dundas.Gauges.WinControl.CircularGauge = New Dundas.Gauges.WinControl.CircularGauge
        Dim CircularGauge2 As Dundas.Gauges.WinControl.CircularGauge
        Dim CircularPointer1 As Dundas.Gauges.WinControl.CircularPointer = New Dundas.Gauges.WinControl.CircularPointer
        Dim CircularPointer2 As Dundas.Gauges.WinControl.CircularPointer
        Dim CircularScale1 As Dundas.Gauges.WinControl.CircularScale = New Dundas.Gauges.WinControl.CircularScale
        Dim CircularScale2 As Dundas.Gauges.WinControl.CircularScale
        Dim GaugeLabel1 As Dundas.Gauges.WinControl.GaugeLabel = New Dundas.Gauges.WinControl.GaugeLabel
        Dim GaugeLabel2 As Dundas.Gauges.WinControl.GaugeLabel
        Dim InputValue1 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue
        CircularGauge2 = New Dundas.Gauges.WinControl.CircularGauge
        CircularPointer2 = New Dundas.Gauges.WinControl.CircularPointer
        CircularScale2 = New Dundas.Gauges.WinControl.CircularScale
        GaugeLabel2 = New Dundas.Gauges.WinControl.GaugeLabel
        Dim InputValue2 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Effect))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SoniqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpectrumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WinampToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseVisualizationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisualTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SpectrumTimer = New System.Windows.Forms.Timer(Me.components)
        Me.vuright = New Dundas.Gauges.WinControl.GaugeContainer
        Me.vuleft = New Dundas.Gauges.WinControl.GaugeContainer
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.vuright, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vuleft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(392, 246)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoniqueToolStripMenuItem, Me.SpectrumToolStripMenuItem, Me.WinampToolStripMenuItem, Me.CloseMenuToolStripMenuItem, Me.CloseVisualizationsToolStripMenuItem, Me.TestToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowCheckMargin = True
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.ShowItemToolTips = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(167, 136)
        '
        'SoniqueToolStripMenuItem
        '
        Me.SoniqueToolStripMenuItem.Name = "SoniqueToolStripMenuItem"
        Me.SoniqueToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SoniqueToolStripMenuItem.Text = "Sonique"
        '
        'SpectrumToolStripMenuItem
        '
        Me.SpectrumToolStripMenuItem.Name = "SpectrumToolStripMenuItem"
        Me.SpectrumToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SpectrumToolStripMenuItem.Text = "Spectrum"
        '
        'WinampToolStripMenuItem
        '
        Me.WinampToolStripMenuItem.Name = "WinampToolStripMenuItem"
        Me.WinampToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.WinampToolStripMenuItem.Text = "WinAmp"
        '
        'CloseMenuToolStripMenuItem
        '
        Me.CloseMenuToolStripMenuItem.Name = "CloseMenuToolStripMenuItem"
        Me.CloseMenuToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CloseMenuToolStripMenuItem.Text = "Close Menu"
        '
        'CloseVisualizationsToolStripMenuItem
        '
        Me.CloseVisualizationsToolStripMenuItem.Name = "CloseVisualizationsToolStripMenuItem"
        Me.CloseVisualizationsToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CloseVisualizationsToolStripMenuItem.Text = "Close Visualizations"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.TestToolStripMenuItem.Text = "Help"
        '
        'VisualTimer
        '
        Me.VisualTimer.Interval = 27
        '
        'SpectrumTimer
        '
        Me.SpectrumTimer.Interval = 50
        '
        'vuright
        '
        Me.vuright.BackColor = System.Drawing.Color.Black
        Me.vuright.BackFrame.BackColor = System.Drawing.Color.Black
        Me.vuright.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.vuright.BackFrame.FrameColor = System.Drawing.Color.Black
        Me.vuright.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.vuright.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.vuright.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Edged
        Me.vuright.BackFrame.FrameWidth = 0.0!
        CircularGauge1.BackFrame.BackColor = System.Drawing.Color.Black
        CircularGauge1.BackFrame.BackGradientEndColor = System.Drawing.Color.DarkGray
        CircularGauge1.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.TopBottom
        CircularGauge1.BackFrame.FrameColor = System.Drawing.Color.White
        CircularGauge1.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.VerticalCenter
        CircularGauge1.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.RoundedRectangular
        CircularGauge1.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Edged
        CircularGauge1.BackFrame.FrameWidth = 6.0!
        CircularGauge1.Location.X = 0.0!
        CircularGauge1.Location.Y = 0.0!
        CircularGauge1.Name = "Default"
        CircularGauge1.PivotPoint.X = 45.0!
        CircularGauge1.PivotPoint.Y = 120.0!
        CircularPointer1.BorderWidth = 0
        CircularPointer1.CapVisible = False
        CircularPointer1.DistanceFromScale = -3.0!
        CircularPointer1.FillColor = System.Drawing.Color.OrangeRed
        CircularPointer1.FillGradientType = Dundas.Gauges.WinControl.GradientType.None
        CircularPointer1.Name = "Default"
        CircularPointer1.NeedleStyle = Dundas.Gauges.WinControl.NeedleStyle.Style2
        CircularPointer1.Placement = Dundas.Gauges.WinControl.Placement.Cross
        CircularPointer1.ShadowOffset = 4.0!
        CircularPointer1.Width = 1.1!
        CircularGauge1.Pointers.Add(CircularPointer1)
        CircularScale1.FillColor = System.Drawing.Color.DarkGray
        CircularScale1.Interval = 5461
        CircularScale1.LabelStyle.DistanceFromScale = -71.0!
        CircularScale1.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        CircularScale1.LabelStyle.FontUnit = Dundas.Gauges.WinControl.FontUnit.Default
        CircularScale1.LabelStyle.FormatString = "N0"
        CircularScale1.LabelStyle.RotateLabels = False
        CircularScale1.LabelStyle.ShowEndLabels = False
        CircularScale1.MajorTickMark.Length = 5.0!
        CircularScale1.MajorTickMark.Width = 4.0!
        CircularScale1.Maximum = 32768.0R
        CircularScale1.MinorTickMark.Length = 3.0!
        CircularScale1.MinorTickMark.Visible = False
        CircularScale1.MinorTickMark.Width = 0.1!
        CircularScale1.Name = "Default"
        CircularScale1.Radius = 104.0!
        CircularScale1.StartAngle = 150.0!
        CircularScale1.SweepAngle = 65.0!
        CircularScale1.Width = 1.0!
        CircularGauge1.Scales.Add(CircularScale1)
        CircularGauge1.Size.Height = 100.0!
        CircularGauge1.Size.Width = 100.0!
        Me.vuright.CircularGauges.Add(CircularGauge1)
        Me.vuright.InternalBackgroundPaint = False
        GaugeLabel1.BackColor = System.Drawing.Color.Empty
        GaugeLabel1.BackGradientEndColor = System.Drawing.Color.Empty
        GaugeLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        GaugeLabel1.Location.X = 23.0!
        GaugeLabel1.Location.Y = 60.0!
        GaugeLabel1.Name = "Label1"
        GaugeLabel1.Parent = "CircularGauges.Default"
        GaugeLabel1.Size.Height = 16.0!
        GaugeLabel1.Size.Width = 49.0!
        GaugeLabel1.Text = "Right"
        GaugeLabel1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GaugeLabel1.TextColor = System.Drawing.Color.Orange
        Me.vuright.Labels.Add(GaugeLabel1)
        Me.vuright.Location = New System.Drawing.Point(272, 0)
        Me.vuright.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.vuright.Name = "vuright"
        Me.vuright.Size = New System.Drawing.Size(120, 69)
        Me.vuright.TabIndex = 2
        InputValue1.Name = "Default"
        Me.vuright.Values.Add(InputValue1)
        '
        'vuleft
        '
        Me.vuleft.BackColor = System.Drawing.Color.Black
        Me.vuleft.BackFrame.BackColor = System.Drawing.Color.Black
        Me.vuleft.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.vuleft.BackFrame.FrameColor = System.Drawing.Color.Black
        Me.vuleft.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.None
        Me.vuleft.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.vuleft.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Edged
        Me.vuleft.BackFrame.FrameWidth = 0.0!
        CircularGauge2.BackFrame.BackColor = System.Drawing.Color.Black
        CircularGauge2.BackFrame.BackGradientEndColor = System.Drawing.Color.DarkGray
        CircularGauge2.BackFrame.BackGradientType = Dundas.Gauges.WinControl.GradientType.TopBottom
        CircularGauge2.BackFrame.FrameColor = System.Drawing.Color.White
        CircularGauge2.BackFrame.FrameGradientType = Dundas.Gauges.WinControl.GradientType.VerticalCenter
        CircularGauge2.BackFrame.FrameShape = Dundas.Gauges.WinControl.BackFrameShape.RoundedRectangular
        CircularGauge2.BackFrame.FrameStyle = Dundas.Gauges.WinControl.BackFrameStyle.Edged
        CircularGauge2.BackFrame.FrameWidth = 6.0!
        CircularGauge2.Location.X = 0.0!
        CircularGauge2.Location.Y = 0.0!
        CircularGauge2.Name = "Default"
        CircularGauge2.PivotPoint.X = 45.0!
        CircularGauge2.PivotPoint.Y = 120.0!
        CircularPointer2.BorderWidth = 0
        CircularPointer2.CapVisible = False
        CircularPointer2.DistanceFromScale = -3.0!
        CircularPointer2.FillColor = System.Drawing.Color.OrangeRed
        CircularPointer2.FillGradientType = Dundas.Gauges.WinControl.GradientType.None
        CircularPointer2.Name = "Default"
        CircularPointer2.NeedleStyle = Dundas.Gauges.WinControl.NeedleStyle.Style2
        CircularPointer2.Placement = Dundas.Gauges.WinControl.Placement.Cross
        CircularPointer2.ShadowOffset = 4.0!
        CircularPointer2.Width = 1.1!
        CircularGauge2.Pointers.Add(CircularPointer2)
        CircularScale2.FillColor = System.Drawing.Color.DarkGray
        CircularScale2.Interval = 5461
        CircularScale2.LabelStyle.DistanceFromScale = -71.0!
        CircularScale2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        CircularScale2.LabelStyle.FontUnit = Dundas.Gauges.WinControl.FontUnit.Default
        CircularScale2.LabelStyle.FormatString = "N0"
        CircularScale2.LabelStyle.RotateLabels = False
        CircularScale2.LabelStyle.ShowEndLabels = False
        CircularScale2.MajorTickMark.Length = 5.0!
        CircularScale2.MajorTickMark.Width = 4.0!
        CircularScale2.Maximum = 32768.0R
        CircularScale2.MinorTickMark.Length = 3.0!
        CircularScale2.MinorTickMark.Visible = False
        CircularScale2.MinorTickMark.Width = 0.1!
        CircularScale2.Name = "Default"
        CircularScale2.Radius = 104.0!
        CircularScale2.StartAngle = 150.0!
        CircularScale2.SweepAngle = 65.0!
        CircularScale2.Width = 1.0!
        CircularGauge2.Scales.Add(CircularScale2)
        CircularGauge2.Size.Height = 100.0!
        CircularGauge2.Size.Width = 100.0!
        Me.vuleft.CircularGauges.Add(CircularGauge2)
        Me.vuleft.InternalBackgroundPaint = False
        GaugeLabel2.BackColor = System.Drawing.Color.Empty
        GaugeLabel2.BackGradientEndColor = System.Drawing.Color.Empty
        GaugeLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        GaugeLabel2.Location.X = 23.0!
        GaugeLabel2.Location.Y = 60.0!
        GaugeLabel2.Name = "Label1"
        GaugeLabel2.Parent = "CircularGauges.Default"
        GaugeLabel2.Size.Height = 16.0!
        GaugeLabel2.Size.Width = 49.0!
        GaugeLabel2.Text = "Left"
        GaugeLabel2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GaugeLabel2.TextColor = System.Drawing.Color.Orange
        Me.vuleft.Labels.Add(GaugeLabel2)
        Me.vuleft.Location = New System.Drawing.Point(149, 0)
        Me.vuleft.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.vuleft.Name = "vuleft"
        Me.vuleft.Size = New System.Drawing.Size(120, 69)
        Me.vuleft.TabIndex = 3
        InputValue2.Name = "Default"
        Me.vuleft.Values.Add(InputValue2)
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Change text"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.UseMnemonic = False
        Me.Label1.Visible = False
        '
        'Effect
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(392, 246)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.vuleft)
        Me.Controls.Add(Me.vuright)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "Effect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualization"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.vuright, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vuleft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SoniqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WinampToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseVisualizationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualTimer As System.Windows.Forms.Timer
    Friend WithEvents SpectrumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpectrumTimer As System.Windows.Forms.Timer
    Friend WithEvents vuright As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents vuleft As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
