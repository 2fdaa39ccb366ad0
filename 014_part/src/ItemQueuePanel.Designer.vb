Partial Class ItemQueuePanel
	''' <summary> 
	''' Required designer variable.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary> 
	''' Clean up any resources being used.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso (Not components Is Nothing) Then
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
		Me._ButtonClearAll = New DevExpress.XtraEditors.SimpleButton()
		Me.SuspendLayout()
		' 
		' _ButtonClearAll
		' 
		Me._ButtonClearAll.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me._ButtonClearAll.Location = New System.Drawing.Point(369, 0)
		Me._ButtonClearAll.LookAndFeel.SkinName = ""
		Me._ButtonClearAll.LookAndFeel.UseDefaultLookAndFeel = False
		Me._ButtonClearAll.Name = ""
		Me._ButtonClearAll.Size = New System.Drawing.Size(274, 20)
		Me._ButtonClearAll.TabIndex = 1
		Me._ButtonClearAll.Text = Localizator.SG.[Get](1853, "", New Object(-1) {})
		AddHandler Me._ButtonClearAll.Click, New System.EventHandler(AddressOf Me.OnButtonClearAll_Click)
		' 
		' ItemQueuePanel
		' 
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoScroll = True
		Me.Controls.Add(Me._ButtonClearAll)
		Me.DoubleBuffered = True
		Me.Name = ""
		Me.Size = New System.Drawing.Size(642, 448)
		Me.ResumeLayout(False)

	End Sub

	#End Region

	Private _ButtonClearAll As DevExpress.XtraEditors.SimpleButton
End Class
