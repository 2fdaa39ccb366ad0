' Notification dialog that loads its picture through ImageLoader.a and binds the do-not-show box
' to a new BooleanTweaker defaulting to False; OnClose closes it.
Imports System.Drawing
Imports System.Windows.Forms

Public Class NotifyForm

#Region " Public Constructors "

    Public Sub New()
        Me.InitializeComponent()

        ' set the picture
        Me.picNotify.Image = ImageLoader.a(Module1.DecodeString("", 11))
        If Theme.d Then Me.picNotify.Image = ImageLoader.a(Module1.DecodeString("", 11))

        ' Assigning Tweak makes the box load the tweaker's current value straight away.
        Me.chkDoNotShow.Tweak = New BooleanTweaker(Module1.DecodeString("", 11), False)
    End Sub

#End Region

    ' close
    Private Sub OnClose(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class
