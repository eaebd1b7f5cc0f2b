' Shuts down or restarts the computer. On Windows both methods open the process token and enable
' the shutdown privilege, which ExitWindowsEx needs, then call ExitWindowsEx; the token handle is
' closed at the end. ShutDown alone first checks for a Unix platform and runs the system shutdown
' command there instead.
Imports System.Runtime.InteropServices

Public Class SystemOperation

    ' Deklarationen für den Computer herunterfahren; 
    Private Const SE_PRIVILEGE_ENABLED As Integer = &H2
    Private Const TOKEN_QUERY As Integer = &H8
    Private Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
    Private Const SE_SHUTDOWN_NAME As String = "SeShutdownPrivilege"

    ''' <summary>
    ''' Laid out like a one-entry TOKEN_PRIVILEGES: a count, an 8-byte LUID and its attribute flags,
    ''' packed with no padding.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure TokPriv1Luid
        Public Count As Integer
        Public Luid As Long
        Public Attr As Integer
    End Structure

    ' Deklarationen für den Shutdownvorgang 
    Private Const EWX_LOGOFF As Integer = &H0
    ''' <summary>
    ''' Bit flags that combine with Or; the methods pass EWX_SHUTDOWN or EWX_REBOOT alone.
    ''' </summary>
    Private Const EWX_SHUTDOWN As Integer = &H1
    Private Const EWX_REBOOT As Integer = &H2
    Private Const EWX_FORCE As Integer = &H4
    Private Const EWX_POWEROFF As Integer = &H8
    Private Const EWX_FORCEIFHUNG As Integer = &H10

    <DllImport("kernel32.dll", EntryPoint:="GetCurrentProcess", ExactSpelling:=True)>
    Private Shared Function GetCurrentProcess() As IntPtr
    End Function
    Private Declare Auto Function OpenProcessToken Lib "advapi32.dll" Alias "OpenProcessToken" (ByVal h As IntPtr, ByVal acc As Integer, ByRef phtok As IntPtr) As Boolean
    ''' <summary>
    ''' With no CharSet the strings are marshalled as ANSI, matching the A form of the function.
    ''' </summary>
    <DllImport("advapi32.dll", EntryPoint:="LookupPrivilegeValue", SetLastError:=True)>
    Private Shared Function LookupPrivilegeValue(ByVal host As String, ByVal name As String, ByRef pluid As Long) As Boolean
    End Function
    Private Declare Auto Function AdjustTokenPrivileges Lib "advapi32.dll" Alias "AdjustTokenPrivileges" (ByVal htok As IntPtr, ByVal disall As Boolean, ByRef newst As TokPriv1Luid, ByVal len As Integer, ByVal prev As IntPtr, ByVal relen As IntPtr) As Boolean
    Private Declare Auto Function ExitWindowsEx Lib "user32.dll" (ByVal flg As Integer, ByVal rea As Integer) As Boolean
    <DllImport("kernel32.dll", EntryPoint:="CloseHandle", SetLastError:=True)>
    Private Shared Function CloseHandle(ByVal h As IntPtr) As Boolean
    End Function


    Public Shared Sub ShutDown()
        ' Off Windows there is no ExitWindowsEx; the system's shutdown program powers off.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("shutdown", "-h now")
            Return
        End If
        ' A pseudo-handle for the current process, which needs no closing; only htok is closed
        ' below.
        Dim hproc As IntPtr = GetCurrentProcess()
        Dim htok As IntPtr = IntPtr.Zero
        Dim retVal As Boolean = OpenProcessToken(hproc, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, htok)
        Dim tkp As TokPriv1Luid
        tkp.Count = 1
        tkp.Luid = 0
        tkp.Attr = SE_PRIVILEGE_ENABLED
        ' Passing Nothing as the host looks the privilege up on the local system and writes its
        ' LUID straight into tkp.
        retVal = LookupPrivilegeValue(Nothing, SE_SHUTDOWN_NAME, tkp.Luid)
        ' False for the disable-all flag applies tkp; a zero buffer length and null pointers skip
        ' returning the previous state.
        retVal = AdjustTokenPrivileges(htok, False, tkp, 0, IntPtr.Zero, IntPtr.Zero)
        retVal = ExitWindowsEx(EWX_SHUTDOWN, 0)
        CloseHandle(htok)
    End Sub

    Public Shared Sub Reboot()
        Dim hproc As IntPtr = GetCurrentProcess()
        Dim htok As IntPtr = IntPtr.Zero
        Dim retVal As Boolean = OpenProcessToken(hproc, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, htok)
        Dim tkp As TokPriv1Luid
        tkp.Count = 1
        tkp.Luid = 0
        tkp.Attr = SE_PRIVILEGE_ENABLED
        retVal = LookupPrivilegeValue(Nothing, SE_SHUTDOWN_NAME, tkp.Luid)
        retVal = AdjustTokenPrivileges(htok, False, tkp, 0, IntPtr.Zero, IntPtr.Zero)
        retVal = ExitWindowsEx(EWX_REBOOT, 0)
        CloseHandle(htok)
    End Sub
End Class
