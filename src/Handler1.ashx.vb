Imports System.Web
Imports System.Web.Services

Public Class Handler1
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' ASP.NET calls this once per request to the handler.
    ''' </summary>
    Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest

        ' Request.Item searches the query string, form, cookies and server variables in turn for
        ' "name".
        Dim Name As String = context.Request.Item("name")

        ' Missing or empty names are ignored.
        If Not Name Is Nothing AndAlso Name.Length > 0 Then

            AddClient(Name)

        End If

    End Sub

    ''' <summary>
    ''' Returning True lets ASP.NET reuse one instance for many requests.
    ''' </summary>
    ReadOnly Property IsReusable() As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

End Class
