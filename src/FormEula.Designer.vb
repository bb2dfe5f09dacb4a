<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEula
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
        Me.TX_Licence = New System.Windows.Forms.TextBox
        Me.BT_Accept = New System.Windows.Forms.Button
        Me.BT_Decline = New System.Windows.Forms.Button
        Me.BT_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TX_Licence
        '
        Me.TX_Licence.BackColor = System.Drawing.SystemColors.Window
        Me.TX_Licence.Location = New System.Drawing.Point(10, 10)
        Me.TX_Licence.Multiline = True
        Me.TX_Licence.Name = "TX_Licence"
        Me.TX_Licence.ReadOnly = True
        Me.TX_Licence.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TX_Licence.Size = New System.Drawing.Size(460, 270)
        Me.TX_Licence.TabIndex = 3
        '
        'BT_Accept
        '
        Me.BT_Accept.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BT_Accept.Location = New System.Drawing.Point(190, 290)
        Me.BT_Accept.Name = "BT_Accept"
        Me.BT_Accept.Size = New System.Drawing.Size(90, 30)
        Me.BT_Accept.TabIndex = 0
        Me.BT_Accept.Text = "Accept"
        Me.BT_Accept.UseVisualStyleBackColor = True
        '
        'BT_Decline
        '
        Me.BT_Decline.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BT_Decline.Location = New System.Drawing.Point(285, 290)
        Me.BT_Decline.Name = "BT_Decline"
        Me.BT_Decline.Size = New System.Drawing.Size(90, 30)
        Me.BT_Decline.TabIndex = 1
        Me.BT_Decline.Text = "Decline"
        Me.BT_Decline.UseVisualStyleBackColor = True
        '
        'BT_Close
        '
        Me.BT_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BT_Close.Location = New System.Drawing.Point(380, 290)
        Me.BT_Close.Name = "BT_Close"
        Me.BT_Close.Size = New System.Drawing.Size(90, 30)
        Me.BT_Close.TabIndex = 2
        Me.BT_Close.Text = "Close"
        Me.BT_Close.UseVisualStyleBackColor = True
        Me.BT_Close.Visible = False
        '
        'FormEula
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 330)
        Me.Controls.Add(Me.BT_Close)
        Me.Controls.Add(Me.BT_Decline)
        Me.Controls.Add(Me.BT_Accept)
        Me.Controls.Add(Me.TX_Licence)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEula"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SWC5090 - Licence"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TX_Licence As System.Windows.Forms.TextBox
    Friend WithEvents BT_Accept As System.Windows.Forms.Button
    Friend WithEvents BT_Decline As System.Windows.Forms.Button
    Friend WithEvents BT_Close As System.Windows.Forms.Button
End Class
