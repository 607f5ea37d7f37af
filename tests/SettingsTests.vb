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
