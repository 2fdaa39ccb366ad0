Partial Class TemperatureDisplay
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private m_label_Name As System.Windows.Forms.Label
    Private Label3 As System.Windows.Forms.Label
    Private Label4 As System.Windows.Forms.Label
    Private m_text_Celsius As DevExpress.XtraEditors.TextEdit
    Private m_text_Fahrenhait As DevExpress.XtraEditors.TextEdit
    Private m_text_Average As DevExpress.XtraEditors.TextEdit

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.m_label_Name = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.m_text_Celsius = New DevExpress.XtraEditors.TextEdit
        Me.m_text_Fahrenhait = New DevExpress.XtraEditors.TextEdit
        Me.m_text_Average = New DevExpress.XtraEditors.TextEdit
        CType(Me.m_text_Celsius.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_text_Fahrenhait.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_text_Average.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_label_Name
        '
        Me.m_label_Name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_label_Name.AutoEllipsis = True
        Me.m_label_Name.Location = New System.Drawing.Point(3, 0)
        Me.m_label_Name.Name = "m_label_Name"
        Me.m_label_Name.Size = New System.Drawing.Size(141, 20)
        Me.m_label_Name.TabIndex = 1
        Me.m_label_Name.Text = "Name"
        Me.m_label_Name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(237, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "(°F)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(343, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "(°F)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'm_text_Celsius
        '
        Me.m_text_Celsius.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_text_Celsius.Location = New System.Drawing.Point(149, 1)
        Me.m_text_Celsius.Name = "m_text_Celsius"
        Me.m_text_Celsius.Properties.Appearance.Options.UseTextOptions = True
        Me.m_text_Celsius.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.m_text_Celsius.Properties.ReadOnly = True
        Me.m_text_Celsius.Size = New System.Drawing.Size(85, 20)
        Me.m_text_Celsius.TabIndex = 26
        '
        'm_text_Fahrenhait
        '
        Me.m_text_Fahrenhait.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_text_Fahrenhait.Location = New System.Drawing.Point(263, 1)
        Me.m_text_Fahrenhait.Name = "m_text_Fahrenhait"
        Me.m_text_Fahrenhait.Properties.Appearance.Options.UseTextOptions = True
        Me.m_text_Fahrenhait.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.m_text_Fahrenhait.Properties.ReadOnly = True
        Me.m_text_Fahrenhait.Size = New System.Drawing.Size(75, 20)
        Me.m_text_Fahrenhait.TabIndex = 27
        '
        'm_text_Average
        '
        Me.m_text_Average.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_text_Average.Location = New System.Drawing.Point(372, 1)
        Me.m_text_Average.Name = "m_text_Average"
        Me.m_text_Average.Properties.Appearance.Options.UseTextOptions = True
        Me.m_text_Average.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.m_text_Average.Properties.ReadOnly = True
        Me.m_text_Average.Size = New System.Drawing.Size(75, 20)
        Me.m_text_Average.TabIndex = 28
        '
        'CPUsMultiSensorView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_text_Average)
        Me.Controls.Add(Me.m_text_Fahrenhait)
        Me.Controls.Add(Me.m_text_Celsius)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.m_label_Name)
        Me.Name = "CPUsMultiSensorView"
        Me.Size = New System.Drawing.Size(449, 22)
        CType(Me.m_text_Celsius.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_text_Fahrenhait.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_text_Average.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
