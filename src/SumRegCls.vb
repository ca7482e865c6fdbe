' Reads hardware identifiers through WMI and turns them into short hex codes split into
' dash-separated groups. GetUserCode builds a machine code from a network adapter's MAC address,
' the processor ID and a caller key. It hashes that with GetMakeMD5, cuts it to KeyNum characters
' and groups it with DoCheck. GetRegCode takes such a code and a key, maps digits and letters to
' number pairs, and hashes, cuts and groups the result the same way. Every method uses On Error
' Resume Next, so a failing statement is skipped and the result may be partial or empty instead of
' raising an exception.
Imports System.Management, System.IO, System.Security.Cryptography, System.Text

Public Class SumRegCls
#Region "以下获取计算机信息,以便限定，可不用"
    Public Function GetDiskDrive() As String  '或去硬盘序列号
        On Error Resume Next
        Dim wmi As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        Dim i As UInteger
        For Each f As ManagementObject In wmi.Get()
            ' Each drive overwrites i, so the last drive's signature is returned, and "0" is
            ' returned if no drive is found.
            i = CUInt(f("signature"))
        Next
        Dim re As String
        re = i.ToString
        Return re
    End Function
    Public Function GetDiskSize() As ULong
        On Error Resume Next
        Dim wmi As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        Dim i As ULong
        For Each f As ManagementObject In wmi.Get()
            ' As above, the last drive's size wins, and 0 is returned when there are no drives.
            i = CULng(f("size"))
        Next
        Return i
    End Function
    Public Function GetMACAddress()
        On Error Resume Next
        Dim str_MACAddress As String = ""
        Dim wmi As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = 'TRUE'")
        Dim MacAddress As ManagementObjectCollection = wmi.Get()
        For Each f As ManagementObject In MacAddress
            ' The addresses are joined with "|", with no leading separator, for example
            ' "AA:..|BB:..".
            If str_MACAddress = "" Then
                str_MACAddress = Convert.ToString(f("MACAddress"))
            Else
                str_MACAddress = str_MACAddress & "|" & f("MACAddress")
            End If
        Next
        Return str_MACAddress
    End Function
    Public Function GetUserCode(ByVal UserKey As String, ByVal UserInt As Int16, Optional ByVal KeyNum As Int16 = 16) As String
        On Error Resume Next
        On Error Resume Next
        Dim str_MACAddress As String = ""
        Dim wmi As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = 'TRUE'")
        Dim MacAddress As ManagementObjectCollection = wmi.Get()
        For Each f As ManagementObject In MacAddress
            Dim strad As String = f("MACAddress").ToString
            If strad <> "" Then
                ' Addresses containing "00:00:00" are skipped, and the first remaining one is
                ' kept.
                If InStr(strad, "00:00:00") = 0 Then
                    str_MACAddress = strad
                    Exit For
                End If
            End If
        Next
        '取CPUID
        Dim wmi2 As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
        Dim cpuid As String = ""
        For Each f As ManagementObject In wmi2.Get()
            Dim cid As String = ""
            cid = Convert.ToString(f("ProcessorId"))
            ' The last processor that reports a non-empty ID supplies cpuid.
            If cid <> "" Then
                cpuid = cid
            End If
        Next
        str_MACAddress = str_MACAddress & cpuid
        If str_MACAddress <> "" Then '去除符号
            str_MACAddress = Replace(str_MACAddress, ":", "")
            str_MACAddress = Replace(str_MACAddress, "-", "")
            str_MACAddress = Replace(str_MACAddress, " ", "")
        End If
        str_MACAddress = str_MACAddress & UserKey
        For i As Int16 = 0 To UserInt
            str_MACAddress = GetMakeMD5(str_MACAddress)
        Next
        ' Mid returns at most the 32 hex characters of the hash, so a KeyNum above 32 yields all
        ' 32.
        str_MACAddress = Mid(GetMakeMD5(str_MACAddress), 1, KeyNum)
        Return DoCheck(str_MACAddress)
    End Function
    Public Function GetUserCodeA(ByVal sumwill As String, ByVal UserKey As String, ByVal UserInt As Int16, Optional ByVal KeyNum As Int16 = 16) As String
        On Error Resume Next
        ' Unless sumwill equals this fixed 32-character string, the function returns "".
        If sumwill <> "A74F14C1BF616F1AB87BB3659D5A0595" Then
            GetUserCodeA = ""
        Else
            On Error Resume Next
            ' This matches GetUserCode but leaves out the processor ID, so for the same key the
            ' two methods give different codes.
            Dim str_MACAddress As String = ""
            Dim wmi As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = 'TRUE'")
            Dim MacAddress As ManagementObjectCollection = wmi.Get()
            For Each f As ManagementObject In MacAddress
                Dim strad As String = f("MACAddress").ToString
                If strad <> "" Then
                    If InStr(strad, "00:00:00") = 0 Then
                        str_MACAddress = strad
                        Exit For
                    End If
                End If
            Next
            If str_MACAddress <> "" Then '去除符号
                str_MACAddress = Replace(str_MACAddress, ":", "")
                str_MACAddress = Replace(str_MACAddress, "-", "")
                str_MACAddress = Replace(str_MACAddress, " ", "")
            End If
            str_MACAddress = str_MACAddress & UserKey
            For i As Int16 = 0 To UserInt
                str_MACAddress = GetMakeMD5(str_MACAddress)
            Next
            str_MACAddress = Mid(GetMakeMD5(str_MACAddress), 1, KeyNum)
            GetUserCodeA = DoCheck(str_MACAddress)
        End If
    End Function
#End Region
    ''' <summary>
    ''' Splits the string into 4-character groups joined by "-": 16 characters give
    ''' "XXXX-XXXX-XXXX-XXXX", 10 give "abcd-efgh-ij", and "" stays "".
    ''' </summary>
    Private Function DoCheck(ByVal str As String) As String
        On Error Resume Next
        Dim i As Integer
        Dim strlong As Integer = Len(str)
        Dim re As String = ""
        For i = 1 To strlong Step 4
            Dim onepart As String = Mid(str, i, 4)
            If re = "" Then
                re = onepart
            Else
                re = re & "-" & onepart
            End If
        Next
        Return re
    End Function
    Public Function GetMakeMD5(ByVal STR As String) As String
        On Error Resume Next
        Dim md5Hasher As MD5 = MD5.Create()
        ' ASCII encoding turns non-ASCII characters into "?" before hashing, and the output is
        ' always 32 upper-case hex characters.
        Dim bytsSource As Byte() = md5Hasher.ComputeHash(Encoding.ASCII.GetBytes(STR))
        Dim i As Integer
        Dim Result As String = ""
        For i = 0 To bytsSource.Length - 1
            Result += bytsSource(i).ToString("X2")
        Next
        Return Result
    End Function
    Public Function GetRegCode(ByVal UserCode As String, ByVal UserKey As String, ByVal UserInt As Int16, Optional ByVal KeyNum As Int16 = 16) As String
        On Error Resume Next
        Dim str As String = UserCode & UserKey
        ' Digits become a–j first, and then a–j become two-digit codes, so the order matters: "0"
        ' and "a" both end as "90". Replace compares case-sensitively here, so the upper-case hex
        ' letters from GetUserCode pass through unchanged. The dashes become "36", so "1-A" turns
        ' into "9136A".
        str = Replace(str, "0", "a")
        str = Replace(str, "1", "b")
        str = Replace(str, "2", "c")
        str = Replace(str, "3", "d")
        str = Replace(str, "4", "e")
        str = Replace(str, "5", "f")
        str = Replace(str, "6", "g")
        str = Replace(str, "7", "h")
        str = Replace(str, "8", "i")
        str = Replace(str, "9", "j")
        str = Replace(str, "a", "90")
        str = Replace(str, "b", "91")
        str = Replace(str, "c", "92")
        str = Replace(str, "d", "93")
        str = Replace(str, "e", "94")
        str = Replace(str, "f", "95")
        str = Replace(str, "g", "96")
        str = Replace(str, "h", "97")
        str = Replace(str, "i", "98")
        str = Replace(str, "j", "89")
        str = Replace(str, "k", "20")
        str = Replace(str, "l", "21")
        str = Replace(str, "m", "22")
        str = Replace(str, "n", "23")
        str = Replace(str, "o", "24")
        str = Replace(str, "p", "25")
        str = Replace(str, "q", "26")
        str = Replace(str, "r", "27")
        str = Replace(str, "s", "28")
        str = Replace(str, "t", "29")
        str = Replace(str, "u", "30")
        str = Replace(str, "v", "31")
        str = Replace(str, "w", "32")
        str = Replace(str, "x", "33")
        str = Replace(str, "y", "34")
        str = Replace(str, "z", "35")
        str = Replace(str, "-", "36")
        str = Replace(str, ".", "37")
        ' This runs UserInt+1 MD5 passes, one fewer than GetUserCode with the same UserInt.
        For i As Int16 = 0 To UserInt
            str = GetMakeMD5(str)
        Next
        str = Mid(str, 1, KeyNum)
        Return DoCheck(str)
    End Function
End Class
