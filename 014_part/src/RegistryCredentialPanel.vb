' Lets the user choose whether a login and password are kept in the registry, and loads or saves
' them. The checkbox's tweak reads and writes two flags under a fixed HKLM key. Ticking the box
' enables both text boxes and fills them from their own registry values. Every edit to either box
' is written back at once, with the password encrypted by DPAPI for the current user. Registry
' failures are swallowed, leaving empty text or an unchanged value.
Imports Localizator
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text

Public Class RegistryCredentialPanel

    Public Sub New()
        InitializeComponent()

        ' Captions are set before any handler is attached.
        _Up()

        ' Handlers are attached only after InitializeComponent, so text set by the designer causes
        ' no registry writes.
        AddHandler _chkSavedCredentials.CheckedChanged, AddressOf _chkSavedCredentials_CheckedChanged
        _chkSavedCredentials.Tweak = New RegistryBooleanTweak
        AddHandler _txtLogin.TextChanged, AddressOf _txtLogin_TextChanged
        AddHandler _txtPwd.TextChanged, AddressOf _txtPwd_TextChanged
    End Sub

    Private Sub _Up()
        _dummy1.Text = SG.Get(1846, Def.LOGIN)
        _dummy2.Text = SG.Get(1847, Def.PWD)
        _chkSavedCredentials.Properties.Caption = SG.Get(1844, Def.SAVED_CREDENTIALS)
    End Sub

    ''' <summary>
    ''' Enabling follows the checkbox; unchecking disables the boxes but keeps their text.
    ''' </summary>
    Private Sub _chkSavedCredentials_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim isChecked As Boolean = _chkSavedCredentials.Checked
        _txtPwd.Enabled = isChecked
        _txtLogin.Enabled = isChecked

        If _chkSavedCredentials.Checked Then
            Try
                ' CreateSubKey opens or creates the key, so a missing value yields the empty
                ' default; setting Text also fires _txtLogin_TextChanged, which writes the same
                ' value back.
                _txtLogin.Text = Registry.LocalMachine.CreateSubKey(RegKeys.KEY_UIN_LOGIN) _
                .GetValue(RegKeys.KEY_UIN_LOGIN, String.Empty).ToString()

            Catch
                _txtLogin.Text = String.Empty
            End Try

            Try
                ' A missing value returns an empty string, which the DirectCast to Byte() rejects,
                ' so the catch clears the box; that clearing fires a write of the encrypted empty
                ' text.
                _txtPwd.Text = Encoding.UTF8.GetString(ProtectedData.Unprotect(DirectCast(Registry.LocalMachine.CreateSubKey(RegKeys.KEY_UIN_PWD) _
                .GetValue(RegKeys.KEY_UIN_PWD, String.Empty), Byte()), Nothing, DataProtectionScope.CurrentUser))

            Catch
                _txtPwd.Text = String.Empty
            End Try
        End If
    End Sub

    Private Sub _txtPwd_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Runs on every keystroke and stores the ciphertext as a byte array, the form the load
            ' path casts back.
            Registry.LocalMachine.CreateSubKey(RegKeys.KEY_UIN_PWD).SetValue _
                (RegKeys.KEY_UIN_PWD, ProtectedData.Protect(Encoding.UTF8.GetBytes(_txtPwd.Text), Nothing, DataProtectionScope.CurrentUser))
        Catch
        End Try
    End Sub

    Private Sub _txtLogin_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Registry.LocalMachine.CreateSubKey(RegKeys.KEY_UIN_LOGIN).SetValue _
                (RegKeys.KEY_UIN_LOGIN, _txtLogin.Text)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Supplies the checkbox's caption, description and stored on/off state.
    ''' </summary>
    Private Class RegistryBooleanTweak
        Implements Interfaces.IBooleanTweaker

        Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
            Get
                Return SG.Get(1844, Def.SAVED_CREDENTIALS)
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
            Get
                Return SG.Get(1845, Def.LET_SAVE_LOGIN)
            End Get
        End Property

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
            Get
                Try
                    Dim t1 As Integer = Convert.ToInt32(Registry.LocalMachine.CreateSubKey _
                    ("SOFTWARE\Mail.Ru\Agent").GetValue("AutoSaveLogin", 0))

                    Dim t2 As Integer = Convert.ToInt32(Registry.LocalMachine.CreateSubKey _
                    ("SOFTWARE\Mail.Ru\Agent").GetValue("AutoSavePassword", 0))

                    ' Both flags must be exactly 1; missing values default to 0, so a new key
                    ' reads as False.
                    Return t1 = 1 AndAlso t2 = 1
                Catch
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Convert.ToInt32 turns True into 1 and False into 0, and both flags always
                ' receive the same value.
                Registry.LocalMachine.CreateSubKey _
                        ("SOFTWARE\Mail.Ru\Agent").SetValue("AutoSaveLogin", Convert.ToInt32(value))

                Registry.LocalMachine.CreateSubKey _
                        ("SOFTWARE\Mail.Ru\Agent").SetValue("AutoSavePassword", Convert.ToInt32(value))

                ' Turning the option off overwrites the stored password with an empty string,
                ' which the load path shows as empty; the login is kept.
                If Not value Then
                    Registry.LocalMachine.CreateSubKey _
                            (RegKeys.KEY_UIN_PWD).SetValue(RegKeys.KEY_UIN_PWD, String.Empty)
                End If
            End Set
        End Property
    End Class
End Class
