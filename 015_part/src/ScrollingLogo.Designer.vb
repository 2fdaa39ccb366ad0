Partial Public Class ScrollingLogo

	''' <summary> 
	''' Required designer variable.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary> 
	''' Clean up any resources being used.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Instruct the thread to stop running:
		_running = False

		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If

		MyBase.Dispose(disposing)

	End Sub

	Private Sub InitializeComponent()
		Me.SuspendLayout()
		' 
		' ScrollingLogo
		' 
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.DoubleBuffered = True
		Me.Name = "CoolProgressBar"
		Me.Size = New System.Drawing.Size(439, 19)
		Me.ResumeLayout(False)

	End Sub

End Class
