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
        ' The start searches for R only in the tests that switch the search on.
        OpenShiny.My.MySettings.Default.isAutoRPath = False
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
    ''' Runs the action once the form shows, so that a test can act in, or close, a modal dialog.
    ''' </summary>
    Protected Shared Sub WhenShown(form As Form, action As Action)
        Dim timer As New Timer With {.Interval = 10}
        AddHandler timer.Tick, Sub()
                                   If Not form.Visible Then Return
                                   timer.Dispose()
                                   action()
                               End Sub
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.MainForm = Nothing
        Forms.RConfigForm = Nothing
        Forms.ShinyConfigForm = Nothing
    End Sub
End Class
