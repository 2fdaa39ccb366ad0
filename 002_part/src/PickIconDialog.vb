Imports System.Text

''' <summary>
''' Lets the user choose an icon: the file that holds it and the icon's index in that file. It is the
''' shell's own icon chooser where shell32 is here; elsewhere an open-file dialog chooses the file, and
''' a file other than the current one is taken from its first icon.
''' </summary>
Public Class PickIconDialog

    ''' <summary>
    ''' Shows the chooser. iconFile comes in holding the current file and goes out holding the chosen
    ''' one, iconIndex likewise. Returns 0 when the user cancels.
    ''' </summary>
    Public Shared Function Show(ByVal owner As IntPtr, ByVal iconFile As StringBuilder, ByVal size As Integer, ByRef iconIndex As Integer) As Integer
        Try
            Return ShellIcons.ResolveIconLocation(owner, iconFile, size, iconIndex)
        Catch ex As TypeLoadException
        End Try

        Using dialog As New OpenFileDialog()
            dialog.FileName = iconFile.ToString()
            If dialog.ShowDialog(Control.FromHandle(owner)) <> DialogResult.OK Then
                Return 0
            End If
            If Not String.Equals(dialog.FileName, iconFile.ToString(), StringComparison.OrdinalIgnoreCase) Then
                iconIndex = 0
            End If
            iconFile.Length = 0
            iconFile.Append(dialog.FileName)
        End Using
        Return 1
    End Function

End Class
