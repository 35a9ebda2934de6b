''' <summary>
''' Lets the user pick a Shiny app folder and a launch.browser value, with the port held alongside
''' them in My.Settings and saved to ShinySettings.ini. If that file exists, Init loads all three
''' keys, using the defaults "", 8100 and "TRUE" for missing ones. Loading the form fills the combo
''' boxes and selects the stored values. The selection handler pushes each pick into its bound
''' setting, and the store button writes the settings back.
''' </summary>
Public Class ShinyConfigForm
    Private Shared ReadOnly SETTING_PATH As String = FileIO.FileSystem.CombinePath(MyConst.SettingDir, "ShinySettings.ini")
    Private Shared ReadOnly SETTING_PATH_SB As New Text.StringBuilder(SETTING_PATH)

    Private Sub ShinyConfigForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DropDownList allows no typed text, so AppDir can only be a listed folder name or the
        ' blank entry.
        Me.AppDirComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        ' Items stay on the form between loads, so the blank entry is added only once, and the
        ' loop below skips names that are already listed.
        If Me.AppDirComboBox.Items.Count = 0 Then
            ' first launch
            Me.AppDirComboBox.Items.Add("")
        End If
        ' Offers only the names of the direct subfolders of the current working directory.
        For Each dir As String In FileIO.FileSystem.GetDirectories(FileIO.FileSystem.CurrentDirectory)
            Dim dirName As String = FileIO.FileSystem.GetName(dir)
            ' exclude dir should not needed to select
            If dirName = MyConst.SettingDir Then Continue For
            If Me.AppDirComboBox.Items.Contains(dirName) Then Continue For
            Me.AppDirComboBox.Items.Add(dirName)
        Next
        ' If the stored name is not in the list, nothing ends up selected.
        Me.AppDirComboBox.SelectedItem = My.Settings.AppDir
        Me.LaunchBrowserComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        If LaunchBrowserComboBox.Items.Count = 0 Then
            Me.LaunchBrowserComboBox.Items.Add("TRUE")
            Me.LaunchBrowserComboBox.Items.Add("FALSE")
        End If
        Me.LaunchBrowserComboBox.SelectedItem = My.Settings.LaunchBrowser

    End Sub
    Public Sub Init()
        If Not FileIO.FileSystem.FileExists(SETTING_PATH) Then Exit Sub
        My.Settings.AppDir = Util.GetIniString("Shiny", "appDir", "", SETTING_PATH)
        ' Reads the port as a Decimal through CDec, using 8100 when the key is missing.
        My.Settings.Port = CDec(Util.GetIniString("Shiny", "port", "8100", SETTING_PATH))
        My.Settings.LaunchBrowser = Util.GetIniString("Shiny", "launch.browser", "TRUE", SETTING_PATH)
    End Sub
    Private Sub ShinyStoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShinyStoreButton.Click
        Util.CreateSettingFolderIfNotExists()
        Util.WritePrivateProfileString("Shiny", "appDir", My.Settings.AppDir, SETTING_PATH_SB)
        ' The Decimal is written as CStr text, which Init reads back with CDec.
        Util.WritePrivateProfileString("Shiny", "port", CStr(My.Settings.Port), SETTING_PATH_SB)
        Util.WritePrivateProfileString("Shiny", "launch.browser", My.Settings.LaunchBrowser, SETTING_PATH_SB)
    End Sub

    ''' <summary>
    ''' Writes a picked entry to its bound setting: Mono raises no TextChanged when the selection of a
    ''' DropDownList changes, so the Text binding alone misses it.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppDirComboBox.SelectedIndexChanged, LaunchBrowserComboBox.SelectedIndexChanged
        DirectCast(sender, ComboBox).DataBindings("Text").WriteValue()
    End Sub

    Private Sub ShinyCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShinyCloseButton.Click
        Me.Close()
    End Sub
End Class
