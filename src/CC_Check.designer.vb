<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CC_Check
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
        Me.CB_Main = New System.Windows.Forms.CheckBox
        Me.LB_Color = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CB_Main
        '
        Me.CB_Main.Location = New System.Drawing.Point(35, 0)
        Me.CB_Main.Name = "CB_Main"
        Me.CB_Main.Size = New System.Drawing.Size(105, 18)
        Me.CB_Main.TabIndex = 0
        Me.CB_Main.Text = "CheckBox1"
        Me.CB_Main.UseVisualStyleBackColor = False
        '
        'LB_Color
        '
        Me.LB_Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LB_Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Color.Location = New System.Drawing.Point(0, 0)
        Me.LB_Color.Name = "LB_Color"
        Me.LB_Color.Size = New System.Drawing.Size(10, 20)
        Me.LB_Color.TabIndex = 6
        '
        'CC_Check
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LB_Color)
        Me.Controls.Add(Me.CB_Main)
        Me.Name = "CC_Check"
        Me.Size = New System.Drawing.Size(197, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CB_Main As System.Windows.Forms.CheckBox
    Friend WithEvents LB_Color As System.Windows.Forms.Label

End Class
