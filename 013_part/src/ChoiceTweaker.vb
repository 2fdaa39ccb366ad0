''' <summary>
''' Presents a two-choice setting backed by one number in a LocalMachine registry value. The
''' disabled option matches 0 and the enabled option matches 1. Both nested options pass identical
''' key and value arguments, so they read and write the same stored number. An option is picked by
''' setting its Value to True; setting False writes nothing, and any number other than 0 or 1 leaves
''' both options reading False.
''' </summary>
<Interfaces.VistaOnly()>
Public Class ChoiceTweaker
    Implements Interfaces.ISelectTweaker

    ''' <summary>
    ''' Built once per instance with the disabled option first; Values hands out this same array on
    ''' every call, so callers share these option objects.
    ''' </summary>
    Private values_ As Interfaces.IBooleanTweaker() = New Interfaces.IBooleanTweaker() {New DisabledOption, _
        New EnabledOption}

    Private ReadOnly Property Name() As String Implements Interfaces.ISelectTweaker.Name
        Get
            Return Localizator.SG.Get(2427, "")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.ISelectTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Values() As Interfaces.IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
        Get
            Return values_
        End Get
    End Property

    Private Class DisabledOption
        Implements Interfaces.IBooleanTweaker

        Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
            Get
                Return Localizator.SG.Get(2423, "")
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
            Get
                ' CreateSubKey opens the key writable and creates it when absent, so even a read
                ' needs write access to LocalMachine; Using closes the key after each access.
                Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("")
                    Return Convert.ToInt32(key.GetValue("", "")) = 0
                End Using
            End Get
            Set(ByVal value As Boolean)
                ' Clearing an option does nothing here; the choice changes only when the other
                ' option is set True and overwrites the number.
                If value Then
                    Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("")
                        key.SetValue("", 0)
                    End Using
                End If
            End Set
        End Property
    End Class

    Private Class EnabledOption
        Implements Interfaces.IBooleanTweaker

        Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
            Get
                Return Localizator.SG.Get(2428, "")
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
            Get
                Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("")
                    ' True only for exactly 1, so a stored 0 reads as the disabled option and not
                    ' this one.
                    Return Convert.ToInt32(key.GetValue("", "")) = 1
                End Using
            End Get
            Set(ByVal value As Boolean)
                ' SetValue with an Integer stores a DWord, the same kind the disabled option
                ' writes its 0 as.
                If value Then
                    Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("")
                        key.SetValue("", 1)
                    End Using
                End If
            End Set
        End Property
    End Class
End Class
