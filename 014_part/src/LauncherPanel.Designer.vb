Partial Public Class LauncherPanel
    Inherits CollapsiblePanel

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.btnEnableRecovery = New ProgramsLauncherButton()
        Me.lbProblem = New System.Windows.Forms.Label()
        Me.btnEnableRecoveryFromDisk = New ProgramsLauncherButton()
        Me.SuspendLayout()
        ' 
        ' TitleLabel
        ' 
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(828, 18)
        Me.TitleLabel.Text = Localizator.SG.Get(1377, Localizator.SG.Get(1377, DecodeString("ÆŝÖƆŒŜśŞŞ", 3), New Object() {}), New Object() {})
        ' 
        ' btnEnableRecovery
        ' 
        Me.btnEnableRecovery.Appearance.ForeColor = System.Drawing.Color.FromArgb(CInt((CByte((21)))), CInt((CByte((66)))), CInt((CByte((139)))))
        Me.btnEnableRecovery.Appearance.Options.UseForeColor = True
        Me.btnEnableRecovery.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEnableRecovery.Icon = Nothing
        Me.btnEnableRecovery.Location = New System.Drawing.Point(14, 62)
        Me.btnEnableRecovery.LookAndFeel.SkinName = DecodeString("ÆŝÖƆŒŜśŞŞ", 3)
        Me.btnEnableRecovery.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnEnableRecovery.Name = DecodeString("ÆŝÖƆŒŜśŞŞ", 3)
        Me.btnEnableRecovery.Size = New System.Drawing.Size(182, 31)
        Me.btnEnableRecovery.TabIndex = 6
        Me.btnEnableRecovery.Text = DecodeString("ÆŝÖƆŒŜśŞŞ", 3)
        Me.btnEnableRecovery.Launcher = Nothing
        ' 
        ' lbProblem
        ' 
        Me.lbProblem.AutoSize = True
        Me.lbProblem.ForeColor = System.Drawing.Color.FromArgb(CInt((CByte((21)))), CInt((CByte((66)))), CInt((CByte((139)))))
        Me.lbProblem.Location = New System.Drawing.Point(11, 32)
        Me.lbProblem.Name = DecodeString("ÆŝÖƆŒŜśŞŞ", 3)
        Me.lbProblem.Size = New System.Drawing.Size(621, 13)
        Me.lbProblem.TabIndex = 7
        Me.lbProblem.Text = Localizator.SG.Get(1378, DecodeString("ÆŝÖƆŒŜśŞŞ", 3), New Object() {}) & Localizator.SG.Get(1379, DecodeString("ÆŝÖƆŒŜśŞŞ", 3), New Object() {})
        ' 
        ' btnEnableRecoveryFromDisk
        ' 
        Me.btnEnableRecoveryFromDisk.Appearance.ForeColor = System.Drawing.Color.FromArgb(CInt((CByte((21)))), CInt((CByte((66)))), CInt((CByte((139)))))
        Me.btnEnableRecoveryFromDisk.Appearance.Options.UseForeColor = True
        Me.btnEnableRecoveryFromDisk.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEnableRecoveryFromDisk.Icon = Nothing
        Me.btnEnableRecoveryFromDisk.Location = New System.Drawing.Point(202, 62)
        Me.btnEnableRecoveryFromDisk.LookAndFeel.SkinName = DecodeString("ÆŝÖƆŒŜśŞŞ", 3)
        Me.btnEnableRecoveryFromDisk.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnEnableRecoveryFromDisk.Name = DecodeString("ÆŝÖƆŒŜśŞŞ", 3)
        Me.btnEnableRecoveryFromDisk.Size = New System.Drawing.Size(196, 31)
        Me.btnEnableRecoveryFromDisk.TabIndex = 8
        Me.btnEnableRecoveryFromDisk.Text = Localizator.SG.Get(1375, DecodeString("ÆŝÖƆŒŜśŞŞ", 3), New Object() {})
        Me.btnEnableRecoveryFromDisk.Launcher = Nothing
        ' 
        ' LauncherPanel
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        SetTitle(Localizator.SG.Get(1377, Localizator.SG.Get(1377, DecodeString("ÆŝÖƆŒŜśŞŞ", 3), New Object() {}), New Object() {}))
        Me.Controls.Add(Me.lbProblem)
        Me.Controls.Add(Me.btnEnableRecoveryFromDisk)
        Me.Controls.Add(Me.btnEnableRecovery)
        Me.Name = DecodeString("ÆŝÖƆŒŜśŞŞ", 3)
        Me.Size = New System.Drawing.Size(828, 116)
        Me.Controls.SetChildIndex(Me.btnEnableRecovery, 0)
        Me.Controls.SetChildIndex(Me.btnEnableRecoveryFromDisk, 0)
        Me.Controls.SetChildIndex(Me.lbProblem, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private btnEnableRecovery As ProgramsLauncherButton
    Private lbProblem As System.Windows.Forms.Label
    Private btnEnableRecoveryFromDisk As ProgramsLauncherButton
End Class
