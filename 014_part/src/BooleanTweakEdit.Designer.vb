Partial Class BooleanTweakEdit
    Inherits DevExpress.XtraEditors.CheckEdit

#Region " Components "

    Private components As System.ComponentModel.IContainer

#End Region

#Region " IDisposable "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Me.components IsNot Nothing Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
    End Sub

#End Region

End Class
