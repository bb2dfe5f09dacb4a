''' <summary>
''' Module > Serial: chooses the port of the configuration link (MainComName, stored in the ini at
''' exit). The link settings themselves are constants in Serial.
''' </summary>
Public Class FormComSetup

    ''' <summary>
    ''' Opens MainComPort on MainComName afresh, so a module plugged in again behind the same name
    ''' answers. Runs during start-up detection and before reads and writes, so it shows nothing:
    ''' when the port cannot be opened the Serial calls return False and the callers report it.
    ''' </summary>
    Public Shared Sub InitializeComPort()
        OpenComPort(MainComPort, MainComName)
    End Sub

    Private Sub FormComSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim names() As String = SerialPort.GetPortNames()
        Array.Sort(names, StringComparer.Ordinal)
        CB_Port.Items.AddRange(names)
        CB_Port.SelectedIndex = Array.IndexOf(names, MainComName)
    End Sub

    Private Sub BT_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Ok.Click
        ' With no port chosen (for example none listed) the current name is kept.
        If CB_Port.SelectedIndex >= 0 Then MainComName = CStr(CB_Port.SelectedItem)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BT_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Cancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
