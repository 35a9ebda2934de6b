Imports System.IO
Public Class MainForm
    ''' <summary>
    ''' Loads the stored settings, then finds the newest R where the search is on; where there is none,
    ''' R Setup shows with the search off and locked. With the search off, the stored R path counts as
    ''' OK where that file exists.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RConfigForm.Init()
        ShinyConfigForm.Init()
        If My.Settings.isAutoRPath Then
            Try
                FindRPath()
            Catch ex As RNotFoundException
                RConfigForm.FailFindRPath()
            End Try
        Else
            My.Settings.isOKRPath = FileIO.FileSystem.FileExists(My.Settings.RPath)
        End If
    End Sub

    ''' <summary>
    ''' Finds the newest R under {ProgramFiles}\R: the R-x.y.z folder with the highest version whose
    ''' bin\R.exe exists. Sets My.Settings.RPath to that R.exe and marks it OK.
    ''' </summary>
    ''' <exception cref="RNotFoundException">No such folder holds R.exe.</exception>
    Public Shared Sub FindRPath()
        Dim rRootPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "R")
        If Not FileIO.FileSystem.DirectoryExists(rRootPath) Then Throw New RNotFoundException
        Dim newestVersion As Version = Nothing
        Dim newestRPath As String = Nothing
        For Each dir As String In FileIO.FileSystem.GetDirectories(rRootPath, FileIO.SearchOption.SearchTopLevelOnly, "R-*")
            Dim rVersion As Version = Nothing
            Dim rPath As String = Path.Combine(dir, "bin", "R.exe")
            If Not Version.TryParse(FileIO.FileSystem.GetName(dir).Substring(2), rVersion) Then Continue For
            If Not FileIO.FileSystem.FileExists(rPath) Then Continue For
            If newestVersion IsNot Nothing AndAlso rVersion <= newestVersion Then Continue For
            newestVersion = rVersion
            newestRPath = rPath
        Next
        If newestRPath Is Nothing Then Throw New RNotFoundException
        My.Settings.RPath = newestRPath
        My.Settings.isOKRPath = True
    End Sub

    Private Sub RSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSetupButton.Click
        RConfigForm.ShowDialog()
    End Sub

    Private Sub ShinySetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShinySetupButton.Click
        ShinyConfigForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts R in the current folder with shiny::runApp on the stored app folder, port and
    ''' launch.browser; a blank app folder leaves appDir out, so runApp serves the current folder.
    ''' Without an R path that is OK, R Setup shows instead.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunButton.Click
        If Not My.Settings.isOKRPath Then
            RConfigForm.ShowDialog()
            Exit Sub
        End If
        Dim appDirArg As String = ""
        If My.Settings.AppDir <> "" Then appDirArg = "appDir='" & My.Settings.AppDir & "', "
        Dim runApp As String = "shiny::runApp(" & appDirArg & "port=" & My.Settings.Port & ", launch.browser=" & My.Settings.LaunchBrowser & ")"
        Dim startInfo As New ProcessStartInfo(My.Settings.RPath, "--no-save --slave -e """ & runApp & """")
        startInfo.UseShellExecute = False
        Process.Start(startInfo)
    End Sub
End Class
