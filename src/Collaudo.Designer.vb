<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Collaudo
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
        Me.T_instructions = New System.Windows.Forms.TextBox
        Me.B_instructions_back = New System.Windows.Forms.Button
        Me.B_instructions = New System.Windows.Forms.Button
        Me.Btn_StopColl = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'T_instructions
        '
        Me.T_instructions.BackColor = System.Drawing.SystemColors.Window
        Me.T_instructions.Location = New System.Drawing.Point(5, 5)
        Me.T_instructions.Multiline = True
        Me.T_instructions.Name = "T_instructions"
        Me.T_instructions.ReadOnly = True
        Me.T_instructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_instructions.Size = New System.Drawing.Size(600, 170)
        Me.T_instructions.TabIndex = 3
        '
        'B_instructions_back
        '
        Me.B_instructions_back.Location = New System.Drawing.Point(615, 5)
        Me.B_instructions_back.Name = "B_instructions_back"
        Me.B_instructions_back.Size = New System.Drawing.Size(75, 30)
        Me.B_instructions_back.TabIndex = 1
        Me.B_instructions_back.Text = "Back"
        Me.B_instructions_back.UseVisualStyleBackColor = True
        Me.B_instructions_back.Visible = False
        '
        'B_instructions
        '
        Me.B_instructions.Location = New System.Drawing.Point(695, 5)
        Me.B_instructions.Name = "B_instructions"
        Me.B_instructions.Size = New System.Drawing.Size(75, 30)
        Me.B_instructions.TabIndex = 0
        Me.B_instructions.Text = "Next"
        Me.B_instructions.UseVisualStyleBackColor = True
        Me.B_instructions.Visible = False
        '
        'Btn_StopColl
        '
        Me.Btn_StopColl.Location = New System.Drawing.Point(615, 145)
        Me.Btn_StopColl.Name = "Btn_StopColl"
        Me.Btn_StopColl.Size = New System.Drawing.Size(155, 30)
        Me.Btn_StopColl.TabIndex = 2
        Me.Btn_StopColl.Text = "Stop"
        Me.Btn_StopColl.UseVisualStyleBackColor = True
        Me.Btn_StopColl.Visible = False
        '
        'Collaudo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_StopColl)
        Me.Controls.Add(Me.B_instructions)
        Me.Controls.Add(Me.B_instructions_back)
        Me.Controls.Add(Me.T_instructions)
        Me.Name = "Collaudo"
        Me.Size = New System.Drawing.Size(780, 180)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents T_instructions As System.Windows.Forms.TextBox
    Friend WithEvents B_instructions_back As System.Windows.Forms.Button
    Friend WithEvents B_instructions As System.Windows.Forms.Button
    Friend WithEvents Btn_StopColl As System.Windows.Forms.Button
End Class
