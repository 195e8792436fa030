Namespace Pelravia.UserControls

    Public Class MessageBox

        ' Shows the message in the browser as an alert, from a startup script registered on the
        ' page that handles the current request.
        Public Shared Sub Show(ByVal message As String)
            Dim page As System.Web.UI.Page = CType(System.Web.HttpContext.Current.Handler, System.Web.UI.Page)
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), "MessageBox", _
                "alert('" & System.Web.HttpUtility.JavaScriptStringEncode(message) & "');", True)
        End Sub

    End Class

End Namespace
