''' <summary>
''' The mouse hook the region picker listens to. A global hook is a Windows service; this one
''' raises MHookEvent for the mouse messages that reach the program's own windows, with the
''' cursor's screen position.
''' </summary>
Public Class MouseHook
    Implements IMessageFilter

    Public Event MHookEvent(ByVal sender As Object, ByVal e As MHookEventArgs)

    Private Const WM_MOUSEMOVE As Integer = &H200
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_RBUTTONDOWN As Integer = &H204
    Private Const WM_RBUTTONUP As Integer = &H205
    ''' <summary>
    ''' Guards SetHook and UnLoadHook so the filter is added at most once, which keeps each message
    ''' from raising the event twice, and repeated calls to either method change nothing.
    ''' </summary>
    Private _hooked As Boolean = False

    Public Sub SetHook()
        If _hooked Then Return
        Application.AddMessageFilter(Me)
        _hooked = True
    End Sub

    Public Sub UnLoadHook()
        If Not _hooked Then Return
        Application.RemoveMessageFilter(Me)
        _hooked = False
    End Sub

    ''' <summary>
    ''' Handlers run inside the message loop, before the message reaches its window.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Dim button As ButtonStatus
        Select Case m.Msg
            Case WM_MOUSEMOVE : button = ButtonStatus.None
            Case WM_LBUTTONDOWN : button = ButtonStatus.LeftDown
            Case WM_LBUTTONUP : button = ButtonStatus.LeftUp
            Case WM_RBUTTONDOWN : button = ButtonStatus.RightDown
            Case WM_RBUTTONUP : button = ButtonStatus.RightUp
            Case Else : Return False
        End Select
        ' The message's own coordinates are relative to the window it targets, so the screen
        ' position is read from the cursor instead.
        Dim p As Point = Cursor.Position
        RaiseEvent MHookEvent(Me, New MHookEventArgs(button, p.X, p.Y))
        ' Every message, mouse or not, still goes on to its window; the filter only watches and
        ' never swallows input.
        Return False
    End Function
End Class

Public Class MHookEventArgs
    Inherits EventArgs

    Public ReadOnly Property MButton As ButtonStatus
    Public ReadOnly Property X As Integer
    Public ReadOnly Property Y As Integer

    Public Sub New(ByVal button As ButtonStatus, ByVal x As Integer, ByVal y As Integer)
        MButton = button
        Me.X = x
        Me.Y = y
    End Sub
End Class
