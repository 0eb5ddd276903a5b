''' <summary>
''' Handles its own Load event with an empty handler, so loading runs no extra setup.
''' </summary>
Public Class frmConfiguration

    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
