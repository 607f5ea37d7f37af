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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.FullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KaraokeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AutoScrollToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LearnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LyricsFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BiographyFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BioToolStripButtonGet = New System.Windows.Forms.ToolStripButton
        Me.BioToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.ScrollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LyricsSelectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.SplitterDistance = 260
        Me.SplitContainer1.Panel1.Controls.Add(Me.RichTextBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RichTextBox2)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.HideSelection = False
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label16.Height = 18
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripLabel1, Me.ToolStripDropDownButton1, Me.BioToolStripButtonGet, Me.BioToolStripLabel})
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Image = Global.mp3player.My.Resources.Resources.get_lyrics
        Me.ToolStripButton1.Text = "Lyrics"
        Me.ToolStripButton1.ToolTipText = "Show the lyrics of the playing track"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "Options"
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FullScreenToolStripMenuItem, Me.KaraokeToolStripMenuItem, Me.AutoScrollToolStripMenuItem, Me.LearnToolStripMenuItem, Me.LyricsFontToolStripMenuItem, Me.BiographyFontToolStripMenuItem})
        '
        'FullScreenToolStripMenuItem
        '
        Me.FullScreenToolStripMenuItem.Name = "FullScreenToolStripMenuItem"
        Me.FullScreenToolStripMenuItem.CheckOnClick = True
        Me.FullScreenToolStripMenuItem.Text = "Full Screen"
        '
        'KaraokeToolStripMenuItem
        '
        Me.KaraokeToolStripMenuItem.Name = "KaraokeToolStripMenuItem"
        Me.KaraokeToolStripMenuItem.Text = "Karaoke"
        '
        'AutoScrollToolStripMenuItem
        '
        Me.AutoScrollToolStripMenuItem.Name = "AutoScrollToolStripMenuItem"
        Me.AutoScrollToolStripMenuItem.Text = "Auto Scroll"
        '
        'LearnToolStripMenuItem
        '
        Me.LearnToolStripMenuItem.Name = "LearnToolStripMenuItem"
        Me.LearnToolStripMenuItem.CheckOnClick = True
        Me.LearnToolStripMenuItem.Text = "Learn"
        '
        'LyricsFontToolStripMenuItem
        '
        Me.LyricsFontToolStripMenuItem.Name = "LyricsFontToolStripMenuItem"
        Me.LyricsFontToolStripMenuItem.Text = "Lyrics font"
        '
        'BiographyFontToolStripMenuItem
        '
        Me.BiographyFontToolStripMenuItem.Name = "BiographyFontToolStripMenuItem"
        Me.BiographyFontToolStripMenuItem.Text = "Biography font"
        '
        'BioToolStripButtonGet
        '
        Me.BioToolStripButtonGet.Name = "BioToolStripButtonGet"
        Me.BioToolStripButtonGet.Text = "Biography"
        Me.BioToolStripButtonGet.ToolTipText = "Show the biography of the playing track"
        '
        'BioToolStripLabel
        '
        Me.BioToolStripLabel.Name = "BioToolStripLabel"
        '
        'LyricsSelectTimer
        '
        Me.LyricsSelectTimer.Interval = 100
        '
        'Form2
        '
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lyrics and Biography"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FullScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KaraokeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoScrollToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LearnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LyricsFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BiographyFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BioToolStripButtonGet As System.Windows.Forms.ToolStripButton
    Friend WithEvents BioToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ScrollTimer As System.Windows.Forms.Timer
    Friend WithEvents LyricsSelectTimer As System.Windows.Forms.Timer
End Class
