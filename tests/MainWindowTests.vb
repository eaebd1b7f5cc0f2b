Imports System.Reflection
Imports VideoDownloadCapture

''' <summary>
''' The main window as the program builds it: the default instance that the start sets as its
''' main form, loaded by showing it.
''' </summary>
<Collection("Program")>
Public Class MainWindowTests
    ''' <summary>
    ''' Always waits the full time, letting the window's events run.
    ''' </summary>
    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Sub Click(ByVal c As Windows.Forms.Control)
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithThreeTabsAndSwitchesThem()
        ProgramFolder.Prepare()
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        ' Pushes the timer's first Tick ten minutes out, beyond this test.
        main.timerReg.Interval = 600000
        main.Show()
        Pump(300)

        Assert.True(main.tabDownload.Visible)
        ' Index 0 among the parent's controls puts the download tab at the front of the z-order.
        Assert.Equal(0, main.tabDownload.Parent.Controls.GetChildIndex(main.tabDownload))
        Assert.True(main.btn_tabDownload.Checked)
        Assert.False(Reg.Registered)
        Assert.Contains(main.LanguageToolStripMenuItem.DropDownItems.Cast(Of Windows.Forms.ToolStripItem), Function(i) CStr(i.Tag) = "English")

        Click(main.btn_tabConvert)
        Assert.True(main.tabConvert.Visible)
        Assert.False(main.tabDownload.Visible)
        Click(main.btn_tabRecord)
        Assert.True(main.tabRecord.Visible)
        Assert.True(main.btn_tabRecord.Checked)
        Click(main.btn_tabDownload)
        Assert.True(main.tabDownload.Visible)

        ' The placeholder proves that ChangeLanguage reloaded the text and updated the button
        ' title.
        Lang.btnConvert = "-"
        Lang.ChangeLanguage("English")
        Assert.Equal("Convert", main.btn_tabConvert.Title)
    End Sub

    <Fact>
    Public Sub TrialCountsFromTheFirstRunAndEnds()
        ' The trial file sits in the user data folder, named after App.Name with spaces removed.
        ' Its content is saved and restored.
        Dim trial As String = Path.Combine(Config.UserAppDataPath, App.Name.Replace(" ", "") & ".trial")
        Dim saved As String = If(File.Exists(trial), File.ReadAllText(trial), Nothing)
        Try
            File.Delete(trial)
            ' With no file, DaysLeft creates one and gives 3. A second call on the same day still
            ' gives 3.
            Assert.Equal(3, Reg.DaysLeft)
            Assert.True(File.Exists(trial))
            Assert.Equal(3, Reg.DaysLeft)
            File.WriteAllText(trial, Today.AddDays(-1).ToString("yyyy-MM-dd"))
            ' A start date one day back leaves 2. Ten days back gives 0, not a negative count.
            Assert.Equal(2, Reg.DaysLeft)
            File.WriteAllText(trial, Today.AddDays(-10).ToString("yyyy-MM-dd"))
            Assert.Equal(0, Reg.DaysLeft)
        Finally
            If saved Is Nothing Then File.Delete(trial) Else File.WriteAllText(trial, saved)
        End Try
    End Sub
End Class
