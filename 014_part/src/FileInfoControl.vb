' A user control that stands for one file and offers three actions on it: showing its version
' details and icon in a dialog, opening it through the shell, and deleting it. The caller fills
' FilePath, DisplayName, ListItem and ItemRemover before any handler runs, since every handler
' reads them. The handlers take (sender, e) so they can be wired straight to click events.
' Failures are logged or shown to the user rather than passed to the caller.
Imports Localizator, Utils, Base
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Class FileInfoControl

#Region " Variables "

    Public DisplayName As String
    Public FilePath As String
    Public ListItem As ListViewItem
    ''' <summary>
    ''' Must be set before DeleteItem runs, because that method hands ListItem to it to do the
    ''' actual removal.
    ''' </summary>
    Public ItemRemover As StartupManager

    Private ttTip As ToolTip

#End Region

#Region " Events "

    ''' <summary>
    ''' Raised only when DeleteItemFile returns without throwing, so listeners never hear of a
    ''' failed delete.
    ''' </summary>
    Public Event Deleted As EventHandler

#End Region

    ''' <summary>
    ''' Index 0 asks for the first icon in the file; ShowDetails turns the returned handle into a
    ''' Bitmap.
    ''' </summary>
    Private Declare Ansi Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Position tooltips
        Me.ttTip = New ToolTip
        ' Tooltips are set once, when the control is built.
        Me.ttTip.SetToolTip(Me._selectCheck, SG.Get(1206, ""))
        Me.ttTip.SetToolTip(Me.lblLPath, SG.Get(1207, ""))
        Me.ttTip.SetToolTip(Me.btnLPath, SG.Get(1208, "Icon-specific actions"))
        Me.ttTip.SetToolTip(Me.btnDelete, SG.Get(1209, ""))

        Me.lblLPath.LinkColor = Theme.LinkColor
        Me._selectCheck.BackColor = Theme.CheckBackColor

    End Sub

    Public Sub SetFilePath(ByVal path As String)
        FilePath = path
    End Sub

    Public Sub SetDisplayName(ByVal name As String)
        DisplayName = name
    End Sub

    Public Sub ShowDetails(ByVal sender As Object, ByVal e As EventArgs)
        Dim info As FileVersionInfo = Nothing
        Dim icon As Image = Nothing
        Dim details As List(Of String)
        Dim detailsForm As AboutForm3

        Try
            details = New List(Of String)
            ' A missing file skips the dialog entirely; the user gets an error notice that
            ' includes the path.
            If File.Exists(FilePath) Then
                info = FileVersionInfo.GetVersionInfo(FilePath)
                ' The entries go in a fixed order, so adding or moving one shifts every later
                ' position. If a read throws partway, the entries added so far are kept and the
                ' dialog still opens.
                Try
                    details.Add(DisplayName)
                    details.Add(info.OriginalFilename)
                    details.Add(info.InternalName)
                    details.Add(FilePath)
                    details.Add(info.ProductName)
                    details.Add(info.ProductVersion)
                    details.Add(info.CompanyName)
                    details.Add(info.FileDescription)
                    details.Add(info.FileVersion)
                    details.Add(info.LegalCopyright)
                    details.Add(info.LegalTrademarks)
                    details.Add(info.Language)
                    details.Add(info.Comments)
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try

                icon = Nothing
                Try
                    ' This uses the instance handle of this assembly's first module. Any failure
                    ' here only logs a warning, and the icon stays Nothing, so the dialog opens
                    ' without one.
                    icon = Bitmap.FromHicon(ExtractIcon(Marshal.GetHINSTANCE(Assembly.GetExecutingAssembly().GetModules()(0)), FilePath, 0))
                Catch ex As Exception
                    ErrorLogger.LogWarning(ex)
                End Try

                ' ShowDialog blocks until the user closes the dialog.
                detailsForm = New AboutForm3(details, icon, DisplayName)
                detailsForm.ShowDialog()
            Else
                Notifier.ShowError(String.Format(SG.Get(1214, ""), FilePath))
            End If
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    Public Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The shell opens the path with its associated program. The error text includes both
            ' the path and the exception message.
            Process.Start(FilePath)
        Catch ex As Exception
            Notifier.ShowError(String.Format(SG.Get(1215, ""), FilePath, ex.Message))
        End Try
    End Sub

    Public Sub DeleteItem(ByVal sender As Object, ByVal e As EventArgs)
        ' Any answer other than Yes leaves the file, the list item and the event untouched.
        If Notifier.AskYesNo(String.Format(SG.Get(1216, ""), DisplayName)) = DialogResult.Yes Then
            Try
                Me.Cursor = Cursors.WaitCursor
                ItemRemover.DeleteItemFile(ListItem)
                RaiseEvent Deleted(Me, EventArgs.Empty)
            Catch ex As Exception
                ErrorLogger.Log(ex)
            Finally
                ' Resetting the cursor in Finally means a failed delete never leaves the wait
                ' cursor showing.
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class
