' A Vista-only select tweak with three exclusive choices. Each choice is an IBooleanTweaker over
' one number under HKEY_LOCAL_MACHINE, and the same constant serves as both the subkey path and
' the value name. A choice reads as selected when the stored number is 2, 1 or 0 respectively.
' Setting a choice to True writes its number; setting it to False does nothing, so the selection
' changes only when another choice is turned on.
Imports Microsoft.Win32, Interfaces

<VistaOnly>
Public Class SelectRegistryTweak : Implements ISelectTweaker

    ''' <summary>
    ''' Used both as the subkey path under HKEY_LOCAL_MACHINE and as the value name inside it.
    ''' </summary>
    Private Const key = "ForegroundLockTimeout"
    ''' <summary>
    ''' Built once per instance; Values hands back this same array, in the order 2, 1, 0.
    ''' </summary>
    Private tweakValues As IBooleanTweaker() = {New ValueTwoRegistryTweak, New ValueOneRegistryTweak, New ValueZeroRegistryTweak}

    Private ReadOnly Property Name As String Implements ISelectTweaker.Name
        Get
            Return Localizator.SG.Get(2421, "ShowWindow")
        End Get
    End Property

    Private ReadOnly Property Description As String Implements ISelectTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Values As IBooleanTweaker() Implements ISelectTweaker.Values
        Get
            Return tweakValues
        End Get
    End Property

    Private Class ValueTwoRegistryTweak : Implements IBooleanTweaker

        Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
            Get
                Return Localizator.SG.Get(2422, "NeedConfirmation")
            End Get
        End Property
        Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private Property Value As Boolean Implements IBooleanTweaker.Value
            Get
                ' CreateSubKey opens the key or creates it if absent, even on a read. A missing
                ' value defaults to 0, so this choice reads as off. A stored string that is not a
                ' number makes Convert.ToInt32 throw.
                Using rk = Registry.LocalMachine.CreateSubKey(key)
                    Return Convert.ToInt32(rk.GetValue(key, 0)) = 2
                End Using
            End Get
            Set(ByVal value As Boolean)
                ' False is ignored; another choice must be set to True to move the selection away.
                If value Then
                    Using rk = Registry.LocalMachine.CreateSubKey(key)
                        ' An Integer passed to SetValue is stored as a DWord.
                        rk.SetValue(key, 2)
                    End Using
                End If
            End Set
        End Property
    End Class

    Private Class ValueOneRegistryTweak : Implements IBooleanTweaker

        Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
            Get
                Return Localizator.SG.Get(2423, "ShowOnTop")
            End Get
        End Property
        Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private Property Value As Boolean Implements IBooleanTweaker.Value
            Get
                Using rk = Registry.LocalMachine.CreateSubKey(key)
                    Dim val = rk.GetValue(key, 0)
                    ' A missing value gives 0, so this choice reads as off until 1 is written.
                    Return Convert.ToInt32(val) = 1
                End Using
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    Using rk = Registry.LocalMachine.CreateSubKey(key)
                        rk.SetValue(key, 1)
                    End Using
                End If
            End Set
        End Property
    End Class

    Private Class ValueZeroRegistryTweak : Implements IBooleanTweaker

        Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
            Get
                Return Localizator.SG.Get(2424, "DisableShowWin")
            End Get
        End Property
        Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private Property Value As Boolean Implements IBooleanTweaker.Value
            Get
                Using rk = Registry.LocalMachine.CreateSubKey(key)
                    ' A missing value gives 0, so this choice reads as selected until 1 or 2 is
                    ' written.
                    Return Convert.ToInt32(rk.GetValue(key, 0)) = 0
                End Using
            End Get
            Set(ByVal value As Boolean)
                ' As with the other choices, False writes nothing and leaves the stored number as
                ' it is.
                If value Then
                    Using rk = Registry.LocalMachine.CreateSubKey(key)
                        rk.SetValue(key, 0)
                    End Using
                End If
            End Set
        End Property
    End Class
End Class
