''' <summary>
''' Event data holding one CollapsiblePanel, passed in at construction.
''' </summary>
Public Class TweakEventArgs
    Inherits EventArgs

    Sub New(ByVal tweak As CollapsiblePanel)
        Me._tweak = tweak
    End Sub

    Public _tweak As CollapsiblePanel
End Class
