''' <summary>
''' The shared core every job rests on: licence, settings, language and the Tools rules.
''' </summary>
<Collection("Program")>
Public Class CoreTests
    <Fact>
    Public Sub WrongLicenceIsRefusedAndNoLicenceFileIsUnregistered()
        ' Deleting the licence file first makes the unregistered state independent of earlier
        ' runs. Init is called after the delete so it starts from no file.
        If File.Exists(Config.fileReg) Then File.Delete(Config.fileReg)
        Reg.Init()
        Assert.False(Reg.Verify())
        Assert.False(Reg.Registered)

        ' A made-up address and code must be refused without marking the program registered or
        ' writing a licence file.
        Assert.False(Reg.Verify("someone@mail.example", "123456789012345678901234567890"))
        Assert.False(Reg.Registered)
        Assert.Equal(AppVersionType.Unregister, App.VersionType)
        Assert.Equal(Lang.commUnregistered, Reg.getAppType())
        Assert.False(File.Exists(Config.fileReg))
    End Sub

    <Fact>
    Public Sub SavedSettingsAreReadBack()
        Dim oldPath As String = Config.DownloadPath
        Try
            ' The path contains a space, so the saved value must survive quoting.
            Config.DownloadPath = Path.Combine(Path.GetTempPath(), "svr test downloads")
            Config.DownloadMaxCount = 7
            Config.AppCloseToTray = True
            Config.SizeFrmMain = New Size(1000, 700)
            Config.Recording_Mouse_Left_Color = &H11223344UI
            Config.Save()

            ' Each value is overwritten before Read, so the asserts pass only if Read restored
            ' them from what Save wrote.
            Config.DownloadPath = ""
            Config.DownloadMaxCount = 1
            Config.AppCloseToTray = False
            Config.SizeFrmMain = Size.Empty
            Config.Recording_Mouse_Left_Color = 0
            Config.Read()

            Assert.Equal(Path.Combine(Path.GetTempPath(), "svr test downloads"), Config.DownloadPath)
            ' The download folder must exist after Read, not just be named.
            Assert.True(Directory.Exists(Config.DownloadPath))
            Assert.Equal(7, Config.DownloadMaxCount)
            Assert.True(Config.AppCloseToTray)
            Assert.Equal(New Size(1000, 700), Config.SizeFrmMain)
            Assert.Equal(&H11223344UI, Config.Recording_Mouse_Left_Color)
        Finally
            Config.DownloadPath = oldPath
            ' Finally restores the download path and puts fixed values back in the count and tray
            ' settings before saving again.
            Config.DownloadMaxCount = 4
            Config.AppCloseToTray = False
            Config.Save()
        End Try
    End Sub

    <Fact>
    Public Sub LanguageFileLoadsAndUnknownLanguageKeepsEnglish()
        ProgramFolder.Prepare()
        Dim raised As Integer = 0
        ' Counts the onLanguageChanged events raised by ChangeLanguage.
        Dim handler As onLanguageChangedEventHandler = Sub() raised += 1
        AddHandler Lang.onLanguageChanged, handler
        Try
            ' Two strings are cleared first, so the asserts show that ChangeLanguage filled them
            ' again.
            Lang.commFinished = Nothing
            Lang.downloadFormat_dyLD = Nothing
            Lang.ChangeLanguage("English")
            Assert.Equal(1, raised)
            Assert.Equal("English", Config.AppLanguage)
            Assert.Equal("Finished", Lang.commFinished)
            Assert.False(String.IsNullOrEmpty(Lang.downloadFormat_dyLD))

            ' An unknown language still raises the event, making the count 2. Config.Language goes
            ' back to English and the English strings stay.
            Config.Language = "Klingon"
            Lang.ChangeLanguage("Klingon")
            Assert.Equal(2, raised)
            Assert.Equal("English", Config.Language)
            Assert.Equal("Finished", Lang.commFinished)
        Finally
            RemoveHandler Lang.onLanguageChanged, handler
        End Try
    End Sub

    <Fact>
    Public Sub ToolsFormatsAndParsers()
        Assert.Equal("512 B", Tools.FormatSizeFromByte(512, 2))
        ' 1572864 = 1.5 × 1048576 bytes, shown with two decimals as "1.50 MB". 512 stays in bytes.
        Assert.Equal("1.50 MB", Tools.FormatSizeFromByte(1572864, 2))
        Assert.Equal("00:04:10", Tools.FormatTimeFromSecondsToHHMMSS(250))
        ' 93601.7 s is 26 h 0 min 1.7 s: hours do not wrap at 24 and the fraction is dropped.
        Assert.Equal("26:00:01", Tools.FormatTimeFromSecondsToHHMMSS(93601.7))

        ' The lookahead returns only the digits before "p". No match gives an empty string, not
        ' Nothing.
        Assert.Equal("720", Tools.regGet("video 1280x720p", "\d+(?=p)"))
        Assert.Equal("", Tools.regGet("no match", "\d+"))
        Assert.Equal(2, Tools.regGetAll("a1 b2", "\d").Count)
        Assert.Equal("http://host.example/a.flv", Tools.getUrl("see http://host.example/a.flv now"))

        Assert.Equal(New Size(1280, 720), Tools.getRegionSize("1280x720 (HD)"))
        ' Text without a WIDTHxHEIGHT size gives an empty Size.
        Assert.True(Tools.getRegionSize("Custom").IsEmpty)

        Assert.Equal("a&amp;b &lt;c&gt;", Tools.XMLEncode("a&b <c>"))
        Assert.Equal("a&b <c>", Tools.XMLDecode(Tools.XMLEncode("a&b <c>")))
        Assert.True(Tools.IsValidEmail("me@mail.example", 255))
        Assert.False(Tools.IsValidEmail("me@", 255))
        ' Encoding "x" with 32 as the second argument gives a 32-character result.
        Assert.Equal(32, Tools.Enc("x", 32).Length)
    End Sub
End Class
