' Runs periodic maintenance checks on a low-priority background thread and turns their results
' into banners passed to ConfigStore. MonitorLoop calls RunChecks every five minutes, and
' RunChecks sends a UsageReporter before running the registry, defragmentation, feedback,
' account-control and cache-size checks in that order. Most checks compare a last-run date kept in
' PersistentStore against a 14- or 30-day interval. A banner's action either raises Refreshed with
' a form type for listeners to act on, or submits feedback behind a wait dialog and then reruns
' the checks.
Imports System.IO
Imports System.Threading

Public Module CacheMaintenance

    ''' <summary>
    ''' Created on the first SendFeedback that passes its date check, and reused for every later
    ''' wait dialog.
    ''' </summary>
    Private feedbackInvoker As MethodInvoker

    ''' <summary>
    ''' Read only at the top of each MonitorLoop pass, so setting it False ends the loop after the
    ''' current sleep and pass finish.
    ''' </summary>
    Public Running As Boolean = True

    Public Sub StartBackgroundWorker()
        Dim worker As New Thread(AddressOf MonitorLoop)
        ' A background thread does not keep the process alive at exit, and the lowest priority
        ' keeps the recursive disk scans behind other work.
        worker.IsBackground = True
        worker.Priority = ThreadPriority.Lowest
        worker.Start()
    End Sub

    ''' <summary>
    ''' state is never read; Start is called without an argument, so it is Nothing.
    ''' </summary>
    Private Sub MonitorLoop(ByVal state As Object)
        Do While Running
            RunChecks()
            ' 5 * 60 * 1000 = 300000 ms, a five-minute gap between the end of one pass and the
            ' start of the next.
            Thread.Sleep(5 * 60 * 1000)
        Loop
    End Sub

    Private Sub RunChecks()
        Const key As Integer = 15
        Try
            ' All steps share one Try, so an exception from the reporter or from any check that
            ' does not catch its own ends the pass and is logged through ErrorLogger.b.
            Dim reporter As New UsageReporter(DecodeString("", key), SessionManager.IsActive, SessionManager.PendingValue, DecodeString("", key), Theme.r, Theme.x)
            reporter.b()
            CheckRegistry()
            CheckDefragmentation()
            CheckFeedbackDue()
            ' This check has no Try of its own, so an exception here also skips CheckCacheSize for
            ' this pass.
            CheckUserAccountControl()
            CheckCacheSize()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Sub CheckCacheSize()
        Const key As Integer = 17
        Try
            ' The whole scan only runs when BooleanTweaker.a returns True for this setting;
            ' otherwise no banner is posted or replaced.
            If BooleanTweaker.a(DecodeString("", key)) Then
                Dim folder As DirectoryInfo, totalSize As Long
                Dim cachePath As String = DirectCast(Microsoft.Win32.Registry.GetValue(DecodeString("", key), DecodeString("", key), DecodeString("", key)), String)
                folder = New DirectoryInfo(cachePath)
                ' The sizes of three folders, two read from the registry and one built from an
                ' environment variable, are added into one byte total.
                totalSize = GetDirectorySize(folder)

                Dim tempPath As String = Environment.GetEnvironmentVariable(DecodeString("", key)) & DecodeString("", key)
                folder = New DirectoryInfo(tempPath)
                totalSize += GetDirectorySize(folder)

                Dim otherPath As String = DirectCast(Microsoft.Win32.Registry.GetValue(DecodeString("", key), DecodeString("", key), DecodeString("", key)), String)
                folder = New DirectoryInfo(otherPath)
                totalSize += GetDirectorySize(folder)

                ' Integer division to whole MiB, for example 157286400 bytes becomes 150, which is
                ' over 100 and is shown in the warning text; exactly 100 MiB takes the Else
                ' branch.
                totalSize = (totalSize \ (1024 * 1024))

                If totalSize > 100 Then
                    ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.WARNING, String.Format(Localizator.SG.[Get](1854, DecodeString("", key)), totalSize), Localizator.SG.[Get](1855, DecodeString("", key)), Localizator.SG.[Get](1856, DecodeString("", key)), AddressOf OpenCacheCleanup))
                Else
                    ' Here ConfigStore.a gets only the string instead of a BannerModel, the
                    ' counterpart of the banner branch above.
                    ConfigStore.a(DecodeString("", key))
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sums file lengths recursively, returning 0 for a folder that does not exist.
    ''' </summary>
    Public Function GetDirectorySize(ByVal folder As DirectoryInfo) As Long
        Try
            If Not folder.Exists Then
                Return 0
            End If
            Dim size As Long = 0
            For Each file As FileInfo In folder.GetFiles
                size += file.Length
                ' Yields the time slice after each file so a long scan does not hog the CPU.
                Thread.Sleep(0)
            Next
            For Each subFolder As DirectoryInfo In folder.GetDirectories
                size += GetDirectorySize(subFolder)
            Next
            Return size
        Catch ex As Exception
            ' An exception anywhere in this folder or below makes the whole folder count as 0,
            ' including files already summed, and the caller keeps adding other folders.
            ErrorLogger.c(ex)
        End Try
        Return 0
    End Function

    Private Sub CheckUserAccountControl()
        Const key As Integer = 19

        ' Only the Theme.c branch or, failing that, the Theme.b branch runs; when neither is set
        ' nothing happens.
        If Theme.c Then
            ' The process counts as elevated if either SystemChecks.d or SystemChecks.c reports
            ' it.
            Dim isElevated As Boolean = SystemChecks.d() OrElse SystemChecks.c()
            Interfaces.VistaOnlyAttribute.IsOnVista = SystemChecks.e()
            If Not isElevated Then
                If SystemChecks.e() Then
                    If Not PersistentStore.d(Of Boolean)(DecodeString("", key), False) Then
                        ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.NOTIFICATION, Localizator.SG.[Get](1009, Localizator.SG.[Get](1009, Localizator.SG.[Get](1009, DecodeString("", key)))), String.Format(Localizator.SG.[Get](1858, DecodeString("", key)), DecodeString("", key), DecodeString("", key))))
                        ' The flag is stored after posting, so each of these banners is posted at
                        ' most once while the stored flag stays True.
                        PersistentStore.c(Of Boolean)(DecodeString("", key), True)
                    End If
                Else
                    If Not PersistentStore.d(Of Boolean)(DecodeString("", key), False) Then
                        ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.NOTIFICATION, Localizator.SG.[Get](1009, Localizator.SG.[Get](1009, Localizator.SG.[Get](1009, DecodeString("", key)))), String.Format(Localizator.SG.[Get](1857, Localizator.SG.[Get](1857, DecodeString("", key))), SystemChecks.a(), DecodeString("", key))))
                        PersistentStore.c(Of Boolean)(DecodeString("", key), True)
                    End If
                End If
            End If
        ElseIf Theme.b Then
            ' In this branch IsOnVista is True when either SystemChecks.e or SystemChecks.b is
            ' True, and the banner appears only when both are False.
            Dim isOnVista As Boolean = SystemChecks.e() OrElse SystemChecks.b()
            Interfaces.VistaOnlyAttribute.IsOnVista = isOnVista
            If Not isOnVista Then
                If Not PersistentStore.d(Of Boolean)(DecodeString("", key), False) Then
                    ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.NOTIFICATION, Localizator.SG.[Get](1009, Localizator.SG.[Get](1009, Localizator.SG.[Get](1009, DecodeString("", key)))), String.Format(Localizator.SG.[Get](1857, Localizator.SG.[Get](1857, DecodeString("", key))), SystemChecks.a(), DecodeString("", key))))
                    PersistentStore.c(Of Boolean)(DecodeString("", key), True)
                End If
            End If
        End If
    End Sub

    Private Sub CheckFeedbackDue()
        Dim lastRun As Date
        Const key As Integer = 16

        Try
            ' Without a stored date the default Date.MinValue makes the interval test below pass,
            ' so a banner is posted.
            lastRun = PersistentStore.d(Of Date)(DecodeString("", key), Date.MinValue)

            ' For example, a last run ten days ago gives a date four days ahead, which is later
            ' than now, so the Else branch runs.
            If lastRun.AddDays(14) <= Date.Now Then
                ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.WARNING, Localizator.SG.[Get](1859, Localizator.SG.[Get](1859, DecodeString("", key))), Localizator.SG.[Get](1860, DecodeString("", key)), Localizator.SG.[Get](1861, Localizator.SG.[Get](1861, DecodeString("", key))), AddressOf SendFeedback))
            Else
                ConfigStore.a(DecodeString("", key))
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
            ' If reading the date fails, the banner is still posted, with the 1862 text instead of
            ' 1860.
            ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.WARNING, Localizator.SG.[Get](1859, Localizator.SG.[Get](1859, DecodeString("", key))), Localizator.SG.[Get](1862, DecodeString("", key)), Localizator.SG.[Get](1861, Localizator.SG.[Get](1861, DecodeString("", key))), AddressOf SendFeedback))
        End Try
    End Sub

    Private Sub SendFeedback()
        Dim lastRun As Date
        Const key As Integer = 18

        lastRun = PersistentStore.d(Of Date)(DecodeString("", key), Date.MinValue)

        ' The interval is tested again when the banner's action runs, so nothing is shown if the
        ' date has become recent since the banner was posted.
        If lastRun.AddDays(14) <= Date.Now Then
            Dim message As String = Localizator.SG.[Get](1863, DecodeString("", key))

            If feedbackInvoker Is Nothing Then
                feedbackInvoker = New MethodInvoker(AddressOf SubmitFeedback)
            End If

            ' The wait dialog is given feedbackInvoker, which points to SubmitFeedback, together
            ' with the 1863 message.
            WaitDialog.ShowWaitDialog(Nothing, message, feedbackInvoker)
        End If
    End Sub

    Private Sub CheckDefragmentation()
        Dim lastRun As Date
        Const key As Integer = 16

        Try
            lastRun = PersistentStore.d(Of Date)(DecodeString("", key), Date.MinValue)

            ' Same pattern as the feedback check, but with a 30-day interval and a DEFAULT-level
            ' banner.
            If lastRun.AddDays(30) <= Date.Now Then
                ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.DEFAULT, Localizator.SG.[Get](1864, Localizator.SG.[Get](1864, DecodeString("", key))), Localizator.SG.[Get](1865, Localizator.SG.[Get](1865, DecodeString("", key))), Localizator.SG.[Get](1866, Localizator.SG.[Get](1866, DecodeString("", key))), AddressOf OpenDefragmenter))
            Else
                ConfigStore.a(DecodeString("", key))
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
            ' A failed date read still posts the same banner as an overdue date.
            ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.DEFAULT, Localizator.SG.[Get](1864, Localizator.SG.[Get](1864, DecodeString("", key))), Localizator.SG.[Get](1865, Localizator.SG.[Get](1865, DecodeString("", key))), Localizator.SG.[Get](1866, Localizator.SG.[Get](1866, DecodeString("", key))), AddressOf OpenDefragmenter))
        End Try
    End Sub

    Private Sub OpenDefragmenter()
        RaiseRefreshed(GetType(DefragForm))
    End Sub

    Private Sub CheckRegistry()
        Dim lastRun As Date
        Const key As Integer = 15

        Try
            lastRun = PersistentStore.d(Of Date)(DecodeString("", key), Date.MinValue)

            If lastRun.AddDays(14) <= Date.Now Then
                ' Runs on the same 14-day interval as the feedback check.
                ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.DEFAULT, Localizator.SG.[Get](1871, Localizator.SG.[Get](1871, DecodeString("", key))), Localizator.SG.[Get](1872, DecodeString("", key)), Localizator.SG.[Get](1873, Localizator.SG.[Get](1873, DecodeString("", key))), AddressOf OpenRegistryCleanup))
            Else
                ConfigStore.a(DecodeString("", key))
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
            ConfigStore.a(New BannerModel(DecodeString("", key), NotificationLevel.DEFAULT, Localizator.SG.[Get](1871, Localizator.SG.[Get](1871, DecodeString("", key))), Localizator.SG.[Get](1872, DecodeString("", key)), Localizator.SG.[Get](1873, Localizator.SG.[Get](1873, DecodeString("", key))), AddressOf OpenRegistryCleanup))
        End Try
    End Sub

    Private Sub OpenRegistryCleanup()
        RaiseRefreshed(GetType(RegistryCleanupPage))
    End Sub

    ''' <summary>
    ''' Listeners receive the form Type as sender, not this module, and EventArgs.Empty.
    ''' </summary>
    Public Event Refreshed As EventHandler

    Public Sub RaiseRefreshed(ByVal formType As Type)
        ' Each banner action that opens a page goes through here, so handlers decide what to do
        ' with the type.
        RaiseEvent Refreshed(formType, EventArgs.Empty)
    End Sub

    Private Sub SubmitFeedback()
        ' The text passed to FeedbackReport is Theme.y with a newline before and after it.
        Dim report As New FeedbackReport(String.Format("{0}{1}{0}", vbNewLine, Theme.y, Theme.z))
        report.a()
        Thread.Sleep(100)
        ' Reruns every check right away, on the thread that invokes this method, so the banners
        ' reflect the submitted report without waiting for the next five-minute pass.
        RunChecks()

    End Sub

    Private Sub OpenCacheCleanup()
        RaiseRefreshed(GetType(CacheCleanupForm))
    End Sub

End Module
