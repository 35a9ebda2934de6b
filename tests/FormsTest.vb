''' <summary>
''' Runs each test in one work folder with fresh settings and default form instances: the forms fix
''' their ini paths at first use, and My.Forms and My.Settings are shared.
''' </summary>
Public MustInherit Class FormsTest
    Implements IDisposable

    Protected Shared ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "OpenShiny.Tests")

    Protected Sub New()
        If Directory.Exists(WorkDir) Then Directory.Delete(WorkDir, True)
        Directory.CreateDirectory(WorkDir)
        Directory.SetCurrentDirectory(WorkDir)
        OpenShiny.My.MySettings.Default.Reset()
    End Sub

    Friend ReadOnly Property Settings As OpenShiny.My.MySettings
        Get
            Return OpenShiny.My.MySettings.Default
        End Get
    End Property

    Friend ReadOnly Property Forms As OpenShiny.My.MyProject.MyForms
        Get
            Return OpenShiny.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Closes the form once it shows, so that a ShowDialog returns to the test.
    ''' </summary>
    Protected Shared Sub CloseWhenShown(form As Form)
        Dim handler As EventHandler = Nothing
        handler = Sub(sender, e)
                      RemoveHandler form.Shown, handler
                      form.Close()
                  End Sub
        AddHandler form.Shown, handler
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.MainForm = Nothing
        Forms.RConfigForm = Nothing
        Forms.ShinyConfigForm = Nothing
    End Sub
End Class
