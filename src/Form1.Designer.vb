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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MP3TagEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MP3TagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalyseBPMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LyricsBiographyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayListsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnCheckAllTracksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectFirstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectLastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteTracToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenContainingFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DragTracksWithinPlaylistToChangeTheOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTracksByCheckingThemInTheLibraryAndPressingThePlaylistAddIconAboveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenamePlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosePlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MusicDataSet = New mp3player.musicDataSet()
        Me.Table1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Table2BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Table1TableAdapter = New mp3player.musicDataSetTableAdapters.Table1TableAdapter()
        Me.Table2TableAdapter = New mp3player.musicDataSetTableAdapters.Table2TableAdapter()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SeqDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.playlistorder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.playlist = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ArtistDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GenreDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlbumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.YearDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MysizeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.filedatetime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastplayedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tracklength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vbr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bitrate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.samplerate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bpm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mpegtype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.protection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FilenameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.filepath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lyrics = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.karaoke = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cover = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.karaoketimes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlaylistGrid = New System.Windows.Forms.DataGridView()
        Me.Artist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sortorder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PlayListToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.playtimelabel = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.VersionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.tTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlaylistGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table2BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripButton2, Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripButton18, Me.ToolStripComboBox1, Me.ToolStripSeparator2, Me.ToolStripButton7, Me.ToolStripButton13, Me.ToolStripButton10, Me.ToolStripButton5, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton25, Me.ToolStripButton20, Me.ToolStripButton19, Me.ToolStripButton22, Me.ToolStripButton23, Me.ToolStripButton11, Me.ToolStripButton24, Me.ToolStripButton21, Me.ToolStripButton12, Me.ToolStripButton15})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = Global.mp3player.My.Resources.Resources.mp_play
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Play"
        Me.ToolStripButton3.ToolTipText = "Play Start/Stop/Resume (shortcut s)"
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = Global.mp3player.My.Resources.Resources.mp_pause
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Pause"
        Me.ToolStripButton6.ToolTipText = "Pause (shortcut a)"
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = Global.mp3player.My.Resources.Resources.mp_prev
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Previous"
        Me.ToolStripButton4.ToolTipText = "Previous track (shortcut p)"
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = Global.mp3player.My.Resources.Resources.mp_next
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Next"
        Me.ToolStripButton2.ToolTipText = "Next track (shortcut n)"
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.mp3player.My.Resources.Resources.scan
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Scan"
        Me.ToolStripButton1.ToolTipText = "Scan the music folder for new tracks"
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton18.Image = Global.mp3player.My.Resources.Resources.restore_lyrics
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Text = "Refresh"
        Me.ToolStripButton18.ToolTipText = "Refresh the library"
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = Global.mp3player.My.Resources.Resources.random
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Shuffle"
        Me.ToolStripButton7.ToolTipText = "Shuffle the library"
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = Global.mp3player.My.Resources.Resources.checked
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Text = "Uncheck all"
        Me.ToolStripButton13.ToolTipText = "Uncheck all tracks"
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = Global.mp3player.My.Resources.Resources.cancelsearch
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Remove"
        Me.ToolStripButton10.ToolTipText = "Remove the selected tracks"
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = Global.mp3player.My.Resources.Resources.search
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Find"
        Me.ToolStripButton5.ToolTipText = "Find tracks"
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = Global.mp3player.My.Resources.Resources.edittag
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Tag edit"
        Me.ToolStripButton8.ToolTipText = "Edit the tags of the selected tracks"
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = Global.mp3player.My.Resources.Resources.editfile
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Tag edit file"
        Me.ToolStripButton9.ToolTipText = "Edit the tags of the selected track"
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton25.Image = Global.mp3player.My.Resources.Resources.albumcover
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Text = "Album art"
        Me.ToolStripButton25.ToolTipText = "Album cover art"
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton20.Image = Global.mp3player.My.Resources.Resources.bpm2
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Text = "BPM"
        Me.ToolStripButton20.ToolTipText = "Beats per minute"
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton19.Image = Global.mp3player.My.Resources.Resources.get_lyrics
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Text = "Lyrics"
        Me.ToolStripButton19.ToolTipText = "Lyrics and biography (shortcut l)"
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton22.Image = Global.mp3player.My.Resources.Resources.effects
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Text = "Visualisation"
        Me.ToolStripButton22.ToolTipText = "Visualisation window (shortcut v)"
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton23.Image = Global.mp3player.My.Resources.Resources.music
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.Text = "Sound"
        Me.ToolStripButton23.ToolTipText = "Equaliser, effects and recording (shortcut e)"
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = Global.mp3player.My.Resources.Resources.playlists
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "Playlists"
        Me.ToolStripButton11.ToolTipText = "Playlists"
        Me.ToolStripButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton24.Image = Global.mp3player.My.Resources.Resources.encode
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.Text = "Converter"
        Me.ToolStripButton24.ToolTipText = "Converter"
        Me.ToolStripButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton21.Image = Global.mp3player.My.Resources.Resources.mini
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Text = "Mini"
        Me.ToolStripButton21.ToolTipText = "Mini mode (shortcut m)"
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = Global.mp3player.My.Resources.Resources.config
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Options"
        Me.ToolStripButton12.ToolTipText = "Options"
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = Global.mp3player.My.Resources.Resources.help
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Text = "Help"
        Me.ToolStripButton15.ToolTipText = "Help (F1)"
        Me.ToolStripLabel1.AutoSize = True
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "0 of 0"
        Me.ToolStripComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"Play Once", "Play Next", "Play Checked", "Repeat"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.ToolTipText = "Play mode at the end of a track"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.ToolTipText = "Click to change the track time display"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayToolStripMenuItem, Me.PauseToolStripMenuItem, Me.NextToolStripMenuItem, Me.PreviousToolStripMenuItem, Me.ToolStripSeparator4, Me.MP3TagEditToolStripMenuItem, Me.MP3TagToolStripMenuItem, Me.AnalyseBPMToolStripMenuItem, Me.ToolStripMenuItem3, Me.LyricsBiographyToolStripMenuItem, Me.EffectsToolStripMenuItem, Me.PlayListsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.FindTrackToolStripMenuItem, Me.CheckTrackToolStripMenuItem, Me.UnCheckAllTracksToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.SelectFirstToolStripMenuItem, Me.SelectLastToolStripMenuItem, Me.DeleteTracToolStripMenuItem, Me.ToolStripSeparator3, Me.PrintToolStripMenuItem, Me.ExcelToolStripMenuItem, Me.OpenContainingFolderToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Text = "Play"
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Text = "Pause / Resume"
        Me.NextToolStripMenuItem.Name = "NextToolStripMenuItem"
        Me.NextToolStripMenuItem.Text = "Next"
        Me.PreviousToolStripMenuItem.Name = "PreviousToolStripMenuItem"
        Me.PreviousToolStripMenuItem.Text = "Previous"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.MP3TagEditToolStripMenuItem.Name = "MP3TagEditToolStripMenuItem"
        Me.MP3TagEditToolStripMenuItem.Text = "Edit tags"
        Me.MP3TagToolStripMenuItem.Name = "MP3TagToolStripMenuItem"
        Me.MP3TagToolStripMenuItem.Text = "Edit tag of file"
        Me.AnalyseBPMToolStripMenuItem.Name = "AnalyseBPMToolStripMenuItem"
        Me.AnalyseBPMToolStripMenuItem.Text = "Analyse BPM"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Sample loop"
        Me.LyricsBiographyToolStripMenuItem.Name = "LyricsBiographyToolStripMenuItem"
        Me.LyricsBiographyToolStripMenuItem.Text = "Lyrics / Biography"
        Me.EffectsToolStripMenuItem.Name = "EffectsToolStripMenuItem"
        Me.EffectsToolStripMenuItem.Text = "Effects"
        Me.PlayListsToolStripMenuItem.Name = "PlayListsToolStripMenuItem"
        Me.PlayListsToolStripMenuItem.Text = "Playlists"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Converter"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Options"
        Me.FindTrackToolStripMenuItem.Name = "FindTrackToolStripMenuItem"
        Me.FindTrackToolStripMenuItem.Text = "Find track"
        Me.CheckTrackToolStripMenuItem.Name = "CheckTrackToolStripMenuItem"
        Me.CheckTrackToolStripMenuItem.Text = "Check selected tracks"
        Me.UnCheckAllTracksToolStripMenuItem.Name = "UnCheckAllTracksToolStripMenuItem"
        Me.UnCheckAllTracksToolStripMenuItem.Text = "Uncheck all tracks"
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Text = "Select all"
        Me.SelectFirstToolStripMenuItem.Name = "SelectFirstToolStripMenuItem"
        Me.SelectFirstToolStripMenuItem.Text = "Select first"
        Me.SelectLastToolStripMenuItem.Name = "SelectLastToolStripMenuItem"
        Me.SelectLastToolStripMenuItem.Text = "Select last"
        Me.DeleteTracToolStripMenuItem.Name = "DeleteTracToolStripMenuItem"
        Me.DeleteTracToolStripMenuItem.Text = "Remove tracks"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Text = "Print library"
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Text = "Export to CSV"
        Me.OpenContainingFolderToolStripMenuItem.Name = "OpenContainingFolderToolStripMenuItem"
        Me.OpenContainingFolderToolStripMenuItem.Text = "Open containing folder"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DragTracksWithinPlaylistToChangeTheOrderToolStripMenuItem, Me.AddTracksByCheckingThemInTheLibraryAndPressingThePlaylistAddIconAboveToolStripMenuItem, Me.ToolStripSeparator5, Me.PrintToolStripMenuItem1, Me.ImportPlaylistToolStripMenuItem, Me.ExportPlaylistToolStripMenuItem, Me.RenamePlaylistToolStripMenuItem, Me.ClosePlaylistToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.DragTracksWithinPlaylistToChangeTheOrderToolStripMenuItem.Name = "DragTracksWithinPlaylistToChangeTheOrderToolStripMenuItem"
        Me.DragTracksWithinPlaylistToChangeTheOrderToolStripMenuItem.Text = "Drag tracks within the playlist to change the order"
        Me.AddTracksByCheckingThemInTheLibraryAndPressingThePlaylistAddIconAboveToolStripMenuItem.Name = "AddTracksByCheckingThemInTheLibraryAndPressingThePlaylistAddIconAboveToolStripMenuItem"
        Me.AddTracksByCheckingThemInTheLibraryAndPressingThePlaylistAddIconAboveToolStripMenuItem.Text = "Add tracks by checking them in the library and pressing the playlist add icon above"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.PrintToolStripMenuItem1.Name = "PrintToolStripMenuItem1"
        Me.PrintToolStripMenuItem1.Text = "Print playlist"
        Me.ImportPlaylistToolStripMenuItem.Name = "ImportPlaylistToolStripMenuItem"
        Me.ImportPlaylistToolStripMenuItem.Text = "Import playlist"
        Me.ExportPlaylistToolStripMenuItem.Name = "ExportPlaylistToolStripMenuItem"
        Me.ExportPlaylistToolStripMenuItem.Text = "Export playlist"
        Me.RenamePlaylistToolStripMenuItem.Name = "RenamePlaylistToolStripMenuItem"
        Me.RenamePlaylistToolStripMenuItem.Text = "Rename playlist"
        Me.ClosePlaylistToolStripMenuItem.Name = "ClosePlaylistToolStripMenuItem"
        Me.ClosePlaylistToolStripMenuItem.Text = "Close playlists"
        '
        'Table1BindingSource
        '
        Me.MusicDataSet.DataSetName = "musicDataSet"
        Me.Table1BindingSource.DataMember = "table1"
        Me.Table1BindingSource.DataSource = Me.MusicDataSet
        Me.Table2BindingSource.DataMember = "table2"
        Me.Table2BindingSource.DataSource = Me.MusicDataSet
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SeqDataGridViewTextBoxColumn, Me.rand, Me.playlistorder, Me.playlist, Me.ArtistDataGridViewTextBoxColumn, Me.TitleDataGridViewTextBoxColumn, Me.GenreDataGridViewTextBoxColumn, Me.AlbumDataGridViewTextBoxColumn, Me.YearDataGridViewTextBoxColumn, Me.MysizeDataGridViewTextBoxColumn, Me.filedatetime, Me.LastplayedDataGridViewTextBoxColumn, Me.tracklength, Me.vbr, Me.bitrate, Me.samplerate, Me.bpm, Me.mpegtype, Me.protection, Me.FilenameDataGridViewTextBoxColumn, Me.comment, Me.filepath, Me.lyrics, Me.bio, Me.karaoke, Me.cover, Me.karaoketimes})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.DataSource = Me.Table1BindingSource
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SeqDataGridViewTextBoxColumn.DataPropertyName = "seq"
        Me.SeqDataGridViewTextBoxColumn.HeaderText = "seq"
        Me.SeqDataGridViewTextBoxColumn.Name = "SeqDataGridViewTextBoxColumn"
        Me.SeqDataGridViewTextBoxColumn.Visible = False
        Me.SeqDataGridViewTextBoxColumn.ReadOnly = True
        Me.rand.DataPropertyName = "rand"
        Me.rand.HeaderText = "rand"
        Me.rand.Name = "rand"
        Me.rand.Visible = False
        Me.rand.ReadOnly = True
        Me.playlistorder.DataPropertyName = "playlistorder"
        Me.playlistorder.HeaderText = "playlistorder"
        Me.playlistorder.Name = "playlistorder"
        Me.playlistorder.Visible = False
        Me.playlistorder.ReadOnly = True
        Me.playlist.DataPropertyName = "check"
        Me.playlist.HeaderText = "Checked"
        Me.playlist.Name = "playlist"
        Me.playlist.Width = 70
        Me.ArtistDataGridViewTextBoxColumn.DataPropertyName = "artist"
        Me.ArtistDataGridViewTextBoxColumn.HeaderText = "Artist"
        Me.ArtistDataGridViewTextBoxColumn.Name = "ArtistDataGridViewTextBoxColumn"
        Me.ArtistDataGridViewTextBoxColumn.ReadOnly = True
        Me.ArtistDataGridViewTextBoxColumn.Width = 175
        Me.TitleDataGridViewTextBoxColumn.DataPropertyName = "title"
        Me.TitleDataGridViewTextBoxColumn.HeaderText = "Title"
        Me.TitleDataGridViewTextBoxColumn.Name = "TitleDataGridViewTextBoxColumn"
        Me.TitleDataGridViewTextBoxColumn.ReadOnly = True
        Me.TitleDataGridViewTextBoxColumn.Width = 175
        Me.GenreDataGridViewTextBoxColumn.DataPropertyName = "genre"
        Me.GenreDataGridViewTextBoxColumn.HeaderText = "Genre"
        Me.GenreDataGridViewTextBoxColumn.Name = "GenreDataGridViewTextBoxColumn"
        Me.GenreDataGridViewTextBoxColumn.ReadOnly = True
        Me.GenreDataGridViewTextBoxColumn.Width = 80
        Me.AlbumDataGridViewTextBoxColumn.DataPropertyName = "album"
        Me.AlbumDataGridViewTextBoxColumn.HeaderText = "Album"
        Me.AlbumDataGridViewTextBoxColumn.Name = "AlbumDataGridViewTextBoxColumn"
        Me.AlbumDataGridViewTextBoxColumn.ReadOnly = True
        Me.AlbumDataGridViewTextBoxColumn.Width = 175
        Me.YearDataGridViewTextBoxColumn.DataPropertyName = "year"
        Me.YearDataGridViewTextBoxColumn.HeaderText = "Year"
        Me.YearDataGridViewTextBoxColumn.Name = "YearDataGridViewTextBoxColumn"
        Me.YearDataGridViewTextBoxColumn.ReadOnly = True
        Me.YearDataGridViewTextBoxColumn.Width = 50
        Me.MysizeDataGridViewTextBoxColumn.DataPropertyName = "mysize"
        Me.MysizeDataGridViewTextBoxColumn.HeaderText = "Size KB"
        Me.MysizeDataGridViewTextBoxColumn.Name = "mysizeDataGridViewTextBoxColumn"
        Me.MysizeDataGridViewTextBoxColumn.ReadOnly = True
        Me.MysizeDataGridViewTextBoxColumn.Width = 60
        Me.filedatetime.DataPropertyName = "filedatetime"
        Me.filedatetime.HeaderText = "File date"
        Me.filedatetime.Name = "filedatetime"
        Me.filedatetime.ReadOnly = True
        Me.filedatetime.Width = 100
        Me.LastplayedDataGridViewTextBoxColumn.DataPropertyName = "lastplayed"
        Me.LastplayedDataGridViewTextBoxColumn.HeaderText = "Last played"
        Me.LastplayedDataGridViewTextBoxColumn.Name = "lastplayedDataGridViewTextBoxColumn"
        Me.LastplayedDataGridViewTextBoxColumn.ReadOnly = True
        Me.LastplayedDataGridViewTextBoxColumn.Width = 100
        Me.tracklength.DataPropertyName = "tracklength"
        Me.tracklength.HeaderText = "Length"
        Me.tracklength.Name = "tracklength"
        Me.tracklength.ReadOnly = True
        Me.tracklength.Width = 50
        Me.vbr.DataPropertyName = "vbr"
        Me.vbr.HeaderText = "VBR"
        Me.vbr.Name = "vbr"
        Me.vbr.ReadOnly = True
        Me.vbr.Width = 50
        Me.bitrate.DataPropertyName = "bitrate"
        Me.bitrate.HeaderText = "Bitrate"
        Me.bitrate.Name = "bitrate"
        Me.bitrate.ReadOnly = True
        Me.bitrate.Width = 70
        Me.samplerate.DataPropertyName = "samplerate"
        Me.samplerate.HeaderText = "Sample rate"
        Me.samplerate.Name = "samplerate"
        Me.samplerate.ReadOnly = True
        Me.samplerate.Width = 85
        Me.bpm.DataPropertyName = "bpm"
        Me.bpm.HeaderText = "BPM"
        Me.bpm.Name = "bpm"
        Me.bpm.ReadOnly = True
        Me.bpm.Width = 55
        Me.mpegtype.DataPropertyName = "mpegtype"
        Me.mpegtype.HeaderText = "MPEG type"
        Me.mpegtype.Name = "mpegtype"
        Me.mpegtype.ReadOnly = True
        Me.mpegtype.Width = 180
        Me.protection.DataPropertyName = "protection"
        Me.protection.HeaderText = "Tag"
        Me.protection.Name = "protection"
        Me.protection.ReadOnly = True
        Me.protection.Width = 55
        Me.FilenameDataGridViewTextBoxColumn.DataPropertyName = "filename"
        Me.FilenameDataGridViewTextBoxColumn.HeaderText = "File name"
        Me.FilenameDataGridViewTextBoxColumn.Name = "FilenameDataGridViewTextBoxColumn"
        Me.FilenameDataGridViewTextBoxColumn.ReadOnly = True
        Me.FilenameDataGridViewTextBoxColumn.Width = 190
        Me.comment.DataPropertyName = "comment"
        Me.comment.HeaderText = "Comment"
        Me.comment.Name = "comment"
        Me.comment.ReadOnly = True
        Me.comment.Width = 250
        Me.filepath.DataPropertyName = "filepath"
        Me.filepath.HeaderText = "Path"
        Me.filepath.Name = "filepath"
        Me.filepath.ReadOnly = True
        Me.filepath.Width = 300
        Me.lyrics.DataPropertyName = "lyrics"
        Me.lyrics.HeaderText = "Lyrics"
        Me.lyrics.Name = "lyrics"
        Me.lyrics.ReadOnly = True
        Me.lyrics.Width = 200
        Me.bio.DataPropertyName = "bio"
        Me.bio.HeaderText = "Biography"
        Me.bio.Name = "bio"
        Me.bio.ReadOnly = True
        Me.bio.Width = 200
        Me.karaoke.DataPropertyName = "karaoke"
        Me.karaoke.HeaderText = "Karaoke"
        Me.karaoke.Name = "karaoke"
        Me.karaoke.ReadOnly = True
        Me.karaoke.Width = 46
        Me.cover.DataPropertyName = "cover"
        Me.cover.HeaderText = "Cover"
        Me.cover.Name = "cover"
        Me.cover.ReadOnly = True
        Me.cover.Width = 55
        Me.karaoketimes.DataPropertyName = "karaoketimes"
        Me.karaoketimes.HeaderText = "Karaoke times"
        Me.karaoketimes.Name = "karaoketimes"
        Me.karaoketimes.Visible = False
        Me.karaoketimes.ReadOnly = True
        '
        'PlaylistGrid
        '
        Me.PlaylistGrid.AllowDrop = True
        Me.PlaylistGrid.AllowUserToDeleteRows = False
        Me.PlaylistGrid.ColumnHeadersVisible = False
        Me.PlaylistGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Artist, Me.Title, Me.Path, Me.Filename, Me.ID, Me.sortorder})
        Me.PlaylistGrid.ContextMenuStrip = Me.ContextMenuStrip2
        Me.PlaylistGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlaylistGrid.Name = "PlaylistGrid"
        Me.PlaylistGrid.RowHeadersVisible = False
        Me.PlaylistGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Artist.HeaderText = "Artist"
        Me.Artist.Name = "Artist"
        Me.Artist.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Path.HeaderText = "Path"
        Me.Path.Name = "path"
        Me.Path.Visible = False
        Me.Filename.HeaderText = "File name"
        Me.Filename.Name = "filename"
        Me.Filename.Visible = False
        Me.ID.HeaderText = "Playlist"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        Me.sortorder.HeaderText = "Order"
        Me.sortorder.Name = "sortorder"
        Me.sortorder.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ListBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PlayListToolStrip, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.PlaylistGrid, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.playtimelabel, 0, 4)
        Me.TableLayoutPanel2.SetColumnSpan(Me.PlayListToolStrip, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.PlaylistGrid, 2)
        Me.TableLayoutPanel2.SetColumnSpan(Me.playtimelabel, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Sorted = True
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Name = "TextBox1"
        Me.ToolTip1.SetToolTip(Me.TextBox1, "New playlist name")
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Create"
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Delete"
        Me.PlayListToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PlayListToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton17, Me.ToolStripButton14, Me.ToolStripButton16, Me.ToolStripLabel2})
        Me.PlayListToolStrip.Name = "PlayListToolStrip"
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton17.Image = Global.mp3player.My.Resources.Resources.PL_Add
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Text = "Add checked tracks to the playlist"
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = Global.mp3player.My.Resources.Resources.PL_track_delete
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Text = "Remove the selected tracks from the playlist"
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = Global.mp3player.My.Resources.Resources.PL_Load
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Text = "Load the playlist into the library and play"
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.playtimelabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.playtimelabel.Name = "playtimelabel"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.SplitterDistance = 260
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'Timers
        '
        Me.Timer1.Interval = 250
        Me.StatsTimer.Interval = 60000
        Me.VersionTimer.Interval = 10000
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Visible = False
        Me.SaveFileDialog1.Filter = "CSV files (*.csv)|*.csv"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = Global.mp3player.My.Resources.Resources.music_cd
        Me.Name = "Form1"
        Me.Text = "MP3 Library Player"
        AddHandler Me.FormClosing, AddressOf Me.Form1_FormClosing
        AddHandler Me.KeyDown, AddressOf Me.Form1_KeyDown
        AddHandler Me.Load, AddressOf Me.Form1_Load
        AddHandler Me.ToolStripButton1.Click, AddressOf Me.ToolStripButton1_Click
        AddHandler Me.Timer1.Tick, AddressOf Me.Timer1_Tick
        AddHandler Me.ToolStripButton3.MouseHover, AddressOf Me.ToolStripButton3_MouseHover
        AddHandler Me.ToolStripButton2.MouseHover, AddressOf Me.ToolStripButton2_MouseHover
        AddHandler Me.ToolStripButton4.MouseHover, AddressOf Me.ToolStripButton4_MouseHover
        AddHandler Me.ToolStripButton6.MouseHover, AddressOf Me.ToolStripButton6_MouseHover
        AddHandler Me.ToolStripButton3.Click, AddressOf Me.ToolStripButton3_Click
        AddHandler Me.DataGridView1.CellMouseDown, AddressOf Me.DataGridView1_CellMouseDown
        AddHandler Me.DataGridView1.Sorted, AddressOf Me.DataGridView1_Sorted
        AddHandler Me.DataGridView1.KeyDown, AddressOf Me.DataGridView1_KeyDown
        AddHandler Me.DataGridView1.KeyPress, AddressOf Me.DataGridView1_KeyPress
        AddHandler Me.DataGridView1.RowEnter, AddressOf Me.DataGridView1_RowEnter
        AddHandler Me.ToolStripButton2.Click, AddressOf Me.ToolStripButton2_Click
        AddHandler Me.ToolStripButton4.Click, AddressOf Me.ToolStripButton4_Click
        AddHandler Me.ToolStripButton5.Click, AddressOf Me.ToolStripButton5_Click
        AddHandler Me.ToolStripButton6.Click, AddressOf Me.ToolStripButton6_Click
        AddHandler Me.DataGridView1.CellContentDoubleClick, AddressOf Me.DataGridView1_CellContentDoubleClick
        AddHandler Me.ToolStripButton7.Click, AddressOf Me.ToolStripButton7_Click
        AddHandler Me.ToolStripButton8.Click, AddressOf Me.ToolStripButton8_Click
        AddHandler Me.ToolStripButton9.Click, AddressOf Me.ToolStripButton9_Click
        AddHandler Me.DataGridView1.RowPostPaint, AddressOf Me.DataGridView1_RowPostPaint
        AddHandler Me.DataGridView1.DragEnter, AddressOf Me.DataGridView1_DragEnter
        AddHandler Me.DataGridView1.DragDrop, AddressOf Me.DataGridView1_DragDrop
        AddHandler Me.ToolStripButton10.Click, AddressOf Me.ToolStripButton10_Click
        AddHandler Me.ToolStripButton11.Click, AddressOf Me.ToolStripButton11_Click
        AddHandler Me.ToolStripButton12.Click, AddressOf Me.ToolStripButton12_Click
        AddHandler Me.ToolStripButton13.Click, AddressOf Me.ToolStripButton13_Click
        AddHandler Me.ToolStripButton19.Click, AddressOf Me.ToolStripButton19_Click
        AddHandler Me.ToolStripButton20.Click, AddressOf Me.ToolStripButton20_Click
        AddHandler Me.ToolStripButton21.Click, AddressOf Me.ToolStripButton21_Click
        AddHandler Me.ListBox1.SelectedIndexChanged, AddressOf Me.ListBox1_SelectedIndexChanged
        AddHandler Me.TextBox1.Leave, AddressOf Me.TextBox1_Leave
        AddHandler Me.Button1.Click, AddressOf Me.Button1_Click
        AddHandler Me.ToolStripButton14.Click, AddressOf Me.ToolStripButton14_Click
        AddHandler Me.ToolStripButton16.Click, AddressOf Me.ToolStripButton16_Click
        AddHandler Me.ToolStripButton17.Click, AddressOf Me.ToolStripButton17_Click
        AddHandler Me.PlaylistGrid.DragDrop, AddressOf Me.PlaylistGrid_DragDrop
        AddHandler Me.PlaylistGrid.DragEnter, AddressOf Me.PlaylistGrid_DragEnter
        AddHandler Me.PlaylistGrid.DragOver, AddressOf Me.PlaylistGrid_DragOver
        AddHandler Me.PlaylistGrid.MouseDown, AddressOf Me.PlaylistGrid_MouseDown
        AddHandler Me.ResizeBegin, AddressOf Me.Form1_ResizeBegin
        AddHandler Me.Resize, AddressOf Me.Form1_Resize
        AddHandler Me.Shown, AddressOf Me.Form1_Shown
        AddHandler Me.Button2.Click, AddressOf Me.Button2_Click
        AddHandler Me.ToolStripButton22.Click, AddressOf Me.ToolStripButton22_Click
        AddHandler Me.ToolStripButton18.Click, AddressOf Me.ToolStripButton18_Click
        AddHandler Me.ListBox1.DrawItem, AddressOf Me.ListBox1_DrawItem
        AddHandler Me.PlayToolStripMenuItem.Click, AddressOf Me.PlayToolStripMenuItem_Click
        AddHandler Me.NextToolStripMenuItem.Click, AddressOf Me.NextToolStripMenuItem_Click
        AddHandler Me.PreviousToolStripMenuItem.Click, AddressOf Me.PreviousToolStripMenuItem_Click
        AddHandler Me.PauseToolStripMenuItem.Click, AddressOf Me.PauseToolStripMenuItem_Click
        AddHandler Me.MP3TagEditToolStripMenuItem.Click, AddressOf Me.MP3TagEditToolStripMenuItem_Click
        AddHandler Me.MP3TagToolStripMenuItem.Click, AddressOf Me.MP3TagToolStripMenuItem_Click
        AddHandler Me.AnalyseBPMToolStripMenuItem.Click, AddressOf Me.AnalyseBPMToolStripMenuItem_Click
        AddHandler Me.DeleteTracToolStripMenuItem.Click, AddressOf Me.DeleteTracToolStripMenuItem_Click
        AddHandler Me.FindTrackToolStripMenuItem.Click, AddressOf Me.FindTrackToolStripMenuItem_Click
        AddHandler Me.CheckTrackToolStripMenuItem.Click, AddressOf Me.CheckTrackToolStripMenuItem_Click
        AddHandler Me.LyricsBiographyToolStripMenuItem.Click, AddressOf Me.LyricsBiographyToolStripMenuItem_Click
        AddHandler Me.UnCheckAllTracksToolStripMenuItem.Click, AddressOf Me.UnCheckAllTracksToolStripMenuItem_Click
        AddHandler Me.ToolStripButton23.Click, AddressOf Me.ToolStripButton23_Click
        AddHandler Me.EffectsToolStripMenuItem.Click, AddressOf Me.EffectsToolStripMenuItem_Click
        AddHandler Me.ToolStripButton15.Click, AddressOf Me.ToolStripButton15_Click
        AddHandler Me.ToolStripButton24.Click, AddressOf Me.ToolStripButton24_Click
        AddHandler Me.ToolStripStatusLabel2.MouseDown, AddressOf Me.ToolStripStatusLabel2_MouseDown
        AddHandler Me.SelectAllToolStripMenuItem.Click, AddressOf Me.SelectAllToolStripMenuItem_Click
        AddHandler Me.ToolStripMenuItem1.Click, AddressOf Me.ToolStripMenuItem1_Click
        AddHandler Me.ToolStripMenuItem2.Click, AddressOf Me.ToolStripMenuItem2_Click
        AddHandler Me.PrintToolStripMenuItem.Click, AddressOf Me.PrintToolStripMenuItem_Click
        AddHandler Me.ExcelToolStripMenuItem.Click, AddressOf Me.ExcelToolStripMenuItem_Click
        AddHandler Me.OpenContainingFolderToolStripMenuItem.Click, AddressOf Me.OpenContainingFolderToolStripMenuItem_Click
        AddHandler Me.WebBrowser1.DocumentCompleted, AddressOf Me.WebBrowser1_DocumentCompleted
        AddHandler Me.StatsTimer.Tick, AddressOf Me.StatsTimer_Tick
        AddHandler Me.VersionTimer.Tick, AddressOf Me.VersionTimer_Tick
        AddHandler Me.ToolStripLabel1.TextChanged, AddressOf Me.ToolStripLabel1_TextChanged
        AddHandler Me.SelectFirstToolStripMenuItem.Click, AddressOf Me.SelectFirstToolStripMenuItem_Click
        AddHandler Me.SelectLastToolStripMenuItem.Click, AddressOf Me.SelectLastToolStripMenuItem_Click
        AddHandler Me.ToolStripMenuItem3.Click, AddressOf Me.ToolStripMenuItem3_Click
        AddHandler Me.PlayListsToolStripMenuItem.Click, AddressOf Me.PlayListsToolStripMenuItem_Click
        AddHandler Me.DataGridView1.BindingContextChanged, AddressOf Me.DataGridView1_BindingContextChanged
        AddHandler Me.DataGridView1.DataBindingComplete, AddressOf Me.DataGridView1_DataBindingComplete
        CType(Me.Table2BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlaylistGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Table1TableAdapter As mp3player.musicDataSetTableAdapters.Table1TableAdapter
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MusicDataSet As mp3player.musicDataSet
    Friend WithEvents Table1BindingSource As System.Windows.Forms.BindingSource

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Table2BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Table2TableAdapter As mp3player.musicDataSetTableAdapters.Table2TableAdapter
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PlaylistGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PlayListToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents playtimelabel As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton22 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MP3TagEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MP3TagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalyseBPMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteTracToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LyricsBiographyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnCheckAllTracksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton23 As System.Windows.Forms.ToolStripButton
    Friend WithEvents EffectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton24 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenContainingFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatsTimer As System.Windows.Forms.Timer
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents VersionTimer As System.Windows.Forms.Timer
    Friend WithEvents Artist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Path As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Filename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sortorder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SelectFirstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectLastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DragTracksWithinPlaylistToChangeTheOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTracksByCheckingThemInTheLibraryAndPressingThePlaylistAddIconAboveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PlayListsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClosePlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenamePlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton25 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeqDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents playlistorder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents playlist As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ArtistDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GenreDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlbumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YearDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MysizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastplayedDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tracklength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vbr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bitrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents samplerate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bpm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents filedatetime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mpegtype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents protection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FilenameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents filepath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lyrics As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents karaoke As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents karaoketimes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cover As System.Windows.Forms.DataGridViewCheckBoxColumn

    Public timeout As Integer
    Public userconfigerror As Boolean
    Private printDoc As System.Drawing.Printing.PrintDocument
    Private FadeFinished As Boolean
    Private NextSong As Boolean
    Public ret As Integer
    Public tickcnt As Object
    Public dragndropaddedcnt As Integer
    Public dragndroprejectedcnt As Integer
    Public playcnt As Integer
    Public PlayTime As System.TimeSpan
    Public missingcnt As Integer
    Private fStream As System.IO.FileStream
    Private br As System.IO.BinaryReader
    Private BufferCounter As Integer
    Private CallbackFunc As mp3player.libZPlay.TCallbackFunc
    Private BlockSlideLeft As Boolean
    Private BlockSlideRight As Boolean
    Public _myRecProc As Un4seen.Bass.RECORDPROC
    Public _myDSPProc As Un4seen.Bass.DSPPROC
    Public chan2 As Un4seen.Bass.AddOn.Enc.BASSEncode
    Public data As Single
    Public onimageone As Boolean
    Public rectitle As String
    Public recordfileandpath As String
    Public Command_Line As String
    Public SidePanelInUse As String
    Public statuspathnfile As String
    Public watchfolder As System.IO.FileSystemWatcher
    Public allowaddrows As Boolean
    Public statstext As String
    Public mytooltiptext As String
    Public mytooltiptextpause As String
    Public ProgressTopMargin As Integer
    Public VolTopMargin As Integer
    Public form1MinWidth As Integer
    Public form1MinHeight As Integer
    Private tTip As System.Windows.Forms.ToolTip
End Class
