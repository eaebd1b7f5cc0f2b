''' <summary>
''' Login box for one account: a titled group with user name and password fields, plus an optional
''' second password row. Callers read and write the fields through the properties. ShowViewPassword
''' shows or hides that row and resizes the control. ChangeLanguage applies the Lang captions and
''' then realigns the fields to the new label widths. The show/hide links keep their state only in
''' their own caption, so ChangeLanguage must set the captions before the first click.
''' </summary>
Public Class ctl_account

    Sub New()
        InitializeComponent()
    End Sub

    Public Property Title() As String
        Get
            ' Title and Password are trimmed on both read and write, but UserName is trimmed only
            ' when it is set.
            Return box.Text.Trim
        End Get
        Set(ByVal value As String)
            box.Text = value.Trim
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return txtUser.Text
        End Get
        Set(ByVal value As String)
            txtUser.Text = value.Trim
        End Set
    End Property

    Public Property Password() As String
        Get
            Return txtPass.Text.Trim
        End Get
        Set(ByVal value As String)
            txtPass.Text = value.Trim
        End Set
    End Property

    Public Property Viewpassword() As String
        Get
            Return txtViewPass.Text.Trim
        End Get
        Set(ByVal value As String)
            value = value.Trim
            txtViewPass.Text = value
        End Set
    End Property

    Dim _ShowViewPassword As Boolean = False
    ''' <summary>
    ''' Switches the three controls of the second password row together and sets a fixed height of
    ''' 90 or 65 pixels, so the row fits or is cut away.
    ''' </summary>
    Public Property ShowViewPassword() As Boolean
        Get
            Return _ShowViewPassword
        End Get
        Set(ByVal value As Boolean)
            _ShowViewPassword = value
            lblViewPassword.Visible = _ShowViewPassword
            txtViewPass.Visible = _ShowViewPassword
            llShowViewPass.Visible = _ShowViewPassword
            If _ShowViewPassword Then
                Me.Height = 90
            Else
                Me.Height = 65
            End If
        End Set
    End Property

    Public Sub ChangeLanguage()
        llShowPass.Text = Lang.optShowPassword
        llShowViewPass.Text = Lang.optShowPassword
        lblLogin.Text = Lang.optLogin & ":"
        lblPass.Text = Lang.optPassword & ":"
        ' Text boxes start 5 pixels past the widest label. Example: labels 40, 60 and 50 wide at
        ' Left 10 give 75. The links sit against the right edge with the same 10-pixel margin.
        ' With Width 300 and a link 80 wide, the link goes to 210 and each box is 210 - 75 = 135
        ' wide.
        Dim maxWidth As Integer = Math.Max(Math.Max(lblLogin.Width, lblPass.Width), lblViewPassword.Width) + 5 + lblLogin.Left
        llShowPass.Left = Me.Width - llShowPass.Width - lblLogin.Left
        llShowViewPass.Left = llShowPass.Left
        txtPass.Left = maxWidth
        txtUser.Left = maxWidth
        txtViewPass.Left = maxWidth
        Dim hTxt As Integer = llShowPass.Left - txtPass.Left
        txtPass.Width = hTxt
        txtUser.Width = hTxt
        txtViewPass.Width = hTxt
    End Sub

    Private Sub llShowPass_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llShowPass.LinkClicked
        Dim llClicked As LinkLabel = sender
        ' The caption decides the action. Showing the "show" text unmasks the field and switches
        ' the caption to "hide". Any other caption masks the field with asterisks.
        If llClicked.Text = Lang.optShowPassword Then
            txtPass.PasswordChar = ""
            llClicked.Text = Lang.optHidePassword
        Else
            txtPass.PasswordChar = "*"
            llClicked.Text = Lang.optShowPassword
        End If
    End Sub

    Private Sub llShowViewPass_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llShowViewPass.LinkClicked
        Dim llClicked As LinkLabel = sender
        If llClicked.Text = Lang.optShowPassword Then
            txtViewPass.PasswordChar = ""
            llClicked.Text = Lang.optHidePassword
        Else
            txtViewPass.PasswordChar = "*"
            llClicked.Text = Lang.optShowPassword
        End If
    End Sub
End Class
