Imports Localizator

Module ProcessKiller
    Public Sub KillProcessesByName()
        Dim pr As Process
        For Each pr In Process.GetProcessesByName("iexplore")
            Try : pr.Kill() : Catch : End Try
        Next
    End Sub

    Public Sub ConfirmAndKill()
        If MessageBox.Show(SG.Get(1658, "ransomware_reopen_br0wser", New Object() {}), SG.Get(1035, "warning", New Object() {}), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then KillProcessesByName()
    End Sub
End Module
