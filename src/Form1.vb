''' <summary>
''' Sets the window caption to "Kino" and the window icon from the Vorhänge resource.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Kino"
        Me.Icon = My.Resources.Vorhänge
    End Sub
End Class
