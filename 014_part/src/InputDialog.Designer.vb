Partial Class InputDialog
    Inherits DevExpress.XtraEditors.XtraForm
    Private components As System.ComponentModel.IContainer
    Private confirmButton As DevExpress.XtraEditors.SimpleButton
    Public _valueEdit As DevExpress.XtraEditors.TextEdit
    Private dismissButton As DevExpress.XtraEditors.SimpleButton
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private Sub InitializeComponent()
        Me.confirmButton = New DevExpress.XtraEditors.SimpleButton
        Me._valueEdit = New DevExpress.XtraEditors.TextEdit
        Me.dismissButton = New DevExpress.XtraEditors.SimpleButton
        CType(Me._valueEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'confirmButton
        '
        Me.confirmButton.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.confirmButton.Location = New System.Drawing.Point(247, 61)
        Me.confirmButton.LookAndFeel.SkinName = ""
        Me.confirmButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.confirmButton.Name = ""
        Me.confirmButton.Size = New System.Drawing.Size(136, 28)
        Me.confirmButton.TabIndex = 5
        Me.confirmButton.Text = Localizator.SG.Get(1269, "")
        '
        '_valueEdit
        '
        Me._valueEdit.Location = New System.Drawing.Point(12, 17)
        Me._valueEdit.Name = ""
        Me._valueEdit.Size = New System.Drawing.Size(458, 21)
        Me._valueEdit.TabIndex = 3
        '
        'dismissButton
        '
        Me.dismissButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.dismissButton.Location = New System.Drawing.Point(92, 61)
        Me.dismissButton.LookAndFeel.SkinName = ""
        Me.dismissButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.dismissButton.Name = ""
        Me.dismissButton.Size = New System.Drawing.Size(136, 28)
        Me.dismissButton.TabIndex = 6
        Me.dismissButton.Text = Localizator.SG.Get(1016, "")
        AddHandler Me.dismissButton.Click, AddressOf Me.DismissButton_Click
        '
        'InputDialog
        '
        Me.AcceptButton = Me.confirmButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.dismissButton
        Me.ClientSize = New System.Drawing.Size(482, 105)
        Me.Controls.Add(Me.dismissButton)
        Me.Controls.Add(Me.confirmButton)
        Me.Controls.Add(Me._valueEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.LookAndFeel.SkinName = ""
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ""
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Localizator.SG.Get(1563, "")
        CType(Me._valueEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
