' Lets the user pick a registry backup file and imports it by running regedit silently, waiting
' until regedit exits. The folder and extension passed to the constructor set the dialog's
' starting directory and file filter. A cancelled dialog does nothing, and any failure reaches the
' caller as one exception whose message starts with the localized restore-failed text.
Imports System.IO
Imports System.Windows.Forms
Imports Localizator

''' <summary>
''' Restores the registry from a backup file chosen by the user.
''' </summary>
Public Class RegistryRestoreLauncher : Implements Interfaces.IProgramsLauncher

    ''' <summary>
    ''' Folder where the backup files are stored.
    ''' </summary>
    Private backupFolder As String

    ''' <summary>
    ''' Extension of the backup files.
    ''' </summary>
    Private backupExtension As String

    Public Sub New(ByVal folder As String, ByVal extension As String)
        backupFolder = folder
        backupExtension = extension
    End Sub

    Private ReadOnly Property iname() As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return SG.Get(2246, "Restore Registry")
        End Get
    End Property

    Public Sub Launch() Implements Interfaces.IProgramsLauncher.Launch
        Dim fileName As String = Nothing
        Try
            Using dialog As New OpenFileDialog()
                dialog.CheckFileExists = True
                ' The localized template uses {0} twice. For an extension of "reg" it gives
                ' "Registry Backup File *.reg|*.reg": the label comes before the bar and the
                ' pattern after it.
                dialog.Filter = String.Format(SG.Get(2247, "Registry Backup File *.{0}|*.{0}"), backupExtension)
                dialog.InitialDirectory = backupFolder
                If dialog.ShowDialog() = DialogResult.OK Then
                    fileName = dialog.FileName
                    If File.Exists(fileName) Then
                        ' The path is quoted so that names with spaces survive, /s suppresses
                        ' regedit's confirmation prompt, and True makes Shell wait for the import
                        ' to finish before Launch returns.
                        Shell("regedit.exe /s """ & fileName & """", AppWinStyle.NormalFocus, True)
                    Else
                        Throw New Exception(String.Format(SG.Get(2248, "Backup file {0} does't exist"), fileName))
                    End If
                End If
            End Using
        Catch ex As Exception
            ' This also wraps the missing-file exception thrown above. Only the message text is
            ' kept, not the original exception.
            Throw New Exception(SG.Get(2249, "Restore failed. ") & ex.Message)
        End Try
    End Sub

    Private ReadOnly Property idescription() As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return SG.Get(2250, "Restores Registry from a backup file.")
        End Get
    End Property

End Class
