Public Class ApplicationHelper

    ' The application's messages are kept in Web.config appSettings under the key
    ' "<form name>.<control name>.<message id>".
    Public Shared Function GetMessage(ByVal formName As String, ByVal controlName As String, ByVal messageId As Integer) As String
        Return System.Web.Configuration.WebConfigurationManager.AppSettings(formName & "." & controlName & "." & messageId)
    End Function

End Class
