Imports System.IO

''' <summary>Facts about this program: its data folder and files, edition and version.</summary>
Public Module AppInfo

    ''' <summary>This build is the trial edition, not the free one.</summary>
    Public Const IsFreeEdition As Boolean = False

    Public ReadOnly PanelBackColor As Color = Theme.DefaultBackColor

    Public ReadOnly Property ProductId As String
        Get
            Return Application.ProductName
        End Get
    End Property

    Public ReadOnly Property ProductVersion As String
        Get
            Return Application.ProductVersion
        End Get
    End Property

    ''' <summary>The program's data folder under the user's application data; made when missing.</summary>
    Public Function GetDataFile() As String
        Dim folder As String = Path.GetDirectoryName(ErrorLogger.LogFile)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The file that keeps the progress panel's dismissed notices.</summary>
    Public Function GetProgressFile() As String
        Return Path.Combine(GetDataFile(), "progress.txt")
    End Function

End Module
