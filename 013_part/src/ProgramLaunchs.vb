' RegistryBackupLauncher picks an unused file path built from a save folder, today's date, a
' counter and a file name, runs a Shell command containing that path and waits for it, then throws
' unless the file exists and holds over 20 MiB. On success it starts a second process with the
' path as part of its argument and passes the current time to ActivityLogger.c. CleanupLauncher's
' Launch only calls CleanupRunner.a.
Imports System.IO
Imports System.Threading
Imports Interfaces

<WaitFormUser()>
Public Class RegistryBackupLauncher : Implements IProgramsLauncher

    Private ReadOnly Property Name As String Implements IProgramsLauncher.Name
        Get
            Return Localizator.SG.Get(1876, "Registry_backup", New Object() {})
        End Get
    End Property

    Public Sub Launch() Implements IProgramsLauncher.Launch
        Dim lFilePath As String
        Dim lFileIndex As Integer = 0

        ' The counter starts at 0 and rises until the built path does not exist, so a second
        ' backup on the same day gets index 1; Month and Day are not zero-padded, so 5 March
        ' contributes 3 and 5.
        Do
            lFilePath = _path_to_save & DateTime.Now.Year & ext.ext & DateTime.Now.Month & ext.ext & DateTime.Now.Day & ext.ext & lFileIndex & ext.ext & _name
            If File.Exists(lFilePath) Then
                lFileIndex += 1
            Else
                Exit Do
            End If
        Loop

        ' With Wait set to True, Shell blocks until the started process ends; the one-second sleep
        ' follows before the file is checked.
        Shell(ext.ext & lFilePath & ext.ext, AppWinStyle.NormalFocus, True)
        Thread.Sleep(1000)

        Dim lfi As FileInfo = New FileInfo(lFilePath)
        ' Integer division truncates to whole MiB, so the file must reach 21 MiB: 20.9 MiB gives
        ' 20 and throws.
        If lfi.Exists = False OrElse lfi.Length \ 1024 \ 1024 <= 20 Then
            Throw New Exception(Localizator.SG.Get(2244, "RegBackupFileCantBeCreated", New Object() {}))
        End If

        Process.Start(ext.ext, ext.ext & lFilePath)
        ActivityLogger.c(Of DateTime)(ext.ext, DateTime.Now)
    End Sub

    Private ReadOnly Property Description As String Implements IProgramsLauncher.Description
        Get
            Return String.Format(Localizator.SG.Get(2245, "regedit_export_desc", New Object() {}))
        End Get
    End Property

    Private ReadOnly _name As String
    Private ReadOnly _path_to_save As String

    ''' <summary>
    ''' pathToSaveRegfile is concatenated directly before the year, so any folder separator must
    ''' already be at its end.
    ''' </summary>
    Public Sub New(ByVal pathToSaveRegfile As String, ByVal fileName As String)
        _path_to_save = pathToSaveRegfile
        _name = fileName
    End Sub

    Public Const BackupFilePrefix As String = "LastRegBackup"
End Class

Public Class CleanupLauncher : Implements IProgramsLauncher

    Private ReadOnly Property Name As String Implements IProgramsLauncher.Name
        Get
            Return Localizator.SG.Get(1590, ext.ext, New Object() {})
        End Get
    End Property

    Public Sub Launch() Implements IProgramsLauncher.Launch
        CleanupRunner.a()
    End Sub

    Private ReadOnly Property Description As String Implements IProgramsLauncher.Description
        Get
            Return Localizator.SG.Get(2251, ext.ext, New Object() {})
        End Get
    End Property
End Class
