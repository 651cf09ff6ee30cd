' Stand-in for the Wisej framework, which no registry serves: a timer that ticks on the server.
Imports System.ComponentModel
Imports System.Threading

Namespace Wisej.Web
    Public Class Timer
        Inherits Component
        Private ReadOnly clock As New Threading.Timer(AddressOf Fire)
        Private isEnabled As Boolean
        Public Property Interval As Integer = 100
        Public Event Tick As EventHandler

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
            Get
                Return isEnabled
            End Get
            Set(value As Boolean)
                isEnabled = value
                clock.Change(If(value, Interval, Timeout.Infinite), Timeout.Infinite)
            End Set
        End Property

        ' Each tick is armed after the last one ends, with the Interval of that moment.
        Private Sub Fire(state As Object)
            If Not isEnabled Then Return
            RaiseEvent Tick(Me, EventArgs.Empty)
            If isEnabled Then clock.Change(Interval, Timeout.Infinite)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Enabled = False
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
