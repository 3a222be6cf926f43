' The program's shared settings and its Windows calls: the backup folder setting, the registry
' reader, and the kernel32 and advapi32 Declares that trim memory and replace hives.
Module MD
    Public currentdir As String
    Public Const xd As String = vbCrLf
    Public Const settingkey As String = "HKEY_CURRENT_USER\Software\VELDEDEX\RegToy"
    Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Const HKEY_USERS As Integer = &H80000003
    Const KEY_ALL_ACCESS As Integer = &HF003F

    Private Declare Function SetProcessWorkingSetSize Lib "kernel32" (ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As IntPtr, ByVal dwMaximumWorkingSetSize As IntPtr) As Integer
    Private Declare Function OpenProcessToken Lib "advapi32.dll" (ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Integer
    Private Declare Function LookupPrivilegeValue Lib "advapi32.dll" Alias "LookupPrivilegeValueA" (ByVal lpSystemName As IntPtr, ByVal lpName As String, ByRef lpLuid As Long) As Integer
    Private Declare Function AdjustTokenPrivileges Lib "advapi32.dll" (ByVal TokenHandle As IntPtr, ByVal DisableAllPrivileges As Integer, ByRef NewState As TOKEN_PRIVILEGES, ByVal BufferLength As Integer, ByVal PreviousState As IntPtr, ByVal ReturnLength As IntPtr) As Integer
    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Public Declare Function RegReplaceKey Lib "advapi32.dll" Alias "RegReplaceKeyA" (ByVal hKey As Integer, ByVal lpSubKey As IntPtr, ByVal lpNewFile As String, ByVal lpOldFile As String) As Integer

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=4)> _
    Structure TOKEN_PRIVILEGES
        Dim PrivilegeCount As Integer
        Dim Luid As Long
        Dim Attributes As Integer
    End Structure

    ''' <summary>
    ''' The backup folder, kept in the registry so that it lasts from one start to the next.
    ''' </summary>
    Property rbdir() As String
        Get
            Return getvalue(settingkey, "registrybackup", "")
        End Get
        Set(ByVal value As String)
            My.Computer.Registry.SetValue(settingkey, "registrybackup", value)
        End Set
    End Property

    ' keyname is the key's full name, e.g. "HKEY_CURRENT_USER\Software\...".
    Function getvalue(ByVal keyname As String, ByVal valuename As String, ByVal defaultvalue As String) As String
        Dim value As Object = My.Computer.Registry.GetValue(keyname, valuename, defaultvalue)
        If value Is Nothing Then Return defaultvalue
        Return value
    End Function

    Sub SetProcessWorkingSetSize()
        SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, New IntPtr(-1), New IntPtr(-1))
    End Sub

    ' RegReplaceKey needs the backup and restore privileges.
    Sub SetPrivileges()
        Dim token As IntPtr
        ' TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY
        OpenProcessToken(Process.GetCurrentProcess.Handle, &H28, token)
        For Each privilege As String In New String() {"SeBackupPrivilege", "SeRestorePrivilege"}
            Dim tp As New TOKEN_PRIVILEGES
            tp.PrivilegeCount = 1
            tp.Attributes = 2 ' SE_PRIVILEGE_ENABLED
            LookupPrivilegeValue(IntPtr.Zero, privilege, tp.Luid)
            AdjustTokenPrivileges(token, 0, tp, 0, IntPtr.Zero, IntPtr.Zero)
        Next
    End Sub

    ' name is a hivelist name: "\REGISTRY\MACHINE\X" opens HKEY_LOCAL_MACHINE\X and
    ' "\REGISTRY\USER\X" opens HKEY_USERS\X.
    Function OpenRegistryKey(ByVal name As String) As Integer
        Dim hive As Integer
        If name.StartsWith("\REGISTRY\MACHINE\") Then
            RegOpenKeyEx(HKEY_LOCAL_MACHINE, name.Substring(18), 0, KEY_ALL_ACCESS, hive)
        ElseIf name.StartsWith("\REGISTRY\USER\") Then
            RegOpenKeyEx(HKEY_USERS, name.Substring(15), 0, KEY_ALL_ACCESS, hive)
        End If
        Return hive
    End Function
End Module
