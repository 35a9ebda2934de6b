Imports System.IO
Public Class MainForm
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RConfigForm.Init()
        ShinyConfigForm.Init()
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
End Class
