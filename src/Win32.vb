Imports System.Runtime.InteropServices

''' <summary>
''' The window helpers the region picker calls. The Windows calls are not there, so these work on
''' the program's own windows: the cursor through Cursor.Position, windows through the open forms
''' and their child controls. The desktop is IntPtr.Zero.
''' </summary>
Public Class Win32
    <StructLayout(LayoutKind.Sequential)>
    Public Structure LPPOINT
        Public X As Integer
        Public Y As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure LPRECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    <Flags>
    Public Enum ChildWindowFromPointExFlags As UInteger
        CWP_ALL = 0
        CWP_SKIPINVISIBLE = 1
        CWP_SKIPDISABLED = 2
        CWP_SKIPTRANSPARENT = 4
    End Enum

    Public Shared Function SetCursorPos(ByVal x As Integer, ByVal y As Integer) As Boolean
        Cursor.Position = New Point(x, y)
        Return True
    End Function

    Public Shared Function GetDesktopWindow() As IntPtr
        Return IntPtr.Zero
    End Function

    ''' <summary>
    ''' For the desktop: the program's top-level form under the point, topmost forms first and the
    ''' last opened before older ones. For a window: its child control under the point (client
    ''' coordinates), or the window itself.
    ''' </summary>
    Public Shared Function ChildWindowFromPointEx(ByVal hWndParent As IntPtr, ByVal pt As LPPOINT, ByVal uFlags As ChildWindowFromPointExFlags) As IntPtr
        Dim p As New Point(pt.X, pt.Y)
        If hWndParent = IntPtr.Zero Then
            Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form).Reverse.ToList
            For Each f As Form In forms.Where(Function(x) x.TopMost).Concat(forms.Where(Function(x) Not x.TopMost))
                ' Mono disables every form but the modal one while a dialog is shown, so only the
                ' modal form's own Enabled counts at this level.
                If Skipped(f, If(f.Modal, uFlags, uFlags And Not ChildWindowFromPointExFlags.CWP_SKIPDISABLED)) Then Continue For
                If f.Bounds.Contains(p) Then Return f.Handle
            Next
            Return IntPtr.Zero
        End If
        Dim parent As Control = Control.FromHandle(hWndParent)
        If parent Is Nothing OrElse Not parent.ClientRectangle.Contains(p) Then Return IntPtr.Zero
        For Each c As Control In parent.Controls
            If Skipped(c, uFlags) Then Continue For
            If c.Bounds.Contains(p) Then Return c.Handle
        Next
        Return hWndParent
    End Function

    Public Shared Function ChildWindowFromPoint(ByVal hWndParent As IntPtr, ByVal pt As LPPOINT) As IntPtr
        Return ChildWindowFromPointEx(hWndParent, pt, ChildWindowFromPointExFlags.CWP_ALL)
    End Function

    Public Shared Function ScreenToClient(ByVal hWnd As IntPtr, ByRef pt As LPPOINT) As Boolean
        Dim c As Control = Control.FromHandle(hWnd)
        If c Is Nothing Then Return False
        Dim p As Point = c.PointToClient(New Point(pt.X, pt.Y))
        pt.X = p.X
        pt.Y = p.Y
        Return True
    End Function

    Public Shared Function GetWindowRect(ByVal hWnd As IntPtr, ByRef rect As LPRECT) As Boolean
        Dim c As Control = Control.FromHandle(hWnd)
        If c Is Nothing Then Return False
        Dim r As Rectangle = If(c.Parent Is Nothing, c.Bounds, c.Parent.RectangleToScreen(c.Bounds))
        rect.Left = r.Left
        rect.Top = r.Top
        rect.Right = r.Right
        rect.Bottom = r.Bottom
        Return True
    End Function

    Private Shared Function Skipped(ByVal c As Control, ByVal uFlags As ChildWindowFromPointExFlags) As Boolean
        If (uFlags And ChildWindowFromPointExFlags.CWP_SKIPINVISIBLE) <> 0 AndAlso Not c.Visible Then Return True
        If (uFlags And ChildWindowFromPointExFlags.CWP_SKIPDISABLED) <> 0 AndAlso Not c.Enabled Then Return True
        Return False
    End Function
End Class
