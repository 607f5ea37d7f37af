''' <summary>
''' Drives the visualization window from start to finish on one playing track. A copy of
''' RabbitHole.svp is placed in a plugins subfolder as Tunnel.svp, which checks that plugins below
''' the top folder also appear in the Sonique menu. Each plugin chosen must leave a nonzero hSFX.
''' The context menu then switches to the spectrum displays, where left clicks step forward, right
''' clicks step back and each timer tick replaces the picture. The toolbar button that opens the
''' window also hides it. The Finally block restores the spectrum text setting and deletes the
''' subfolder, because both outlast the test.
''' </summary>
Public Class EffectTests

    <Fact>
    Public Sub EffectWindowLoadsPluginsStepsThroughTheSpectrumDisplaysAndTakesKeys()
        ' Makes the program's plugins folder reachable from the test runner's folder, where the
        ' copy below is made.
        Library.LinkPlugins()
        Dim text As String = Global.mp3player.My.Settings.spectrumtext
        Dim subfolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins", "more")
        IO.Directory.CreateDirectory(subfolder)
        ' True overwrites a copy left by an earlier run.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins", "RabbitHole.svp"), IO.Path.Combine(subfolder, "Tunnel.svp"), True)
        Try
            Ui.Run(Sub()
                       Dim main As Form1 = Program.StartWithTracks("a.mp3")
                       main.ToolStripButton3_Click(Nothing, EventArgs.Empty)
                       main.ToolStripButton22_Click(Nothing, EventArgs.Empty)
                       Dim window As Effect = Global.mp3player.My.Forms.Effect
                       Assert.True(window.Visible)
                       Assert.Equal("Visualization - RabbitHole", window.Text)
                       Assert.NotEqual(0, Global.mp3player.Module1.hSFX)
                       Dim plugin As ToolStripItem = window.SoniqueToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Rabbithole")
                       Ui.CallPrivate(window, "SoniqueToolStripMenuItem_DropDownItemClicked", window.SoniqueToolStripMenuItem, New ToolStripItemClickedEventArgs(plugin))
                       Assert.NotEqual(0, Global.mp3player.Module1.hSFX)
                       Dim inSubfolder As ToolStripItem = window.SoniqueToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Tunnel")
                       Ui.CallPrivate(window, "SoniqueToolStripMenuItem_DropDownItemClicked", window.SoniqueToolStripMenuItem, New ToolStripItemClickedEventArgs(inSubfolder))
                       Assert.NotEqual(0, Global.mp3player.Module1.hSFX)
                       Global.mp3player.Module1.VolumeCtl.Value = 25
                       ' The u key raises the volume by one step, from 25 to 26.
                       Ui.CallPrivate(window, "Effect_KeyPress", window, New KeyPressEventArgs("u"c))
                       Assert.Equal(26, Global.mp3player.Module1.VolumeCtl.Value)

                       Dim spectrum As ToolStripItem = window.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Spectrum")
                       Ui.CallPrivate(window, "ContextMenuStrip1_ItemClicked", window.ContextMenuStrip1, New ToolStripItemClickedEventArgs(spectrum))
                       Assert.True(window.SpectrumTimer.Enabled)
                       Assert.True(window.vuleft.Visible)
                       ' Choosing Spectrum shows display 1, and twelve left clicks move it to 13
                       ' of 14.
                       For n As Integer = 1 To 12
                           Ui.CallPrivate(window, "PictureBox1_MouseDown", window.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       Next
                       Assert.Equal("Visualization - Spectrum 13 of 14", window.Text)
                       Assert.True(window.Label1.Visible)
                       Global.mp3player.My.Settings.spectrumtext = "USE TRACK TEXT"
                       ' The track text option is combined with a blank title, so the tick must
                       ' cope with a missing title.
                       main.DataGridView1.Item("TitleDataGridViewTextBoxColumn", 0).Value = DBNull.Value
                       Ui.CallPrivate(window, "SpectrumTimer_Tick", Nothing, EventArgs.Empty)
                       Dim frame As Image = window.PictureBox1.Image
                       Ui.CallPrivate(window, "SpectrumTimer_Tick", Nothing, EventArgs.Empty)
                       ' The next tick disposes the previous frame, so reading its size raises
                       ' ArgumentException.
                       Assert.Throws(Of ArgumentException)(Function() frame.Width)
                       ' A right click steps back one display, from 13 to 12.
                       Ui.CallPrivate(window, "PictureBox1_MouseDown", window.PictureBox1, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                       Assert.Equal("Visualization - Spectrum 12 of 14", window.Text)

                       main.ToolStripButton22_Click(Nothing, EventArgs.Empty)
                       Assert.False(window.Visible)
                   End Sub)
        Finally
            Global.mp3player.My.Settings.spectrumtext = text
            IO.Directory.Delete(subfolder, True)
        End Try
    End Sub
End Class
