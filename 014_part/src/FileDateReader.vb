' Turns a file's last-write time into a culture-formatted short date, or an empty string when
' reading fails.
Imports System.Data.SqlTypes
Imports Base
Imports Base.Functions
Imports System.IO
Imports System.Management
Imports Microsoft.Win32
Imports System.Data.SqlClient

Partial Public Class FileDateReader

#Region "Config"
#End Region


#Region "Current"
#End Region

#Region "File Details"

    Private Shared Function GetFileDate(ByVal filePath As String) As String

        Try
            Dim fileInfo As New IO.FileInfo(filePath)
            Return fileInfo.LastWriteTime.Date.ToShortDateString
        Catch
        End Try

        ' Reached only after an exception, such as an invalid path.
        Return ""

    End Function

#End Region

End Class
