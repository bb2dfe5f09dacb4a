<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IdentifyPanel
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
        Me.BT_Ok = New System.Windows.Forms.Button
        Me.GR_Identification = New System.Windows.Forms.GroupBox
        Me.CB_InstrumentCode = New System.Windows.Forms.ComboBox
        Me.Txt_HardwareRevision = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_Temp = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GR_Identification.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BT_Ok
        '
        Me.BT_Ok.Location = New System.Drawing.Point(163, 103)
        Me.BT_Ok.Name = "BT_Ok"
        Me.BT_Ok.Size = New System.Drawing.Size(85, 25)
        Me.BT_Ok.TabIndex = 2
        Me.BT_Ok.Text = "Ok"
        Me.BT_Ok.UseVisualStyleBackColor = True
        '
        'GR_Identification
        '
        Me.GR_Identification.Controls.Add(Me.CB_InstrumentCode)
        Me.GR_Identification.Controls.Add(Me.Txt_HardwareRevision)
        Me.GR_Identification.Controls.Add(Me.Label1)
        Me.GR_Identification.Controls.Add(Me.Label4)
        Me.GR_Identification.Location = New System.Drawing.Point(18, 10)
        Me.GR_Identification.Name = "GR_Identification"
        Me.GR_Identification.Size = New System.Drawing.Size(185, 83)
        Me.GR_Identification.TabIndex = 65
        Me.GR_Identification.TabStop = False
        Me.GR_Identification.Text = "Identification"
        '
        'CB_InstrumentCode
        '
        Me.CB_InstrumentCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_InstrumentCode.FormattingEnabled = True
        Me.CB_InstrumentCode.Items.AddRange(New Object() {"D5072S", "D5072D", "D5273S"})
        Me.CB_InstrumentCode.Location = New System.Drawing.Point(107, 15)
        Me.CB_InstrumentCode.Name = "CB_InstrumentCode"
        Me.CB_InstrumentCode.Size = New System.Drawing.Size(70, 21)
        Me.CB_InstrumentCode.TabIndex = 75
        '
        'Txt_HardwareRevision
        '
        Me.Txt_HardwareRevision.Location = New System.Drawing.Point(107, 50)
        Me.Txt_HardwareRevision.Name = "Txt_HardwareRevision"
        Me.Txt_HardwareRevision.Size = New System.Drawing.Size(70, 20)
        Me.Txt_HardwareRevision.TabIndex = 74
        Me.Txt_HardwareRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Barrier Model"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Hardware revision"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_Temp)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(208, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 83)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Temperature [°C]"
        '
        'txt_Temp
        '
        Me.txt_Temp.Location = New System.Drawing.Point(107, 15)
        Me.txt_Temp.Name = "txt_Temp"
        Me.txt_Temp.Size = New System.Drawing.Size(70, 20)
        Me.txt_Temp.TabIndex = 76
        Me.txt_Temp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Temperature"
        '
        'IdentifyPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BT_Ok)
        Me.Controls.Add(Me.GR_Identification)
        Me.Name = "IdentifyPanel"
        Me.Size = New System.Drawing.Size(411, 139)
        Me.GR_Identification.ResumeLayout(False)
        Me.GR_Identification.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BT_Ok As System.Windows.Forms.Button
    Friend WithEvents GR_Identification As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt_HardwareRevision As System.Windows.Forms.TextBox
    Friend WithEvents CB_InstrumentCode As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Temp As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
