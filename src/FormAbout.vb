''' <summary>
''' Dialog whose OK button simply closes the form.
''' </summary>
Public Class FormAbout


    Private Sub BT_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Ok.Click
        Me.Close()

    End Sub
End Class
