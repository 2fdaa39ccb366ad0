' Keeps an in-memory list of folder keys already scanned, each built as root, a forward slash and
' folder, and writes that list to a file under a base path the caller gives. Load must run before
' Contains or Add, because both use the list without a null check. Save writes only after an Add
' and then drops the list, so Load has to run again before any further lookups.
Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Целеустановка:   Класс, реализующий сохранение уже отсканированных папок
''' </summary>
Public Module ExclusionStore
    Const ExclusionFileName = "ffexcl.dtw" ' имя файла, в котором сохрняется отсканированное
    Dim isChanged As Boolean
    Dim folders As List(Of String)
    ''' <summary>
    ''' Exact, case-sensitive match on the joined key, e.g. root "C:\data" and folder "photos" give
    ''' "C:\data/photos".
    ''' </summary>
    Public Function Contains(ByVal root As String, ByVal folder As String) As Boolean
        Dim scannedFolder = root & "/"c & folder
        If folders.Contains(scannedFolder) Then
            Return True
        End If
        Return False
    End Function
    Public Sub Add(ByVal root As String, ByVal folder As String)
        Dim scannedFolder = root & "/"c & folder
        folders.Add(scannedFolder)
        isChanged = True
    End Sub
    Public Sub Load(ByVal basePath As String)
        Try
            Dim scanedCatalogs As String
            ' Reads the file only when no list is held, so repeated calls keep unsaved additions.
            If folders Is Nothing Then
                Dim scanedSaverFile = basePath & "\"c & Module1.a("", 2)
                If IO.File.Exists(scanedSaverFile) Then
                    Using sr As New StreamReader(scanedSaverFile)
                        scanedCatalogs = sr.ReadToEnd
                        folders = CType(ew.a(scanedCatalogs), List(Of String))
                    End Using
                Else
                    folders = New List(Of String)
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
            folders = New List(Of String)
        End Try
    End Sub
    Public Sub Save(ByVal basePath As String)
        Try
            If folders IsNot Nothing AndAlso isChanged Then
                Using sw As New StreamWriter(basePath & "\"c & Module1.a("", 10), False)
                    sw.Write(ew.a(folders))
                End Using
                folders = Nothing
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Module
Friend Class KernelNativeMethods
    Friend Declare Auto Function GetDiskFreeSpaceEx Lib "kernel32.dll" ( _
      ByVal directoryName As String, _
      <Out()> ByRef freeBytesAvailable As Long, _
      <Out()> ByRef totalNumberOfBytes As Long, _
      <Out()> ByRef totalNumberOfFreeBytes As Long) As Boolean
    ''' <summary>
    ''' Returns the previous error mode, which a caller can pass back to restore it.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="SetErrorMode")> _
    Friend Shared Function SetErrorMode(ByVal mode As Int32) As Int32
    End Function
End Class
