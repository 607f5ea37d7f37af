Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Play Track")> _
        Public Property DClickAction() As String
            Get
                Return CType(Me("DClickAction"), String)
            End Get
            Set(ByVal value As String)
                Me("DClickAction") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property DataGridViewFormColumns() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("DataGridViewFormColumns"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("DataGridViewFormColumns") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SortedColumnName() As String
            Get
                Return CType(Me("SortedColumnName"), String)
            End Get
            Set(ByVal value As String)
                Me("SortedColumnName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Ascending")> _
        Public Property SortedColumnDirection() As Global.System.ComponentModel.ListSortDirection
            Get
                Return CType(Me("SortedColumnDirection"), Global.System.ComponentModel.ListSortDirection)
            End Get
            Set(ByVal value As Global.System.ComponentModel.ListSortDirection)
                Me("SortedColumnDirection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property UpgradeSettings() As Boolean
            Get
                Return CType(Me("UpgradeSettings"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UpgradeSettings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property WindowTop() As Integer
            Get
                Return CType(Me("WindowTop"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property WindowLeft() As Integer
            Get
                Return CType(Me("WindowLeft"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("600")> _
        Public Property WindowHeight() As Integer
            Get
                Return CType(Me("WindowHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1000")> _
        Public Property WindowWidth() As Integer
            Get
                Return CType(Me("WindowWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")> _
        Public Property WindowState() As String
            Get
                Return CType(Me("WindowState"), String)
            End Get
            Set(ByVal value As String)
                Me("WindowState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property autoBPM() As Boolean
            Get
                Return CType(Me("autoBPM"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("autoBPM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property autobio() As Boolean
            Get
                Return CType(Me("autobio"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("autobio") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property autolyrics() As Boolean
            Get
                Return CType(Me("autolyrics"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("autolyrics") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property autoplaykaraoke() As Boolean
            Get
                Return CType(Me("autoplaykaraoke"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("autoplaykaraoke") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property autoupdate() As Boolean
            Get
                Return CType(Me("autoupdate"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("autoupdate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property fade() As Boolean
            Get
                Return CType(Me("fade"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("fade") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property rewind() As Boolean
            Get
                Return CType(Me("rewind"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("rewind") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property uncheckwhenplayed() As Boolean
            Get
                Return CType(Me("uncheckwhenplayed"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("uncheckwhenplayed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property watchfolders() As Boolean
            Get
                Return CType(Me("watchfolders"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("watchfolders") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property subfolder() As Boolean
            Get
                Return CType(Me("subfolder"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("subfolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property playplaylist() As Boolean
            Get
                Return CType(Me("playplaylist"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("playplaylist") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property printbackground() As Boolean
            Get
                Return CType(Me("printbackground"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("printbackground") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property printheaders() As Boolean
            Get
                Return CType(Me("printheaders"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("printheaders") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property EqualizerOn() As Boolean
            Get
                Return CType(Me("EqualizerOn"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("EqualizerOn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property fadetime() As Integer
            Get
                Return CType(Me("fadetime"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fadetime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property recordchannel() As Integer
            Get
                Return CType(Me("recordchannel"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("recordchannel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property trackprogressdislaytype() As Integer
            Get
                Return CType(Me("trackprogressdislaytype"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("trackprogressdislaytype") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usage() As Integer
            Get
                Return CType(Me("usage"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("usage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property volume() As Integer
            Get
                Return CType(Me("volume"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("volume") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g2() As Integer
            Get
                Return CType(Me("g2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g3() As Integer
            Get
                Return CType(Me("g3"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g4() As Integer
            Get
                Return CType(Me("g4"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g5() As Integer
            Get
                Return CType(Me("g5"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g6() As Integer
            Get
                Return CType(Me("g6"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g7() As Integer
            Get
                Return CType(Me("g7"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g8() As Integer
            Get
                Return CType(Me("g8"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g9() As Integer
            Get
                Return CType(Me("g9"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g10() As Integer
            Get
                Return CType(Me("g10"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property g11() As Integer
            Get
                Return CType(Me("g11"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("g11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 12pt")> _
        Public Property lyricsfont() As Global.System.Drawing.Font
            Get
                Return CType(Me("lyricsfont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("lyricsfont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9pt")> _
        Public Property biofont() As Global.System.Drawing.Font
            Get
                Return CType(Me("biofont"), Global.System.Drawing.Font)
            End Get
            Set(ByVal value As Global.System.Drawing.Font)
                Me("biofont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")> _
        Public Property lyricscolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("lyricscolor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("lyricscolor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Orange")> _
        Public Property biocolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("biocolor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("biocolor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property lyricsbackcolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("lyricsbackcolor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("lyricsbackcolor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property biobackcolor() As Global.System.Drawing.Color
            Get
                Return CType(Me("biobackcolor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("biobackcolor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property mp3path() As String
            Get
                Return CType(Me("mp3path"), String)
            End Get
            Set(ByVal value As String)
                Me("mp3path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lastbackupfolder() As String
            Get
                Return CType(Me("lastbackupfolder"), String)
            End Get
            Set(ByVal value As String)
                Me("lastbackupfolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property spectrumtext() As String
            Get
                Return CType(Me("spectrumtext"), String)
            End Get
            Set(ByVal value As String)
                Me("spectrumtext") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Play Next")> _
        Public Property playmode() As String
            Get
                Return CType(Me("playmode"), String)
            End Get
            Set(ByVal value As String)
                Me("playmode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("01/01/0001 00:00:00")> _
        Public Property nextstatsdate() As Date
            Get
                Return CType(Me("nextstatsdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("nextstatsdate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property mygenres() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("mygenres"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("mygenres") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property favList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("favList"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("favList") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\music.mdb"), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString)> _
        Public ReadOnly Property musicConnectionString() As String
            Get
                Return CType(Me("musicConnectionString"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.mp3player.My.MySettings
            Get
                Return Global.mp3player.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
