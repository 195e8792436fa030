' Stand-in for the bank application's pages that leave a loan's repayment schedule in
' Session("Repayment"); those pages are not in this repository. A POST to Repayment.axd with a
' CSV body (a line of column names, then one line an instalment) stores that schedule as a
' DataTable and redirects to RepaymentSchedule.aspx.
Public Class RepaymentHandler
    Implements System.Web.IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable() As Boolean Implements System.Web.IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
        Dim dt As New System.Data.DataTable
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(context.Request.InputStream)
            parser.SetDelimiters(",")
            For Each name As String In parser.ReadFields()
                dt.Columns.Add(name)
            Next
            Do Until parser.EndOfData
                dt.Rows.Add(parser.ReadFields())
            Loop
        End Using
        context.Session("Repayment") = dt
        context.Response.Redirect("RepaymentSchedule.aspx")
    End Sub

End Class
