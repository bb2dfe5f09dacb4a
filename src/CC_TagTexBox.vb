''' <summary>
''' User control wrapping one text box, TX_Tag, whose height fixes the control's height and whose
''' width follows the control's; every text change is forwarded as AnyChange.
''' </summary>
Public Class CC_TagTexBox

    Public Property _Text() As String
        Get
            Return TX_Tag.Text
        End Get
        Set(ByVal value As String)
            TX_Tag.Text = value
        End Set
    End Property

    Friend Event AnyChange(ByVal Sender As Object)

    Private Sub OnControlResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Height = TX_Tag.Height
        TX_Tag.Left = 0
        TX_Tag.Top = 0
        TX_Tag.Width = Me.Width
    End Sub

    Private Sub OnControlLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TX_Tag.LostFocus
        ' Pads with 20 spaces and keeps the first 16 characters, so the text is always exactly 16
        ' long: "AB" gains 14 spaces, and longer input is cut. This assignment raises AnyChange
        ' when the text differs.
        TX_Tag.Text = Mid(TX_Tag.Text & Space(20), 1, 16)
    End Sub

    Private Sub TX_Tag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TX_Tag.TextChanged
        RaiseEvent AnyChange(sender)
    End Sub
End Class
