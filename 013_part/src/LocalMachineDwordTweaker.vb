' Presents a local-machine DWORD as an on/off setting in which the stored number 4 means on and 2
' means off. The getter reads it through RegistryHelper2.getValue, and the setter writes it back
' through RegistryHelper2.edit at the same key and value name.
Imports Microsoft.Win32

Public Class LocalMachineDwordTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2331, "[$2004320, 2018920, 19648, 195938, 0]", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2332, "[$2004320, 2018920, 0, 0, 0]", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' If getValue returns Nothing, Convert.ToInt32 yields 0, which falls to the last
            ' branch and reads as off.
            Dim state As Integer = Convert.ToInt32(RegistryHelper2.getValue(Registry.LocalMachine, "45615940735F515A687C1457445E666130213E3D706E3A725864433E393E3275602F1B161C0C0C1440332E2A311D1B1406014F2C3809082132200B160B24341D1374230D1B", "725B796269442A763409202C38383B1723202A2C190E1C1F0B2D72702729067075702E", 0))

            ' Only 4 reads as on, while 2 and every other number read as off, so a stored 3 reads
            ' as off and an off write then replaces it with 2.
            If state = 4 Then
                Return True
            ElseIf state = 2 Then
                Return False
            Else
                Return False
            End If
        End Get
        Set(enabled As Boolean)
            ' Writes 4 or 2 as a DWORD, the two numbers the getter tests for.
            If enabled Then
                RegistryHelper2.edit(Registry.LocalMachine, "45615940735F515A687C1457445E666130213E3D706E3A725864433E393E3275602F1B161C0C0C1440332E2A311D1B1406014F2C3809082132200B160B24341D1374230D1B", "725B796269442A763409202C38383B1723202A2C190E1C1F0B2D72702729067075702E", 4, RegistryValueKind.DWord)
            Else
                RegistryHelper2.edit(Registry.LocalMachine, "45615940735F515A687C1457445E666130213E3D706E3A725864433E393E3275602F1B161C0C0C1440332E2A311D1B1406014F2C3809082132200B160B24341D1374230D1B", "725B796269442A763409202C38383B1723202A2C190E1C1F0B2D72702729067075702E", 2, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
