Partial Class InfoPanel
    Inherits BaseForm2

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If (disposing) Then
            If (components IsNot Nothing) Then components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private LinkLabel1 As System.Windows.Forms.LinkLabel
    Private label_about As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Dim startPage As Int32 = 16

        LinkLabel1 = New System.Windows.Forms.LinkLabel
        label_about = New System.Windows.Forms.Label
        SuspendLayout()
        '
        '_titleLabel
        '
        _titleLabel.Location = New System.Drawing.Point(0, 0)
        _titleLabel.Size = New System.Drawing.Size(476, 18)
        _titleLabel.Text = Translations.Tr(Translations.Tr(Module1.Decode("", startPage), 1370, New Object() {}), 1370, New Object() {})
        '
        'LinkLabel1
        '
        LinkLabel1.AutoSize = True
        LinkLabel1.Location = New System.Drawing.Point(15, 43)
        LinkLabel1.Name = Module1.Decode("", startPage)
        LinkLabel1.Size = New System.Drawing.Size(99, 13)
        LinkLabel1.TabIndex = 13
        LinkLabel1.TabStop = True
        LinkLabel1.Text = Module1.Decode("", startPage)
        '
        'label_about
        '
        label_about.AutoSize = True
        label_about.Location = New System.Drawing.Point(15, 30)
        label_about.Name = Module1.Decode("", startPage)
        label_about.Size = New System.Drawing.Size(232, 13)
        label_about.TabIndex = 12
        label_about.Text = Translations.Tr(Module1.Decode("", startPage), 1371, New Object() {})
        '
        'InfoPanel
        '
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Caption = Translations.Tr(Translations.Tr(Module1.Decode("", startPage), 1370, New Object() {}), 1370, New Object() {})
        Controls.Add(LinkLabel1)
        Controls.Add(label_about)
        Name = Module1.Decode("", startPage)
        Size = New System.Drawing.Size(476, 66)
        Controls.SetChildIndex(_titleLabel, 0)
        Controls.SetChildIndex(label_about, 0)
        Controls.SetChildIndex(LinkLabel1, 0)
        ResumeLayout(False)
        PerformLayout()

    End Sub
End Class
