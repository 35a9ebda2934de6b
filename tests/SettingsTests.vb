''' <summary>
''' Stores settings through the setup forms' store buttons and reads them back after a simulated
''' restart, using ini files in the settings folder. Also checks how Util.GetIniString handles
''' sections, missing keys and nSize.
''' </summary>
Public Class SettingsTests
    Inherits FormsTest

    <Fact>
    Public Sub StoredSettingsAreLoadedAtStart()
        Directory.CreateDirectory("app1")
        Forms.RConfigForm.Show()
        Settings.RPath = "/opt/R ü/bin/R.exe"
        Forms.RConfigForm.RPathStoreButton.PerformClick()
        Forms.ShinyConfigForm.Show()
        Forms.ShinyConfigForm.AppDirComboBox.SelectedItem = "app1"
        Forms.ShinyConfigForm.PortNumericUpDown.Value = 8123
        Forms.ShinyConfigForm.LaunchBrowserComboBox.SelectedItem = "FALSE"
        Forms.ShinyConfigForm.ShinyStoreButton.PerformClick()
        ' A second store with 8124 has to overwrite the first, because the restart below expects
        ' 8124.
        Forms.ShinyConfigForm.PortNumericUpDown.Value = 8124
        Forms.ShinyConfigForm.ShinyStoreButton.PerformClick()
        Assert.True(File.Exists(Path.Combine(OpenShiny.MyConst.SettingDir, "RPathSettings.ini")))
        Assert.True(File.Exists(Path.Combine(OpenShiny.MyConst.SettingDir, "ShinySettings.ini")))

        ' A restart: new forms and the settings' defaults, then the main window's Load.
        Dispose()
        Settings.Reset()
        Forms.MainForm.Show()
        ' Load checks this flag only after RConfigForm.Init has run, so it sees what Init read.
        Assert.False(Settings.isAutoRPath)
        Assert.Equal("/opt/R ü/bin/R.exe", Settings.RPath)
        Assert.Equal("app1", Settings.AppDir)
        Assert.Equal(8124D, Settings.Port)
        Assert.Equal("FALSE", Settings.LaunchBrowser)
    End Sub

    <Fact>
    Public Sub RInitReadsAMissingAutoRPathAsTrue()
        Directory.CreateDirectory(OpenShiny.MyConst.SettingDir)
        ' The file has spaces around the key and value and no key for the search flag. The asserts
        ' expect the value trimmed and the missing flag read as true.
        File.WriteAllText(Path.Combine(OpenShiny.MyConst.SettingDir, "RPathSettings.ini"), "[rpath]" & vbLf & " rpath = /usr/bin/R " & vbLf)
        Forms.RConfigForm.Init()
        Assert.True(Settings.isAutoRPath)
        Assert.Equal("/usr/bin/R", Settings.RPath)
    End Sub

    <Fact>
    Public Sub GetIniStringCutsToNSizeAndGivesTheDefaultForAMissingKey()
        Dim ini As String = Path.GetFullPath("test.ini")
        File.WriteAllText(ini, "[Other]" & vbLf & "key=other" & vbLf & "[Shiny]" & vbLf & "nSize=4" & vbLf & "key=abcdef" & vbLf)
        ' With nSize=4 the six-letter value comes back as three characters. The same key under
        ' [Other] checks that the section is honoured.
        Assert.Equal("abc", OpenShiny.Util.GetIniString("Shiny", "key", "", ini))
        Assert.Equal("other", OpenShiny.Util.GetIniString("Other", "key", "", ini))
        Assert.Equal("default", OpenShiny.Util.GetIniString("Other", "missing", "default", ini))
    End Sub
End Class
