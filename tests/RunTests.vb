''' <summary>
''' Drives MainForm's start and its R Setup and Run buttons on the shared default forms. Each modal
''' dialog is closed through WhenShown, which is set before the Show or click that opens it, because
''' ShowDialog blocks until the dialog closes.
''' </summary>
Public Class RunTests
    Inherits FormsTest

    <Fact>
    Public Sub StartWithoutRShowsRSetupWithTheSearchLocked()
        Settings.isAutoRPath = True
        Settings.RPath = "/old/R.exe"
        ' With no R under the search root, Load ends in RConfigForm.FailFindRPath. The asserts
        ' expect that call to clear RPath, turn the search off and disable its check box.
        WhenShown(Forms.RConfigForm, AddressOf Forms.RConfigForm.Close)
        Forms.MainForm.Show()
        Assert.False(Settings.isAutoRPath)
        Assert.False(Forms.RConfigForm.RPathAutoCheckBox.Enabled)
        Assert.Equal("", Settings.RPath)
        Assert.False(Settings.isOKRPath)
    End Sub

    <Fact>
    Public Sub RSetupOKWithNoRUnchecksAndLocksTheSearch()
        Forms.MainForm.Show()
        ' This is set after Show, so Load has already skipped the search, and the dialog's close
        ' button has to turn it off.
        Settings.isAutoRPath = True
        WhenShown(Forms.RConfigForm, AddressOf Forms.RConfigForm.RPathCloseButton.PerformClick)
        Forms.MainForm.RSetupButton.PerformClick()
        Assert.False(Settings.isAutoRPath)
        WhenShown(Forms.RConfigForm, AddressOf Forms.RConfigForm.Close)
        Forms.MainForm.RSetupButton.PerformClick()
        Assert.False(Forms.RConfigForm.RPathAutoCheckBox.Checked)
        Assert.False(Forms.RConfigForm.RPathAutoCheckBox.Enabled)
    End Sub

    <Fact>
    Public Sub RunShowsRSetupWithoutAnRPath()
        Forms.MainForm.Show()
        Dim shown As Boolean = False
        WhenShown(Forms.RConfigForm, Sub()
                                         shown = True
                                         Forms.RConfigForm.Close()
                                     End Sub)
        ' With the search off, Load set isOKRPath from whether the default RPath file exists, so
        ' Run opens R Setup instead of R.
        Forms.MainForm.RunButton.PerformClick()
        Assert.True(shown)
    End Sub

    ''' <summary>
    ''' Clicks Run with RPath pointing at a script that records its folder and arguments, and returns them.
    ''' </summary>
    Private Function Run() As String()
        File.Delete("args.txt")
        Forms.MainForm.RunButton.PerformClick()
        Dim waited As Integer = 0
        ' Polls every 100 ms for up to 10 s. The script writes args.tmp and then renames it, so
        ' args.txt appears only once it is complete.
        While Not File.Exists("args.txt") AndAlso waited < 10000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        Return File.ReadAllLines("args.txt")
    End Function

    <Fact>
    Public Sub RunStartsRWithRunAppOnTheSettings()
        Dim script As String = Path.GetFullPath("record.sh")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s\n' ""$PWD"" ""$@"" > args.tmp && mv args.tmp args.txt" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & script).WaitForExit()
        Directory.CreateDirectory("app1")
        Settings.RPath = script
        Settings.AppDir = "app1"
        Settings.Port = 8123
        Settings.LaunchBrowser = "FALSE"
        Forms.MainForm.Show()
        ' The first line is the script's $PWD, the work folder, since no working directory is set.
        ' The quotes keep the runApp call as one argument after -e.
        Assert.Equal({WorkDir, "--no-save", "--slave", "-e", "shiny::runApp(appDir='app1', port=8123, launch.browser=FALSE)"}, Run())
        Settings.AppDir = ""
        Assert.Equal("shiny::runApp(port=8123, launch.browser=FALSE)", Run().Last())
    End Sub
End Class
