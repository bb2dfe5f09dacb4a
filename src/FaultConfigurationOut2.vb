''' <summary>
''' Handles its own Load event with an empty handler, so loading runs no code here.
''' </summary>
Public Class FaultConfigurationOut2

    Private Sub FaultConfigurationOut2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
