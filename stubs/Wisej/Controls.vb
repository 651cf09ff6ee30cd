' Stand-in for the Wisej framework, which no registry serves: the controls that the app's page uses.
Imports System.ComponentModel
Imports System.Drawing

Namespace Wisej.Web
    Public Enum AutoScaleMode
        None
        Font
    End Enum

    Public Class Control
        Inherits Component
        Public Property Name As String
        Public Property Text As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property TabIndex As Integer
    End Class

    Public Class TextBox
        Inherits Control
        Public Property Multiline As Boolean
    End Class

    Public Class Page
        Inherits Control
        Public Event Load As EventHandler
        Public ReadOnly Property Controls As New List(Of Control)
        Public Property AutoScaleDimensions As SizeF
        Public Property AutoScaleMode As AutoScaleMode

        ' A page's controls are placed at their Location and Size: there is no layout to suspend or perform.
        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub

        Public Sub PerformLayout()
        End Sub

        Friend Sub Show()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
