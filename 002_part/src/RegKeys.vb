''' <summary>
''' The default texts of the saved-credentials panel (RegistryCredentialPanel), shown where the
''' language file has none.
''' </summary>
Public Module Def

    Public Const LOGIN As String = "Login"
    Public Const PWD As String = "Password"
    Public Const SAVED_CREDENTIALS As String = "Saved Credentials"
    Public Const LET_SAVE_LOGIN As String = "Let the agent save the login and password"

End Module

''' <summary>
''' Where the saved-credentials panel keeps the login and the password under HKEY_LOCAL_MACHINE: each
''' constant is both the key and the value name the panel reads and writes, under the agent's key that
''' the panel's tick (AutoSaveLogin, AutoSavePassword) is written to.
''' </summary>
Public Module RegKeys

    Public Const KEY_UIN_LOGIN As String = "SOFTWARE\Mail.Ru\Agent\Login"
    Public Const KEY_UIN_PWD As String = "SOFTWARE\Mail.Ru\Agent\Password"

End Module
