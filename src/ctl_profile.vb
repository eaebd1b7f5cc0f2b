Imports System.ComponentModel
Imports StreamingVideoRecorder.Converter

''' <summary>
''' The profile list that opens above the Convert tab's profile field: the profiles on the left,
''' the presets of the profile under the mouse on the right. Clicking a preset raises
''' PresetRightClick with that profile and preset.
''' </summary>
Public Class ctl_profile
    Inherits UserControl

    ''' <summary>
    ''' Raised by a Click on any preset row and by InitSelectedProfileAndPreset, with the profile
    ''' whose presets are listed.
    ''' </summary>
    Public Event PresetRightClick(ByVal Profile As Profile.ProfileInfo, ByVal Preset As Profile.Preset)

    ''' <summary>
    ''' Row i of either list is placed at y = i * 22, so 5 profiles give ProfileLeftHeigh = 110.
    ''' </summary>
    Private Const RowHeight As Integer = 22
    Private Const LeftWidth As Integer = 200

    ''' <summary>
    ''' The hover color marks the profile whose presets are listed (CurrentProfileInfo); the
    ''' selected color marks the chosen profile and preset.
    ''' </summary>
    Private ReadOnly _colorHover As Color = Color.FromArgb(131, 197, 229)
    Private ReadOnly _colorSelected As Color = Color.FromArgb(195, 227, 239)

    Private panelLeft As Panel
    Private panelRight As Panel
    ''' <summary>
    ''' Starts empty so InitSelectedProfileAndPreset can safely test Length before LoadProfile runs.
    ''' </summary>
    Private _profiles As Profile.ProfileInfo() = {}
    ''' <summary>
    ''' The chosen pair, set only through SelectPreset; CurrentProfileInfo instead follows the mouse
    ''' over the left list.
    ''' </summary>
    Private _selectedProfile As Profile.ProfileInfo = Nothing
    Private _selectedPreset As Profile.Preset = Nothing

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.panelLeft = New Panel()
        Me.panelRight = New Panel()
        Me.SuspendLayout()
        '
        'panelLeft
        '
        Me.panelLeft.Dock = DockStyle.Left
        Me.panelLeft.Name = "panelLeft"
        Me.panelLeft.Width = LeftWidth
        '
        'panelRight
        '
        Me.panelRight.AutoScroll = True
        Me.panelRight.BackColor = Color.White
        Me.panelRight.Dock = DockStyle.Fill
        Me.panelRight.Name = "panelRight"
        '
        'ctl_profile
        '
        Me.Controls.Add(Me.panelRight)
        Me.Controls.Add(Me.panelLeft)
        Me.Name = "ctl_profile"
        Me.Size = New Size(566, 22)
        Me.ResumeLayout(False)
    End Sub

#Region "Properties"

    ''' <summary>
    ''' The profile whose presets the right side shows.
    ''' </summary>
    <Browsable(False)>
    Public Property CurrentProfileInfo As Profile.ProfileInfo = Nothing

    ''' <summary>
    ''' The left row of CurrentProfileInfo.
    ''' </summary>
    <Browsable(False)>
    Public Property CurrentProfileLeft As Label = Nothing

    ''' <summary>
    ''' The height of the left list, one row per profile.
    ''' </summary>
    Public Property ProfileLeftHeigh As Integer = 0

    ''' <summary>
    ''' True while the list is visible.
    ''' </summary>
    Public Property Showed As Boolean = False

#End Region

#Region "Methods"

    Public Sub LoadProfile(ByVal profiles As Profile.ProfileInfo())
        Try
            ' Nothing is treated as an empty list, which leaves no rows and no presets listed.
            _profiles = If(profiles, New Profile.ProfileInfo() {})
            panelLeft.SuspendLayout()
            panelLeft.Controls.Clear()
            For i As Integer = 0 To _profiles.Length - 1
                Dim lbl As New Label
                With lbl
                    .AutoSize = False
                    .AutoEllipsis = True
                    .Text = _profiles(i).Name
                    ' The profile itself is kept in Tag; ShowPresets finds the row for a profile
                    ' by comparing references.
                    .Tag = _profiles(i)
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Padding = New Padding(6, 0, 0, 0)
                    ' The width is the panel's width at load time; the right anchor lets the row
                    ' follow later resizing.
                    .Bounds = New Rectangle(0, i * RowHeight, panelLeft.ClientSize.Width, RowHeight)
                    .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                    .Cursor = Cursors.Hand
                End With
                AddHandler lbl.MouseEnter, AddressOf ProfileLeft_MouseEnter
                ' Hovering and clicking a profile row both go to the same handler, so either one
                ' lists that profile's presets.
                AddHandler lbl.Click, AddressOf ProfileLeft_MouseEnter
                panelLeft.Controls.Add(lbl)
            Next
            panelLeft.ResumeLayout()
            ProfileLeftHeigh = _profiles.Length * RowHeight
            ' Lists the first profile's presets without making it the chosen one.
            If _profiles.Length > 0 Then ShowPresets(_profiles(0))
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the profile with this format and its preset with this name (the first profile or
    ''' preset when none matches) and raises PresetRightClick with them.
    ''' </summary>
    Public Sub InitSelectedProfileAndPreset(ByVal format As String, ByVal presetName As String)
        Try
            If _profiles.Length = 0 Then Exit Sub
            Dim profile As Profile.ProfileInfo = Array.Find(_profiles, Function(p) p.Format = format)
            ' With no profile of that format, the first profile is used.
            If profile Is Nothing Then profile = _profiles(0)
            Dim preset As Profile.Preset = profile.Presets.Find(Function(p) p.PresetName = presetName)
            ' If the profile has no presets, preset stays Nothing and is still passed on to
            ' SelectPreset and the event.
            If preset Is Nothing AndAlso profile.Presets.Count > 0 Then preset = profile.Presets(0)
            SelectPreset(profile, preset)
            RaiseEvent PresetRightClick(profile, preset)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a changed or new preset of profile in the list and marks it as the chosen one.
    ''' </summary>
    Public Sub RefreshPreset(ByVal profile As Profile.ProfileInfo, ByVal preset As Profile.Preset)
        Try
            If profile Is Nothing Then Exit Sub
            ' A preset not yet in the profile's list is appended, so it gets the last row.
            If preset IsNot Nothing AndAlso Not profile.Presets.Contains(preset) Then profile.Presets.Add(preset)
            SelectPreset(profile, preset)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub SelectPreset(ByVal profile As Profile.ProfileInfo, ByVal preset As Profile.Preset)
        _selectedProfile = profile
        _selectedPreset = preset
        ' Storing the pair before ShowPresets matters, because ShowPresets reads _selectedProfile
        ' and _selectedPreset to color the rows.
        ShowPresets(profile)
    End Sub

    ''' <summary>
    ''' Makes profile the current one: highlights its left row and lists its presets.
    ''' </summary>
    Private Sub ShowPresets(ByVal profile As Profile.ProfileInfo)
        CurrentProfileInfo = profile
        ' Cleared first so it stays Nothing when no row carries this profile.
        CurrentProfileLeft = Nothing
        For Each lbl As Label In panelLeft.Controls
            ' The listed profile is tested first, so when it is also the chosen one it shows the
            ' hover color.
            If lbl.Tag Is profile Then
                CurrentProfileLeft = lbl
                lbl.BackColor = _colorHover
            ElseIf lbl.Tag Is _selectedProfile Then
                lbl.BackColor = _colorSelected
            Else
                lbl.BackColor = Color.Transparent
            End If
        Next

        panelRight.SuspendLayout()
        ' Every call rebuilds the preset rows from scratch.
        panelRight.Controls.Clear()
        If profile IsNot Nothing Then
            For i As Integer = 0 To profile.Presets.Count - 1
                Dim preset As Profile.Preset = profile.Presets(i)
                Dim lbl As New Label
                With lbl
                    .AutoSize = False
                    .AutoEllipsis = True
                    .Text = If(preset.IsCustom, String.Format("{0} ({1})", preset.PresetName, Lang.commCustom), preset.PresetName)
                    .Tag = preset
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Padding = New Padding(6, 0, 0, 0)
                    ' A floor of 50 pixels keeps the rows usable while the right panel is narrow
                    ' or not yet laid out.
                    .Bounds = New Rectangle(0, i * RowHeight, Math.Max(50, panelRight.ClientSize.Width), RowHeight)
                    .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                    .Cursor = Cursors.Hand
                    ' Matched by reference: the chosen preset's row is shown shaded and in bold.
                    If preset Is _selectedPreset Then
                        .BackColor = _colorSelected
                        .Font = New Font(Me.Font, FontStyle.Bold)
                    End If
                End With
                AddHandler lbl.MouseEnter, AddressOf Preset_MouseEnter
                AddHandler lbl.MouseLeave, AddressOf Preset_MouseLeave
                AddHandler lbl.Click, AddressOf Preset_Click
                panelRight.Controls.Add(lbl)
            Next
        End If
        panelRight.ResumeLayout()
    End Sub

#End Region

#Region "Mouse"

    Private Sub ProfileLeft_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim lbl As Label = CType(sender, Label)
            ' Returning early keeps repeated MouseEnter or Click on the current row from
            ' rebuilding the right panel.
            If lbl Is CurrentProfileLeft Then Exit Sub
            ShowPresets(CType(lbl.Tag, Profile.ProfileInfo))
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub Preset_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Label).BackColor = _colorHover
    End Sub

    Private Sub Preset_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbl As Label = CType(sender, Label)
        ' Leaving a row restores the chosen color or no color at all.
        lbl.BackColor = If(lbl.Tag Is _selectedPreset, _colorSelected, Color.Transparent)
    End Sub

    Private Sub Preset_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim preset As Profile.Preset = CType(CType(sender, Label).Tag, Profile.Preset)
            ' The preset rows belong to the profile being listed, so that profile is paired with
            ' the clicked preset.
            Dim profile As Profile.ProfileInfo = CurrentProfileInfo
            SelectPreset(profile, preset)
            RaiseEvent PresetRightClick(profile, preset)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        ' Showed simply mirrors Visible.
        Showed = Me.Visible
        ' Opening the list starts on the chosen profile.
        If Me.Visible AndAlso _selectedProfile IsNot Nothing Then ShowPresets(_selectedProfile)
    End Sub

#End Region

End Class
