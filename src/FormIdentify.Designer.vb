<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormIdentify
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TX_GmCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TX_Model = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TX_OptCode = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TX_HardCode = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TX_SoftCode = New System.Windows.Forms.TextBox
        Me.BT_Ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Manufacturer Code"
        '
        'TX_GmCode
        '
        Me.TX_GmCode.Location = New System.Drawing.Point(130, 15)
        Me.TX_GmCode.Name = "TX_GmCode"
        Me.TX_GmCode.ReadOnly = True
        Me.TX_GmCode.Size = New System.Drawing.Size(110, 20)
        Me.TX_GmCode.TabIndex = 1
        Me.TX_GmCode.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Model"
        '
        'TX_Model
        '
        Me.TX_Model.Location = New System.Drawing.Point(130, 43)
        Me.TX_Model.Name = "TX_Model"
        Me.TX_Model.ReadOnly = True
        Me.TX_Model.Size = New System.Drawing.Size(110, 20)
        Me.TX_Model.TabIndex = 2
        Me.TX_Model.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Option Code"
        '
        'TX_OptCode
        '
        Me.TX_OptCode.Location = New System.Drawing.Point(130, 71)
        Me.TX_OptCode.Name = "TX_OptCode"
        Me.TX_OptCode.ReadOnly = True
        Me.TX_OptCode.Size = New System.Drawing.Size(110, 20)
        Me.TX_OptCode.TabIndex = 3
        Me.TX_OptCode.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Hardware Revision"
        '
        'TX_HardCode
        '
        Me.TX_HardCode.Location = New System.Drawing.Point(130, 99)
        Me.TX_HardCode.Name = "TX_HardCode"
        Me.TX_HardCode.ReadOnly = True
        Me.TX_HardCode.Size = New System.Drawing.Size(110, 20)
        Me.TX_HardCode.TabIndex = 4
        Me.TX_HardCode.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Firmware Revision"
        '
        'TX_SoftCode
        '
        Me.TX_SoftCode.Location = New System.Drawing.Point(130, 127)
        Me.TX_SoftCode.Name = "TX_SoftCode"
        Me.TX_SoftCode.ReadOnly = True
        Me.TX_SoftCode.Size = New System.Drawing.Size(110, 20)
        Me.TX_SoftCode.TabIndex = 5
        Me.TX_SoftCode.TabStop = False
        '
        'BT_Ok
        '
        Me.BT_Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BT_Ok.Location = New System.Drawing.Point(80, 160)
        Me.BT_Ok.Name = "BT_Ok"
        Me.BT_Ok.Size = New System.Drawing.Size(90, 30)
        Me.BT_Ok.TabIndex = 0
        Me.BT_Ok.Text = "Ok"
        Me.BT_Ok.UseVisualStyleBackColor = True
        '
        'FormIdentify
        '
        Me.AcceptButton = Me.BT_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BT_Ok
        Me.ClientSize = New System.Drawing.Size(252, 200)
        Me.Controls.Add(Me.BT_Ok)
        Me.Controls.Add(Me.TX_GmCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TX_Model)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TX_OptCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TX_HardCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TX_SoftCode)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormIdentify"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Module Identification"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TX_GmCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TX_Model As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TX_OptCode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TX_HardCode As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TX_SoftCode As System.Windows.Forms.TextBox
    Friend WithEvents BT_Ok As System.Windows.Forms.Button
End Class
