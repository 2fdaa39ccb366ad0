Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' A scan run on its own thread or the caller's: Execute does the work, reports each finding through
''' a (ItemFound) and what it is reading through k; g ends the run with an AbortException once Stop
''' was called. Finished follows every run, stopped or not. The fields are the working state the
''' scanners share.
''' </summary>
Public MustInherit Class CleanupTask(Of T As EventArgs)

    Private _running As Boolean
    Private _status As String = ""

    ' Registry scanners: the key at hand (ae, keys, _SoftwareKey), the name (ac, valuestring,
    ' _SoftKeyName) and data (ad, sfile) being checked, and the flags a subtree walk keeps; a walk
    ' that ANDs into a flag starts it from True.
    Protected ac As String
    Protected ad As String
    Protected ae As RegistryKey
    Protected az As Boolean
    Protected ba As Boolean
    Protected bb As Boolean = True
    Protected bx As Boolean = True
    Protected keys As RegistryKey
    Protected valuestring As String
    Protected sfile As String
    Protected _SoftwareKey As RegistryKey
    Protected _SoftKeyName As String
    Protected _doSoftware As Boolean = True

    ' TempCleaner: the scanned drive or folder (cp), the last listed item's fields (cm), the folder
    ' name masks (cu), its thumbs.db rule (cl), whether an item is being added (cn), a flag its
    ' constructor sets (co), the count of
    ' items (cq) and the shortcut being checked (cr).
    Protected cp As String
    Protected cm As String()
    Protected cu As ArrayList
    Protected cl As Boolean
    Protected cn As Boolean
    Protected co As Boolean
    Protected cq As Integer
    Protected cr As ShortcutLink

    Public Event ItemFound As EventHandler(Of T)
    Public Event Finished As EventHandler

    Protected MustOverride Sub Execute()

    Public Sub Start(ByVal async As Boolean)
        _running = True
        If async Then
            Dim worker As New Thread(AddressOf Run)
            worker.IsBackground = True
            worker.Start()
        Else
            Run()
        End If
    End Sub

    Public Sub [Stop]()
        _running = False
    End Sub

    Public Function GetStatus() As String
        Return _status
    End Function

    Private Sub Run()
        Try
            Execute()
        Catch ex As AbortException
            ' Stopped, or the scan's finding limit was reached.
        Catch ex As Exception
            ErrorLogger.c(ex)
        Finally
            _running = False
            RaiseEvent Finished(Me, EventArgs.Empty)
        End Try
    End Sub

    ''' <summary>Reports a finding.</summary>
    Protected Sub a(ByVal item As T)
        RaiseEvent ItemFound(Me, item)
    End Sub

    ''' <summary>Tells what is being read.</summary>
    Protected Sub k(ByVal status As String)
        _status = status
    End Sub

    ''' <summary>Ends the run once Stop was called; otherwise lets other threads run.</summary>
    Protected Sub g()
        If Not _running Then Throw New AbortException()
        Thread.Sleep(0)
    End Sub

    ' The other spellings the scanners use for k and g.

    Protected Sub Key(ByVal status As String)
        k(status)
    End Sub

    Protected Sub ReportLog(ByVal status As String)
        k(status)
    End Sub

    Protected Sub ReportWork(ByVal status As String)
        k(status)
    End Sub

    Protected Sub EndKey()
        g()
    End Sub

    Protected Sub [Step]()
        g()
    End Sub

    Protected Sub CheckStop()
        g()
    End Sub

End Class

''' <summary>Ends a scan: it was stopped, or (a(True)) its finding limit was reached.</summary>
Public Class AbortException
    Inherits Exception

    Private _limitReached As Boolean

    Public Sub a(ByVal limitReached As Boolean)
        _limitReached = limitReached
    End Sub

End Class
