Partial Class ProgramsLauncherButton
    Inherits DevExpress.XtraEditors.SimpleButton

    Private components As System.ComponentModel.IContainer

#Region "Destructor"

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
    End Sub

End Class
