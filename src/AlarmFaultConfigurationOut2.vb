''' <summary>
''' Hooks the base Load event to a handler that does nothing.
''' </summary>
Public Class AlarmFaultConfigurationOut2

    Private Sub AlarmFaultConfigurationOut2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
