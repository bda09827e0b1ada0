' Static helpers for identifying this machine and checking license keys. The online checks
' download a text reply from a licensing service, split it on the two-character separator "|!",
' and copy the fields into ByRef outputs. VerifyLicense also ties a key to this machine through
' GetPCID, which hashes CPU, BIOS and baseboard properties read from WMI through GetProperty.
' OfflineVerify reads the same kind of fields from a Base64 key, with no network call. Results
' come back either as a Boolean or as an error-code string, where an empty string means success.
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography

Namespace Utility
Public Class General
    ''' <summary>
    ''' Builds a list of every non-blank MAC address that WMI reports, each preceded by a pipe, for
    ''' example "|A|B|". If WMI fails, the addresses gathered so far are kept. With no adapters
    ''' found the result is just "|".
    ''' </summary>
    Public Shared Function GetMACs() As String
        Dim macs As String = String.Empty
        Dim managementClassObject As Management.ManagementObjectSearcher
        Try
            managementClassObject = New Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_NetworkAdapter")
            For Each managementObject As Management.ManagementObject In managementClassObject.Get()
                With managementObject
                    If .Item("MACAddress") IsNot Nothing Then
                        If .Item("MACAddress").ToString.Trim.Length > 0 Then
                            macs &= "|" & .Item("MACAddress").ToString.Trim
                        End If
                    End If
                End With
            Next
        Catch e As Exception

        End Try
        ' The closing pipe means every address is enclosed by pipes on both sides.
        Return macs & "|"
    End Function

    ''' <summary>
    ''' Compares exactly and with case sensitivity against each argument. Returns False when no
    ''' strings are passed.
    ''' </summary>
    Public Shared Function InStrings(target As String, ByVal ParamArray strings() As String) As Boolean
        For Each s As String In strings
            If target = s Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Reply fields, in order: company, user, license type, an integer upgrade flag and the maximum
    ''' version. Returns False for a blank key, a failed download or fewer than five fields. In
    ''' those cases the ByRef outputs are left unchanged.
    ''' </summary>
    Public Shared Function VerifyKey(key As String, prod As String, ByRef compName As String, ByRef userName As String, ByRef licenseType As String, ByRef canUpgrade As Boolean, ByRef maxVer As String) As Boolean
        Dim wc As New WebClient
        wc.Encoding = Encoding.UTF8
        If key.Trim.Length >= 1 Then
            Dim ra() As String
            Try
                ra = Split(wc.DownloadString("http://keys.mailtool.example/verifykey.php?key=" & key & "&prod=" & prod), "|!")
                If ra.Length < 5 Then Return False
            Catch ex As Exception
                Return False
            End Try
            userName = ra(1)
            compName = ra(0)
            licenseType = ra(2)
            ' Any value of zero or more counts as upgradeable, and -1 or lower does not. This CInt
            ' sits outside the Try, so a non-numeric field throws to the caller.
            canUpgrade = CInt(ra(3)) > -1
            maxVer = ra(4)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' This overload reads six fields: company, user, license type, expiry date, spent and email.
    ''' It needs at least six fields, and like the other overload it leaves the outputs unchanged
    ''' when it returns False.
    ''' </summary>
    Public Shared Function VerifyKey(key As String, prod As String, ByRef compName As String, ByRef userName As String, ByRef email As String, ByRef licenseType As String, ByRef expireDate As String, ByRef spent As String) As Boolean
        Dim wc As New WebClient
        wc.Encoding = Encoding.UTF8
        If key.Trim.Length >= 1 Then
            Dim ra() As String
            Try
                ra = Split(wc.DownloadString("http://keys.mailtool.example/verifykey2.php?key=" & key & "&prod=" & prod), "|!")
                If ra.Length < 6 Then Return False
            Catch ex As Exception
                Return False
            End Try
            userName = ra(1)
            compName = ra(0)
            licenseType = ra(2)
            expireDate = ra(3)
            spent = ra(4)
            email = ra(5)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns "" on success. Otherwise it returns ERR_KEY (fewer than seven fields), ERR_CONN
    ''' (either download threw), ERR_TIME (the license has expired) or ERR_PCS (the machine limit is
    ''' reached). Every error path jumps to hint1.
    ''' </summary>
    Public Shared Function VerifyLicense(key As String, prod As String, ByRef compName As String, ByRef userName As String, ByRef licType As String, ByRef pcNum As String, ByRef exDate As String) As String
        Dim ra() As String, curDate = String.Empty, err = String.Empty, wc As New WebClient
        wc.Encoding = Encoding.UTF8
        Try
            ra = Split(wc.DownloadString("https://www.vendor-licensing.example/wdnverkey.php?key=" & key & "&prod=" & prod), "|!")
            If ra.Length < 7 Then
                err = "ERR_KEY"
                GoTo hint1
            End If
            ' The current date is taken from the server, not the local clock, so the expiry test
            ' does not depend on the system date.
            curDate = wc.DownloadString("https://www.vendor-licensing.example/getdate.php")
        Catch ex As Exception
            err = "ERR_CONN"
            GoTo hint1
        End Try
        Dim email As String, allPC As String
        compName = ra(0)
        userName = ra(1)
        licType = ra(2)
        pcNum = ra(3)
        exDate = ra(4)
        email = ra(5)
        allPC = ra(6).Trim
        ' The dates are read as yyyy?MM?dd, ten characters each, and a combined length of 20 is
        ' the gate for comparing them. Otherwise the expiry check is skipped. For example, if the
        ' server date is one day past the expiry date, DateDiff gives -1 and the result is
        ' ERR_TIME.
        If (exDate.Length + curDate.Length) = 20 Then
            Dim exd = New Date(CInt(exDate.Substring(0, 4)), CInt(exDate.Substring(5, 2)), CInt(exDate.Substring(8, 2)))
            Dim curd = New Date(CInt(curDate.Substring(0, 4)), CInt(curDate.Substring(5, 2)), CInt(curDate.Substring(8, 2)))
            If DateDiff(DateInterval.Day, curd, exd) < 0 Then
                err = "ERR_TIME"
                GoTo hint1
            End If
        End If
        ' Machine binding applies only when the record holds an email address. allPC is a
        ' pipe-terminated list of machine IDs such as "A|B|", and the current ID is searched for
        ' with its trailing pipe.
        If email.Contains("@") Then
            Dim curPCID As String = GetPCID()
            If Not allPC.Contains(curPCID & "|") Then
                Dim pcList As New List(Of String)
                Dim num As Integer
                For Each pc In allPC.Split("|"c)
                    If pc.Trim.Length > 0 Then pcList.Add(pc)
                Next
                ' Seat limit: SG allows 1, PS allows 3, HM allows 10, and any other type uses the
                ' numeric pcNum field.
                Select Case licType
                    Case "SG" : num = 1
                    Case "PS" : num = 3
                    Case "HM" : num = 10
                    Case Else
                        num = CInt(pcNum)
                End Select
                ' Example: a PS license whose list is "A|B|C|" already has three entries, so a
                ' fourth machine gets ERR_PCS. If the list holds two entries, the new ID plus "|"
                ' is appended and the whole list is sent back to the server.
                If pcList.Count >= num Then
                    err = "ERR_PCS"
                Else
                    wc.DownloadString("https://www.vendor-licensing.example/wdnupdatepcids.php?key=" & key & "&prod=" & prod & "&pcs=" & allPC & curPCID & "|")
                End If
            End If
        End If
' Shared exit for errors: it blanks the company, type, user, seat count and expiry, so on any
' error the caller sees empty fields.
hint1:
        If err.Length > 0 Then
            compName = ""
            licType = ""
            userName = ""
            pcNum = ""
            exDate = ""
        End If
        Return err
    End Function

    ''' <summary>
    ''' Picks length characters from source, repeats allowed, using the VB Rnd generator, which is
    ''' reseeded from the timer on each call. For example, source "AB" gives c=1, and Int(Rnd()*2)+1
    ''' yields position 1 or 2.
    ''' </summary>
    Public Shared Function GetRndString(source As String, length As Integer) As String
        If length <= 0 Then Return ""
        Dim s As String = String.Empty, c = source.Length - 1
        Randomize()
        For i = 1 To length
            s &= Mid(source, Int(Rnd() * (c + 1)) + 1, 1)
        Next
        Return s
    End Function

    ''' <summary>
    ''' Offline version of VerifyLicense. The key is Base64 of UTF-8 text whose "|!"-separated
    ''' fields are company, user, type, seat count and expiry. Returns "", ERR_KEY or ERR_TIME, and
    ''' blanks the outputs on error.
    ''' </summary>
    Public Shared Function OfflineVerify(key As String, ByRef compName As String, ByRef userName As String, ByRef licenseType As String, ByRef pcNumber As String, ByRef expireDate As String) As String
        Dim ra() As String, err As String = String.Empty
        If key.Trim.Length < 1 Then
            err = "ERR_KEY"
            GoTo hint1
        End If
        ' Invalid Base64 throws FormatException to the caller, because this method has no handler.
        ra = Split(Encoding.UTF8.GetString(Convert.FromBase64String(key)), "|!")
        If ra.Length < 5 Then
            err = "ERR_KEY"
            GoTo hint1
        End If
        compName = ra(0)
        userName = ra(1)
        licenseType = ra(2)
        pcNumber = ra(3)
        expireDate = ra(4)
        If expireDate.Length = 10 Then
            Dim exd As New Date(CInt(expireDate.Substring(0, 4)), CInt(expireDate.Substring(5, 2)), CInt(expireDate.Substring(8, 2)))
            ' ERR_TIME needs a past expiry that is also less than ten calendar years from now. So
            ' an expiry ten or more years in the past never produces ERR_TIME.
            If Math.Abs(DateDiff(DateInterval.Year, Now, exd)) < 10 AndAlso
                DateDiff(DateInterval.Day, Now, exd) < 0 Then
                err = "ERR_TIME"
            End If
        End If
hint1:
        If err.Length > 0 Then
            compName = ""
            licenseType = ""
            userName = ""
            pcNumber = ""
            expireDate = ""
        End If
        Return err
    End Function

    ''' <summary>
    ''' Returns the named property from the first instance of the WMI class whose value converts to
    ''' a string. An instance whose value is null throws on ToString and is skipped. Returns "" if
    ''' no instance qualifies.
    ''' </summary>
    Private Shared Function GetProperty(wmiClass As String, wmiProperty As String) As String
        Dim result As String = String.Empty
        Dim objCol As Management.ManagementObjectCollection
        objCol = New Management.ManagementClass(wmiClass).GetInstances()
        For Each objItem As Management.ManagementObject In objCol
            Try
                result = objItem(wmiProperty).ToString
                Exit For
            Catch ex As Exception
                Continue For
            End Try
        Next
        Return result
    End Function

    ''' <summary>
    ''' Takes the first non-empty value among UniqueId, ProcessorId, Name and Manufacturer, then
    ''' appends MaxClockSpeed. If a WMI call throws, On Error Resume Next moves on to the next step.
    ''' </summary>
    Private Shared Function GetCPUID() As String
        On Error Resume Next
        Dim result As String = ""
        result = (GetProperty("Win32_Processor", "UniqueId"))
        If result.Length < 1 Then
            result = GetProperty("Win32_Processor", "ProcessorId")
            If result.Length < 1 Then
                result = GetProperty("Win32_Processor", "Name")
                If result.Length < 1 Then
                    result = GetProperty("Win32_Processor", "Manufacturer")
                End If
            End If
        End If
        result &= GetProperty("Win32_Processor", "MaxClockSpeed")
        Return result
    End Function

    Private Shared Function GetBIOSID() As String
        On Error Resume Next
        Return GetProperty("Win32_BIOS", "Manufacturer") & GetProperty("Win32_BIOS", "SMBIOSBIOSVersion") & GetProperty("Win32_BIOS", "IdentificationCode") & GetProperty("Win32_BIOS", "SerialNumber") & GetProperty("Win32_BIOS", "ReleaseDate") & GetProperty("Win32_BIOS", "Version")
    End Function

    Private Shared Function GetBaseBoardID() As String
        On Error Resume Next
        Return GetProperty("Win32_BaseBoard", "Model") & GetProperty("Win32_BaseBoard", "Manufacturer") & GetProperty("Win32_BaseBoard", "Name") & GetProperty("Win32_BaseBoard", "SerialNumber")
    End Function

    ''' <summary>
    ''' Machine ID used by VerifyLicense. It joins the CPU, BIOS and baseboard strings, hashes them
    ''' with MD5 over UTF-8, and writes the hash as 32 uppercase hex characters. Any change to one
    ''' of those properties gives a different ID.
    ''' </summary>
    Public Shared Function GetPCID() As String
        Dim result As String = GetCPUID() & GetBIOSID() & GetBaseBoardID()
        Dim my_md5 = New MD5CryptoServiceProvider, retVal As StringBuilder, data As Byte()
        retVal = New StringBuilder
        data = my_md5.ComputeHash(Encoding.UTF8.GetBytes(result))
        For Each b In data
            retVal.Append(String.Format("{0:X2}", b))
        Next
        result = retVal.ToString
        my_md5.Clear()
        Return result
    End Function

    ''' <summary>
    ''' True when every character encodes to a single UTF-8 byte. For example, "abc" gives 3 bytes
    ''' for 3 characters, while "é" gives 2 bytes for 1 character.
    ''' </summary>
    Public Shared Function PureAscii(str As String) As Boolean
        On Error Resume Next
        Return Encoding.UTF8.GetByteCount(str) = str.Length
    End Function

End Class
End Namespace
