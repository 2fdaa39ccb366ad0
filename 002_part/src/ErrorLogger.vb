Imports System.IO

''' <summary>
''' The program's log: every spelling the parts use writes the exception or message, with the time,
''' to the log file in the program's data folder.
''' </summary>
Public Module ErrorLogger

    Public LogFile As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "App"), "error.log")

    Public Sub Log(ByVal item As Object)
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(LogFile))
            File.AppendAllText(LogFile, String.Format("{0:u} {1}{2}", DateTime.Now, item, Environment.NewLine))
        Catch
        End Try
    End Sub

    Public Sub a(ByVal item As Object, Optional ByVal show As Boolean = False)
        Log(item)
    End Sub

    Public Sub b(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub c(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub [Catch](ByVal item As Object)
        Log(item)
    End Sub

    Public Sub LogError(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub LogException(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub LogWarning(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub Report(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub Write(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub WriteSilent(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub Add(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub PrintExc(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub CatchException(ByVal item As Object)
        Log(item)
    End Sub

    Public Sub AppendError(ByVal item As Object)
        Log(item)
    End Sub

End Module
