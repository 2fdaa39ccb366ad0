' Lists model and manufacturer strings for disk drives found through WMI, and stops a Windows
' service. StopService blocks the calling thread and shows message boxes itself, so callers only
' receive a success flag.
Imports System.ServiceProcess
Imports System.Windows.Forms
Imports System.Management

Friend Module SystemServices

#Region "WMI Helper class and functions"

    Public Function ListInstanceNames(ByVal driveName As String) As ArrayList
        Dim driveItem As ManagementObject
        Dim model As String
        Dim company As String

        Dim driveList As New ArrayList
        Dim moClass As New ManagementClass("Win32_DiskDrive")
        Dim moCollection As ManagementObjectCollection = moClass.GetInstances
        For Each driveItem In moCollection

            ' Only drives whose Caption equals driveName contribute, so no match gives an empty
            ' list and shared captions give several entries.
            If driveName = driveItem("Caption").ToString Then
                model = ""
                ' A missing property leaves the string empty instead of aborting the loop.
                Try
                    model = CStr(driveItem("Model"))
                Catch
                End Try

                company = ""
                Try
                    company = CStr(driveItem("Manufacturer"))
                Catch
                End Try

                ' Drives without a model are skipped; a missing manufacturer appends the
                ' translated unknown text directly after the model, with no separator.
                If model <> "" Then
                    If company <> "" Then
                        driveList.Add(model & " @ " & company)
                    Else
                        driveList.Add(model & Translations.Tr("Unknown", 1749))
                    End If
                End If
            End If
        Next

        Return driveList


    End Function

    Public Function StopService(ByVal sServiceName As String) As Boolean

        Dim sc As New ServiceController(sServiceName)
        Dim servStatus As ServiceControllerStatus


        Try

            sc.Stop()

            ' Stopping is asynchronous, so the status is read once after a fixed five-second
            ' pause; a slower service is reported as failed.
            Threading.Thread.Sleep(5000)

            servStatus = sc.Status
            If servStatus = ServiceControllerStatus.Stopped Then

                Return True

            Else
                MessageBox.Show(Translations.Tr("Error: Service cannot be stopped.", 1750), Translations.Tr("Error", 1527), MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' Assigning to the function name sets the value returned when execution falls out
                ' of the function.
                StopService = False

            End If

        Catch ex As Exception
            ' Exceptions such as a nonexistent service or insufficient rights are logged and yield
            ' False without a message box.
            ErrorLogger.LogException(ex)
            StopService = False
        End Try

    End Function

#End Region

End Module
