' List row for one media file. The constructor reads the file's duration and size from the
' supplied MediaInfo, works out a trim length and adds name, size and duration subitems. Setting
' Status updates the row's icon and, on Complete, fills the row's ProgressBar.
Imports ZenvitorProgressBar
Imports MediaInfoWrapper

Public Class ctl_itunes_item : Inherits ListViewItem
    Public Sub New(ByVal fileName As String, ByVal mediaInfo As MediaInfo)
        Me.InputFullName = fileName
        Me.MI = mediaInfo

        ' PlayTime is in milliseconds. CInt rounds half to even, so 1500 ms gives 2 seconds and
        ' 2500 ms also gives 2.
        Me.DurationTotal = CInt(MI.General(0).PlayTime / 1000)
        ' When Reg.Registered is false, files over 60 seconds keep a third of their length, capped
        ' at 60: 120 s gives 40, and 300 s gives 100, then 60. Files of 60 s or less keep their
        ' full length.
        If Not Reg.Registered Then
            If DurationTotal > 60 Then
                Me.DurationTrim = CInt(DurationTotal / 3)
                If DurationTrim > 60 Then DurationTrim = 60
            Else
                Me.DurationTrim = Me.DurationTotal
            End If
        Else
            Me.DurationTrim = Me.DurationTotal
        End If


        Select Case 1
            Case 1
                Dim playDuration, displayName As String
                Dim size As String

                displayName = IO.Path.GetFileName(Me.InputFullName)
                size = Tools.FormatSizeFromByte(Me.MI.General(0).FileSize, 2)
                playDuration = Tools.FormatTimeFromSecondsToHHMMSS(Me.DurationTotal)

                With Me
                    .Status = iTunesStatus.Waitting

                    .SubItems.Add(displayName)
                    .SubItems.Add(size)
                    .SubItems.Add(playDuration)

                End With


        End Select

    End Sub

    Public Property InputFullName As String = ""

    Public Property OutputFullName As String = ""

    Dim _status As iTunesStatus = iTunesStatus.Waitting
    Public Property Status() As iTunesStatus
        Get
            Return _status
        End Get

        Set(ByVal value As iTunesStatus)
            _status = value

            ' The icon index is the enum's numeric value, so the image list order must follow the
            ' iTunesStatus order.
            Me.ImageIndex = CInt(_status)
            Select Case _status
                Case iTunesStatus.Complete
                    ' ProgressBar must be assigned before Complete is set.
                    Me.ProgressBar.Value = Me.ProgressBar.Maximum
                Case iTunesStatus.Waitting
            End Select
        End Set
    End Property

    'Duration
    Public Property MI As MediaInfo = Nothing
    Public Property DurationTotal As Integer = 0
    Public Property DurationTrim As Integer = 0

    Public Property ProgressBar As SmartProgressBar


End Class
