' Stand-in for the Wisej framework, which no registry serves: the main page of each browser session,
' and the handler that starts the app for a session and shows that page as plain HTML.
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.SessionState

Namespace Wisej.Web
    Public NotInheritable Class Application
        Private Shared shownPage As Page

        ' The session's page in a request, else the one page of the process.
        Public Shared Property MainPage As Page
            Get
                Dim session = HttpContext.Current?.Session
                Return If(session Is Nothing, shownPage, CType(session("Wisej.MainPage"), Page))
            End Get
            Set(value As Page)
                Dim session = HttpContext.Current?.Session
                If session Is Nothing Then shownPage = value Else session("Wisej.MainPage") = value
                value.Show()
            End Set
        End Property
    End Class
End Namespace

Namespace Wisej.Core
    Public Class HttpHandler
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
            If Web.Application.MainPage Is Nothing Then
                ' Default.json names the startup as "Namespace.Type.Method, Assembly".
                Dim json = File.ReadAllText(context.Server.MapPath("~/Default.json"))
                Dim startup = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(json)("startup").Split(","c)
                Dim dot = startup(0).LastIndexOf("."c)
                Type.GetType(startup(0).Substring(0, dot) & "," & startup(1), True) _
                    .GetMethod(startup(0).Substring(dot + 1)).Invoke(Nothing, Nothing)
            End If
            Dim page = Web.Application.MainPage
            Dim html As New StringBuilder("<!DOCTYPE html><html><head><meta http-equiv=""refresh"" content=""1""><title>")
            html.Append(HttpUtility.HtmlEncode(page.Text)).Append("</title></head><body>")
            For Each box As Web.TextBox In page.Controls
                Dim style = $"position:absolute;left:{box.Location.X}px;top:{box.Location.Y}px;width:{box.Size.Width}px;height:{box.Size.Height}px"
                Dim text = HttpUtility.HtmlEncode(box.Text)
                html.Append(If(box.Multiline, $"<textarea style=""{style}"">{text}</textarea>", $"<input style=""{style}"" value=""{text}"">"))
            Next
            context.Response.ContentType = "text/html"
            context.Response.Write(html.Append("</body></html>").ToString())
        End Sub
    End Class
End Namespace
