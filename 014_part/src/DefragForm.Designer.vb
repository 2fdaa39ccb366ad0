Partial Class DefragForm
    Inherits CollapsiblePanel

#Region "  Dispose  "
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary> 
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Private _ui_currentItem As System.Windows.Forms.Label
    Private _ui_estimatedTimeLeft As System.Windows.Forms.Label
    Private _ui_totalProgress As System.Windows.Forms.Label
    Private Label3 As System.Windows.Forms.Label
    Private Label5 As System.Windows.Forms.Label
    Private _ui_stepProgress As CellGridControl
    Private _ui_quickStartButton As DevExpress.XtraEditors.SimpleButton
    Private _ui_listView As EmbeddedControlListView
    Private _ui_cBtCCount As System.Windows.Forms.ColumnHeader
    Private _ui_cBtCDrive As System.Windows.Forms.ColumnHeader
    Private _ui_cBtCPatrcent As System.Windows.Forms.ColumnHeader
    Private _ui_cBtCTWODUMMIES As System.Windows.Forms.ColumnHeader
    Private _ui_cBtCFilescount As System.Windows.Forms.ColumnHeader
    Private _ui_cBtCStatus As System.Windows.Forms.ColumnHeader
    Private _ui_cBtCCurrentItem As System.Windows.Forms.ColumnHeader
    Private _ui_cBtCProgress As System.Windows.Forms.ColumnHeader
    Private _ui_startStopButton As DevExpress.XtraEditors.SimpleButton
    Private _ui_settingsButton As DevExpress.XtraEditors.SimpleButton

#Region "  Windows Form Designer generated code  "
    ''' <summary>
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._ui_currentItem = New System.Windows.Forms.Label()
        Me._ui_estimatedTimeLeft = New System.Windows.Forms.Label()
        Me._ui_totalProgress = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._ui_stepProgress = New CellGridControl()
        Me._ui_quickStartButton = New DevExpress.XtraEditors.SimpleButton()
        Me._ui_listView = New EmbeddedControlListView()
        Me._ui_cBtCCurrentItem = New System.Windows.Forms.ColumnHeader()
        Me._ui_cBtCCount = New System.Windows.Forms.ColumnHeader()
        Me._ui_cBtCDrive = New System.Windows.Forms.ColumnHeader()
        Me._ui_cBtCPatrcent = New System.Windows.Forms.ColumnHeader()
        Me._ui_cBtCTWODUMMIES = New System.Windows.Forms.ColumnHeader()
        Me._ui_cBtCFilescount = New System.Windows.Forms.ColumnHeader()
        Me._ui_cBtCProgress = New System.Windows.Forms.ColumnHeader()
        Me._ui_cBtCStatus = New System.Windows.Forms.ColumnHeader()
        Me._ui_startStopButton = New DevExpress.XtraEditors.SimpleButton()
        Me._ui_settingsButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(671, 18)
        Me.TitleLabel.Text = Localizator.SG.Get(1288, Localizator.SG.Get(1288, ""))
        '
        '_ui_currentItem
        '
        Me._ui_currentItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ui_currentItem.AutoEllipsis = True
        Me._ui_currentItem.ForeColor = System.Drawing.Color.Navy
        Me._ui_currentItem.Location = New System.Drawing.Point(3, 245)
        Me._ui_currentItem.Name = "_ui_currentItem"
        Me._ui_currentItem.Size = New System.Drawing.Size(579, 16)
        Me._ui_currentItem.TabIndex = 10
        Me._ui_currentItem.Text = Localizator.SG.Get(1278, "")
        '
        '_ui_estimatedTimeLeft
        '
        Me._ui_estimatedTimeLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ui_estimatedTimeLeft.AutoEllipsis = True
        Me._ui_estimatedTimeLeft.ForeColor = System.Drawing.Color.Navy
        Me._ui_estimatedTimeLeft.Location = New System.Drawing.Point(491, 40)
        Me._ui_estimatedTimeLeft.Name = "_ui_estimatedTimeLeft"
        Me._ui_estimatedTimeLeft.Size = New System.Drawing.Size(175, 13)
        Me._ui_estimatedTimeLeft.TabIndex = 9
        Me._ui_estimatedTimeLeft.Text = Localizator.SG.Get(1289, "")
        '
        '_ui_totalProgress
        '
        Me._ui_totalProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ui_totalProgress.AutoEllipsis = True
        Me._ui_totalProgress.Location = New System.Drawing.Point(115, 229)
        Me._ui_totalProgress.Name = "_ui_totalProgress"
        Me._ui_totalProgress.Size = New System.Drawing.Size(567, 16)
        Me._ui_totalProgress.TabIndex = 8
        Me._ui_totalProgress.Text = ""
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(3, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = Localizator.SG.Get(1277, "")
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(3, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = Localizator.SG.Get(1290, "")
        '
        '_ui_stepProgress
        '
        Me._ui_stepProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ui_stepProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._ui_stepProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me._ui_stepProgress.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ui_stepProgress.Location = New System.Drawing.Point(6, 268)
        Me._ui_stepProgress.Name = "_ui_stepProgress"
        Me._ui_stepProgress.Size = New System.Drawing.Size(660, 143)
        Me._ui_stepProgress.TabIndex = 27
        AddHandler _ui_stepProgress.Resize, AddressOf Me.StepProgressResize
        '
        '_ui_quickStartButton
        '
        Me._ui_quickStartButton.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me._ui_quickStartButton.Appearance.Options.UseForeColor = True
        Me._ui_quickStartButton.Location = New System.Drawing.Point(6, 28)
        Me._ui_quickStartButton.LookAndFeel.SkinName = "Caramel"
        Me._ui_quickStartButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me._ui_quickStartButton.Name = "_ui_quickStartButton"
        Me._ui_quickStartButton.Size = New System.Drawing.Size(157, 31)
        Me._ui_quickStartButton.TabIndex = 29
        Me._ui_quickStartButton.Text = Localizator.SG.Get(1262, "")
        '
        '_ui_listView
        '
        Me._ui_listView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ui_listView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ui_cBtCCurrentItem, Me._ui_cBtCCount, Me._ui_cBtCDrive, Me._ui_cBtCPatrcent, Me._ui_cBtCTWODUMMIES, Me._ui_cBtCFilescount, Me._ui_cBtCProgress, Me._ui_cBtCStatus})
        Me._ui_listView.FullRowSelect = True
        Me._ui_listView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._ui_listView.SetHighlightColor(System.Drawing.SystemColors.Highlight)
        Me._ui_listView.SetHighlightTextColor(System.Drawing.SystemColors.HighlightText)
        Me._ui_listView.Location = New System.Drawing.Point(6, 64)
        Me._ui_listView.Name = "_ui_listView"
        Me._ui_listView.Size = New System.Drawing.Size(660, 135)
        Me._ui_listView.TabIndex = 30
        Me._ui_listView.SetInactiveBackColor(System.Drawing.SystemColors.Control)
        Me._ui_listView.UseCompatibleStateImageBehavior = False
        AddHandler _ui_listView.Resize, AddressOf Me.ResizeColumns
        '
        '_ui_cBtCCurrentItem
        '
        Me._ui_cBtCCurrentItem.Text = ""
        Me._ui_cBtCCurrentItem.Width = 23
        '
        '_ui_cBtCCount
        '
        Me._ui_cBtCCount.Text = Localizator.SG.Get(1291, "")
        Me._ui_cBtCCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._ui_cBtCCount.Width = 36
        '
        '_ui_cBtCDrive
        '
        Me._ui_cBtCDrive.Text = Localizator.SG.Get(1292, "")
        Me._ui_cBtCDrive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._ui_cBtCDrive.Width = 66
        '
        '_ui_cBtCPatrcent
        '
        Me._ui_cBtCPatrcent.Text = Localizator.SG.Get(1129, "")
        Me._ui_cBtCPatrcent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._ui_cBtCPatrcent.Width = 89
        '
        '_ui_cBtCTWODUMMIES
        '
        Me._ui_cBtCTWODUMMIES.Text = Localizator.SG.Get(1293, "")
        Me._ui_cBtCTWODUMMIES.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._ui_cBtCTWODUMMIES.Width = 88
        '
        '_ui_cBtCFilescount
        '
        Me._ui_cBtCFilescount.Text = Localizator.SG.Get(1294, "")
        Me._ui_cBtCFilescount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._ui_cBtCFilescount.Width = 98
        '
        '_ui_cBtCProgress
        '
        Me._ui_cBtCProgress.Text = Localizator.SG.Get(1295, "")
        Me._ui_cBtCProgress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._ui_cBtCProgress.Width = 133
        '
        '_ui_cBtCStatus
        '
        Me._ui_cBtCStatus.Text = Localizator.SG.Get(1296, "")
        Me._ui_cBtCStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._ui_cBtCStatus.Width = 112
        '
        '_ui_startStopButton
        '
        Me._ui_startStopButton.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me._ui_startStopButton.Appearance.Options.UseForeColor = True
        Me._ui_startStopButton.Location = New System.Drawing.Point(187, 28)
        Me._ui_startStopButton.LookAndFeel.SkinName = "Caramel"
        Me._ui_startStopButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me._ui_startStopButton.Name = "_ui_startStopButton"
        Me._ui_startStopButton.Size = New System.Drawing.Size(157, 31)
        Me._ui_startStopButton.TabIndex = 31
        Me._ui_startStopButton.Text = Localizator.SG.Get(1275, "")
        AddHandler _ui_startStopButton.Click, AddressOf Me.OnManuallButtonClick
        '
        '_ui_settingsButton
        '
        Me._ui_settingsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ui_settingsButton.Location = New System.Drawing.Point(509, 231)
        Me._ui_settingsButton.LookAndFeel.SkinName = "Caramel"
        Me._ui_settingsButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me._ui_settingsButton.Name = "_ui_settingsButton"
        Me._ui_settingsButton.Size = New System.Drawing.Size(157, 31)
        Me._ui_settingsButton.TabIndex = 32
        Me._ui_settingsButton.Text = Localizator.SG.Get(1260, "")
        AddHandler _ui_settingsButton.Click, AddressOf Me.LaunchSettings
        '
        'DefragSettingsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Localizator.SG.Get(1288, Localizator.SG.Get(1288, "")))
        Me.Controls.Add(Me._ui_settingsButton)
        Me.Controls.Add(Me._ui_startStopButton)
        Me.Controls.Add(Me._ui_listView)
        Me.Controls.Add(Me._ui_quickStartButton)
        Me.Controls.Add(Me._ui_stepProgress)
        Me.Controls.Add(Me._ui_totalProgress)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._ui_currentItem)
        Me.Controls.Add(Me._ui_estimatedTimeLeft)
        Me.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Name = "DefragSettingsControl"
        Me.Size = New System.Drawing.Size(671, 459)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.Controls.SetChildIndex(Me._ui_estimatedTimeLeft, 0)
        Me.Controls.SetChildIndex(Me._ui_currentItem, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me._ui_totalProgress, 0)
        Me.Controls.SetChildIndex(Me._ui_stepProgress, 0)
        Me.Controls.SetChildIndex(Me._ui_quickStartButton, 0)
        Me.Controls.SetChildIndex(Me._ui_listView, 0)
        Me.Controls.SetChildIndex(Me._ui_startStopButton, 0)
        Me.Controls.SetChildIndex(Me._ui_settingsButton, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
