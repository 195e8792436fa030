''' <summary>
''' Drives the repayment schedule page end to end over HTTP against the one site that the shared
''' SiteFixture starts. Each test uses its own cookie-keeping client, so the session filled by the
''' CSV POST to Repayment.axd carries into the followed redirect to RepaymentSchedule.aspx. A
''' three-row CSV checks that header and rows render as grid cells, both at first and after a
''' postback that sends back only the view state. A header-only CSV checks for the red message
''' configured in Web.config. A bare GET with no schedule checks that neither grid nor message
''' appears.
''' </summary>
Public Class RepaymentScheduleTests
    Implements IClassFixture(Of SiteFixture)

    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ' Posts a CSV schedule to the stand-in, which stores it in the session and redirects to the page.
    Private Shared Function PostSchedule(ByVal client As HttpClient, ByVal csv As String) As String
        ' Blocks on each task, and the HTML returned is the redirected page's, not the handler's.
        Return client.PostAsync("Repayment.axd", New StringContent(csv)).Result.Content.ReadAsStringAsync().Result
    End Function

    Private Const Header As String = "Instalment,Due Date,EMI"
    Private Shared ReadOnly Rows() As String = {"1,2027-01-05,8792", "2,2027-02-05,8792", "3,2027-03-05,8792"}

    Private Shared Sub AssertGrid(ByVal html As String)
        ' Commas become cell boundaries, so the header yields <th scope="col">Instalment</th><th
        ' scope="col">Due Date</th><th scope="col">EMI</th>.
        Assert.Contains("<th scope=""col"">" & Header.Replace(",", "</th><th scope=""col"">") & "</th>", html)
        For Each row As String In Rows
            Assert.Contains("<td>" & row.Replace(",", "</td><td>") & "</td>", html)
        Next
    End Sub

    <Fact>
    Public Sub ScheduleShowsEveryRowAndSurvivesPostBack()
        Using client As HttpClient = site.NewClient()
            Dim html As String = PostSchedule(client, Header & vbLf & String.Join(vbLf, Rows) & vbLf)
            AssertGrid(html)
            ' Copies the hidden view state field so the next POST is a postback of this page.
            Dim viewState As String = Regex.Match(html, "id=""__VIEWSTATE"" value=""([^""]*)""").Groups(1).Value
            Dim form As New FormUrlEncodedContent({New KeyValuePair(Of String, String)("__VIEWSTATE", viewState)})
            AssertGrid(client.PostAsync("RepaymentSchedule.aspx", form).Result.Content.ReadAsStringAsync().Result)
        End Using
    End Sub

    <Fact>
    Public Sub ScheduleWithNoRowsShowsTheConfiguredMessage()
        Dim config As XDocument = XDocument.Load(Path.Combine(site.Root, "src", "Web.config"))
        ' The key follows ApplicationHelper's form.control.id pattern: form JointDetails, control
        ' Hd_JointDetails, id 3232.
        Dim message As String = config.Descendants("add").First(Function(a) a.@key = "JointDetails.Hd_JointDetails.3232").@value
        Using client As HttpClient = site.NewClient()
            ' A header alone gives a table with columns but zero rows.
            Dim html As String = PostSchedule(client, Header & vbLf)
            Assert.Matches("<span id=""uxMessageInfo"" style=""[^""]*color:Red[^""]*"">" & Regex.Escape(message) & "</span>", html)
            Assert.DoesNotContain("<td>", html)
        End Using
    End Sub

    <Fact>
    Public Sub NoScheduleShowsNeitherGridNorMessage()
        Using client As HttpClient = site.NewClient()
            ' No POST came first, so this session never holds a schedule.
            Dim html As String = client.GetStringAsync("RepaymentSchedule.aspx").Result
            Assert.Contains("id=""form2""", html)
            Assert.DoesNotContain("uxMessageInfo", html)
            Assert.DoesNotContain("uxEMIDetailsGrid", html)
        End Using
    End Sub

End Class
