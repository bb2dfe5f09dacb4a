''' <summary>
''' Shows the identity last read from the module, chosen from the menu or loaded from a file. It is
''' read-only; Ok closes it.
''' </summary>
Public Class FormIdentify

    Private Sub FormIdentify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With ModuleInfo
            TX_GmCode.Text = .gmcode.value.ToString
            TX_Model.Text = D5000Models(CInt(.instcode.value)).Name
            TX_OptCode.Text = .optcode.value.ToString
            TX_HardCode.Text = .hardcode.value.ToString
            TX_SoftCode.Text = .softcode.value.ToString
        End With
    End Sub
End Class
