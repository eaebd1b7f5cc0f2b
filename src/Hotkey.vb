Imports System.Runtime.InteropServices

''' <summary>
''' A key with its Ctrl/Alt/Shift modifiers that the program answers to. Global hotkeys are a
''' Windows service; here the manager answers the keys that reach the program's own windows and,
''' under X11, grabs them on the root window so they also work while the windows are hidden.
''' </summary>
Public Class Hotkey
    ''' <summary>
    ''' One shared manager for the whole program. Its lock, message filter and grab thread are
    ''' created once.
    ''' </summary>
    Public Shared ReadOnly hotkeyManager As New HotkeyManager

    Public ReadOnly Property ID As Integer
    Public ReadOnly Property Key As Keys
    Public ReadOnly Property Control As Boolean
    Public ReadOnly Property Alt As Boolean
    Public ReadOnly Property Shift As Boolean

    ''' <summary>
    ''' Splits a Keys value into the key code and three modifier flags. For example, Ctrl+Alt+F5
    ''' gives Key=F5, Control=True, Alt=True, Shift=False.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal keyData As Keys)
        Me.ID = id
        Key = keyData And Keys.KeyCode
        Control = (keyData And Keys.Control) = Keys.Control
        Alt = (keyData And Keys.Alt) = Keys.Alt
        Shift = (keyData And Keys.Shift) = Keys.Shift
    End Sub

    ''' <summary>
    ''' Rebuilds the combined value from the parts. HotkeyManager compares this value both when
    ''' matching presses and when checking availability.
    ''' </summary>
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

''' <summary>
''' Carries the hotkey that matched, whichever path detected the press.
''' </summary>
Public Class HotkeyEventArgs
    Inherits EventArgs

    Public ReadOnly Property Hotkey As Hotkey

    Public Sub New(ByVal hotkey As Hotkey)
        Me.Hotkey = hotkey
    End Sub
End Class

Public Class HotkeyManager
    Implements IMessageFilter

    ''' <summary>
    ''' Raised synchronously from PreFilterMessage on the thread pumping messages, or posted from
    ''' GrabLoop to the context captured at the first registration.
    ''' </summary>
    Public Event HotkeyPressed(ByVal sender As Object, ByVal e As HotkeyEventArgs)

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104
    ''' <summary>
    ''' Keyed by hotkey ID. Locked on every access because the UI thread and the grab thread both
    ''' read it.
    ''' </summary>
    Private ReadOnly registered As New Dictionary(Of Integer, Hotkey)
    Private filterAdded As Boolean = False
    Private context As System.Threading.SynchronizationContext
    ''' <summary>
    ''' Starts True so the grab thread's first pass grabs whatever is already registered. Every
    ''' change to registered sets it again.
    ''' </summary>
    Private grabsChanged As Boolean = True

    <DllImport("libX11")> Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11")> Private Shared Function XDefaultRootWindow(ByVal display As IntPtr) As IntPtr
    End Function
    <DllImport("libX11")> Private Shared Function XKeysymToKeycode(ByVal display As IntPtr, ByVal keysym As IntPtr) As Byte
    End Function
    <DllImport("libX11")> Private Shared Function XGrabKey(ByVal display As IntPtr, ByVal keycode As Integer, ByVal modifiers As UInteger, ByVal window As IntPtr, ByVal ownerEvents As Boolean, ByVal pointerMode As Integer, ByVal keyboardMode As Integer) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XUngrabKey(ByVal display As IntPtr, ByVal keycode As Integer, ByVal modifiers As UInteger, ByVal window As IntPtr) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XPending(ByVal display As IntPtr) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XNextEvent(ByVal display As IntPtr, ByVal xevent As IntPtr) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XSync(ByVal display As IntPtr, ByVal discard As Boolean) As Integer
    End Function

    ''' <summary>
    ''' Checks the key combination, not the ID. A combination held by any registered hotkey is
    ''' reported as taken.
    ''' </summary>
    Public Function IsAvailable(ByVal keyData As Keys) As Boolean
        SyncLock registered
            Return Not registered.Values.Any(Function(h) h.KeyData = keyData)
        End SyncLock
    End Function

    Public Sub RegisterHotkey(ByVal h As Hotkey, ByVal replace As Boolean)
        SyncLock registered
            ' An existing ID without replace is left unchanged and no regrab is flagged.
            If registered.ContainsKey(h.ID) AndAlso Not replace Then Return
            registered(h.ID) = h
            grabsChanged = True
            If Not filterAdded Then
                Application.AddMessageFilter(Me)
                filterAdded = True
                ' Hotkeys are registered on the UI thread; presses grabbed on X11 are raised there.
                context = System.Threading.SynchronizationContext.Current
                ' Without a synchronization context, no grab thread is started. Since filterAdded
                ' is already True, later registrations never start one either.
                If context IsNot Nothing Then
                    Dim t As New System.Threading.Thread(AddressOf GrabLoop)
                    t.IsBackground = True
                    t.Start()
                End If
            End If
        End SyncLock
    End Sub

    Public Sub UnregisterHotkey(ByVal id As Integer, ByVal throwIfMissing As Boolean)
        SyncLock registered
            ' A missing ID is ignored unless throwIfMissing is set. A regrab is flagged either
            ' way.
            If Not registered.Remove(id) AndAlso throwIfMissing Then Throw New ArgumentException("No hotkey " & id)
            grabsChanged = True
        End SyncLock
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' Only key-down messages are matched. Key-up messages pass through to the control.
        If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
        ' And binds tighter than Or, so the key code is masked first and the live modifier state
        ' is then added.
        Dim keyData As Keys = CType(m.WParam.ToInt32, Keys) And Keys.KeyCode Or Control.ModifierKeys
        Dim h As Hotkey
        SyncLock registered
            h = registered.Values.FirstOrDefault(Function(x) x.KeyData = keyData)
        End SyncLock
        If h Is Nothing Then Return False
        RaiseEvent HotkeyPressed(Me, New HotkeyEventArgs(h))
        ' Returning True consumes the message, so the focused control never sees a key that
        ' triggered a hotkey.
        Return True
    End Function

    ''' <summary>
    ''' Grabs each registered key on the X11 root window through a display connection of its own
    ''' (with and without Caps Lock and Num Lock), and raises HotkeyPressed on the UI thread for each
    ''' grabbed press. Without libX11 or a display it ends, and only the message filter answers.
    ''' </summary>
    Private Sub GrabLoop()
        Try
            Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
            ' No display connection (no X server, for instance) ends the thread. Only the message
            ' filter then answers keys.
            If display = IntPtr.Zero Then Return
            Dim root As IntPtr = XDefaultRootWindow(display)
            ' Each combination is grabbed once per entry so that lock-key states do not stop a
            ' match, as the summary describes.
            Dim lockMasks As UInteger() = {0UI, 2UI, 16UI, 18UI}
            ' Used only on this thread. It maps keycode shifted left 8 bits, Or'd with the
            ' modifier bits, to the hotkey grabbed for it.
            Dim grabbed As New Dictionary(Of Integer, Hotkey)
            Dim xevent As IntPtr = Marshal.AllocHGlobal(256)
            Dim stateOffset As Integer = 16 + 8 * IntPtr.Size
            Do
                SyncLock registered
                    ' On any change, everything is ungrabbed and the whole registered set is
                    ' grabbed again, rather than computing a difference.
                    If grabsChanged Then
                        For Each g As Integer In grabbed.Keys
                            For Each m As UInteger In lockMasks
                                XUngrabKey(display, g >> 8, CUInt(g And &HFF) Or m, root)
                            Next
                        Next
                        grabbed.Clear()
                        For Each h As Hotkey In registered.Values
                            Dim keysym As Integer = h.Key
                            ' F1 to F24 map to consecutive keysyms from this base. For example, F5
                            ' becomes the base plus 4.
                            If h.Key >= Keys.F1 AndAlso h.Key <= Keys.F24 Then keysym = &HFFBE + (h.Key - Keys.F1)
                            ' Letters are shifted by 32. For example, Keys.A (65) becomes 97, the
                            ' lowercase letter's code.
                            If h.Key >= Keys.A AndAlso h.Key <= Keys.Z Then keysym = h.Key + 32
                            Dim keycode As Integer = XKeysymToKeycode(display, New IntPtr(keysym))
                            ' A keysym with no keycode on this keyboard is not grabbed. That
                            ' hotkey then works only through the message filter.
                            If keycode = 0 Then Continue For
                            Dim modifiers As Integer = If(h.Shift, 1, 0) Or If(h.Control, 4, 0) Or If(h.Alt, 8, 0)
                            For Each m As UInteger In lockMasks
                                XGrabKey(display, keycode, CUInt(modifiers) Or m, root, False, 1, 1)
                            Next
                            grabbed((keycode << 8) Or modifiers) = h
                        Next
                        ' Flushes the grab requests to the server before the next event read.
                        XSync(display, False)
                        grabsChanged = False
                    End If
                End SyncLock
                ' Drains only the events already queued, so the loop never blocks inside
                ' XNextEvent and can notice registration changes.
                While XPending(display) > 0
                    XNextEvent(display, xevent)
                    If Marshal.ReadInt32(xevent) = 2 Then
                        ' Keeps only the Shift, Control and Alt bits. A press with a lock key
                        ' active then produces the same lookup key that was stored at grab time.
                        Dim modifiers As Integer = Marshal.ReadInt32(xevent, stateOffset) And (1 Or 4 Or 8)
                        Dim keycode As Integer = Marshal.ReadInt32(xevent, stateOffset + 4)
                        Dim h As Hotkey = Nothing
                        If grabbed.TryGetValue((keycode << 8) Or modifiers, h) Then
                            ' Post hands the hotkey to the UI thread as state, so handlers run
                            ' there just as they do for presses seen by the message filter.
                            context.Post(Sub(o) RaiseEvent HotkeyPressed(Me, New HotkeyEventArgs(CType(o, Hotkey))), h)
                        End If
                    End If
                End While
                ' Polls every 50 ms. Registration changes and presses are picked up within about
                ' that delay.
                System.Threading.Thread.Sleep(50)
            Loop
        Catch ex As Exception
            ' Any exception ends the thread for good. After that, only the message filter answers
            ' keys.
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
