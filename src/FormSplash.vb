''' <summary>
''' Shows the splash form for a fixed time: loading starts a 1500 ms timer, and its first tick stops
''' and disposes that timer and closes the form, so it never fires twice.
''' </summary>
Public Class FormSplash

#Region "Declaration"
    Private WithEvents splashtimer As New Timer
    Const splashtime As Integer = 1500         'mSec
#End Region

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me
            splashtimer.Interval = splashtime
            splashtimer.Start()

        End With

    End Sub


    Private Sub OnTimerExpired(ByVal sender As Object, ByVal e As EventArgs) Handles splashtimer.Tick
        With Me
            'free resources
            splashtimer.Stop()
            splashtimer.Dispose()
            .Close()
        End With

    End Sub

End Class
