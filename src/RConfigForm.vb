' Lets the user choose R.exe and keeps the R path settings in an ini file in the settings folder.
' Init copies that file's values into My.Settings, but only if the file exists. The browse button
' sets RPath and marks it OK. The store button writes the auto flag and the path back to the ini
' file. If auto-detection is on, the close button runs MainForm.FindRPath and turns auto off when
' it raises RNotFoundException. FailFindRPath clears the path and shows the form modally.
Imports System.IO
Public Class RConfigForm
    ''' <summary>
    ''' The ini file that Init reads through Util.GetIniString.
    ''' </summary>
    Private Shared ReadOnly SETTING_PATH As String = FileIO.FileSystem.CombinePath(MyConst.SettingDir, "RPathSettings.ini")
    ''' <summary>
    ''' The same path held in a StringBuilder, the form the store handler passes to
    ''' Util.WritePrivateProfileString.
    ''' </summary>
    Private Shared ReadOnly SETTING_PATH_SB As New Text.StringBuilder(SETTING_PATH)
    Private Sub RConfigForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim programFilesPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Dim defaultRPath As String = Path.Combine(programFilesPath, "R")
        ' Starts the dialog in an R folder under Program Files when there is one, otherwise in
        ' Program Files itself.
        If FileIO.FileSystem.DirectoryExists(defaultRPath) Then
            RPathOpenFileDialog.InitialDirectory = defaultRPath
        Else
            RPathOpenFileDialog.InitialDirectory = programFilesPath
        End If
        RPathOpenFileDialog.Multiselect = False
        ' Lets only a file named R.exe be picked.
        RPathOpenFileDialog.Filter = "R.exe|R.exe"
        Me.RPathInfoTextBox.Text = "Setup a file path to R.exe." & vbCrLf _
            & "Usually it is in {directory installed R}/bin." & vbCrLf _
            & "If you didn't install R, get it here http://www.r-project.org/"
    End Sub
    Public Sub Init()
        ' With no ini file, My.Settings keeps whatever values it already holds.
        If Not FileIO.FileSystem.FileExists(SETTING_PATH) Then Exit Sub
        ' The flag is stored as text and read back with CBool; a missing key gives "True".
        My.Settings.isAutoRPath = CBool(Util.GetIniString("RPath", "AutoRPath", True.ToString, SETTING_PATH))
        My.Settings.RPath = Util.GetIniString("RPath", "RPath", "", SETTING_PATH)
    End Sub
    Private Sub RPathButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RPathButton.Click
        If RPathOpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.RPath = RPathOpenFileDialog.FileName
            ' Marks the picked path as usable.
            My.Settings.isOKRPath = True
            ' Mono's bindings don't follow changes of My.Settings, so the open dialog's box reads the
            ' path again.
            Me.RPathTextBox.DataBindings("Text").ReadValue()
        End If
    End Sub
    Public Sub FailFindRPath()
        ' Turns auto-detection off and disables its checkbox, so picking a path by hand in the
        ' modal dialog is the only way left.
        My.Settings.isAutoRPath = False
        Me.RPathAutoCheckBox.Enabled = False
        My.Settings.RPath = ""
        My.Settings.isOKRPath = False
        Me.ShowDialog()
    End Sub
    Private Sub RPathStoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RPathStoreButton.Click
        ' Creates the folder first so the ini file can be written into it.
        Util.CreateSettingFolderIfNotExists()
        ' Writes the Boolean as its ToString text, which Init turns back with CBool.
        Util.WritePrivateProfileString("RPath", "AutoRPath", My.Settings.isAutoRPath.ToString, SETTING_PATH_SB)
        Util.WritePrivateProfileString("RPath", "RPath", My.Settings.RPath, SETTING_PATH_SB)
    End Sub
    Private Sub RPathCloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RPathCloseButton.Click
        If My.Settings.isAutoRPath Then
            Try
                ' Only RNotFoundException is caught here; any other exception leaves the handler
                ' before the form closes.
                MainForm.FindRPath()
            Catch ex As RNotFoundException
                My.Settings.isAutoRPath = False
                Me.RPathAutoCheckBox.Enabled = False
            End Try
        End If
        Me.Close()
    End Sub

    Private Sub Link_Clicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RPathInfoTextBox.LinkClicked
        ' Hands the clicked link text to the shell, which opens it with its default handler.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub
End Class
Public Class RNotFoundException
    Inherits System.Exception
End Class
