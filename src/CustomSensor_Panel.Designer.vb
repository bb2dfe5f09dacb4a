<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomSensor_Panel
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
        Me.cbxCustom = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.dgvCustomC = New System.Windows.Forms.DataGridView
        Me.lbl_SensType = New System.Windows.Forms.Label
        Me.txtTmax = New System.Windows.Forms.TextBox
        Me.txtTmin = New System.Windows.Forms.TextBox
        Me.CB_Step = New System.Windows.Forms.ComboBox
        Me.lbl_Tstep = New System.Windows.Forms.Label
        Me.lbl_TMax = New System.Windows.Forms.Label
        Me.lbl_Tmin = New System.Windows.Forms.Label
        Me.Gb_CustomSensorInfo = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_TemperatureScale = New System.Windows.Forms.Label
        Me.lbl_Infobox = New System.Windows.Forms.Label
        Me.txtStepFahr = New System.Windows.Forms.TextBox
        Me.txt_SensType = New System.Windows.Forms.TextBox
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.Btn_Clear = New System.Windows.Forms.Button
        CType(Me.dgvCustomC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gb_CustomSensorInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxCustom
        '
        Me.cbxCustom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCustom.FormattingEnabled = True
        Me.cbxCustom.Items.AddRange(New Object() {"TC", "RTD"})
        Me.cbxCustom.Location = New System.Drawing.Point(97, 125)
        Me.cbxCustom.Name = "cbxCustom"
        Me.cbxCustom.Size = New System.Drawing.Size(86, 21)
        Me.cbxCustom.TabIndex = 97
        '
        'Label53
        '
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label53.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(217, 5)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(227, 30)
        Me.Label53.TabIndex = 96
        Me.Label53.Text = "Custom sensor table"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvCustomC
        '
        Me.dgvCustomC.AllowUserToAddRows = False
        Me.dgvCustomC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCustomC.Cursor = System.Windows.Forms.Cursors.Default
        Me.dgvCustomC.Location = New System.Drawing.Point(37, 175)
        Me.dgvCustomC.Name = "dgvCustomC"
        Me.dgvCustomC.RowHeadersWidth = 80
        Me.dgvCustomC.Size = New System.Drawing.Size(586, 185)
        Me.dgvCustomC.TabIndex = 95
        '
        'lbl_SensType
        '
        Me.lbl_SensType.AutoSize = True
        Me.lbl_SensType.Location = New System.Drawing.Point(37, 130)
        Me.lbl_SensType.Name = "lbl_SensType"
        Me.lbl_SensType.Size = New System.Drawing.Size(58, 13)
        Me.lbl_SensType.TabIndex = 94
        Me.lbl_SensType.Text = "Sens Type"
        '
        'txtTmax
        '
        Me.txtTmax.Location = New System.Drawing.Point(98, 75)
        Me.txtTmax.Name = "txtTmax"
        Me.txtTmax.Size = New System.Drawing.Size(85, 20)
        Me.txtTmax.TabIndex = 90
        Me.txtTmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTmin
        '
        Me.txtTmin.Location = New System.Drawing.Point(98, 50)
        Me.txtTmin.Name = "txtTmin"
        Me.txtTmin.Size = New System.Drawing.Size(85, 20)
        Me.txtTmin.TabIndex = 88
        Me.txtTmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CB_Step
        '
        Me.CB_Step.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Step.FormattingEnabled = True
        Me.CB_Step.Location = New System.Drawing.Point(97, 100)
        Me.CB_Step.Name = "CB_Step"
        Me.CB_Step.Size = New System.Drawing.Size(86, 21)
        Me.CB_Step.TabIndex = 99
        '
        'lbl_Tstep
        '
        Me.lbl_Tstep.AutoSize = True
        Me.lbl_Tstep.Location = New System.Drawing.Point(37, 105)
        Me.lbl_Tstep.Name = "lbl_Tstep"
        Me.lbl_Tstep.Size = New System.Drawing.Size(54, 13)
        Me.lbl_Tstep.TabIndex = 93
        Me.lbl_Tstep.Text = "Tstep (°C)"
        '
        'lbl_TMax
        '
        Me.lbl_TMax.AutoSize = True
        Me.lbl_TMax.Location = New System.Drawing.Point(37, 80)
        Me.lbl_TMax.Name = "lbl_TMax"
        Me.lbl_TMax.Size = New System.Drawing.Size(53, 13)
        Me.lbl_TMax.TabIndex = 91
        Me.lbl_TMax.Text = "Tmax (°C)"
        '
        'lbl_Tmin
        '
        Me.lbl_Tmin.AutoSize = True
        Me.lbl_Tmin.Location = New System.Drawing.Point(37, 55)
        Me.lbl_Tmin.Name = "lbl_Tmin"
        Me.lbl_Tmin.Size = New System.Drawing.Size(50, 13)
        Me.lbl_Tmin.TabIndex = 89
        Me.lbl_Tmin.Text = "Tmin (°C)"
        '
        'Gb_CustomSensorInfo
        '
        Me.Gb_CustomSensorInfo.Controls.Add(Me.Label1)
        Me.Gb_CustomSensorInfo.Controls.Add(Me.lbl_TemperatureScale)
        Me.Gb_CustomSensorInfo.Controls.Add(Me.lbl_Infobox)
        Me.Gb_CustomSensorInfo.Location = New System.Drawing.Point(192, 44)
        Me.Gb_CustomSensorInfo.Name = "Gb_CustomSensorInfo"
        Me.Gb_CustomSensorInfo.Size = New System.Drawing.Size(430, 90)
        Me.Gb_CustomSensorInfo.TabIndex = 100
        Me.Gb_CustomSensorInfo.TabStop = False
        Me.Gb_CustomSensorInfo.Text = "Info Box"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(412, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "When using a custom sensor, the module is no longer SIL2 approved."
        '
        'lbl_TemperatureScale
        '
        Me.lbl_TemperatureScale.Location = New System.Drawing.Point(9, 40)
        Me.lbl_TemperatureScale.Name = "lbl_TemperatureScale"
        Me.lbl_TemperatureScale.Size = New System.Drawing.Size(412, 20)
        Me.lbl_TemperatureScale.TabIndex = 1
        '
        'lbl_Infobox
        '
        Me.lbl_Infobox.Location = New System.Drawing.Point(9, 15)
        Me.lbl_Infobox.Name = "lbl_Infobox"
        Me.lbl_Infobox.Size = New System.Drawing.Size(412, 20)
        Me.lbl_Infobox.TabIndex = 0
        Me.lbl_Infobox.Text = "Label1"
        '
        'txtStepFahr
        '
        Me.txtStepFahr.Location = New System.Drawing.Point(97, 100)
        Me.txtStepFahr.Multiline = True
        Me.txtStepFahr.Name = "txtStepFahr"
        Me.txtStepFahr.ReadOnly = True
        Me.txtStepFahr.Size = New System.Drawing.Size(86, 21)
        Me.txtStepFahr.TabIndex = 106
        Me.txtStepFahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStepFahr.Visible = False
        '
        'txt_SensType
        '
        Me.txt_SensType.Location = New System.Drawing.Point(97, 125)
        Me.txt_SensType.Multiline = True
        Me.txt_SensType.Name = "txt_SensType"
        Me.txt_SensType.ReadOnly = True
        Me.txt_SensType.Size = New System.Drawing.Size(86, 21)
        Me.txt_SensType.TabIndex = 107
        Me.txt_SensType.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_SensType.Visible = False
        '
        'Btn_Close
        '
        Me.Btn_Close.Location = New System.Drawing.Point(247, 365)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Close.TabIndex = 110
        Me.Btn_Close.Text = "Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Clear
        '
        Me.Btn_Clear.Location = New System.Drawing.Point(339, 365)
        Me.Btn_Clear.Name = "Btn_Clear"
        Me.Btn_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Clear.TabIndex = 111
        Me.Btn_Clear.Text = "Clear"
        Me.Btn_Clear.UseVisualStyleBackColor = True
        '
        'CustomSensor_Panel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_Clear)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Gb_CustomSensorInfo)
        Me.Controls.Add(Me.cbxCustom)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.lbl_SensType)
        Me.Controls.Add(Me.lbl_Tstep)
        Me.Controls.Add(Me.lbl_TMax)
        Me.Controls.Add(Me.txtTmax)
        Me.Controls.Add(Me.lbl_Tmin)
        Me.Controls.Add(Me.txtTmin)
        Me.Controls.Add(Me.txt_SensType)
        Me.Controls.Add(Me.CB_Step)
        Me.Controls.Add(Me.txtStepFahr)
        Me.Controls.Add(Me.dgvCustomC)
        Me.Name = "CustomSensor_Panel"
        Me.Size = New System.Drawing.Size(660, 472)
        CType(Me.dgvCustomC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gb_CustomSensorInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxCustom As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents dgvCustomC As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_SensType As System.Windows.Forms.Label
    Friend WithEvents txtTmax As System.Windows.Forms.TextBox
    Friend WithEvents txtTmin As System.Windows.Forms.TextBox
    Friend WithEvents CB_Step As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Tstep As System.Windows.Forms.Label
    Friend WithEvents lbl_TMax As System.Windows.Forms.Label
    Friend WithEvents lbl_Tmin As System.Windows.Forms.Label
    Friend WithEvents Gb_CustomSensorInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Infobox As System.Windows.Forms.Label
    Friend WithEvents txtStepFahr As System.Windows.Forms.TextBox
    Friend WithEvents txt_SensType As System.Windows.Forms.TextBox
    Friend WithEvents lbl_TemperatureScale As System.Windows.Forms.Label
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_Clear As System.Windows.Forms.Button

End Class
