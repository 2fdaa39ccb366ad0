Partial Class LegendForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then

            If Not (components Is Nothing) Then

                components.Dispose()

            End If

        End If

        MyBase.Dispose(disposing)

    End Sub

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.lblPGuide = New System.Windows.Forms.Label()
        Me.lblProcedure = New System.Windows.Forms.Label()
        Me.lblLibraryProcedure = New System.Windows.Forms.Label()
        Me.lblLibrary = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblDelEnt = New System.Windows.Forms.Label()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.contentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'contentPanel
        '
        Me.contentPanel.BackColor = System.Drawing.SystemColors.Control
        Me.contentPanel.Controls.Add(Me.btnClose)
        Me.contentPanel.Controls.Add(Me.lblDelEnt)
        Me.contentPanel.Controls.Add(Me.lblAddress)
        Me.contentPanel.Controls.Add(Me.lblType)
        Me.contentPanel.Controls.Add(Me.lblLibrary)
        Me.contentPanel.Controls.Add(Me.lblLibraryProcedure)
        Me.contentPanel.Controls.Add(Me.lblProcedure)
        Me.contentPanel.Controls.Add(Me.lblPGuide)
        Me.contentPanel.ForeColor = System.Drawing.Color.Black
        Me.contentPanel.Size = New System.Drawing.Size(466, 139)
        AddHandler Me.contentPanel.Paint, AddressOf Me.ScanForm_Paint
        '
        'lblPGuide
        '
        Me.lblPGuide.AutoSize = True
        Me.lblPGuide.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblPGuide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPGuide.Location = New System.Drawing.Point(50, 18)
        Me.lblPGuide.Name = "lblPGuide"
        Me.lblPGuide.Size = New System.Drawing.Size(80, 15)
        Me.lblPGuide.TabIndex = 0
        Me.lblPGuide.Text = "Procedure GUID:"
        '
        'lblProcedure
        '
        Me.lblProcedure.AutoSize = True
        Me.lblProcedure.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblProcedure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProcedure.Location = New System.Drawing.Point(50, 62)
        Me.lblProcedure.Name = "lblProcedure"
        Me.lblProcedure.Size = New System.Drawing.Size(96, 15)
        Me.lblProcedure.TabIndex = 1
        Me.lblProcedure.Text = "Procedure symbol:"
        '
        'lblLibraryProcedure
        '
        Me.lblLibraryProcedure.AutoSize = True
        Me.lblLibraryProcedure.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblLibraryProcedure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLibraryProcedure.Location = New System.Drawing.Point(50, 84)
        Me.lblLibraryProcedure.Name = "lblLibraryProcedure"
        Me.lblLibraryProcedure.Size = New System.Drawing.Size(125, 15)
        Me.lblLibraryProcedure.TabIndex = 2
        Me.lblLibraryProcedure.Text = "Library procedure:"
        '
        'lblLibrary
        '
        Me.lblLibrary.AutoSize = True
        Me.lblLibrary.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblLibrary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLibrary.Location = New System.Drawing.Point(302, 18)
        Me.lblLibrary.Name = "lblLibrary"
        Me.lblLibrary.Size = New System.Drawing.Size(109, 15)
        Me.lblLibrary.TabIndex = 3
        Me.lblLibrary.Text = "Library name:"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblType.Location = New System.Drawing.Point(302, 40)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(113, 15)
        Me.lblType.TabIndex = 4
        Me.lblType.Text = "Procedure type:"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress.Location = New System.Drawing.Point(50, 40)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(112, 15)
        Me.lblAddress.TabIndex = 5
        Me.lblAddress.Text = "Procedure address:"
        '
        'lblDelEnt
        '
        Me.lblDelEnt.AutoSize = True
        Me.lblDelEnt.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblDelEnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDelEnt.Location = New System.Drawing.Point(302, 62)
        Me.lblDelEnt.Name = "lblDelEnt"
        Me.lblDelEnt.Size = New System.Drawing.Size(99, 15)
        Me.lblDelEnt.TabIndex = 6
        Me.lblDelEnt.Text = "Delay-load entry:"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(373, 105)
        Me.btnClose.LookAndFeel.SkinName = "Black"
        Me.btnClose.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        AddHandler Me.btnClose.Click, AddressOf Me.btnClose_Click
        '
        'LegendForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 139)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LegendForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PE Header scan results"
        Me.contentPanel.ResumeLayout(False)
        Me.contentPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region " Variables "

    Private components As System.ComponentModel.IContainer
    Private lblPGuide As System.Windows.Forms.Label
    Private lblAddress As System.Windows.Forms.Label
    Private lblType As System.Windows.Forms.Label
    Private lblLibrary As System.Windows.Forms.Label
    Private lblLibraryProcedure As System.Windows.Forms.Label
    Private lblProcedure As System.Windows.Forms.Label
    Private lblDelEnt As System.Windows.Forms.Label
    Private btnClose As DevExpress.XtraEditors.SimpleButton

#End Region

End Class
