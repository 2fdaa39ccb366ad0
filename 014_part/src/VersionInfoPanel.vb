' Panel for one CacheItemStore. The title fills a localized format with three values from the
' store. The toggle gets a BooleanTweaker built from a format of d(), and it shows d() as its
' caption.
Imports Interfaces

Public Class VersionInfoPanel

#Region "Constructor"
    Public Sub New(ByVal publicLink As CacheItemStore)
        MyBase.New()

        ' The field is set before InitializeComponent runs.
        Me.VersionInfo = publicLink
        Me.InitializeComponent()
        Me.CloseButton.LookAndFeel.SkinName = Module1.DecodeString("", 8)
        Me.EnableToggle.Properties.LookAndFeel.SkinName = Module1.DecodeString("", 8)
        Me.UpdateButton.LookAndFeel.SkinName = Module1.DecodeString("", 8)

        Me.titleBar.Text = String.Format(Localizator.SG.Get(1310, Module1.DecodeString("", 8), New Object() {}), publicLink.d(), publicLink.e(), publicLink.f())

        Me.EnableToggle.Tweak = New BooleanTweaker(String.Format(Module1.DecodeString("", 8), publicLink.d()))
        EnableToggle.Text = publicLink.d()
    End Sub
#End Region

#Region "Properties"
    Public VersionInfo As CacheItemStore
#End Region

End Class
