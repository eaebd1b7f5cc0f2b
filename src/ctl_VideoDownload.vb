' Declares the fields of a partial control class (hit-test info, an edit box, a download counter,
' a browser form reference and flags), and builds its designer components when constructed.
Imports GarvoVia
Imports ApowersoftListView
Partial Public Class ctl_VideoDownload
    Dim hitinfo As ListViewHitTestInfo = Nothing
    Private editbox As New TextBox

    Public Event Add2Convert As Add2ConvertEventHandler
    Dim Download_Task_Count As Integer = 0

    Dim frmBrowser As frmWebbrowser = Nothing

    Dim isInit As Boolean = True
    Dim urlsMap As Hashtable
    ''' <summary>
    ''' Created once per instance and bound to Do_Something.
    ''' </summary>
    Private DoSomething As New delegateDoSomething(AddressOf Do_Something)
    Dim _dontShowDuplicateUrl As Boolean = False
    Public isSearching As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
