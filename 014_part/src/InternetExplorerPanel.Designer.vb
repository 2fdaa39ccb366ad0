Partial Class InternetExplorerPanel
    Inherits CollapsiblePanel

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim i As Integer = 5
        Me.phishFilter = New BooleanTweakEdit()
        Me.autoCheck = New BooleanTweakEdit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Size = New System.Drawing.Size(528, 18)
        Me.TitleLabel.Text = Localizator.SG.Get(1205, Localizator.SG.Get(1205, Module1.DecodeString("", i), New Object() {}), New Object() {})
        '
        'phishFilter
        '
        Me.phishFilter.AutoSize = True
        Me.phishFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.phishFilter.DontProcessContainer = False
        Me.phishFilter.Location = New System.Drawing.Point(15, 30)
        Me.phishFilter.Name = "phishFilter"
        Me.phishFilter.Size = New System.Drawing.Size(121, 17)
        Me.phishFilter.TabIndex = 6
        Me.phishFilter.Text = "Phishing filter"
        Me.phishFilter.Tweak = Nothing
        Me.phishFilter.useDoubleClick = True
        '
        'autoCheck
        '
        Me.autoCheck.AutoSize = True
        Me.autoCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.autoCheck.DontProcessContainer = False
        Me.autoCheck.Location = New System.Drawing.Point(298, 30)
        Me.autoCheck.Name = "autoCheck"
        Me.autoCheck.Size = New System.Drawing.Size(121, 17)
        Me.autoCheck.TabIndex = 7
        Me.autoCheck.Text = "Auto check sites"
        Me.autoCheck.Tweak = Nothing
        Me.autoCheck.useDoubleClick = True
        '
        'ExplorerSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Localizator.SG.Get(1205, Localizator.SG.Get(1205, Module1.DecodeString("", i), New Object() {}), New Object() {}))
        Me.Controls.Add(Me.phishFilter)
        Me.Controls.Add(Me.autoCheck)
        Me.Name = "ExplorerSettings"
        Me.Size = New System.Drawing.Size(526, 64)
        Me.Controls.SetChildIndex(Me.autoCheck, 0)
        Me.Controls.SetChildIndex(Me.phishFilter, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "Variables"

    Private phishFilter As BooleanTweakEdit
    Private autoCheck As BooleanTweakEdit

#End Region

End Class
