Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public NotInheritable Class SummaryPanel
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Component Designer generated code"

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.summaryGroup = New DevExpress.XtraEditors.GroupControl
        Me.firstValueEdit = New DevExpress.XtraEditors.TextEdit
        Me.thirdLabel = New DevExpress.XtraEditors.LabelControl
        Me.secondValueEdit = New DevExpress.XtraEditors.TextEdit
        Me.secondLabel = New DevExpress.XtraEditors.LabelControl
        Me.thirdValueEdit = New DevExpress.XtraEditors.TextEdit
        Me.firstLabel = New DevExpress.XtraEditors.LabelControl
        CType(Me.summaryGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.summaryGroup.SuspendLayout()
        CType(Me.firstValueEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secondValueEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.thirdValueEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'summaryGroup
        '
        Me.summaryGroup.Controls.Add(Me.firstValueEdit)
        Me.summaryGroup.Controls.Add(Me.thirdLabel)
        Me.summaryGroup.Controls.Add(Me.secondValueEdit)
        Me.summaryGroup.Controls.Add(Me.secondLabel)
        Me.summaryGroup.Controls.Add(Me.thirdValueEdit)
        Me.summaryGroup.Controls.Add(Me.firstLabel)
        Me.summaryGroup.Location = New System.Drawing.Point(0, 0)
        Me.summaryGroup.Name = "summaryGroup"
        Me.summaryGroup.Size = New System.Drawing.Size(391, 52)
        Me.summaryGroup.TabIndex = 35
        Me.summaryGroup.Text = "summaryGroup"
        '
        'firstValueEdit
        '
        Me.firstValueEdit.Location = New System.Drawing.Point(58, 25)
        Me.firstValueEdit.Name = "firstValueEdit"
        Me.firstValueEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.firstValueEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.firstValueEdit.Properties.ReadOnly = True
        Me.firstValueEdit.Size = New System.Drawing.Size(54, 20)
        Me.firstValueEdit.TabIndex = 27
        '
        'thirdLabel
        '
        Me.thirdLabel.Appearance.Options.UseTextOptions = True
        Me.thirdLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.thirdLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.thirdLabel.Location = New System.Drawing.Point(239, 28)
        Me.thirdLabel.Name = "thirdLabel"
        Me.thirdLabel.Size = New System.Drawing.Size(58, 13)
        Me.thirdLabel.TabIndex = 32
        Me.thirdLabel.Text = "thirdLabel"
        '
        'secondValueEdit
        '
        Me.secondValueEdit.Location = New System.Drawing.Point(179, 25)
        Me.secondValueEdit.Name = "secondValueEdit"
        Me.secondValueEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.secondValueEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.secondValueEdit.Properties.ReadOnly = True
        Me.secondValueEdit.Size = New System.Drawing.Size(54, 20)
        Me.secondValueEdit.TabIndex = 28
        '
        'secondLabel
        '
        Me.secondLabel.Appearance.Options.UseTextOptions = True
        Me.secondLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.secondLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.secondLabel.Location = New System.Drawing.Point(118, 28)
        Me.secondLabel.Name = "secondLabel"
        Me.secondLabel.Size = New System.Drawing.Size(55, 13)
        Me.secondLabel.TabIndex = 31
        Me.secondLabel.Text = "secondLabel"
        '
        'thirdValueEdit
        '
        Me.thirdValueEdit.Location = New System.Drawing.Point(303, 25)
        Me.thirdValueEdit.Name = "thirdValueEdit"
        Me.thirdValueEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.thirdValueEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.thirdValueEdit.Properties.ReadOnly = True
        Me.thirdValueEdit.Size = New System.Drawing.Size(54, 20)
        Me.thirdValueEdit.TabIndex = 29
        '
        'firstLabel
        '
        Me.firstLabel.Appearance.Options.UseTextOptions = True
        Me.firstLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.firstLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.firstLabel.Location = New System.Drawing.Point(3, 28)
        Me.firstLabel.Name = "firstLabel"
        Me.firstLabel.Size = New System.Drawing.Size(49, 13)
        Me.firstLabel.TabIndex = 30
        Me.firstLabel.Text = "firstLabel"
        '
        'SummaryPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.summaryGroup)
        Me.Name = "SummaryPanel"
        Me.Size = New System.Drawing.Size(391, 52)
        CType(Me.summaryGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.summaryGroup.ResumeLayout(False)
        CType(Me.firstValueEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secondValueEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.thirdValueEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private summaryGroup As GroupControl
    Private firstValueEdit As TextEdit
    Private thirdLabel As LabelControl
    Private secondValueEdit As TextEdit
    Private secondLabel As LabelControl
    Private thirdValueEdit As TextEdit
    Private firstLabel As LabelControl
End Class
