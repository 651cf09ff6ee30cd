Imports Wisej
Imports Wisej.Web
Imports Wisej.Base


Public Class Page1
    ''' <summary>
    ''' Number of Timer2 ticks, shown before each increment.
    ''' </summary>
    Dim count As Int64 = 0
    ''' <summary>
    ''' Size of Clients when TextBox1 was last rebuilt.
    ''' </summary>
    Dim ClientCount As Int64 = 0


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Locks the list that AddClient locks, so no name is added while the loop reads it.
        SyncLock Clients
            If Clients.Count <> ClientCount Then

                ' The text is rebuilt from scratch: with 2 names shown and a third added, 3 <> 2,
                ' so all three lines are rewritten.
                TextBox1.Text = ""

                For i As Integer = 0 To Clients.Count - 1

                    TextBox1.Text = TextBox1.Text & Clients(i) & vbCrLf

                Next

                ClientCount = Clients.Count

            End If
        End SyncLock

    End Sub

    Private Sub Page1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' The first tick shows 0.
        TextBox2.Text = count.ToString
        count = count + 1

    End Sub
End Class

Module Program
    ''' <summary>
    ''' Shared by every page and by the handler.
    ''' </summary>
    Public Clients As New List(Of String)
    Sub Main()
        Wisej.Web.Application.MainPage = New Page1
    End Sub

    Public Sub AddClient(Name As String)

        SyncLock Clients
            Clients.Add(Name)
        End SyncLock

    End Sub

End Module
