''' <summary>The splash window shown while the main window is built.</summary>
Public Class StartupContext
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        Size = New Size(360, 120)
        BackColor = Theme.HeaderColorDefault
        ShowInTaskbar = False
        Dim title As New Label()
        title.Dock = DockStyle.Fill
        title.TextAlign = ContentAlignment.MiddleCenter
        title.Font = New Font(Font.FontFamily, 14.0!)
        title.ForeColor = Theme.HeaderTextColor
        title.Text = Application.ProductName
        Controls.Add(title)
    End Sub

    ''' <summary>Closes the splash from any thread.</summary>
    Public Sub CloseHide()
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf CloseHide))
            Return
        End If
        Close()
    End Sub

End Class

''' <summary>A message with an OK button, shown when the trial reminds of its days left.</summary>
Public Class TrialReminderForm
    Inherits Form

    Public Sub New(ByVal message As String)
        Text = Application.ProductName
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False
        MaximizeBox = False
        Size = New Size(380, 160)
        Dim label As New Label()
        label.Dock = DockStyle.Fill
        label.Padding = New Padding(10)
        label.Text = message
        Dim ok As New Button()
        ok.Text = Localizator.SG.Get(1011, "OK")
        ok.DialogResult = DialogResult.OK
        ok.Dock = DockStyle.Bottom
        Controls.Add(label)
        Controls.Add(ok)
        AcceptButton = ok
    End Sub

End Class

''' <summary>Says that the feature named is not part of this edition.</summary>
Public Class FeatureLockedForm
    Inherits TrialReminderForm

    Public Sub New(ByVal feature As String)
        MyBase.New(feature)
    End Sub

End Class

''' <summary>A web address the program opens in the browser.</summary>
Public Class WebLink

    Private ReadOnly m_url As String

    Public Sub New(ByVal url As String)
        m_url = url
    End Sub

    Public Sub Open()
        Try
            Process.Start(m_url)
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

End Class

''' <summary>The undo history kept in the program's data folder between runs.</summary>
Public Module UndoHistory

    Public ReadOnly Entries As New List(Of String)

    Public Sub Load(ByVal folder As String)
        Dim file As String = IO.Path.Combine(folder, "undo.txt")
        Entries.Clear()
        If IO.File.Exists(file) Then Entries.AddRange(IO.File.ReadAllLines(file))
    End Sub

    Public Sub Save(ByVal folder As String)
        IO.File.WriteAllLines(IO.Path.Combine(folder, "undo.txt"), Entries)
    End Sub

End Module
