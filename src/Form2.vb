''' <summary>
''' The lyrics (RichTextBox1) and biography (RichTextBox2) of the playing track, shown in Form1's
''' library panel, with karaoke line selection and auto-scroll.
''' </summary>
Public Class Form2
    Public endreached As Boolean
    Public firsttime As Boolean

    Public Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        RichTextBox1.Text = savedlyrics
    End Sub

    Public Sub BioToolStripButtonGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BioToolStripButtonGet.Click
        RichTextBox2.Text = savedbio
    End Sub

    Public Sub KaraokeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaraokeToolStripMenuItem.Click
    End Sub

    Public Sub AutoScrollToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoScrollToolStripMenuItem.Click
    End Sub

    Public Sub calcscrollposition()
    End Sub

    Public Sub domyscroll()
    End Sub

    Public Sub resynclyrics()
    End Sub
End Class
