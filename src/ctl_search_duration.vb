''' <summary>
''' The length a video search is limited to: any, short, medium or long.
''' </summary>
Public Class ctl_search_duration
    Inherits UserControl

    ''' <summary>
    ''' Raised when the chosen length changes, by the user or through VideoDuration.
    ''' </summary>
    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private WithEvents cmbDuration As New ComboBox

    ''' <summary>
    ''' True while the list is being filled again, so that no change is reported.
    ''' </summary>
    Private _filling As Boolean = False

    Public Sub New()
        MyBase.New()
        Me.SuspendLayout()
        With cmbDuration
            .DropDownStyle = ComboBoxStyle.DropDownList
            .FlatStyle = FlatStyle.Flat
            .BackColor = Color.FromArgb(248, 248, 248)
            .Dock = DockStyle.Fill
        End With
        Me.Controls.Add(cmbDuration)
        FillItems()
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' The list holds the SearchVideoDuration values in their order (ANY, SHORT, MEDIUM, LONG), so
    ''' the selected index is the value.
    ''' </summary>
    Private Sub FillItems()
        Dim index As Integer = cmbDuration.SelectedIndex
        _filling = True
        Try
            With cmbDuration
                .BeginUpdate()
                .Items.Clear()
                .Items.Add(Lang.searchDurationAny)
                .Items.Add(Lang.searchDurationShort)
                .Items.Add(Lang.searchDurationMedium)
                .Items.Add(Lang.searchDurationLong)
                .EndUpdate()
                If index < 0 OrElse index >= .Items.Count Then index = 0
                .SelectedIndex = index
            End With
        Finally
            _filling = False
        End Try
    End Sub

    Public Property VideoDuration As GarvoVia.SearchVideoDuration
        Get
            If cmbDuration.SelectedIndex < 0 Then Return GarvoVia.SearchVideoDuration.ANY
            Return CType(cmbDuration.SelectedIndex, GarvoVia.SearchVideoDuration)
        End Get
        Set(ByVal value As GarvoVia.SearchVideoDuration)
            Dim index As Integer = CInt(value)
            ' A value the list does not hold (e.g. from an edited settings file) means any length.
            If index < 0 OrElse index >= cmbDuration.Items.Count Then index = 0
            cmbDuration.SelectedIndex = index
        End Set
    End Property

    Public Sub ChangeLanguageText()
        Try
            FillItems()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cmbDuration_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDuration.SelectedIndexChanged
        If Not _filling Then
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End If
    End Sub
End Class
