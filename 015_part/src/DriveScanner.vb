Imports System.Runtime.InteropServices

Public Class DriveScanner
    ''' <summary>
    ''' Returns a bit-mask representing the currently mounted logical
    ''' drives. Bit 0 (the least-significant bit) is drive A, bit 1 is 
    ''' drive B, and so on.
    ''' </summary>
    ''' <returns>A bit-mask representing the drives available.</returns>
    ''' <remarks>
    ''' <seealso 
    ''' cref="!:http://msdn.microsoft.com/library/default.asp?url=/library/en-us/fileio/fs/getlogicaldrives.asp"
    ''' />
    ''' </remarks>
    <DllImport("KERNEL32.DLL")> _
    Public Shared Function GetLogicalDrives() As UInteger
    End Function

    ''' <summary>
    ''' The QueryDosDevice function retrieves information about MS-DOS
    ''' device names.
    ''' </summary>
    ''' <param name="lpDeviceName">An MS-DOS device name string specifying
    ''' the target of the query.</param>
    ''' <param name="lpTargetPath">A pointer to a buffer that will receive
    ''' the result of the query.</param>
    ''' <param name="ucchMax">The maximum number of TCHARs that can be
    ''' stored into the buffer pointed to by lpTargetPath.</param>
    ''' <remarks>
    ''' <seealso cref="!:http://msdn.microsoft.com/library/default.asp?url=/library/en-us/fileio/base/querydosdevice.asp"/>
    ''' </remarks>
    <DllImport("KERNEL32.DLL", ExactSpelling:=True, CharSet:=CharSet.Unicode, _
        SetLastError:=True)> _
    Public Shared Function QueryDosDeviceW(ByVal lpDeviceName As String, _
        ByVal lpTargetPath As String, ByVal ucchMax As Int32) As Int32
    End Function

    ' ArrayList that will store every mapped drive on our system.
    Private MappedNetworkDrives As ArrayList


    Sub New()
        ' Initialize instance variables.
        MappedNetworkDrives = New ArrayList

        ' A place to store the Win32 return value.
        Dim RetVal As UInteger

        ' Get the logical drives that are currently available
        ' on the computer.
        RetVal = DosDevices.Kernel32.GetLogicalDrives()

        If RetVal = 0 Then

            ' ##ERRSTART##       
            Throw New Exception(Decode("<No logical drives found>", 2))
            ' ##ERREND##       
        End If

        ' Loop through the each of the bits on RetVal.
        Dim idx As Integer = 0
        While idx < 32
            Dim IsDrivePresent As UInteger = (1UI << idx) And RetVal
            If IsDrivePresent <> 0 Then

                ' Convert the "drive number" (0 = "A", 1 = "B")
                ' into a character, then append the drive
                ' delimiter.
                Dim DriveLetter As Char = ChrW(65 + idx)
                QueryNetworkDrive(DriveLetter & Decode(":", 2))
            End If

            ' Process the next drive.
            idx += 1
        End While
    End Sub

    Private Sub QueryNetworkDrive(ByVal DriveName As String)

        ' The QueryDosDeviceW API requires a buffer into
        ' which the physical connection string will go.
        Dim TargetPath As String = New String(" "c, 256)

        ' Performs the query; a result of zero means it failed.
        If DosDevices.Kernel32.QueryDosDeviceW(DriveName, TargetPath, TargetPath.Length) = 0 Then

            ' ##ERRSTART##       
            Throw New Exception(Decode("<Error querring dos devices.>", 8) & Runtime.InteropServices.Marshal.GetLastWin32Error())
            ' ##ERREND##       
        End If

        ' Create a PathRewriter and store it with the
        ' MappedNetworkDrives ArrayList.
        MappedNetworkDrives.Add(New PathRewriter(DriveName, TargetPath))
    End Sub


    ''' <summary>
    ''' Retrieve the path that maps to the specified DriveName.
    ''' Throws an exception if DriveName cannot be found.
    ''' </summary>
    ''' <param name="DriveName">The name of the drive to lookup.  Should be
    ''' two characters, a letter followed by a colon.</param>
    ''' <returns>The physical connection associated with the DriveName.
    ''' </returns>
    ''' <remarks>Throws an exception if DriveName cannot be found.</remarks>
    Public Function DescribeDrive(ByVal DriveName As String) As String
        Dim RetVal As String
        Dim InputString As String = ""

        Dim idx As Integer = 0
        While idx < MappedNetworkDrives.Count
            Dim nd As PathRewriter = MappedNetworkDrives(idx)

            InputString = InputString & _
                    Decode("<Memory from network drive #>", 11) & idx & _
                    Decode("< contains >", 11) & nd._prefix

            ' Does this drive match?
            RetVal = nd.Rewrite(DriveName)
            If RetVal <> "" Then

                ' Return the path associated to the drive.
                Return RetVal
            End If

            idx += 1
        End While

        ' ##ERRSTART##       
        Throw New Exception(Decode("<No drive with the specified drive letter exists>", 11) & _
            DriveName & Decode("<. There are >", 11) & MappedNetworkDrives.Count & InputString)
        ' ##ERREND##       
    End Function 'DescribeDrive
End Class
