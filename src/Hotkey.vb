''' <summary>
''' A key with its Ctrl/Alt/Shift modifiers that the program answers to. Global hotkeys are a
''' Windows service; here the manager answers the keys that reach the program's own windows.
''' </summary>
Public Class Hotkey
    Public Shared ReadOnly hotkeyManager As New HotkeyManager

    Public ReadOnly Property ID As Integer
    Public ReadOnly Property Key As Keys
    Public ReadOnly Property Control As Boolean
    Public ReadOnly Property Alt As Boolean
    Public ReadOnly Property Shift As Boolean

    Public Sub New(ByVal id As Integer, ByVal keyData As Keys)
        Me.ID = id
        Key = keyData And Keys.KeyCode
        Control = (keyData And Keys.Control) = Keys.Control
        Alt = (keyData And Keys.Alt) = Keys.Alt
        Shift = (keyData And Keys.Shift) = Keys.Shift
    End Sub

    Public ReadOnly Property KeyData As Keys
        Get
            Return Key Or If(Control, Keys.Control, Keys.None) Or If(Alt, Keys.Alt, Keys.None) Or If(Shift, Keys.Shift, Keys.None)
        End Get
    End Property

    ''' <summary>
    ''' The text KeysConverter reads, such as "Ctrl+Alt+F5".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return New KeysConverter().ConvertToString(KeyData)
    End Function
End Class

Public Class HotkeyEventArgs
    Inherits EventArgs

    Public ReadOnly Property Hotkey As Hotkey

    Public Sub New(ByVal hotkey As Hotkey)
        Me.Hotkey = hotkey
    End Sub
End Class

Public Class HotkeyManager
    Implements IMessageFilter

    Public Event HotkeyPressed(ByVal sender As Object, ByVal e As HotkeyEventArgs)

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104
    Private ReadOnly registered As New Dictionary(Of Integer, Hotkey)
    Private filterAdded As Boolean = False

    Public Function IsAvailable(ByVal keyData As Keys) As Boolean
        SyncLock registered
            Return Not registered.Values.Any(Function(h) h.KeyData = keyData)
        End SyncLock
    End Function

    Public Sub RegisterHotkey(ByVal h As Hotkey, ByVal replace As Boolean)
        SyncLock registered
            If registered.ContainsKey(h.ID) AndAlso Not replace Then Return
            registered(h.ID) = h
            If Not filterAdded Then
                Application.AddMessageFilter(Me)
                filterAdded = True
            End If
        End SyncLock
    End Sub

    Public Sub UnregisterHotkey(ByVal id As Integer, ByVal throwIfMissing As Boolean)
        SyncLock registered
            If Not registered.Remove(id) AndAlso throwIfMissing Then Throw New ArgumentException("No hotkey " & id)
        End SyncLock
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
        Dim keyData As Keys = CType(m.WParam.ToInt32, Keys) And Keys.KeyCode Or Control.ModifierKeys
        Dim h As Hotkey
        SyncLock registered
            h = registered.Values.FirstOrDefault(Function(x) x.KeyData = keyData)
        End SyncLock
        If h Is Nothing Then Return False
        RaiseEvent HotkeyPressed(Me, New HotkeyEventArgs(h))
        Return True
    End Function
End Class
