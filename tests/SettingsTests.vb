Imports System.Reflection

Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingComesBackAfterReload()
        Dim folder As String = "/music/" & Guid.NewGuid().ToString("N")
        Global.mp3player.My.Settings.mp3path = folder
        Global.mp3player.My.Settings.Save()
        Global.mp3player.My.Settings.mp3path = ""
        Global.mp3player.My.Settings.Reload()
        Assert.Equal(folder, Global.mp3player.My.Settings.mp3path)
        Assert.Equal(Color.Yellow.ToArgb(), Global.mp3player.My.Settings.lyricscolor.ToArgb())
        Assert.Equal(12.0F, Global.mp3player.My.Settings.lyricsfont.Size)
        Assert.Equal("Play Track", Global.mp3player.My.Settings.DClickAction)
    End Sub

    <Fact>
    Public Sub EveryDeclaredResourceLoads()
        Dim properties = GetType(Global.mp3player.My.Resources.Resources).GetProperties(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Where(Function(p) p.PropertyType Is GetType(Bitmap) OrElse p.PropertyType Is GetType(Icon)).ToList()
        Assert.Equal(39, properties.Count)
        For Each resource As PropertyInfo In properties
            Assert.NotNull(resource.GetValue(Nothing))
        Next
    End Sub
End Class
