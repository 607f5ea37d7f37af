<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sound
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.chorus_wetdrymix = New System.Windows.Forms.TrackBar
        Me.chorus_feedback = New System.Windows.Forms.TrackBar
        Me.Label9 = New System.Windows.Forms.Label
        Me.chorus_freq = New System.Windows.Forms.TrackBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chorus_delay = New System.Windows.Forms.TrackBar
        Me.chorus_depth = New System.Windows.Forms.TrackBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.flanger_wetdrymix = New System.Windows.Forms.TrackBar
        Me.flanger_feedback = New System.Windows.Forms.TrackBar
        Me.Label10 = New System.Windows.Forms.Label
        Me.flanger_freq = New System.Windows.Forms.TrackBar
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.flanger_delay = New System.Windows.Forms.TrackBar
        Me.flanger_depth = New System.Windows.Forms.TrackBar
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.reverb_mix = New System.Windows.Forms.TrackBar
        Me.reverb_delay = New System.Windows.Forms.TrackBar
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.echo_delay = New System.Windows.Forms.TrackBar
        Me.echo_wetdrymix = New System.Windows.Forms.TrackBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tempo_trackbar = New System.Windows.Forms.TrackBar
        Me.Button1 = New System.Windows.Forms.Button
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.TrackBar2 = New System.Windows.Forms.TrackBar
        Me.Label17 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.EQ1 = New System.Windows.Forms.TrackBar
        Me.EQ2 = New System.Windows.Forms.TrackBar
        Me.EQ3 = New System.Windows.Forms.TrackBar
        Me.EQ4 = New System.Windows.Forms.TrackBar
        Me.EQ5 = New System.Windows.Forms.TrackBar
        Me.EQ6 = New System.Windows.Forms.TrackBar
        Me.EQ7 = New System.Windows.Forms.TrackBar
        Me.EQ8 = New System.Windows.Forms.TrackBar
        Me.EQ9 = New System.Windows.Forms.TrackBar
        Me.EQ10 = New System.Windows.Forms.TrackBar
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.phasereffectcombo = New System.Windows.Forms.ComboBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.FlashTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4.SuspendLayout()
        CType(Me.chorus_wetdrymix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chorus_feedback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chorus_freq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chorus_delay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chorus_depth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.flanger_wetdrymix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flanger_feedback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flanger_freq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flanger_delay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flanger_depth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.reverb_mix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reverb_delay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.echo_delay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.echo_wetdrymix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tempo_trackbar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EQ10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBox4)
        Me.GroupBox4.Controls.Add(Me.chorus_wetdrymix)
        Me.GroupBox4.Controls.Add(Me.chorus_feedback)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.chorus_freq)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.chorus_delay)
        Me.GroupBox4.Controls.Add(Me.chorus_depth)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox4.Location = New System.Drawing.Point(172, -1)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(80, 177)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Chorus"
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.Color.Black
        Me.CheckBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.White
        Me.CheckBox4.Location = New System.Drawing.Point(9, 157)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(55, 16)
        Me.CheckBox4.TabIndex = 9
        Me.CheckBox4.Text = "Enable"
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'chorus_wetdrymix
        '
        Me.chorus_wetdrymix.AutoSize = False
        Me.chorus_wetdrymix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chorus_wetdrymix.LargeChange = 10
        Me.chorus_wetdrymix.Location = New System.Drawing.Point(3, 80)
        Me.chorus_wetdrymix.Margin = New System.Windows.Forms.Padding(0)
        Me.chorus_wetdrymix.Maximum = 100
        Me.chorus_wetdrymix.Name = "chorus_wetdrymix"
        Me.chorus_wetdrymix.Size = New System.Drawing.Size(73, 20)
        Me.chorus_wetdrymix.TabIndex = 14
        Me.chorus_wetdrymix.TickFrequency = 10
        Me.chorus_wetdrymix.TickStyle = System.Windows.Forms.TickStyle.None
        Me.chorus_wetdrymix.Value = 50
        '
        'chorus_feedback
        '
        Me.chorus_feedback.AutoSize = False
        Me.chorus_feedback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chorus_feedback.LargeChange = 20
        Me.chorus_feedback.Location = New System.Drawing.Point(3, 51)
        Me.chorus_feedback.Margin = New System.Windows.Forms.Padding(0)
        Me.chorus_feedback.Maximum = 99
        Me.chorus_feedback.Minimum = -99
        Me.chorus_feedback.Name = "chorus_feedback"
        Me.chorus_feedback.Size = New System.Drawing.Size(73, 20)
        Me.chorus_feedback.SmallChange = 10
        Me.chorus_feedback.TabIndex = 14
        Me.chorus_feedback.TickFrequency = 20
        Me.chorus_feedback.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(3, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 12)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "WetDry 50%"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chorus_freq
        '
        Me.chorus_freq.AutoSize = False
        Me.chorus_freq.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chorus_freq.LargeChange = 1
        Me.chorus_freq.Location = New System.Drawing.Point(3, 139)
        Me.chorus_freq.Margin = New System.Windows.Forms.Padding(0)
        Me.chorus_freq.Name = "chorus_freq"
        Me.chorus_freq.Size = New System.Drawing.Size(73, 20)
        Me.chorus_freq.TabIndex = 15
        Me.chorus_freq.TickStyle = System.Windows.Forms.TickStyle.None
        Me.chorus_freq.Value = 5
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(3, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Feedback 0%"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(3, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 12)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Frequency 5"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chorus_delay
        '
        Me.chorus_delay.AutoSize = False
        Me.chorus_delay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chorus_delay.LargeChange = 1
        Me.chorus_delay.Location = New System.Drawing.Point(3, 23)
        Me.chorus_delay.Margin = New System.Windows.Forms.Padding(0)
        Me.chorus_delay.Maximum = 20
        Me.chorus_delay.Name = "chorus_delay"
        Me.chorus_delay.Size = New System.Drawing.Size(73, 20)
        Me.chorus_delay.TabIndex = 10
        Me.chorus_delay.TickStyle = System.Windows.Forms.TickStyle.None
        Me.chorus_delay.Value = 4
        '
        'chorus_depth
        '
        Me.chorus_depth.AutoSize = False
        Me.chorus_depth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chorus_depth.LargeChange = 10
        Me.chorus_depth.Location = New System.Drawing.Point(3, 111)
        Me.chorus_depth.Margin = New System.Windows.Forms.Padding(0)
        Me.chorus_depth.Maximum = 100
        Me.chorus_depth.Name = "chorus_depth"
        Me.chorus_depth.Size = New System.Drawing.Size(73, 20)
        Me.chorus_depth.TabIndex = 11
        Me.chorus_depth.TickFrequency = 10
        Me.chorus_depth.TickStyle = System.Windows.Forms.TickStyle.None
        Me.chorus_depth.Value = 50
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(3, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Delay 4ms"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(3, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 12)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Depth 50%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.flanger_wetdrymix)
        Me.GroupBox5.Controls.Add(Me.flanger_feedback)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.flanger_freq)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.flanger_delay)
        Me.GroupBox5.Controls.Add(Me.flanger_depth)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox5.Location = New System.Drawing.Point(88, -1)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(80, 177)
        Me.GroupBox5.TabIndex = 22
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Flanger"
        '
        'flanger_wetdrymix
        '
        Me.flanger_wetdrymix.AutoSize = False
        Me.flanger_wetdrymix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.flanger_wetdrymix.LargeChange = 10
        Me.flanger_wetdrymix.Location = New System.Drawing.Point(3, 80)
        Me.flanger_wetdrymix.Maximum = 100
        Me.flanger_wetdrymix.Name = "flanger_wetdrymix"
        Me.flanger_wetdrymix.Size = New System.Drawing.Size(73, 20)
        Me.flanger_wetdrymix.TabIndex = 14
        Me.flanger_wetdrymix.TickFrequency = 10
        Me.flanger_wetdrymix.TickStyle = System.Windows.Forms.TickStyle.None
        Me.flanger_wetdrymix.Value = 50
        '
        'flanger_feedback
        '
        Me.flanger_feedback.AutoSize = False
        Me.flanger_feedback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.flanger_feedback.LargeChange = 20
        Me.flanger_feedback.Location = New System.Drawing.Point(3, 51)
        Me.flanger_feedback.Maximum = 99
        Me.flanger_feedback.Minimum = -99
        Me.flanger_feedback.Name = "flanger_feedback"
        Me.flanger_feedback.Size = New System.Drawing.Size(73, 20)
        Me.flanger_feedback.SmallChange = 10
        Me.flanger_feedback.TabIndex = 14
        Me.flanger_feedback.TickFrequency = 20
        Me.flanger_feedback.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "WetDry 50%"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flanger_freq
        '
        Me.flanger_freq.AutoSize = False
        Me.flanger_freq.Cursor = System.Windows.Forms.Cursors.Hand
        Me.flanger_freq.LargeChange = 1
        Me.flanger_freq.Location = New System.Drawing.Point(3, 139)
        Me.flanger_freq.Name = "flanger_freq"
        Me.flanger_freq.Size = New System.Drawing.Size(73, 20)
        Me.flanger_freq.TabIndex = 15
        Me.flanger_freq.TickStyle = System.Windows.Forms.TickStyle.None
        Me.flanger_freq.Value = 5
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(3, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Feedback 0%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(3, 126)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 12)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Frequency 5"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Black
        Me.CheckBox3.ForeColor = System.Drawing.Color.White
        Me.CheckBox3.Location = New System.Drawing.Point(9, 158)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(55, 16)
        Me.CheckBox3.TabIndex = 8
        Me.CheckBox3.Text = "Enable"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'flanger_delay
        '
        Me.flanger_delay.AutoSize = False
        Me.flanger_delay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.flanger_delay.LargeChange = 1
        Me.flanger_delay.Location = New System.Drawing.Point(3, 23)
        Me.flanger_delay.Maximum = 20
        Me.flanger_delay.Name = "flanger_delay"
        Me.flanger_delay.Size = New System.Drawing.Size(73, 20)
        Me.flanger_delay.TabIndex = 10
        Me.flanger_delay.TickStyle = System.Windows.Forms.TickStyle.None
        Me.flanger_delay.Value = 4
        '
        'flanger_depth
        '
        Me.flanger_depth.AutoSize = False
        Me.flanger_depth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.flanger_depth.LargeChange = 10
        Me.flanger_depth.Location = New System.Drawing.Point(3, 111)
        Me.flanger_depth.Maximum = 100
        Me.flanger_depth.Name = "flanger_depth"
        Me.flanger_depth.Size = New System.Drawing.Size(73, 20)
        Me.flanger_depth.TabIndex = 11
        Me.flanger_depth.TickFrequency = 10
        Me.flanger_depth.TickStyle = System.Windows.Forms.TickStyle.None
        Me.flanger_depth.Value = 50
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Black
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(3, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 12)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Delay 4ms"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(3, 99)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 12)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Depth 50%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBox2)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.reverb_mix)
        Me.GroupBox6.Controls.Add(Me.reverb_delay)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox6.Location = New System.Drawing.Point(5, 85)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(79, 91)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Reverb"
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Black
        Me.CheckBox2.ForeColor = System.Drawing.Color.White
        Me.CheckBox2.Location = New System.Drawing.Point(9, 71)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(55, 16)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "Enable"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Mix -10db"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 12)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Delay 1000ms"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'reverb_mix
        '
        Me.reverb_mix.AutoSize = False
        Me.reverb_mix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.reverb_mix.LargeChange = 1
        Me.reverb_mix.Location = New System.Drawing.Point(3, 54)
        Me.reverb_mix.Maximum = 0
        Me.reverb_mix.Minimum = -20
        Me.reverb_mix.Name = "reverb_mix"
        Me.reverb_mix.Size = New System.Drawing.Size(73, 20)
        Me.reverb_mix.TabIndex = 17
        Me.reverb_mix.TickStyle = System.Windows.Forms.TickStyle.None
        Me.reverb_mix.Value = -10
        '
        'reverb_delay
        '
        Me.reverb_delay.AutoSize = False
        Me.reverb_delay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.reverb_delay.LargeChange = 100
        Me.reverb_delay.Location = New System.Drawing.Point(3, 25)
        Me.reverb_delay.Maximum = 3000
        Me.reverb_delay.Minimum = 1
        Me.reverb_delay.Name = "reverb_delay"
        Me.reverb_delay.Size = New System.Drawing.Size(73, 20)
        Me.reverb_delay.SmallChange = 10
        Me.reverb_delay.TabIndex = 15
        Me.reverb_delay.TickFrequency = 200
        Me.reverb_delay.TickStyle = System.Windows.Forms.TickStyle.None
        Me.reverb_delay.Value = 1000
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CheckBox1)
        Me.GroupBox7.Controls.Add(Me.echo_delay)
        Me.GroupBox7.Controls.Add(Me.echo_wetdrymix)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox7.Location = New System.Drawing.Point(5, -1)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox7.Size = New System.Drawing.Size(79, 86)
        Me.GroupBox7.TabIndex = 21
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Echo"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Black
        Me.CheckBox1.ForeColor = System.Drawing.Color.White
        Me.CheckBox1.Location = New System.Drawing.Point(9, 67)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(55, 16)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Enable"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'echo_delay
        '
        Me.echo_delay.AutoSize = False
        Me.echo_delay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.echo_delay.LargeChange = 100
        Me.echo_delay.Location = New System.Drawing.Point(3, 23)
        Me.echo_delay.Maximum = 2000
        Me.echo_delay.Minimum = 1
        Me.echo_delay.Name = "echo_delay"
        Me.echo_delay.Size = New System.Drawing.Size(73, 20)
        Me.echo_delay.SmallChange = 10
        Me.echo_delay.TabIndex = 10
        Me.echo_delay.TickFrequency = 100
        Me.echo_delay.TickStyle = System.Windows.Forms.TickStyle.None
        Me.echo_delay.Value = 150
        '
        'echo_wetdrymix
        '
        Me.echo_wetdrymix.AutoSize = False
        Me.echo_wetdrymix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.echo_wetdrymix.LargeChange = 10
        Me.echo_wetdrymix.Location = New System.Drawing.Point(3, 51)
        Me.echo_wetdrymix.Maximum = 100
        Me.echo_wetdrymix.Name = "echo_wetdrymix"
        Me.echo_wetdrymix.Size = New System.Drawing.Size(73, 20)
        Me.echo_wetdrymix.TabIndex = 11
        Me.echo_wetdrymix.TickFrequency = 10
        Me.echo_wetdrymix.TickStyle = System.Windows.Forms.TickStyle.None
        Me.echo_wetdrymix.Value = 50
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Delay 150ms"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "WetDry 50%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tempo_trackbar)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox1.Location = New System.Drawing.Point(5, 176)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(79, 37)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tempo"
        '
        'tempo_trackbar
        '
        Me.tempo_trackbar.AutoSize = False
        Me.tempo_trackbar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tempo_trackbar.LargeChange = 10
        Me.tempo_trackbar.Location = New System.Drawing.Point(3, 13)
        Me.tempo_trackbar.Maximum = 60
        Me.tempo_trackbar.Minimum = -60
        Me.tempo_trackbar.Name = "tempo_trackbar"
        Me.tempo_trackbar.Size = New System.Drawing.Size(73, 20)
        Me.tempo_trackbar.SmallChange = 5
        Me.tempo_trackbar.TabIndex = 0
        Me.tempo_trackbar.TickFrequency = 10
        Me.tempo_trackbar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(211, 196)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 19)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Reset"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.ForeColor = System.Drawing.Color.White
        Me.CheckBox5.Location = New System.Drawing.Point(5, 12)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "Fade Out on Pause"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Orange
        Me.Label15.Location = New System.Drawing.Point(2, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(250, 15)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "MP3 Recorder"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBox6
        '
        Me.CheckBox6.ForeColor = System.Drawing.Color.White
        Me.CheckBox6.Location = New System.Drawing.Point(5, 28)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "Fade In on Resume"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(9, 109)
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(99, 20)
        Me.TrackBar1.TabIndex = 7
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar1.Value = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.CheckBox6)
        Me.GroupBox2.Controls.Add(Me.CheckBox7)
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox2.Location = New System.Drawing.Point(132, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 132)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pause"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(20, 72)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Pause"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.ForeColor = System.Drawing.Color.White
        Me.CheckBox7.Location = New System.Drawing.Point(5, 43)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(110, 36)
        Me.CheckBox7.TabIndex = 13
        Me.CheckBox7.Text = "Start track playing when resuming"
        Me.CheckBox7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(4, 97)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Pause/Resm fade time"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBox8
        '
        Me.CheckBox8.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.ForeColor = System.Drawing.Color.White
        Me.CheckBox8.Location = New System.Drawing.Point(6, 43)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(110, 36)
        Me.CheckBox8.TabIndex = 12
        Me.CheckBox8.Text = "Start track playing when recording"
        Me.CheckBox8.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox9)
        Me.GroupBox8.Controls.Add(Me.Button3)
        Me.GroupBox8.Controls.Add(Me.CheckBox8)
        Me.GroupBox8.Controls.Add(Me.CheckBox10)
        Me.GroupBox8.Controls.Add(Me.TrackBar2)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox8.Location = New System.Drawing.Point(5, 34)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(120, 132)
        Me.GroupBox8.TabIndex = 26
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Record"
        '
        'CheckBox9
        '
        Me.CheckBox9.ForeColor = System.Drawing.Color.White
        Me.CheckBox9.Location = New System.Drawing.Point(6, 12)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox9.TabIndex = 2
        Me.CheckBox9.Text = "Fade In on Start"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(21, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 23)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Record"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.ForeColor = System.Drawing.Color.White
        Me.CheckBox10.Location = New System.Drawing.Point(6, 28)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox10.TabIndex = 3
        Me.CheckBox10.Text = "Fade Out on Stop"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'TrackBar2
        '
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar2.LargeChange = 1
        Me.TrackBar2.Location = New System.Drawing.Point(9, 109)
        Me.TrackBar2.Minimum = 1
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(99, 20)
        Me.TrackBar2.TabIndex = 9
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar2.Value = 3
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(4, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Start/Stop fade time"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'EQ1
        '
        Me.EQ1.AutoSize = False
        Me.EQ1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ1.LargeChange = 1
        Me.EQ1.Location = New System.Drawing.Point(17, 30)
        Me.EQ1.Minimum = -10
        Me.EQ1.Name = "EQ1"
        Me.EQ1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ1.Size = New System.Drawing.Size(21, 70)
        Me.EQ1.TabIndex = 52
        Me.EQ1.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ1, "80Hz")
        '
        'EQ2
        '
        Me.EQ2.AutoSize = False
        Me.EQ2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ2.LargeChange = 1
        Me.EQ2.Location = New System.Drawing.Point(38, 30)
        Me.EQ2.Minimum = -10
        Me.EQ2.Name = "EQ2"
        Me.EQ2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ2.Size = New System.Drawing.Size(21, 70)
        Me.EQ2.TabIndex = 51
        Me.EQ2.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ2, "160Hz")
        '
        'EQ3
        '
        Me.EQ3.AutoSize = False
        Me.EQ3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ3.LargeChange = 1
        Me.EQ3.Location = New System.Drawing.Point(59, 30)
        Me.EQ3.Minimum = -10
        Me.EQ3.Name = "EQ3"
        Me.EQ3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ3.Size = New System.Drawing.Size(21, 70)
        Me.EQ3.TabIndex = 50
        Me.EQ3.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ3, "250Hz")
        '
        'EQ4
        '
        Me.EQ4.AutoSize = False
        Me.EQ4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ4.LargeChange = 1
        Me.EQ4.Location = New System.Drawing.Point(80, 30)
        Me.EQ4.Minimum = -10
        Me.EQ4.Name = "EQ4"
        Me.EQ4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ4.Size = New System.Drawing.Size(21, 70)
        Me.EQ4.TabIndex = 49
        Me.EQ4.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ4, "500Hz")
        '
        'EQ5
        '
        Me.EQ5.AutoSize = False
        Me.EQ5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ5.LargeChange = 1
        Me.EQ5.Location = New System.Drawing.Point(101, 30)
        Me.EQ5.Minimum = -10
        Me.EQ5.Name = "EQ5"
        Me.EQ5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ5.Size = New System.Drawing.Size(21, 70)
        Me.EQ5.TabIndex = 48
        Me.EQ5.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ5, "1KHz")
        '
        'EQ6
        '
        Me.EQ6.AutoSize = False
        Me.EQ6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ6.LargeChange = 1
        Me.EQ6.Location = New System.Drawing.Point(122, 30)
        Me.EQ6.Minimum = -10
        Me.EQ6.Name = "EQ6"
        Me.EQ6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ6.Size = New System.Drawing.Size(21, 70)
        Me.EQ6.TabIndex = 47
        Me.EQ6.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ6, "2KHz")
        '
        'EQ7
        '
        Me.EQ7.AutoSize = False
        Me.EQ7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ7.LargeChange = 1
        Me.EQ7.Location = New System.Drawing.Point(143, 30)
        Me.EQ7.Minimum = -10
        Me.EQ7.Name = "EQ7"
        Me.EQ7.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ7.Size = New System.Drawing.Size(21, 70)
        Me.EQ7.TabIndex = 46
        Me.EQ7.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ7, "4KHz")
        '
        'EQ8
        '
        Me.EQ8.AutoSize = False
        Me.EQ8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ8.LargeChange = 1
        Me.EQ8.Location = New System.Drawing.Point(164, 30)
        Me.EQ8.Minimum = -10
        Me.EQ8.Name = "EQ8"
        Me.EQ8.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ8.Size = New System.Drawing.Size(21, 70)
        Me.EQ8.TabIndex = 45
        Me.EQ8.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ8, "6KHz")
        '
        'EQ9
        '
        Me.EQ9.AutoSize = False
        Me.EQ9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ9.LargeChange = 1
        Me.EQ9.Location = New System.Drawing.Point(185, 30)
        Me.EQ9.Minimum = -10
        Me.EQ9.Name = "EQ9"
        Me.EQ9.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ9.Size = New System.Drawing.Size(21, 70)
        Me.EQ9.TabIndex = 44
        Me.EQ9.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ9, "8KHz")
        '
        'EQ10
        '
        Me.EQ10.AutoSize = False
        Me.EQ10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EQ10.LargeChange = 1
        Me.EQ10.Location = New System.Drawing.Point(206, 30)
        Me.EQ10.Minimum = -10
        Me.EQ10.Name = "EQ10"
        Me.EQ10.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.EQ10.Size = New System.Drawing.Size(21, 70)
        Me.EQ10.TabIndex = 43
        Me.EQ10.TickFrequency = 5
        Me.ToolTip1.SetToolTip(Me.EQ10, "16KHz")
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.White
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.Black
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.ItemHeight = 9
        Me.ComboBox1.Items.AddRange(New Object() {"Classical", "Dance", "Pop", "Rock", "Speech"})
        Me.ComboBox1.Location = New System.Drawing.Point(120, 100)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(55, 17)
        Me.ComboBox1.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "Presets")
        '
        'phasereffectcombo
        '
        Me.phasereffectcombo.BackColor = System.Drawing.Color.White
        Me.phasereffectcombo.DisplayMember = "Default"
        Me.phasereffectcombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.phasereffectcombo.DropDownWidth = 130
        Me.phasereffectcombo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.phasereffectcombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.phasereffectcombo.ForeColor = System.Drawing.Color.Black
        Me.phasereffectcombo.FormattingEnabled = True
        Me.phasereffectcombo.Items.AddRange(New Object() {"Default", "Basic", "Fast", "Invert Feedback", "Medium", "Shift", "Feedback", "Slow Invert Shift Feedback", "Tremolo Wah"})
        Me.phasereffectcombo.Location = New System.Drawing.Point(19, 14)
        Me.phasereffectcombo.Margin = New System.Windows.Forms.Padding(0)
        Me.phasereffectcombo.MaxDropDownItems = 9
        Me.phasereffectcombo.Name = "phasereffectcombo"
        Me.phasereffectcombo.Size = New System.Drawing.Size(56, 17)
        Me.phasereffectcombo.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.phasereffectcombo, "Phaser effects")
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Orange
        Me.ProgressBar1.Location = New System.Drawing.Point(5, 23)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(247, 10)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 28
        Me.ProgressBar1.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(256, 516)
        Me.TableLayoutPanel1.TabIndex = 29
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.Button17)
        Me.Panel1.Controls.Add(Me.Button16)
        Me.Panel1.Controls.Add(Me.Button15)
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 215)
        Me.Panel1.TabIndex = 0
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.White
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(211, 177)
        Me.Button17.Margin = New System.Windows.Forms.Padding(0)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(41, 19)
        Me.Button17.TabIndex = 27
        Me.Button17.Text = "Loop"
        Me.Button17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.White
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(171, 196)
        Me.Button16.Margin = New System.Windows.Forms.Padding(0)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(41, 19)
        Me.Button16.TabIndex = 26
        Me.Button16.Text = "Piano"
        Me.Button16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.White
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(171, 177)
        Me.Button15.Margin = New System.Windows.Forms.Padding(0)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(41, 19)
        Me.Button15.TabIndex = 25
        Me.Button15.Text = "Drums"
        Me.Button15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button15.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.phasereffectcombo)
        Me.GroupBox9.Controls.Add(Me.CheckBox12)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox9.Location = New System.Drawing.Point(89, 176)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(79, 37)
        Me.GroupBox9.TabIndex = 24
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Phaser"
        '
        'CheckBox12
        '
        Me.CheckBox12.BackColor = System.Drawing.Color.Black
        Me.CheckBox12.ForeColor = System.Drawing.Color.White
        Me.CheckBox12.Location = New System.Drawing.Point(3, 15)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox12.TabIndex = 18
        Me.CheckBox12.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Controls.Add(Me.GroupBox8)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 215)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(256, 169)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Location = New System.Drawing.Point(0, 384)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(256, 132)
        Me.Panel3.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBox1)
        Me.GroupBox3.Controls.Add(Me.CheckBox11)
        Me.GroupBox3.Controls.Add(Me.Button14)
        Me.GroupBox3.Controls.Add(Me.EQ1)
        Me.GroupBox3.Controls.Add(Me.EQ2)
        Me.GroupBox3.Controls.Add(Me.EQ3)
        Me.GroupBox3.Controls.Add(Me.EQ4)
        Me.GroupBox3.Controls.Add(Me.EQ5)
        Me.GroupBox3.Controls.Add(Me.EQ6)
        Me.GroupBox3.Controls.Add(Me.EQ7)
        Me.GroupBox3.Controls.Add(Me.EQ8)
        Me.GroupBox3.Controls.Add(Me.EQ9)
        Me.GroupBox3.Controls.Add(Me.EQ10)
        Me.GroupBox3.Controls.Add(Me.Button11)
        Me.GroupBox3.Controls.Add(Me.Button10)
        Me.GroupBox3.Controls.Add(Me.Button9)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.Button13)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Button12)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.LimeGreen
        Me.GroupBox3.Location = New System.Drawing.Point(5, -2)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(248, 124)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Equalizer"
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.ForeColor = System.Drawing.Color.White
        Me.CheckBox11.Location = New System.Drawing.Point(7, 101)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(52, 16)
        Me.CheckBox11.TabIndex = 53
        Me.CheckBox11.Text = "Enable"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.White
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(178, 98)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(54, 20)
        Me.Button14.TabIndex = 54
        Me.Button14.Text = "Reset"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Gainsboro
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(207, 16)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(16, 16)
        Me.Button11.TabIndex = 42
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Gainsboro
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(186, 16)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(16, 16)
        Me.Button10.TabIndex = 41
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Gainsboro
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(165, 16)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(16, 16)
        Me.Button9.TabIndex = 40
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Gainsboro
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(144, 16)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(16, 16)
        Me.Button8.TabIndex = 39
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Gainsboro
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.Location = New System.Drawing.Point(18, 16)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(16, 16)
        Me.Button13.TabIndex = 33
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Gainsboro
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(123, 16)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(16, 16)
        Me.Button7.TabIndex = 38
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Gainsboro
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button12.ForeColor = System.Drawing.Color.White
        Me.Button12.Location = New System.Drawing.Point(39, 16)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(16, 16)
        Me.Button12.TabIndex = 34
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Gainsboro
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Location = New System.Drawing.Point(102, 16)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(16, 16)
        Me.Button6.TabIndex = 37
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gainsboro
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(81, 16)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(16, 16)
        Me.Button5.TabIndex = 36
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(60, 16)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(16, 16)
        Me.Button4.TabIndex = 35
        Me.Button4.UseVisualStyleBackColor = False
        '
        'FlashTimer
        '
        Me.FlashTimer.Interval = 300
        '
        'Sound
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(256, 512)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Sound"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Sound"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.chorus_wetdrymix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chorus_feedback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chorus_freq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chorus_delay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chorus_depth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.flanger_wetdrymix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flanger_feedback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flanger_freq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flanger_delay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flanger_depth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.reverb_mix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reverb_delay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.echo_delay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.echo_wetdrymix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.tempo_trackbar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EQ10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

        AddHandler Me.KeyDown, AddressOf Me.Sound_KeyDown
        AddHandler Me.KeyPress, AddressOf Me.Sound_KeyPress
        AddHandler Me.Load, AddressOf Me.Sound_Load
        AddHandler Me.tempo_trackbar.ValueChanged, AddressOf Me.tempo_trackbar_ValueChanged
        AddHandler Me.Button3.Click, AddressOf Me.Button3_Click
        AddHandler Me.Button2.Click, AddressOf Me.Button2_Click
        AddHandler Me.TrackBar2.ValueChanged, AddressOf Me.TrackBar2_ValueChanged
        AddHandler Me.TrackBar1.ValueChanged, AddressOf Me.TrackBar1_ValueChanged
        AddHandler Me.Timer1.Tick, AddressOf Me.Timer1_Tick
        AddHandler Me.Button13.Click, AddressOf Me.Button13_Click
        AddHandler Me.Button12.Click, AddressOf Me.Button12_Click
        AddHandler Me.Button4.Click, AddressOf Me.Button4_Click
        AddHandler Me.Button5.Click, AddressOf Me.Button5_Click
        AddHandler Me.Button6.Click, AddressOf Me.Button6_Click
        AddHandler Me.Button7.Click, AddressOf Me.Button7_Click
        AddHandler Me.Button8.Click, AddressOf Me.Button8_Click
        AddHandler Me.Button9.Click, AddressOf Me.Button9_Click
        AddHandler Me.Button10.Click, AddressOf Me.Button10_Click
        AddHandler Me.Button11.Click, AddressOf Me.Button11_Click
        AddHandler Me.FlashTimer.Tick, AddressOf Me.FlashTimer_Tick
        AddHandler Me.EQ10.Scroll, AddressOf Me.EQ10_Scroll
        AddHandler Me.EQ9.Scroll, AddressOf Me.EQ9_Scroll
        AddHandler Me.EQ8.Scroll, AddressOf Me.EQ8_Scroll
        AddHandler Me.EQ7.Scroll, AddressOf Me.EQ7_Scroll
        AddHandler Me.EQ6.Scroll, AddressOf Me.EQ6_Scroll
        AddHandler Me.EQ5.Scroll, AddressOf Me.EQ5_Scroll
        AddHandler Me.EQ4.Scroll, AddressOf Me.EQ4_Scroll
        AddHandler Me.EQ3.Scroll, AddressOf Me.EQ3_Scroll
        AddHandler Me.EQ2.Scroll, AddressOf Me.EQ2_Scroll
        AddHandler Me.EQ1.Scroll, AddressOf Me.EQ1_Scroll
        AddHandler Me.Button14.Click, AddressOf Me.Button14_Click
        AddHandler Me.CheckBox11.CheckedChanged, AddressOf Me.CheckBox11_CheckedChanged
        AddHandler Me.CheckBox1.CheckedChanged, AddressOf Me.CheckBox1_CheckedChanged
        AddHandler Me.CheckBox2.CheckedChanged, AddressOf Me.CheckBox2_CheckedChanged
        AddHandler Me.CheckBox3.CheckedChanged, AddressOf Me.CheckBox3_CheckedChanged
        AddHandler Me.CheckBox4.CheckedChanged, AddressOf Me.CheckBox4_CheckedChanged
        AddHandler Me.CheckBox12.CheckedChanged, AddressOf Me.CheckBox12_CheckedChanged
        AddHandler Me.phasereffectcombo.SelectedIndexChanged, AddressOf Me.phasereffectcombo_SelectedIndexChanged
        AddHandler Me.echo_delay.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.echo_wetdrymix.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.reverb_delay.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.reverb_mix.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.chorus_delay.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.chorus_depth.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.chorus_feedback.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.chorus_freq.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.chorus_wetdrymix.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.flanger_wetdrymix.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.flanger_feedback.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.flanger_freq.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.flanger_delay.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
        AddHandler Me.flanger_depth.ValueChanged, AddressOf Me.EffectTrackbar_ValueChanged
    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chorus_wetdrymix As System.Windows.Forms.TrackBar
    Friend WithEvents chorus_feedback As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chorus_freq As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chorus_delay As System.Windows.Forms.TrackBar
    Friend WithEvents chorus_depth As System.Windows.Forms.TrackBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents flanger_wetdrymix As System.Windows.Forms.TrackBar
    Friend WithEvents flanger_feedback As System.Windows.Forms.TrackBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents flanger_freq As System.Windows.Forms.TrackBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents flanger_delay As System.Windows.Forms.TrackBar
    Friend WithEvents flanger_depth As System.Windows.Forms.TrackBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents reverb_mix As System.Windows.Forms.TrackBar
    Friend WithEvents reverb_delay As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents echo_delay As System.Windows.Forms.TrackBar
    Friend WithEvents echo_wetdrymix As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
