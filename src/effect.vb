''' <summary>
''' Shows music visualizations for the shared playback stream. It switches between BASS_SFX plugins
''' (Sonique .svp files found at load, and a WinAmp AVS plugin) and fourteen built-in spectrum
''' drawings made with the BASS Visuals helper. The handlers share the module-level values hSFX,
''' Stream and hVisDC. Load gets the picture box's device context and starts the default plugin,
''' each menu choice stops and frees the current plugin before starting the next, and FormClosed
''' frees the plugin and releases the context. Each mode switch enables one timer and disables the
''' other: VisualTimer has the plugin render, while SpectrumTimer replaces the picture box image and
''' drives two VU gauges.
''' </summary>
Public Class Effect
    ''' <summary>
    ''' Windows message for a right-button press in the non-client area (title bar or border),
    ''' intercepted by WndProc to open the context menu.
    ''' </summary>
    Public Const WM_NCRBUTTONDOWN As Integer = &HA4
    Public Const WM_NCRBUTTONUP As Integer = &HA5
    ''' <summary>
    ''' Selected built-in spectrum style, 1 to 14, read by SpectrumTimer_Tick. Mouse clicks wrap it
    ''' at both ends, and style 13 is the text style whose Label1 link is shown.
    ''' </summary>
    Public specindex As Integer = 1
    ''' <summary>
    ''' One Visuals helper reused for every frame. It is declared without a type, so it is an Object
    ''' and its Create calls are late bound.
    ''' </summary>
    Private _vis = New Un4seen.Bass.Misc.Visuals
    ''' <summary>
    ''' Both timers are stopped first, so no tick renders through a plugin handle being freed or a
    ''' device context being released. The context released here is the one Load took with GetDC.
    ''' </summary>
    Private Sub Effect_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        VisualTimer.Enabled = False
        SpectrumTimer.Enabled = False
        Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStop(hSFX)
        Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginFree(hSFX)
        ReleaseDC(PictureBox1.Handle, hVisDC)
    End Sub
    ''' <summary>
    ''' F1 opens the same help topic as TestToolStripMenuItem, from the .chm file in the application
    ''' folder.
    ''' </summary>
    Private Sub Effect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\mp3player.chm", HelpNavigator.Topic, "effects.htm")
        End If
    End Sub
    ''' <summary>
    ''' Load sets KeyPreview, so these keys work even when a child control has focus. Codes are
    ''' compared through Asc and are case sensitive: 102 is "f", while "F" (70) matches nothing.
    ''' </summary>
    Private Sub Effect_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' "f" toggles between maximized and normal window state.
        If Asc(e.KeyChar) = 102 Then
            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
            Else
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
        If Asc(e.KeyChar) = 109 Then
            ' Form1's toolbar handlers ("m", "v", "s", "a", "n", "p") run as if clicked, but with
            ' Nothing for both sender and e.
            Form1.ToolStripButton21_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 118 Then
            Form1.ToolStripButton22_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 115 Then
            Form1.ToolStripButton3_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 97 Then
            Form1.ToolStripButton6_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 110 Then
            Form1.ToolStripButton2_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 112 Then
            Form1.ToolStripButton4_Click(Nothing, Nothing)
        End If
        If Asc(e.KeyChar) = 117 Then
            ' Volume is kept in the range 0 to 100. A step past either end is ignored.
            If VolumeCtl.Value + 1 > 100 Then Exit Sub
            VolumeCtl.Value = VolumeCtl.Value + 1
        End If
        ' "d" lowers volume by one. Exit Sub leaves the whole handler, which skips nothing only
        ' because the two volume checks come last.
        If Asc(e.KeyChar) = 100 Then
            If VolumeCtl.Value - 1 < 0 Then Exit Sub
            VolumeCtl.Value = VolumeCtl.Value - 1
        End If
    End Sub
    Protected Overrides Sub WndProc(ByRef WndMsg As Message)
        ' The cursor position is in screen coordinates, which ContextMenuStrip.Show takes. The
        ' down message is not handed to the base class; every other message is.
        If WndMsg.Msg = WM_NCRBUTTONDOWN Then
            ContextMenuStrip1.Show(Control.MousePosition)
        Else
            MyBase.WndProc(WndMsg)
        End If
    End Sub
    ''' <summary>
    ''' The clicked item's Tag holds the full .svp path stored by Load. The current plugin is
    ''' stopped and freed before hSFX is overwritten, so its handle is not lost. Spectrum mode is
    ''' switched off and its gauges and label are hidden.
    ''' </summary>
    Private Sub SoniqueToolStripMenuItem_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles SoniqueToolStripMenuItem.DropDownItemClicked
        Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStop(hSFX)
        Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginFree(hSFX)
        SpectrumTimer.Enabled = False

        vuleft.Visible = False
        vuright.Visible = False
        Label1.Visible = False
        PictureBox1.Visible = True

        ' The new plugin is sized to the picture box. Later size changes reach it through
        ' Effect_Resize.
        hSFX = Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginCreate(e.ClickedItem.Tag, PictureBox1.Handle, PictureBox1.Width, PictureBox1.Height, 0)
        Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginSetStream(hSFX, Stream)
        Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStart(hSFX)
        VisualTimer.Enabled = True
        Me.Text = "Visualization - " & e.ClickedItem.Text
        ' Checked exists only on ToolStripMenuItem, so other item kinds in the list are skipped.
        ' The result is that only the clicked submenu entry stays checked.
        If TypeOf e.ClickedItem Is System.Windows.Forms.ToolStripMenuItem Then
            Dim d As System.Windows.Forms.ToolStripMenuItem = e.ClickedItem
            For Each i As System.Windows.Forms.ToolStripItem In SoniqueToolStripMenuItem.DropDownItems
                If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                    CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                End If
            Next
            d.Checked = True
        End If
        ' The top-level entry is found by its caption, so renaming "Sonique" in the designer stops
        ' it from being checked.
        For Each i As System.Windows.Forms.ToolStripItem In ContextMenuStrip1.Items
            If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                If i.Text = "Sonique" Then
                    CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = True
                Else
                    CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Every branch matches an item by its exact caption text. A renamed menu item silently does
    ''' nothing here.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        If e.ClickedItem.Text = "Close Menu" Then
            ContextMenuStrip1.Close()
            Exit Sub
        End If
        ' Me.Close then raises FormClosed, which also releases the device context.
        If e.ClickedItem.Text = "Close Visualizations" Then
            VisualTimer.Enabled = False
            SpectrumTimer.Enabled = False
            Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStop(hSFX)
            Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginFree(hSFX)
            Me.Close()
            Exit Sub
        End If

        ' WinAmp mode starts only when vis_avs.dll exists under plugins\winamp in the base
        ' directory. Otherwise a message is shown and the current visualization keeps running.
        If e.ClickedItem.Text = "WinAmp" Then
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "plugins\winamp\vis_avs.dll") Then
                Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStop(hSFX)
                Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginFree(hSFX)
                SpectrumTimer.Enabled = False
                vuleft.Visible = False
                vuright.Visible = False
                Label1.Visible = False

                PictureBox1.Visible = True

                ' Unlike the Sonique path, this plugin is created with width and height 0.
                hSFX = Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginCreate(AppDomain.CurrentDomain.BaseDirectory & "plugins\winamp\vis_avs.dll", PictureBox1.Handle, 0, 0, 0)
                Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginSetStream(hSFX, Stream)
                Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStart(hSFX)
                VisualTimer.Enabled = True

                Me.Text = e.ClickedItem.Text & " U=Next Effect, Y=Prev Effect, SPACEBAR=Random Effect"
                ContextMenuStrip1.Close()
                ' All Sonique entries are unchecked because a non-Sonique mode is now active. The
                ' top-level items are then cleared, and only the clicked one is checked.
                For Each i As System.Windows.Forms.ToolStripItem In SoniqueToolStripMenuItem.DropDownItems
                    If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                        CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                    End If
                Next
                If TypeOf e.ClickedItem Is System.Windows.Forms.ToolStripMenuItem Then
                    Dim d As System.Windows.Forms.ToolStripMenuItem = e.ClickedItem
                    For Each i As System.Windows.Forms.ToolStripItem In ContextMenuStrip1.Items
                        If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                            CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                        End If
                    Next
                    d.Checked = True
                End If
            Else
                MsgBox("Error loading WinAmp control " & vbNewLine & AppDomain.CurrentDomain.BaseDirectory & "plugins\winamp\vis_avs.dll", MsgBoxStyle.Exclamation, "Problem locating WinAmp...")
            End If
        End If

        ' Spectrum mode frees the plugin and hands drawing to SpectrumTimer, which writes images
        ' into PictureBox1 instead of the plugin rendering into its device context.
        If e.ClickedItem.Text = "Spectrum" Then
            ContextMenuStrip1.Close()
            Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStop(hSFX)
            Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginFree(hSFX)
            VisualTimer.Enabled = False
            vuleft.Visible = True
            vuright.Visible = True
            SpectrumTimer.Enabled = True
            PictureBox1.Visible = True

            vuleft.BringToFront()
            vuright.BringToFront()
            Label1.BringToFront()
            ' Each gauge is a fifth of the form's width and height. With a width of 800, both
            ' gauges are 160 wide, vuright.Left is 800-160-10 = 630, and vuleft.Left is
            ' 800-160-160-13 = 467. The left gauge therefore ends at 627, 3 pixels before the
            ' right one. Effect_Resize repeats this layout, so change both together.
            vuleft.Width = Me.Width / 5
            vuright.Width = Me.Width / 5
            vuleft.Height = Me.Height / 5
            vuright.Height = Me.Height / 5
            vuright.Left = Me.Width - vuright.Width - 10
            vuleft.Left = Me.Width - vuright.Width - vuleft.Width - 13
            ' specindex keeps its last value for as long as this form lives, so reopening Spectrum
            ' resumes the previous style.
            Me.Text = "Visualization - " & e.ClickedItem.Text & " " & specindex & " of 14"
            For Each i As System.Windows.Forms.ToolStripItem In SoniqueToolStripMenuItem.DropDownItems
                If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                    CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                End If
            Next
            If TypeOf e.ClickedItem Is System.Windows.Forms.ToolStripMenuItem Then
                Dim d As System.Windows.Forms.ToolStripMenuItem = e.ClickedItem
                For Each i As System.Windows.Forms.ToolStripItem In ContextMenuStrip1.Items
                    If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                        CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                    End If
                Next
                d.Checked = True
            End If
            ' The text-setting link is shown only for style 13, the text spectrum.
            If specindex = 13 Then
                Label1.Visible = True
            Else
                Label1.Visible = False
            End If
        End If
       
    End Sub
    Private Sub Effect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is centred only when minimode is False.
        If minimode = False Then
            CentreMe(Me)
        End If

        ' The plugin render interval is 27 ms.
        VisualTimer.Interval = 27
        vuleft.CircularGauges("Default").Pointers("Default").Value = 0
        vuright.CircularGauges("Default").Pointers("Default").Value = 0
        Dim filename As String
        Try
            ' Any exception in the scan or check-mark setup, such as a missing plugins folder,
            ' lands in the Catch below. The form then closes before a device context is taken or a
            ' plugin is created.
            For Each filename In My.Computer.FileSystem.GetFiles(AppDomain.CurrentDomain.BaseDirectory & "plugins\", FileIO.SearchOption.SearchAllSubDirectories, "*.svp")
                ' Files are found in every subfolder of plugins, and each is listed by its
                ' ProperCase file name without extension. The item keeps the file's full path for
                ' the Sonique click handler.
                SoniqueToolStripMenuItem.DropDownItems.Add(StrConv(Trim(System.IO.Path.GetFileNameWithoutExtension(filename)), VbStrConv.ProperCase), Nothing).Tag = filename
            Next
            ' Only the entry matching the default plugin is checked. ProperCase turns "RabbitHole"
            ' into "Rabbithole", so this text must match that converted form.
            For Each i As System.Windows.Forms.ToolStripItem In SoniqueToolStripMenuItem.DropDownItems
                If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                    If i.Text = "Rabbithole" Then
                        CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = True
                    Else
                        CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                    End If
                End If
            Next
            For Each i As System.Windows.Forms.ToolStripItem In ContextMenuStrip1.Items
                If TypeOf i Is System.Windows.Forms.ToolStripMenuItem Then
                    If i.Text = "Sonique" Then
                        CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = True
                    Else
                        CType(i, System.Windows.Forms.ToolStripMenuItem).Checked = False
                    End If
                End If
            Next
        Catch
            MsgBox("Folder: " & AppDomain.CurrentDomain.BaseDirectory & "plugins\" & vbNewLine & "Not found!", MsgBoxStyle.Exclamation, "Problem locating plugins folder...")
            Me.Close()
            Exit Sub
        End Try

        ' KeyPreview lets the form's key handlers see keys before child controls do.
        Me.KeyPreview = True
        ' The device context is taken once and kept for the form's lifetime. VisualTimer_Tick
        ' passes it to every render, and FormClosed releases it.
        hVisDC = GetDC(PictureBox1.Handle)
        ' The default plugin is loaded from RabbitHole.svp directly in the plugins folder.
        hSFX = Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginCreate(AppDomain.CurrentDomain.BaseDirectory & "plugins\RabbitHole.svp", PictureBox1.Handle, PictureBox1.Width, PictureBox1.Height, 0)
        Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginStart(hSFX)
        vuleft.Visible = False
        vuright.Visible = False
        Label1.Visible = False
        VisualTimer.Enabled = True

        Me.Text = "Visualization - RabbitHole"
    End Sub
    Private Sub Effect_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The plugin is told the new picture box size on every resize, whatever the mode.
        Dim result As Long = Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginResize(hSFX, PictureBox1.Width, PictureBox1.Height)
        ' Gauges are laid out again only in spectrum mode, using the same arithmetic as the
        ' Spectrum menu branch.
        If SpectrumTimer.Enabled = True Then
            vuleft.BringToFront()
            vuright.BringToFront()
            Label1.BringToFront()
            vuleft.Width = Me.Width / 5
            vuright.Width = Me.Width / 5
            vuleft.Height = Me.Height / 5
            vuright.Height = Me.Height / 5
            vuright.Left = Me.Width - vuright.Width - 10
            vuleft.Left = Me.Width - vuright.Width - vuleft.Width - 13
        End If
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Select Case e.Button
            ' In spectrum mode, a left click advances the style and wraps 14 to 1. Otherwise the
            ' click position, relative to the picture box, is forwarded to the plugin.
            Case Windows.Forms.MouseButtons.Left
                If SpectrumTimer.Enabled = True Then
                    specindex = specindex + 1
                    If specindex > 14 Then specindex = 1
                    Me.Text = "Visualization - Spectrum " & specindex & " of 14"
                    vuleft.BringToFront()
                    vuright.BringToFront()
                    Label1.BringToFront()
                Else
                    Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginClicked(hSFX, e.X, e.Y)
                End If
            ' In spectrum mode, a right click steps back and wraps 1 to 14. In plugin mode it only
            ' shows a hint about the title-bar menu.
            Case Windows.Forms.MouseButtons.Right
                If SpectrumTimer.Enabled = True Then
                    specindex = specindex - 1
                    If specindex < 1 Then specindex = 14
                    Me.Text = "Visualization - Spectrum " & specindex & " of 14"
                    vuleft.BringToFront()
                    vuright.BringToFront()
                    Label1.BringToFront()
                Else
                    MsgBox("Right click in Title Bar for menu.", MsgBoxStyle.Information, "")
                End If
        End Select
        ' Label visibility is recomputed after every click, so it follows specindex in both
        ' directions.
        If specindex = 13 Then
            Label1.Visible = True
        Else
            Label1.Visible = False
        End If
    End Sub
    Private Sub TestToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click
        Call Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\mp3player.chm", HelpNavigator.Topic, "effects.htm")
    End Sub
    ''' <summary>
    ''' Runs every 27 ms while a plugin mode is active, drawing into the device context taken in
    ''' Load.
    ''' </summary>
    Private Sub VisualTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualTimer.Tick
        ' A handle of 0 is skipped so no render is attempted without a created plugin.
        If hSFX <> 0 Then Un4seen.Bass.AddOn.Sfx.BassSfx.BASS_SFX_PluginRender(hSFX, Stream, hVisDC)
    End Sub
    Private Sub SpectrumTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpectrumTimer.Tick
        ' The frame shown until now is released once the new one replaces it.
        Dim shown As Image = PictureBox1.Image
        ' Exactly one branch matches each specindex from 1 to 14 and assigns a fresh image sized
        ' to the picture box. Outside that range, no branch runs and the image is left as it was.
        If specindex = 1 Then
            PictureBox1.Image = _vis.CreateSpectrum(Stream, PictureBox1.Width, PictureBox1.Height, Color.Lime, Color.Red, Color.Black, False, False, False)
        End If
        If specindex = 2 Then
            PictureBox1.Image = _vis.CreateSpectrum(Stream, PictureBox1.Width, PictureBox1.Height, Color.SteelBlue, Color.Pink, Color.Black, False, True, True)
        End If
        If specindex = 3 Then
            PictureBox1.Image = _vis.CreateSpectrumLine(Stream, PictureBox1.Width, PictureBox1.Height, Color.Lime, Color.Red, Color.Black, 2, 2, False, False, False)
        End If
        If specindex = 4 Then
            PictureBox1.Image = _vis.CreateSpectrumLine(Stream, PictureBox1.Width, PictureBox1.Height, Color.SteelBlue, Color.Pink, Color.Black, 16, 4, False, True, True)
        End If
        If specindex = 5 Then
            PictureBox1.Image = _vis.CreateSpectrumEllipse(Stream, PictureBox1.Width, PictureBox1.Height, Color.Lime, Color.Red, Color.Black, 1, 2, False, False, False)
        End If
        If specindex = 6 Then
            PictureBox1.Image = _vis.CreateSpectrumEllipse(Stream, PictureBox1.Width, PictureBox1.Height, Color.SteelBlue, Color.Pink, Color.Black, 2, 4, False, True, True)
        End If
        If specindex = 7 Then
            PictureBox1.Image = _vis.CreateSpectrumDot(Stream, PictureBox1.Width, PictureBox1.Height, Color.Lime, Color.Red, Color.Black, 1, 0, False, False, False)
        End If
        If specindex = 8 Then
            PictureBox1.Image = _vis.CreateSpectrumDot(Stream, PictureBox1.Width, PictureBox1.Height, Color.SteelBlue, Color.Pink, Color.Black, 2, 1, False, False, True)
        End If
        If specindex = 9 Then
            PictureBox1.Image = _vis.CreateSpectrumLinePeak(Stream, PictureBox1.Width, PictureBox1.Height, Color.SeaGreen, Color.LightGreen, Color.Orange, Color.Black, 2, 1, 2, 10, False, False, False)
        End If
        If specindex = 10 Then
            PictureBox1.Image = _vis.CreateSpectrumLinePeak(Stream, PictureBox1.Width, PictureBox1.Height, Color.GreenYellow, Color.RoyalBlue, Color.DarkOrange, Color.Black, 23, 5, 3, 5, False, True, True)
        End If
        If specindex = 11 Then
            PictureBox1.Image = _vis.CreateSpectrumWave(Stream, PictureBox1.Width, PictureBox1.Height, Color.Yellow, Color.Orange, Color.Black, 1, False, False, False)
        End If
        If specindex = 12 Then
            PictureBox1.Image = _vis.CreateSpectrumBean(Stream, PictureBox1.Width, PictureBox1.Height, Color.Chocolate, Color.DarkGoldenrod, Color.Black, 4, False, False, True)
        End If
        If specindex = 13 Then
            ' The spectrumtext setting picks the scrolling text. Empty gives the program caption
            ' with the application version. "USE TRACK TEXT" gives the current track from Form1's
            ' grid. Any other value is shown as typed.
            If My.Settings.spectrumtext = "" Then
                PictureBox1.Image = _vis.CreateSpectrumText(Stream, PictureBox1.Width, PictureBox1.Height, Color.White, Color.Red, Color.Black, "Calnorex-Ware MP3 Library Player " & My.Application.Info.Version.ToString & " ", False, False, True)
            ElseIf My.Settings.spectrumtext = "USE TRACK TEXT" Then
                Dim text2 As String = ""
                If Form1.DataGridView1.RowCount <> 0 Then
                    ' Appending "" turns a Nothing or DBNull cell into an empty string, so each >
                    ' "" test checks for a non-empty value. Artist and title are used together
                    ' only when both are filled.
                    If (Form1.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & "" > "" And Form1.DataGridView1.Item("TitleDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & "" > "") Then
                        text2 = Form1.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & " - " & Form1.DataGridView1.Item("TitleDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & " "
                    Else
                        ' Without both artist and title, the file name minus its last four
                        ' characters is used, so "song.mp3" becomes "song ".
                        text2 = Mid(Form1.DataGridView1.Item("FilenameDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value, 1, Len(Form1.DataGridView1.Item("FilenameDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value) - 4) & " "
                    End If
                Else
                    ' An empty grid falls back to the program caption.
                    text2 = "Calnorex-Ware MP3 Library Player " & My.Application.Info.Version.ToString & " "
                End If
                PictureBox1.Image = _vis.CreateSpectrumText(Stream, PictureBox1.Width, PictureBox1.Height, Color.White, Color.Red, Color.Black, text2, False, False, True)
            Else
                PictureBox1.Image = _vis.CreateSpectrumText(Stream, PictureBox1.Width, PictureBox1.Height, Color.White, Color.Red, Color.Black, My.Settings.spectrumtext, False, False, True)
            End If
        End If
        If specindex = 14 Then
            PictureBox1.Image = _vis.CreateWaveForm(Stream, PictureBox1.Width, PictureBox1.Height, Color.Green, Color.Red, Color.Gray, Color.Black, 1, True, False, True)
        End If
        ' The previous frame is disposed only when a different image replaced it. When no branch
        ' ran, the image still on screen is kept.
        If shown IsNot Nothing AndAlso shown IsNot PictureBox1.Image Then shown.Dispose()

        ' BASS packs both channel levels into one value: the low word is left and the high word is
        ' right. For &H40002000, left is 8192 and right is 16384. An error returns -1, which is
        ' shown as silence on both gauges.
        Dim level As Integer = Un4seen.Bass.Bass.BASS_ChannelGetLevel(Stream)
        Dim leftLevel As Integer
        Dim rightLevel As Integer
        If level = -1 Then
            leftLevel = 0 : rightLevel = 0
        Else
            leftLevel = Un4seen.Bass.Utils.LowWord32(level)
            rightLevel = Un4seen.Bass.Utils.HighWord32(level)
        End If
        vuleft.CircularGauges("Default").Pointers("Default").Value = leftLevel
        vuright.CircularGauges("Default").Pointers("Default").Value = rightLevel


    End Sub

    ''' <summary>
    ''' Opens the text settings dialog modally, then at once draws one frame with the chosen text so
    ''' the change shows right away. The text selection repeats the logic in SpectrumTimer_Tick and
    ''' must be kept in step with it.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click

        spectrumtextform.ShowDialog()
        ' A frame is drawn here only when the text style is active.
        If specindex = 13 Then
            If My.Settings.spectrumtext = "" Then
                PictureBox1.Image = _vis.CreateSpectrumText(Stream, PictureBox1.Width, PictureBox1.Height, Color.White, Color.Red, Color.Black, "Calnorex-Ware MP3 Library Player " & My.Application.Info.Version.ToString & " ", False, False, True)
            ElseIf My.Settings.spectrumtext = "USE TRACK TEXT" Then
                Dim text2 As String = ""
                If Form1.DataGridView1.RowCount <> 0 Then
                    If (Form1.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & "" > "" And Form1.DataGridView1.Item("TitleDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & "" > "") Then
                        text2 = Form1.DataGridView1.Item("ArtistDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & " - " & Form1.DataGridView1.Item("TitleDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value & " "
                    Else
                        text2 = Mid(Form1.DataGridView1.Item("FilenameDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value, 1, Len(Form1.DataGridView1.Item("FilenameDataGridViewTextBoxColumn", Form1.DataGridView1.CurrentCell.RowIndex).Value) - 4) & " "
                    End If
                Else
                    text2 = "Calnorex-Ware MP3 Library Player " & My.Application.Info.Version.ToString & " "
                End If
                PictureBox1.Image = _vis.CreateSpectrumText(Stream, PictureBox1.Width, PictureBox1.Height, Color.White, Color.Red, Color.Black, text2, False, False, True)
            Else
                PictureBox1.Image = _vis.CreateSpectrumText(Stream, PictureBox1.Width, PictureBox1.Height, Color.White, Color.Red, Color.Black, My.Settings.spectrumtext, False, False, True)
            End If

        End If
    End Sub
End Class
