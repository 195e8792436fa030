Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page class for "~/RepaymentSchedule.aspx" that builds its control tree in code on top of the
    ''' RepaymentSchedule base class. Markup tags, the head with its title and stylesheets, and a
    ''' form holding a message label and a grid are added to the page in the order they render.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class repaymentschedule_aspx
        Inherits Global.RepaymentSchedule

        ''' <summary>
        ''' Shared across every instance in the AppDomain, so the dependency list below is built
        ''' only on the first construction.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the wrapped dependency list for the .aspx file and its .vb file, reused by
        ''' FrameworkInitialize on each request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/RepaymentSchedule.aspx"
            ' Only the first instance pays for GetWrappedFileDependencies; later instances reuse
            ' the shared result.
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/RepaymentSchedule.aspx"
                dependencies(1) = "~/RepaymentSchedule.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs on every construction, outside the once-only block, so each request gets this
            ' script timeout (in seconds, per HttpServerUtility).
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' With False, handlers such as Page_Load are not wired up by method name, so page events
        ''' must be attached explicitly, for example with Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the title element containing the literal text "Joint Details"; the head adds it
        ''' as its first child.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim titleControl As New HtmlTitle()
            Dim parser As IParserAccessor = titleControl
            parser.AddParsedSubObject(New LiteralControl("Joint Details"))
            Return titleControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/bootstrap.min.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        ''' <summary>
        ''' Assigns the dynamicStyleSheet field before setting its attributes, so the base class can
        ''' reach this link by that field as well as by its ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldynamicStyleSheet() As HtmlLink
            Dim link As New HtmlLink()
            dynamicStyleSheet = link
            link.Href = "css/StyleSheet_Master.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            link.ID = "dynamicStyleSheet"
            Return link
        End Function

        ''' <summary>
        ''' Children are added as title, bootstrap link, then dynamicStyleSheet, and they render in
        ''' that order, so later sheets can override earlier ones.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim titleControl As HtmlTitle = __BuildControl__control2()
            Dim bootstrapLink, styleLink As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(titleControl)
            bootstrapLink = __BuildControl__control3()
            parser.AddParsedSubObject(bootstrapLink)
            styleLink = __BuildControldynamicStyleSheet()
            parser.AddParsedSubObject(styleLink)
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxMessageInfo() As Label
            Dim messageLabel As New Label()
            uxMessageInfo = messageLabel
            ' Applies the page's stylesheet-theme skin first, so the explicit settings below take
            ' precedence over any skin values.
            messageLabel.ApplyStyleSheetSkin(Me)
            messageLabel.ID = "uxMessageInfo"
            messageLabel.Font.Bold = True
            CType(messageLabel, IAttributeAccessor).SetAttribute("Style", "text-align: center")
            messageLabel.Text = "Label"
            ' Hidden at start, so neither the red bold text nor its width is rendered unless
            ' something sets Visible to True.
            messageLabel.Visible = False
            messageLabel.Width = New Unit(611.0, UnitType.Pixel)
            messageLabel.ForeColor = System.Drawing.Color.Red
            Return messageLabel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluxEMIDetailsGrid() As GridView
            Dim grid As New GridView()
            uxEMIDetailsGrid = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "uxEMIDetailsGrid"
            ' Columns are derived from the bound data source, one per field, so the visible
            ' columns change whenever the data shape changes.
            grid.AutoGenerateColumns = True
            grid.Width = New Unit(612.0, UnitType.Pixel)
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform2() As HtmlForm
            Dim form As New HtmlForm()
            form2 = form
            form.ID = "form2"
            Dim messageLabel As Label
            Dim grid As GridView
            Dim parser As IParserAccessor = form
            ' The whitespace and break literals around the label and grid keep the form's rendered
            ' layout: label, line break, then grid.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    "))
            messageLabel = __BuildControluxMessageInfo()
            parser.AddParsedSubObject(messageLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <br />" & vbCrLf & vbCrLf & "                                    "))
            grid = __BuildControluxEMIDetailsGrid()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As repaymentschedule_aspx)
            ' The theme must be set here, during tree construction, because a page accepts a Theme
            ' only up to PreInit.
            __ctrl.Theme = "bank_theme1"
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' The opening html tag is sent here and closed only in the final literal, so head and
            ' form must be added between these two literals and in this order.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    <div id=""body-container"">" & vbCrLf & "        <div class=""container-fluid"">" & vbCrLf & "            <div class=""row-fluid"">" & vbCrLf & "                <div class=""span12"">" & vbCrLf & "                    <div class=""row-fluid"">" & vbCrLf & "                        <div class=""well"">" & vbCrLf & "                            <div>" & vbCrLf & "                                <br />" & vbCrLf & "                                "))
            form = __BuildControlform2()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' Base initialization runs first, then the tree is built, then file dependencies are
            ' registered, so the page has its controls before any lifecycle event.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked for
            ' markup when they are first read.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A fixed constant, so every instance of this page type reports the same type hash.
            Return 1445647670
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
