<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlarmFaultConfigurationOut1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CBox_Module_Out_Of_Range_Out1 = New System.Windows.Forms.CheckBox()
        Me.CBox_Sens_Out_Of_Range_Out1 = New System.Windows.Forms.CheckBox()
        Me.CBox_Internal_Fault_Out1 = New System.Windows.Forms.CheckBox()
        Me.CBox_Burnout_Out1 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CBox_Module_Out_Of_Range_Out1
        '
        Me.CBox_Module_Out_Of_Range_Out1.AutoSize = True
        Me.CBox_Module_Out_Of_Range_Out1.Location = New System.Drawing.Point(10, 65)
        Me.CBox_Module_Out_Of_Range_Out1.Name = "CBox_Module_Out_Of_Range_Out1"
        Me.CBox_Module_Out_Of_Range_Out1.Size = New System.Drawing.Size(193, 17)
        Me.CBox_Module_Out_Of_Range_Out1.TabIndex = 9
        Me.CBox_Module_Out_Of_Range_Out1.Text = "Module Temperature Out Of Range"
        Me.CBox_Module_Out_Of_Range_Out1.UseVisualStyleBackColor = True
        '
        'CBox_Sens_Out_Of_Range_Out1
        '
        Me.CBox_Sens_Out_Of_Range_Out1.AutoSize = True
        Me.CBox_Sens_Out_Of_Range_Out1.Location = New System.Drawing.Point(10, 45)
        Me.CBox_Sens_Out_Of_Range_Out1.Name = "CBox_Sens_Out_Of_Range_Out1"
        Me.CBox_Sens_Out_Of_Range_Out1.Size = New System.Drawing.Size(128, 17)
        Me.CBox_Sens_Out_Of_Range_Out1.TabIndex = 7
        Me.CBox_Sens_Out_Of_Range_Out1.Text = "Sensor Out Of Range"
        Me.CBox_Sens_Out_Of_Range_Out1.UseVisualStyleBackColor = True
        '
        'CBox_Internal_Fault_Out1
        '
        Me.CBox_Internal_Fault_Out1.AutoSize = True
        Me.CBox_Internal_Fault_Out1.Location = New System.Drawing.Point(10, 25)
        Me.CBox_Internal_Fault_Out1.Name = "CBox_Internal_Fault_Out1"
        Me.CBox_Internal_Fault_Out1.Size = New System.Drawing.Size(87, 17)
        Me.CBox_Internal_Fault_Out1.TabIndex = 6
        Me.CBox_Internal_Fault_Out1.Text = "Internal Fault"
        Me.CBox_Internal_Fault_Out1.UseVisualStyleBackColor = True
        '
        'CBox_Burnout_Out1
        '
        Me.CBox_Burnout_Out1.AutoSize = True
        Me.CBox_Burnout_Out1.Location = New System.Drawing.Point(10, 5)
        Me.CBox_Burnout_Out1.Name = "CBox_Burnout_Out1"
        Me.CBox_Burnout_Out1.Size = New System.Drawing.Size(63, 17)
        Me.CBox_Burnout_Out1.TabIndex = 5
        Me.CBox_Burnout_Out1.Text = "Burnout"
        Me.CBox_Burnout_Out1.UseVisualStyleBackColor = True
        '
        'AlarmFaultConfigurationOut1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CBox_Module_Out_Of_Range_Out1)
        Me.Controls.Add(Me.CBox_Sens_Out_Of_Range_Out1)
        Me.Controls.Add(Me.CBox_Internal_Fault_Out1)
        Me.Controls.Add(Me.CBox_Burnout_Out1)
        Me.Name = "AlarmFaultConfigurationOut1"
        Me.Size = New System.Drawing.Size(199, 88)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBox_Module_Out_Of_Range_Out1 As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_Sens_Out_Of_Range_Out1 As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_Internal_Fault_Out1 As System.Windows.Forms.CheckBox
    Friend WithEvents CBox_Burnout_Out1 As System.Windows.Forms.CheckBox

End Class
