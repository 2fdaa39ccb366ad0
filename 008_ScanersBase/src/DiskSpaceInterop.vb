' Declares the kernel32 GetDiskFreeSpaceEx call, which fills three byte counts for a directory's
' volume and returns whether it succeeded.
Imports System.Runtime.InteropServices

Friend Class DiskSpaceInterop

	<DllImport("kernel32.dll", EntryPoint:="GetDiskFreeSpaceEx", CharSet:=CharSet.Auto, SetLastError:=True)> _
	Friend Shared Function GetDiskFreeSpaceEx(ByVal directoryName As String, <Out()> ByRef freeBytesAvailable As Long, <Out()> ByRef totalBytes As Long, <Out()> ByRef totalFreeBytes As Long) As Boolean
	End Function

End Class
