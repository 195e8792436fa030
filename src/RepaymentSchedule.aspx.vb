' Shows a repayment schedule that another page has left in session under "Repayment". On every
' load, not just the first, the stored DataTable is bound to the grid when it has rows; an empty
' table shows a lookup message instead. Any exception is reported through a message box rather
' than an error page.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class RepaymentSchedule
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents dynamicStyleSheet As System.Web.UI.HtmlControls.HtmlLink
    Protected WithEvents Head1 As System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents uxMessageInfo As System.Web.UI.WebControls.Label
    Protected WithEvents uxEMIDetailsGrid As System.Web.UI.WebControls.GridView
    Protected WithEvents form2 As System.Web.UI.HtmlControls.HtmlForm

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' The stylesheet link is assigned only on the first request, not on postbacks.
            If Not IsPostBack Then
                dynamicStyleSheet.Href = "css/StyleSheet_Master.css"
            End If

            ' With no session entry, neither the grid nor the message label is touched.
            If Not Session("Repayment") Is Nothing Then
                Dim dt As DataTable
                ' The session value is an Object, so anything other than a DataTable fails here
                ' and lands in the Catch.
                dt = Session("Repayment")
                If dt.Rows.Count > 0 Then
                    ViewState.Add("Repayment", dt)
                    Me.uxEMIDetailsGrid.DataSource = dt
                    Me.uxEMIDetailsGrid.DataBind()
                Else
                    uxMessageInfo.Visible = True
                    ' The message text comes from ApplicationHelper, looked up by these three
                    ' arguments.
                    uxMessageInfo.Text = ApplicationHelper.GetMessage("JointDetails", "Hd_JointDetails", 3232)
                End If
                dt = Nothing
            End If

        Catch ex As Exception
            Pelravia.UserControls.MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
