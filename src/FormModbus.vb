''' <summary>
''' Dialog for editing the shared Modbus settings held in General.ModbusInfo. On load it fills the
''' address box and combos from the stored values. On OK it validates the address and copies the
''' selections back, packing the format index into bits 0-1. For models above d5050 it also packs
''' termination into bit 2 and endianness into bit 3, and, when a port exists, sends the settings to
''' the device and stores them in EEPROM.
''' </summary>
Public Class FormModbus

    '= FormModbus LOAD ==============================================================

    Private Sub FormModbus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'TermRes changes to configuration
        If General.D5000ModelIndex > D5000Model.d5050 Then
            CB_Termination_Resistance.Visible = True
            CB_BigLittleEndian.Visible = True
            lbl_Endianness.Visible = True
            Lbl_TermRes.Visible = True
            ' Bit 2 of format gives the termination index; e.g. format 6 (binary 0110) selects
            ' termination index 1 and format index 2.
            CB_Termination_Resistance.SelectedIndex = (General.ModbusInfo.format.value And &H4) >> 2
            CB_BigLittleEndian.SelectedIndex = (General.ModbusInfo.format.value And &H8) >> 3
        End If

        TX_Address.Text = General.ModbusInfo.address.ToStringFormat(0)
        CB_Baud.SelectedIndex = CInt(General.ModbusInfo.baudrate.value)
        ' Only the low two bits are kept, so the index is always 0-3.
        CB_Format.SelectedIndex = CInt(General.ModbusInfo.format.value And &H3)
    End Sub

    '= TEXTPANELS VALIDATION ========================================================

    Private Function AddressCheckValid() As Boolean
        Dim addressValue As Double
        '
        Dim TempDecimalSeparator As Char
        '
        ' The following lines make sure the program will work on PCs
        ' configured with the comma or period character as the decimal separator
        TempDecimalSeparator = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' The separator that is not the culture's own is chosen, so the check below rejects it.
        If TempDecimalSeparator = "," Then
            TempDecimalSeparator = "."
        Else
            TempDecimalSeparator = ","
        End If
        '
        If (IsNothing(TX_Address.Text)) Then Return False
        If Not General.IsNumber(TX_Address.Text) Then Return False
        ' On a culture using a period, "1,5" is rejected here.
        If InStr(TX_Address.Text, TempDecimalSeparator) > 0 Then Return False
        '
        addressValue = TX_Address.Text
        ' Fractional values such as 2.5 fail here.
        If Int(addressValue) <> addressValue Then Return False
        If addressValue < 1 Or addressValue > 247 Then Return False
        '
        Return True
    End Function

    '= BT_Ok ========================================================================

    Private Sub BT_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Ok.Click
        If Not AddressCheckValid() Then
            MsgError("Modbus Address must be an integer between 1 and 247")
            ' The box is reset to 1 and the dialog stays open.
            TX_Address.Text = 1
            Exit Sub
        End If

        General.ModbusInfo.address.value = TX_Address.Text
        General.ModbusInfo.baudrate.value = CB_Baud.SelectedIndex
        ' Plain assignment clears bits 2 and 3, so the additions below act as bit sets; e.g. index
        ' 1 with termination and endianness both 1 gives 1+4+8=13.
        General.ModbusInfo.format.value = CB_Format.SelectedIndex

        If General.D5000ModelIndex > D5000Model.d5050 Then
            If CB_Termination_Resistance.SelectedIndex = 0 Then
                General.ModbusInfo.format.value += &H0
            Else
                General.ModbusInfo.format.value += &H4
            End If
            If CB_BigLittleEndian.SelectedIndex = 0 Then
                General.ModbusInfo.format.value += &H0
            Else
                General.ModbusInfo.format.value += &H8
            End If

            If General.MainComPort IsNot Nothing Then
                If Not FormMain.Main_Pnl_5072.ModBusWriteToSerial() Then
                    MsgError("Communication Error")
                    ' The dialog stays open, but ModbusInfo has already been changed.
                    Exit Sub
                End If
                ' A failed EEPROM store is only reported, and the dialog still closes with OK.
                If Not ModuleEepromStore() Then MsgError("Communication Error")
            End If
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    '= BT_Cancel ====================================================================

    Private Sub BT_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Cancel.Click
        ' ModbusInfo is left as it was, because values are only copied on OK.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
