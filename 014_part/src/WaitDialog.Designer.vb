Partial Class WaitDialog
    Inherits BaseForm

    Private components As System.ComponentModel.IContainer
    Private findTextLbl As System.Windows.Forms.Label
    Private m_progress As ProgressIndicator
    Private m_lookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private m_gcMain As DevExpress.XtraEditors.GroupControl

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.findTextLbl = New System.Windows.Forms.Label
        Me.m_lookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.m_gcMain = New DevExpress.XtraEditors.GroupControl
        Me.m_progress = New ProgressIndicator
        Me.PanelControl.SuspendLayout()
        CType(Me.m_gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_gcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl
        '
        Me.PanelControl.Controls.Add(Me.m_gcMain)
        Me.PanelControl.Size = New System.Drawing.Size(395, 81)
        '
        'findTextLbl
        '
        Me.findTextLbl.AutoEllipsis = True
        Me.findTextLbl.Location = New System.Drawing.Point(5, 60)
        Me.findTextLbl.Name = "findTextLbl"
        Me.findTextLbl.Size = New System.Drawing.Size(382, 13)
        Me.findTextLbl.TabIndex = 2
        Me.findTextLbl.Text = "findTextLbl"
        Me.findTextLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'm_lookAndFeel
        '
        Me.m_lookAndFeel.LookAndFeel.SkinName = "Black"
        '
        'm_gcMain
        '
        Me.m_gcMain.Controls.Add(Me.m_progress)
        Me.m_gcMain.Controls.Add(Me.findTextLbl)
        Me.m_gcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.m_gcMain.Location = New System.Drawing.Point(0, 0)
        Me.m_gcMain.LookAndFeel.SkinName = "Black"
        Me.m_gcMain.LookAndFeel.UseDefaultLookAndFeel = False
        Me.m_gcMain.Name = "m_gcMain"
        Me.m_gcMain.Size = New System.Drawing.Size(395, 81)
        Me.m_gcMain.TabIndex = 5
        Me.m_gcMain.Text = Localizator.SG.Get(1176, "GROUPCONTROL1", New Object() {})
        '
        'm_progress
        '
        Me.m_progress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.m_progress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.m_progress.Location = New System.Drawing.Point(5, 27)
        Me.m_progress.Name = "m_progress"
        Me.m_progress.Size = New System.Drawing.Size(382, 15)
        Me.m_progress.TabIndex = 3
        Me.m_progress.SetProgress(0)
        '
        'Progress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(395, 81)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Progress"
        Me.ShowInTaskbar = False
        Me.Text = Localizator.SG.Get(1889, "PANELNAME", New Object() {})
        AddHandler Me.Shown, AddressOf Me._MainForm_Load
        Me.PanelControl.ResumeLayout(False)
        CType(Me.m_gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_gcMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
