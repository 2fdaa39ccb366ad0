Partial Class ConditionPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.sensor = New System.Windows.Forms.Label
        Me.celsius = New System.Windows.Forms.Label
        Me.fahrenheit = New System.Windows.Forms.Label
        Me.temp = New DevExpress.XtraEditors.TextEdit
        Me.temp_f = New DevExpress.XtraEditors.TextEdit
        Me.temp_k = New DevExpress.XtraEditors.TextEdit
        CType(Me.temp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.temp_f.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.temp_k.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sensor
        '
        Me.sensor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sensor.AutoEllipsis = True
        Me.sensor.Location = New System.Drawing.Point(3, 0)
        Me.sensor.Name = "sensor"
        Me.sensor.Size = New System.Drawing.Size(141, 20)
        Me.sensor.TabIndex = 1
        Me.sensor.Text = "Sensor"
        Me.sensor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'celsius
        '
        Me.celsius.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.celsius.AutoSize = True
        Me.celsius.Location = New System.Drawing.Point(237, 3)
        Me.celsius.Name = "celsius"
        Me.celsius.Size = New System.Drawing.Size(24, 13)
        Me.celsius.TabIndex = 4
        Me.celsius.Text = "°C"
        Me.celsius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fahrenheit
        '
        Me.fahrenheit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fahrenheit.AutoSize = True
        Me.fahrenheit.Location = New System.Drawing.Point(343, 3)
        Me.fahrenheit.Name = "fahrenheit"
        Me.fahrenheit.Size = New System.Drawing.Size(27, 13)
        Me.fahrenheit.TabIndex = 6
        Me.fahrenheit.Text = "°F"
        Me.fahrenheit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'temp
        '
        Me.temp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.temp.Location = New System.Drawing.Point(149, 1)
        Me.temp.Name = "temp"
        Me.temp.Properties.Appearance.Options.UseTextOptions = True
        Me.temp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.temp.Properties.ReadOnly = True
        Me.temp.Size = New System.Drawing.Size(85, 20)
        Me.temp.TabIndex = 26
        '
        'temp_f
        '
        Me.temp_f.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.temp_f.Location = New System.Drawing.Point(263, 1)
        Me.temp_f.Name = "temp_f"
        Me.temp_f.Properties.Appearance.Options.UseTextOptions = True
        Me.temp_f.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.temp_f.Properties.ReadOnly = True
        Me.temp_f.Size = New System.Drawing.Size(75, 20)
        Me.temp_f.TabIndex = 27
        '
        'temp_k
        '
        Me.temp_k.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.temp_k.Location = New System.Drawing.Point(372, 1)
        Me.temp_k.Name = "temp_k"
        Me.temp_k.Properties.Appearance.Options.UseTextOptions = True
        Me.temp_k.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.temp_k.Properties.ReadOnly = True
        Me.temp_k.Size = New System.Drawing.Size(75, 20)
        Me.temp_k.TabIndex = 28
        '
        'ConditionPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.temp_k)
        Me.Controls.Add(Me.temp_f)
        Me.Controls.Add(Me.temp)
        Me.Controls.Add(Me.fahrenheit)
        Me.Controls.Add(Me.celsius)
        Me.Controls.Add(Me.sensor)
        Me.Name = "ConditionPanel"
        Me.Size = New System.Drawing.Size(449, 22)
        CType(Me.temp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.temp_f.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.temp_k.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private sensor As System.Windows.Forms.Label
    Private celsius As System.Windows.Forms.Label
    Private fahrenheit As System.Windows.Forms.Label
    Private temp As DevExpress.XtraEditors.TextEdit
    Private temp_f As DevExpress.XtraEditors.TextEdit
    Private temp_k As DevExpress.XtraEditors.TextEdit

End Class
