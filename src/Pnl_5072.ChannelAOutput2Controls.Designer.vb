Partial Class Pnl_5072
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lbl_Sensor_Connection_B As System.Windows.Forms.Label
    Friend WithEvents CB_Sensor_Connection_B_1 As System.Windows.Forms.ComboBox
    Friend WithEvents GB_Configuration_A As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Mult_A As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_Offset_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Offset_A As System.Windows.Forms.Label
    Friend WithEvents txt_Tag_ChannelI_1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Tag_ChannelI_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Input_Low_Out1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Input_Low_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Input_High_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input_High_Out1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Custom_A As System.Windows.Forms.Button
    Friend WithEvents txt_Cold_Junction_Temperature_A As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ConversionSpeed_A As System.Windows.Forms.Label
    Friend WithEvents CB_Sensor_Connection_A_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Mains_Frequency_A As System.Windows.Forms.Label
    Friend WithEvents lbl_Integration_Speed_A As System.Windows.Forms.Label
    Friend WithEvents CB_Mains_Frequency_A As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Integration_Speed_A As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Cold_Junction_Temperature_A As System.Windows.Forms.Label
    Friend WithEvents lbl_Cold_Junction_Source_A As System.Windows.Forms.Label
    Friend WithEvents CB_Cold_Junction_Source_A As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Sensor_Type_A As System.Windows.Forms.Label
    Friend WithEvents CB_Sensor_Type_A As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Sensor_Connection_A As System.Windows.Forms.Label
    Friend WithEvents CB_Sensor_Connection_A_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Tab_Outputs As System.Windows.Forms.TabPage
    Friend WithEvents GB_Output_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_UnderRange2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_OverRange2 As System.Windows.Forms.TextBox
    Friend WithEvents FaultConfigurationOut21 As SWC5090.FaultConfigurationOut2
    Friend WithEvents CB_Output2_Type As System.Windows.Forms.ComboBox
    Friend WithEvents txt_Fault_Output_Value_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Output2_Type As System.Windows.Forms.Label
    Friend WithEvents lbl_Fault_Output_Value_Out2 As System.Windows.Forms.Label
    Friend WithEvents txt_Output2_Low As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Output2_Low As System.Windows.Forms.Label
    Friend WithEvents txt_Output2_High As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Otuput2_Functions As System.Windows.Forms.Label

End Class
