Imports System.IO
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Web
Imports Xunit

Public Class AppTests
    Private Shared Sub Register(query As String)
        Call New Handler1().ProcessRequest(New HttpContext(New HttpRequest("Handler1.ashx", "http://127.0.0.1/Handler1.ashx", query), New HttpResponse(TextWriter.Null)))
    End Sub

    ' Waits up to two seconds for what a page's timers bring about.
    Private Shared Function Eventually(condition As Func(Of Boolean)) As Boolean
        Dim deadline = Date.Now.AddSeconds(2)
        While Not condition()
            If Date.Now > deadline Then Return False
            Thread.Sleep(10)
        End While
        Return True
    End Function

    <Fact>
    Public Sub HandlerRegistersTheNamedClient()
        Register("name=Ann")
        Assert.Equal("Ann", Program.Clients.Last())
    End Sub

    <Fact>
    Public Sub HandlerKeepsEveryClientOfConcurrentRequests()
        Dim before = Program.Clients.Count
        Parallel.For(0, 5000, Sub(i) Register("name=C" & i))
        Assert.Equal(before + 5000, Program.Clients.Count)
    End Sub

    <Fact>
    Public Sub HandlerRegistersNothingForAnEmptyOrMissingName()
        Dim before = Program.Clients.Count
        Register("name=")
        Register("")
        Assert.Equal(before, Program.Clients.Count)
    End Sub

    <Fact>
    Public Sub MainShowsAPageListingEveryClientOnItsOwnLine()
        Program.AddClient("Ann")
        Program.Main()
        Dim page As Page1 = Wisej.Web.Application.MainPage
        Dim listsAll = Function() page.TextBox1.Text = String.Concat(Program.Clients.Select(Function(name) name & vbCrLf))
        Assert.True(Eventually(listsAll))
        Program.AddClient("Bob")
        Assert.True(Eventually(listsAll))
    End Sub

    <Fact>
    Public Sub PageCounterClimbsAsTimer2Ticks()
        Dim page As New Page1
        Assert.True(Eventually(Function() page.TextBox2.Text <> ""))
        Dim first = CLng(page.TextBox2.Text)
        Assert.True(Eventually(Function() CLng(page.TextBox2.Text) > first))
    End Sub
End Class
