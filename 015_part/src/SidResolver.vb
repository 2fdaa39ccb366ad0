' Turns a string SID into "domain-name" account text through advapi32. LookupAccountNameFromSid
' first tries ConvertStringSidToSid. Only if that call throws does it fall back to BuildSid, which
' parses the string itself and allocates with AllocateAndInitializeSid. It then calls
' LookupAccountSid twice, once to learn the buffer sizes and once to fill them. A zero SID pointer
' short-circuits to a fixed text.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.ComponentModel

Public Class SidResolver
    ''' <summary>
    ''' Win32 code for "no mapping between account names and security IDs"; the lookup treats it as
    ''' non-fatal.
    ''' </summary>
    Private Const ErrorNoneMapped As Integer = 1332
#Region "Native api behavior"
    <StructLayout(LayoutKind.Sequential)>
    Public Structure SidIdentifierAuthority
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)>
        Public Value() As Byte
    End Structure

    ''' <summary>
    ''' The call accepts up to eight subauthorities and returns nonzero on success. The SID pointer
    ''' comes back as a 32-bit Integer.
    ''' </summary>
    <DllImport("advapi32.dll")>
    Public Shared Function AllocateAndInitializeSid(ByRef pIdentifierAuthority As SidIdentifierAuthority,
                                                    ByVal nSubAuthorityCount As Byte,
                                                    ByVal nSubAuthority0 As Integer,
                                                    ByVal nSubAuthority1 As Integer,
                                                    ByVal nSubAuthority2 As Integer,
                                                    ByVal nSubAuthority3 As Integer,
                                                    ByVal nSubAuthority4 As Integer,
                                                    ByVal nSubAuthority5 As Integer,
                                                    ByVal nSubAuthority6 As Integer,
                                                    ByVal nSubAuthority7 As Integer,
                                                    ByRef pSid As Integer
                                                    ) As Integer
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Friend Shared Function ConvertSidToStringSid(ByVal pSID As IntPtr,
                                                 <[In](), Out(), MarshalAs(UnmanagedType.LPTStr)> ByRef pStringSid As String) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Friend Shared Function ConvertStringSidToSid(<[In](), MarshalAs(UnmanagedType.LPTStr)> ByVal StringSid As String,
                                                    ByRef pSid As IntPtr) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function LookupAccountName(<[In](), MarshalAs(UnmanagedType.LPTStr)> ByVal lpSystemName As String,
                                                    <[In](), MarshalAs(UnmanagedType.LPTStr)> ByVal lpAccountName As String,
                                                    ByVal Sid As IntPtr,
                                                    ByRef cbSid As Integer,
                                                    ByVal referencedDomainName As StringBuilder,
                                                    ByRef cbReferencedDomainName As Integer, <Out()> ByRef peUse As Integer) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function LookupAccountSid(<[In](), MarshalAs(UnmanagedType.LPTStr)> ByVal lpSystemName As String,
                                                ByVal Sid As IntPtr,
                                                <Out(), MarshalAs(UnmanagedType.LPTStr)> ByVal lpName As StringBuilder,
                                                ByRef cchName As Integer,
                                                ByVal ReferencedDomainName As StringBuilder,
                                                ByRef cchReferencedDomainName As Integer, <Out()> ByRef peUse As Integer) As Boolean
    End Function
#End Region 'Native api behavior
#Region "Api interop"
    Private Shared Function BuildSid(ByVal sidString As String) As IntPtr
        Dim subAuthorities(7) As Integer
        Dim authority As New SidIdentifierAuthority()
        authority.Value = New Byte(5) {}
        Dim parts() As String = sidString.Split("-"c)
        ' A SID has S, revision, authority and one to eight subauthorities, so it splits into 4 to
        ' 11 parts. For example, S-1-16-12288 has 4 parts.
        If parts.Length < 4 OrElse parts.Length > 11 Then Throw New Exception("Неверный формат строки с гуид-ом")
        If parts(0) <> "S" Then Throw New Exception("Строка не начинается на S-")
        ' The revision part must equal the text Module1.Decode gives for id 13, and the same call
        ' builds the error message.
        If parts(1) <> Module1.Decode("", 13) Then Throw New Exception(Module1.Decode("", 13) & parts(1) & Module1.Decode("", 13))
        Dim authorityValue As Int64
        If parts(2).StartsWith("0x") Then
            parts(2).Remove(0, 2)
            ' Convert.ToInt64 with base 16 accepts a leading 0x on its own.
            authorityValue = Convert.ToInt64(parts(2), 16)
        Else
            authorityValue = Convert.ToInt64(parts(2), 10)
        End If
        ' Subauthority count is everything after S, revision and authority: 4 parts give 1, and 11
        ' give 8.
        Dim count As Byte = Convert.ToByte(parts.Length - 3)

        ' Authority 5 is never allocated; the zero pointer makes the caller return its fixed text.
        If authorityValue = 5 Then
            Return CType(0, IntPtr)
        End If

        ' Spreads the 48-bit authority over six bytes with the lowest byte last. For example,
        ' 0x010203 gives Value(3)=1, Value(4)=2 and Value(5)=3, and the rest stay 0.
        authority.Value(5) = CType(authorityValue And 255, Byte)
        authority.Value(4) = CType((authorityValue And 65280) >> 8, Byte)
        authority.Value(3) = CType((authorityValue And 16711680) >> 16, Byte)
        authority.Value(2) = CType((authorityValue And 4278190080) >> 24, Byte)
        authority.Value(1) = CType((authorityValue And 1095216660480) >> 32, Byte)
        authority.Value(0) = CType((authorityValue And 280375465082880) >> 40, Byte)

        ' Unfilled slots of the eight-element array stay zero, as the native call expects. A part
        ' above 2147483647 throws OverflowException.
        For i As Integer = 0 To count - 1
            subAuthorities(i) = Convert.ToInt32(parts(i + 3), 10)
        Next

        Dim pSid As Integer = 0
        ' A zero return means allocation failed, and no pointer is handed back.
        If AllocateAndInitializeSid(authority, count, subAuthorities(0), subAuthorities(1), subAuthorities(2), subAuthorities(3), subAuthorities(4), subAuthorities(5), subAuthorities(6), subAuthorities(7), pSid) = 0 Then Throw New Exception("AllocateAndInitializeSid error")

        Dim res As String = "ru"
        ConvertSidToStringSid(New IntPtr(pSid), res)
        Return New IntPtr(pSid)
    End Function

    Public Shared Function LookupAccountNameFromSid(ByVal sidString As String) As String

        Dim err As Integer

        Dim Sid As IntPtr = IntPtr.Zero
        Dim cchName As Integer = 0
        Dim cchReferencedDomainName As Integer = 0
        Dim referencedDomainName As New StringBuilder()
        Dim name As New StringBuilder()
        Dim peUse As Integer
        Try
            ' If the conversion returns False without throwing, Sid stays IntPtr.Zero and the
            ' fixed text below is returned.
            ConvertStringSidToSid(sidString, Sid)
        Catch
            Sid = BuildSid(sidString)
        End Try

        If Sid.ToInt32() = 0 Then Return "Самая дефолтефая секьюрити"
        ' With both lengths at zero this call fails but writes the required character counts into
        ' cchName and cchReferencedDomainName.
        LookupAccountSid(Nothing, Sid, name, cchName, referencedDomainName, cchReferencedDomainName, peUse)
        ' The StringBuilders are rebuilt with exactly the capacities reported by the sizing call.
        referencedDomainName = New StringBuilder(cchReferencedDomainName)
        name = New StringBuilder(cchName)
        If Not LookupAccountSid(Nothing, Sid, name, cchName, referencedDomainName, cchReferencedDomainName, peUse) Then
            err = Marshal.GetLastWin32Error()
            ' Any error other than "none mapped" frees the SID and throws with the Win32 message.
            ' "None mapped" falls through and returns whatever the buffers hold.
            If err <> ErrorNoneMapped Then
                Marshal.FreeHGlobal(Sid)
                Throw New Exception(New Win32Exception(err).Message)
            End If
        End If
        Marshal.FreeHGlobal(Sid)
        ' The result is domain, dash, account. For example, S-1-5-32-544 usually gives
        ' BUILTIN-Administrators through the ConvertStringSidToSid path.
        Return referencedDomainName.ToString() & "-" & name.ToString()
    End Function
#End Region
End Class
