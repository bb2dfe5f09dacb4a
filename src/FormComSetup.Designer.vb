<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormComSetup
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
        Me.LB_Port = New System.Windows.Forms.Label()
        Me.CB_Port = New System.Windows.Forms.ComboBox()
        Me.BT_Ok = New System.Windows.Forms.Button()
        Me.BT_Cancel = New System.Windows.Forms.Button()
        Me.GR_Data = New System.Windows.Forms.GroupBox()
        Me.GR_Buttons = New System.Windows.Forms.GroupBox()
        Me.GR_Data.SuspendLayout()
        Me.GR_Buttons.SuspendLayout()
        Me.SuspendLayout()
        '
        'LB_Port
        '
        Me.LB_Port.Location = New System.Drawing.Point(8, 20)
        Me.LB_Port.Name = "LB_Port"
        Me.LB_Port.Size = New System.Drawing.Size(63, 21)
        Me.LB_Port.TabIndex = 1
        Me.LB_Port.Text = "COM Port"
        Me.LB_Port.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Port
        '
        Me.CB_Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Port.FormattingEnabled = True
        Me.CB_Port.Location = New System.Drawing.Point(78, 20)
        Me.CB_Port.Name = "CB_Port"
        Me.CB_Port.Size = New System.Drawing.Size(135, 21)
        Me.CB_Port.TabIndex = 0
        '
        'BT_Ok
        '
        Me.BT_Ok.Location = New System.Drawing.Point(15, 15)
        Me.BT_Ok.Name = "BT_Ok"
        Me.BT_Ok.Size = New System.Drawing.Size(85, 25)
        Me.BT_Ok.TabIndex = 0
        Me.BT_Ok.Text = "Ok"
        Me.BT_Ok.UseVisualStyleBackColor = True
        '
        'BT_Cancel
        '
        Me.BT_Cancel.Location = New System.Drawing.Point(120, 15)
        Me.BT_Cancel.Name = "BT_Cancel"
        Me.BT_Cancel.Size = New System.Drawing.Size(85, 25)
        Me.BT_Cancel.TabIndex = 1
        Me.BT_Cancel.Text = "Cancel"
        Me.BT_Cancel.UseVisualStyleBackColor = True
        '
        'GR_Data
        '
        Me.GR_Data.Controls.Add(Me.LB_Port)
        Me.GR_Data.Controls.Add(Me.CB_Port)
        Me.GR_Data.Location = New System.Drawing.Point(5, 12)
        Me.GR_Data.Name = "GR_Data"
        Me.GR_Data.Size = New System.Drawing.Size(220, 55)
        Me.GR_Data.TabIndex = 0
        Me.GR_Data.TabStop = False
        '
        'GR_Buttons
        '
        Me.GR_Buttons.Controls.Add(Me.BT_Ok)
        Me.GR_Buttons.Controls.Add(Me.BT_Cancel)
        Me.GR_Buttons.Location = New System.Drawing.Point(5, 75)
        Me.GR_Buttons.Name = "GR_Buttons"
        Me.GR_Buttons.Size = New System.Drawing.Size(220, 50)
        Me.GR_Buttons.TabIndex = 1
        Me.GR_Buttons.TabStop = False
        '
        'FormComSetup
        '
        Me.AcceptButton = Me.BT_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BT_Cancel
        Me.ClientSize = New System.Drawing.Size(230, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.GR_Buttons)
        Me.Controls.Add(Me.GR_Data)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormComSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Serial Port Setup"
        Me.GR_Data.ResumeLayout(False)
        Me.GR_Buttons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LB_Port As System.Windows.Forms.Label
    Friend WithEvents CB_Port As System.Windows.Forms.ComboBox
    Friend WithEvents BT_Ok As System.Windows.Forms.Button
    Friend WithEvents BT_Cancel As System.Windows.Forms.Button
    Friend WithEvents GR_Data As System.Windows.Forms.GroupBox
    Friend WithEvents GR_Buttons As System.Windows.Forms.GroupBox
End Class
