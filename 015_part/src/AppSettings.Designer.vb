<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")>
Friend NotInheritable Class AppSettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As AppSettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New AppSettings), AppSettings)

    Public Shared ReadOnly Property Instance() As AppSettings
        Get
            Return defaultInstance
        End Get
    End Property
End Class
