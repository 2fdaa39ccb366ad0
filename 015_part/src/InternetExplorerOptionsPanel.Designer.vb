Imports Localizator

Partial Class InternetExplorerOptionsPanel
    Inherits BaseForm2

#Region "IDispose"

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Initialization"

    Private components As System.ComponentModel.IContainer

    Private Sub InitComponents()
        chkHide = New CaptionCheckBox()
        chkOverwrite = New CaptionCheckBox()
        SuspendLayout()
        ' 
        ' _titleLabel
        ' 
        _titleLabel.Size = New System.Drawing.Size(528, 18)
        _titleLabel.Text = Translations.Tr(Translations.Tr("Libraries tweaks", 1205), 1205)
        ' 
        ' chkHide
        ' 
        chkHide.AutoSize = True
        chkHide.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
        chkHide.SetChecked(False)
        chkHide.Location = New System.Drawing.Point(15, 30)
        chkHide.Name = "chkHide"
        chkHide.Size = New System.Drawing.Size(121, 17)
        chkHide.TabIndex = 6
        chkHide.Text = "checkBox2"
        chkHide.Tweaker = Nothing
        chkHide.SetUseVisualStyleBackColor(True)
        ' 
        ' chkOverwrite
        ' 
        chkOverwrite.AutoSize = True
        chkOverwrite.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
        chkOverwrite.SetChecked(False)
        chkOverwrite.Location = New System.Drawing.Point(298, 30)
        chkOverwrite.Name = "chkOverwrite"
        chkOverwrite.Size = New System.Drawing.Size(121, 17)
        chkOverwrite.TabIndex = 7
        chkOverwrite.Text = "checkBox1"
        chkOverwrite.Tweaker = Nothing
        chkOverwrite.SetUseVisualStyleBackColor(True)
        ' 
        ' InternetExplorerOptionsPanel
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        SetTitle(Translations.Tr(Translations.Tr("Libraries tweaks", 1205), 1205))
        Controls.Add(chkHide)
        Controls.Add(chkOverwrite)
        Name = "HideLibrariesControl"
        Size = New System.Drawing.Size(526, 64)
        Controls.SetChildIndex(chkOverwrite, 0)
        Controls.SetChildIndex(chkHide, 0)
        Controls.SetChildIndex(_titleLabel, 0)
        ResumeLayout(False)
        PerformLayout()

    End Sub

#End Region

#Region "Fields"

    Private chkHide As CaptionCheckBox
    Private chkOverwrite As CaptionCheckBox

#End Region
End Class
