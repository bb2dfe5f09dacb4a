''' <summary>
''' The licence shipped with the program. Accept closes with OK; Decline, Close and the title-bar
''' close all give Cancel, so only Accept counts as acceptance.
''' </summary>
Public Class FormEula

    Private Const LicenceText As String = _
        "SWC5090 Configuration Software - Licence" & vbCrLf & vbCrLf & _
        "This program is licensed, not sold. By choosing Accept you agree to the following terms." & vbCrLf & vbCrLf & _
        "1. You may install SWC5090 and use it to configure, monitor, calibrate and test the modules it supports." & vbCrLf & vbCrLf & _
        "2. You may not modify, decompile, rent or distribute the program, except where the law allows it." & vbCrLf & vbCrLf & _
        "3. The program is provided ""as is"", without warranty of any kind. You use it at your own risk. " & _
        "The authors are not liable for any loss or damage arising from its use, including damage to equipment, " & _
        "to data or to the process the modules are part of." & vbCrLf & vbCrLf & _
        "4. Check every configuration and calibration written to a module before putting the module into service." & vbCrLf & vbCrLf & _
        "5. This licence ends if you break its terms; you must then remove the program." & vbCrLf & vbCrLf & _
        "If you do not accept these terms, do not use the program."

    ''' <summary>
    ''' True: first-start prompt with Accept and Decline. False: Help > EULA, Close only.
    ''' </summary>
    Friend Ask As Boolean = True

    Private Sub FormEula_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TX_Licence.Text = LicenceText
        BT_Accept.Visible = Ask
        BT_Decline.Visible = Ask
        BT_Close.Visible = Not Ask
    End Sub
End Class
