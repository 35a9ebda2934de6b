''' <summary>
''' Checks the main window's start: both setup dialogs open from its buttons, and Shiny Setup lists
''' the work folder's subfolders plus a blank entry but leaves out the settings folder. FindRPath is
''' tested on R folders built in the work folder.
''' </summary>
Public Class StartTests
    Inherits FormsTest

    <Fact>
    Public Sub RSetupOpensFromMainWindowWithInfoText()
        Forms.MainForm.Show()
        WhenShown(Forms.RConfigForm, AddressOf Forms.RConfigForm.Close)
        Forms.MainForm.RSetupButton.PerformClick()
        Assert.Contains("http://www.r-project.org/", Forms.RConfigForm.RPathInfoTextBox.Text)
    End Sub

    <Fact>
    Public Sub ShinySetupListsFoldersButTheSettingsFolder()
        Directory.CreateDirectory("app1")
        Directory.CreateDirectory("app2")
        Directory.CreateDirectory(OpenShiny.MyConst.SettingDir)
        Forms.MainForm.Show()
        WhenShown(Forms.ShinyConfigForm, AddressOf Forms.ShinyConfigForm.Close)
        Forms.MainForm.ShinySetupButton.PerformClick()
        ' The items are sorted before comparing, since folder listing order is not fixed. The
        ' blank entry leaves appDir out of runApp.
        Assert.Equal(New Object() {"", "app1", "app2"}, Forms.ShinyConfigForm.AppDirComboBox.Items.Cast(Of Object).OrderBy(Function(item) item).ToArray())
    End Sub

    <Fact>
    Public Sub StartTakesTheNewestRWithRExe()
        For Each version As String In {"4.9.0", "4.10.1", "5.0.0"}
            Directory.CreateDirectory(Path.Combine("R", "R-" & version, "bin"))
        Next
        File.WriteAllText(Path.Combine("R", "R-4.9.0", "bin", "R.exe"), "")
        File.WriteAllText(Path.Combine("R", "R-4.10.1", "bin", "R.exe"), "")
        Settings.isAutoRPath = True
        Forms.MainForm.Show()
        Assert.Equal(Path.GetFullPath(Path.Combine("R", "R-4.10.1", "bin", "R.exe")), Settings.RPath)
        Assert.True(Settings.isOKRPath)
    End Sub

    <Fact>
    Public Sub FindRPathThrowsWhereThereIsNoR()
        Assert.Throws(Of OpenShiny.RNotFoundException)(Sub() OpenShiny.MainForm.FindRPath())
        Directory.CreateDirectory(Path.Combine("R", "R-4.3.1", "bin"))
        ' An R-x.y.z folder without bin\R.exe leaves no candidate, so FindRPath throws just as it
        ' does with no R folder.
        Assert.Throws(Of OpenShiny.RNotFoundException)(Sub() OpenShiny.MainForm.FindRPath())
    End Sub
End Class
