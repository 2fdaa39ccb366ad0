' Keeps a list of "key/value" strings that is read once from a JSON file in a given folder,
' checked and extended during a run, then written back and dropped. Load must run before IsListed
' or AddEntry, which use the list without a null check. Save writes only after AddEntry has been
' called, then clears the list so the next Load reads the file again.
Imports System.IO

Public Module ConfigStore

    Private WhitelistLoaded As Boolean
    Private BackupWL As Generic.List(Of String)

    ' key and value
    Public Function IsListed(ByVal keyname As String, ByVal valuename As String) As Boolean

        ' An entry matches only the exact string key, slash, value, so key "Run" with value "App"
        ' matches only "Run/App" in the same case.
        Return BackupWL.Contains(keyname & "/" & valuename)

    End Function

    Public Sub AddEntry(ByVal keyname As String, ByVal valuename As String)
        BackupWL.Add(keyname & "/" & valuename)

        ' Marks the list as changed; until this is set, Save writes nothing.
        WhitelistLoaded = True
    End Sub


    Public Sub Load(ByVal folderName As String)

        Try
            ' A list already in memory is kept, so the file is not read again until Save has
            ' cleared it.
            If BackupWL IsNot Nothing Then Exit Sub

            Dim fileName = folderName & "\" & ""

            If Not File.Exists(fileName) Then

                BackupWL = New Generic.List(Of String)
                Exit Sub

            End If


            Using sRead As New StreamReader(fileName)

                Dim sSerialized = sRead.ReadToEnd()

                BackupWL = DirectCast(JsonSerializer.Deserialize(sSerialized), Generic.List(Of String))

            End Using


        Catch ex As Exception
            ErrorLogger.LogException(ex)
            ' A read or parse failure leaves an empty list so later lookups and additions still
            ' work.
            BackupWL = New Generic.List(Of String)
        End Try

    End Sub

    Public Sub Save(ByVal folderName As String)

        Try
            If BackupWL Is Nothing Then Exit Sub

            If WhitelistLoaded = False Then Exit Sub

            Using sr As New StreamWriter(folderName & "\" & "", False)

                sr.Write(JsonSerializer.Serialize(BackupWL))

            End Using

            ' Dropping the list lets the next Load pick up the saved file.
            BackupWL = Nothing

        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try

    End Sub

End Module
