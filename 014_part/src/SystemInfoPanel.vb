' A collapsible panel that, on construction, fills its text boxes with values read through WMI
' queries in the root\cimv2 namespace, then styles three group boxes and sets its title. LoadInfo
' runs five queries in sequence over one shared scope: three copy properties from only the first
' returned object, and two sum a property over every returned object. A conversion failure inside
' either summing loop, or inside the last query's loop body, is passed to ErrorLogger.c and
' loading continues. Any other failure reaches the outer handler, leaving the text boxes of that
' query and all later ones unfilled. TranslateValue maps one displayed value through a flat lookup
' table.
Partial Public Class SystemInfoPanel
    Inherits CollapsiblePanel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        LoadInfo()

        gbProc.Appearance.BackColor = Theme.l
        gbDetails.Appearance.BackColor = Theme.l
        gbBuiltInMem.Appearance.BackColor = Theme.l

        gbProc.Appearance.ForeColor = Theme.o
        gbDetails.Appearance.ForeColor = Theme.o
        gbBuiltInMem.Appearance.ForeColor = Theme.o

        ' The skin names are cleared after the colors are assigned, on the three group boxes and
        ' on the bar controller.
        gbProc.LookAndFeel.SkinName = ""
        gbDetails.LookAndFeel.SkinName = ""
        gbBuiltInMem.LookAndFeel.SkinName = ""
        BarAndDockingController1.LookAndFeel.SkinName = ""

        SetAllowInteraction(False)
        SetTitle(Localizator.SG.Get(1481, "Informations"))
    End Sub

    Private Sub LoadInfo()
        Try
            Dim scope As New System.Management.ManagementScope("root\cimv2")
            Dim query As New System.Management.ObjectQuery("")
            Dim searcher As New System.Management.ManagementObjectSearcher(scope, query)
            Dim results As System.Management.ManagementObjectCollection = searcher.Get()
            ' Exit For at the end of the body means only the first returned object is read; with
            ' no results the boxes keep their designer text.
            For Each item As System.Management.ManagementObject In results
                Tb25.Text = System.Convert.ToString(item(""))
                Tb21.Text = System.Convert.ToString(item(""))
                Tb5.Text = System.Convert.ToString(item(""))
                Tb29.Text = System.Convert.ToString(item(""))
                Tb26.Text = System.Convert.ToString(item(""))
                Tb28.Text = System.Convert.ToString(item(""))
                Tb30.Text = System.Convert.ToString(item(""))
                ' DirectCast requires the value to be a String, and the Substring calls need at
                ' least eight characters; if either fails, control jumps to the outer Catch and
                ' every later query is skipped.
                Dim dateText As String = DirectCast(item(""), String)
                ' Characters 0–3, 4–5 and 6–7 are taken in that order and joined with the literals
                ' between them; anything after the eighth character is dropped.
                dateText = dateText.Substring(0, 4) & "" & dateText.Substring(4, 2) & "" & dateText.Substring(6, 2)
                Tb24.Text = dateText
                Tb11.Text = System.Convert.ToString(item(""))
                Tb27.Text = System.Convert.ToString(item(""))
                Tb23.Text = System.Convert.ToString(item(""))
                Tb22.Text = System.Convert.ToString(item(""))
                Exit For
            Next

            query = New System.Management.ObjectQuery("")
            searcher = New System.Management.ManagementObjectSearcher(scope, query)
            results = searcher.Get()
            For Each detail As System.Management.ManagementObject In results
                Tb31.Text = System.Convert.ToString(detail(""))
                Tb34.Text = System.Convert.ToString(detail("")) & ""
                Tb37.Text = System.Convert.ToString(detail("")) & ""
                Tb36.Text = System.Convert.ToString(detail(""))
                Tb32.Text = System.Convert.ToString(detail(""))
                Tb35.Text = System.Convert.ToString(detail(""))
                Tb38.Text = System.Convert.ToString(detail(""))
                Tb39.Text = System.Convert.ToString(detail(""))
                Tb33.Text = System.Convert.ToString(detail(""))
                Exit For
            Next

            query = New System.Management.ObjectQuery("")
            searcher = New System.Management.ManagementObjectSearcher(scope, query)
            results = searcher.Get()
            Dim firstTotal As ULong = 0
            For Each part As System.Management.ManagementObject In results
                Try
                    ' Each value passes through ToUInt32 even though the sum is a ULong, so a
                    ' single value above UInt32.MaxValue throws, is logged and is left out of the
                    ' total.
                    firstTotal += System.Convert.ToUInt32(part(""))
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
            ' Integer division truncates, e.g. a total of 3500 shows as 3.
            tbL3Cache1.Text = System.Convert.ToString(firstTotal \ 1024UL) & ""

            query = New System.Management.ObjectQuery("")
            searcher = New System.Management.ManagementObjectSearcher(scope, query)
            results = searcher.Get()
            Dim memoryTotal As ULong = 0
            For Each memItem As System.Management.ManagementObject In results
                Try
                    Dim size As ULong = System.Convert.ToUInt64(memItem(""))
                    memoryTotal += size
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
            ' Dividing by 1024 twice truncates, e.g. 8589934592 becomes 8192.
            Tb16.Text = String.Concat(memoryTotal \ 1024UL \ 1024UL, "")

            query = New System.Management.ObjectQuery("")
            searcher = New System.Management.ManagementObjectSearcher(scope, query)
            results = searcher.Get()
            For Each memInfo As System.Management.ManagementObject In results
                Try
                    Tb1.Text = System.Convert.ToString(memInfo(""))
                    tbSpeed.Text = System.Convert.ToString(memInfo(""))
                    Tb13.Text = System.Convert.ToString(memInfo(""))
                    tbAplicID.Text = System.Convert.ToString(memInfo(""))
                    tbStpp.Text = System.Convert.ToString(memInfo(""))
                    tbL3Cache.Text = System.Convert.ToString(memInfo(""))
                    tbBC.Text = System.Convert.ToString(memInfo(""))
                    Tb4.Text = System.Convert.ToString(memInfo(""))
                    Tb12.Text = System.Convert.ToString(memInfo(""))
                    ' Only this field is passed through TranslateValue before display.
                    Tb17.Text = TranslateValue(System.Convert.ToString(memInfo("")))
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                Exit For
            Next

            ' Pending window messages are processed once all boxes are filled.
            Application.DoEvents()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Shared Function TranslateValue(ByVal value As String) As String
        ' When Theme.d is False the table is skipped and the text is shown unchanged.
        If Not Theme.d Then
            Return value
        End If
        ' Entries alternate key, replacement; the fourteen strings form seven pairs.
        Dim pairs As String() = New String() {"", "", "", "", "", "", "", "", "", "", "", "", "", ""}
        Dim index As Integer = 0
        ' Stepping by two visits only key positions, and stopping before the last index keeps
        ' index + 1 in range; keys match case-insensitively, the first match wins, and no match
        ' returns the input.
        While index < pairs.Length - 1
            If pairs(index).ToLower() = value.ToLower() Then
                Return pairs(index + 1)
            End If
            index += 2
        End While
        Return value
    End Function
End Class
