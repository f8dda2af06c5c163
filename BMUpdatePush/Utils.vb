Imports System.IO
Imports System
Imports System.Web.Services
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Management
Imports System.Security.AccessControl

''' <summary>
''' Gathers machine identifiers (network address, volume serial, processor width) and fetches a
''' patron license from a web service. It also offers string escaping helpers and routines to read
''' and grant NTFS access rules on folders and files.
''' </summary>
Public Class Utils

    Public Shared Function GetMacAddr() As String

        Dim SessionName As String = Environment.GetEnvironmentVariable("SessionName")
        ' Only the first interface in the order returned by GetAllNetworkInterfaces is read.
        ' PhysicalAddress.ToString yields the hex digits without separators, for example
        ' "001A2B3C4D5E".
        Dim physicalAddress = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress()
        Return physicalAddress.ToString

    End Function

    ''' <summary>
    ''' Returns a new, empty PatronLicense when the service call or decompression fails, or when
    ''' nothing comes back, so callers get an object either way.
    ''' </summary>
    Public Shared Function GetHostPatronLicenseByHWId(ByVal HardwareId As String) As PelviVio.PelviVio.PatronLicense

        Dim pl As New PelviVio.PelviVio.PatronLicense
        Dim Compressedxml As Byte() = Nothing

        Dim obje As New PelviVio.ZipMan
        Dim objLic As New ServiceReference.Service1
        objLic.Url = "http://licensing.example/HostServices/Service.asmx"

        Try

            ' The service reply is passed to ZipMan.Decompress, and its bytes are decoded as UTF-8
            ' text before deserializing.
            Compressedxml = obje.Decompress(objLic.LoadPatronLicenseByHWId("YOUR_LICENSING_KEY", HardwareId))

        Catch ex As Exception

            ' Any failure is reported to the user and swallowed, which leaves Compressedxml as
            ' Nothing so deserialization is skipped.
            MsgBox("Error try-catch Patron License:" & ex.Message, MsgBoxStyle.Exclamation, "GetHostPatron..")

        End Try

        If Not Compressedxml Is Nothing Then

            pl.Deserialize(New StringReader(System.Text.Encoding.UTF8.GetString(Compressedxml)).ReadToEnd)

        End If

        Return pl

    End Function

    Public Shared Function GetDriveSerialNumber(ByVal sDriveLetter As String) As String

        Dim strDrive As String = ""

        If strDrive <> "" AndAlso strDrive <> "Unknown" Then Return strDrive

        Dim firstDrive As String = String.Empty, i As Integer = 0, driveFound As Boolean

        ' Remembers the lowercased letter of the first logical drive and notes whether the
        ' requested letter matches any drive's first character.
        For Each n As String In IO.Directory.GetLogicalDrives()

            If i = 0 Then firstDrive = Left(n, 1).ToLower

            If sDriveLetter.ToLower = Left(n, 1).ToLower Then driveFound = True

            i += 1

        Next

        ' An unmatched letter falls back to the first drive. With drives C:\ and D:\, "x" becomes
        ' "c". "D:" also becomes "c", because "d:" never equals a single letter.
        If Not driveFound And Not String.IsNullOrEmpty(firstDrive) Then sDriveLetter = firstDrive

        Try
            ' Get the drive's serial number


            sDriveLetter = sDriveLetter.Replace("'", "''") ' for use in Query                                               

            ' Use LEN so that a single drive letter gets the colon added;
            ' anything else falls back to the system drive
            If Len(CStr(sDriveLetter)) = 1 Then
                ' A lone letter becomes a DeviceID such as "d:". Any longer value, possible only
                ' when no drive was listed, uses the first two characters of the system directory,
                ' for example "C:".
                sDriveLetter = sDriveLetter & ":"
            Else
                sDriveLetter = Left(Environment.SystemDirectory, 2)
            End If

            ' Binds to the WMI Win32_LogicalDisk instance whose DeviceID equals the prepared drive
            ' string.
            Dim moDiskInfo As New ManagementObject(String.Format("Win32_LogicalDisk.DeviceID=""{0}""", sDriveLetter))

            Try
                ' Retrieve the serial number from the MO.Properties
                strDrive = moDiskInfo.Properties("VolumeSerialNumber").Value.ToString()
            Catch ex As Exception
                ' An inner failure is shown with its stack trace, and the function then returns
                ' the empty string strDrive still holds.
                MsgBox("Error retrieving " & "[" & sDriveLetter & "]" & " drive's serial number: " & ex.Message & ex.StackTrace, MsgBoxStyle.Critical)
            End Try

            ' Return the serial number to the user
            Return strDrive
        Catch ex As Exception
            MsgBox("Error retrieving " & "[" & sDriveLetter & "]" & " drive's serial number: " & ex.Message, MsgBoxStyle.Critical)
            ' An outer failure returns Nothing rather than an empty string, so callers must handle
            ' both.
            strDrive = String.Empty
            ' Return nothing on failure
            Return Nothing
        End Try

    End Function

    Public Shared Function GetArchitecture() As Integer
        Dim RegKey As Microsoft.Win32.RegistryKey
        RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Hardware\Description\System\CentralProcessor\0")
        ' Reads processor 0's Identifier under HKLM. Any identifier containing "x86" gives 32, and
        ' every other identifier gives 64.
        If RegKey.GetValue("Identifier").ToString.Contains("x86") Then
            Return 32
        Else
            Return 64
        End If
    End Function

    Public Shared Function ReplaceSpecChar(ByVal str As String) As String
        ' Doubles single quotes so the value can sit inside a quoted query literal, for example
        ' "O'Neil" becomes "O''Neil".
        Return str.Replace("'", "''")
    End Function

    Public Shared Function ReplaceSpecChar(ByVal inStr As String, ByVal chrFrom As String, ByVal chrTo As String) As String
        Return inStr.Replace(chrFrom, chrTo)
    End Function


#Region "Security"

    ''' <summary>
    ''' Returns True if some explicit or inherited rule for a matching account grants FullControl or
    ''' Modify. Read failures return False.
    ''' </summary>
    Public Shared Function GetDirectorySecurity(ByVal FolderPath As String, ByVal Account As String) As Boolean

        Try

            Dim dInfo As New DirectoryInfo(FolderPath)
            Dim dacl As AuthorizationRuleCollection

            dacl = dInfo.GetAccessControl.GetAccessRules(True, True, Type.GetType("System.Security.Principal.NTAccount"))

            For Each ace As FileSystemAccessRule In dacl
                ' Account is matched as a substring of the lowercased identity, so it must be
                ' passed in lowercase. For example, "users" matches "BUILTIN\Users".
                If ace.IdentityReference.Value.ToLower.Contains(Account) Then
                    ' Rights are compared by their enum names. A rule whose rights read "Modify,
                    ' Synchronize" matches because that text contains "modify".
                    If ace.FileSystemRights.ToString.ToLower.Contains(FileSystemRights.FullControl.ToString.ToLower) Or
                        ace.FileSystemRights.ToString.ToLower.Contains(FileSystemRights.Modify.ToString.ToLower) Then
                        Return True
                    End If
                End If
            Next

            Return False

        Catch
            Return False
        End Try

    End Function

    Public Shared Sub AddDirectorySecurity(ByVal FileName As String, ByVal Account As String,
                                           ByVal Rights As FileSystemRights, ByVal ControlType As AccessControlType)

        Try

            ' Creating new DirectoryInfo
            Dim dInfo As New DirectoryInfo(FileName)

            ' Get directory security
            Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

            ' Adding new rule
            dSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, InheritanceFlags.ContainerInherit, PropagationFlags.None, ControlType))
            ' The two rules together let the grant flow to subfolders (ContainerInherit) and to
            ' files (ObjectInherit) beneath the folder. The change takes effect only when
            ' SetAccessControl writes the modified security back.
            dSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, InheritanceFlags.ObjectInherit, PropagationFlags.None, ControlType))

            ' Setting new access rule
            dInfo.SetAccessControl(dSecurity)

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same account-substring and rights-name tests as GetDirectorySecurity, applied to a
    ''' single file.
    ''' </summary>
    Public Shared Function GetFileSecurity(ByVal FilePath As String, ByVal Account As String) As Boolean

        Try
            ' Create new FileInfo object
            Dim fInfo As New FileInfo(FilePath)
            Dim dacl As AuthorizationRuleCollection

            dacl = fInfo.GetAccessControl.GetAccessRules(True, True, Type.GetType("System.Security.Principal.NTAccount"))

            ' Cycle through the accounts
            For Each ace As FileSystemAccessRule In dacl
                If ace.IdentityReference.Value.ToLower.Contains(Account) Then
                    If ace.FileSystemRights.ToString.ToLower.Contains(FileSystemRights.FullControl.ToString.ToLower) Or
                        ace.FileSystemRights.ToString.ToLower.Contains(FileSystemRights.Modify.ToString.ToLower) Then
                        Return True
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Adds one rule with no inheritance flags, since a file has no children. Any error is
    ''' swallowed, so callers cannot tell if the grant was applied.
    ''' </summary>
    Public Shared Sub AddFileSecurity(ByVal FilePath As String, ByVal Account As String, ByVal Rights As FileSystemRights, ByVal ControlType As AccessControlType)

        Try
            ' Create new FileInfo object
            Dim fInfo As New FileInfo(FilePath)

            ' Get the actual file security
            Dim fSecurity As FileSecurity = fInfo.GetAccessControl()

            ' Add new rule
            fSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))

            ' Set actual file security
            fInfo.SetAccessControl(fSecurity)
        Catch ex As Exception

        End Try

    End Sub

#End Region


End Class
