''' <summary>
''' Constants shared by the forms and Util.
''' </summary>
Public Class MyConst
    ''' <summary>
    ''' The folder, under the current one, that holds the ini files.
    ''' </summary>
    Public Const SettingDir As String = "settings"
End Class
