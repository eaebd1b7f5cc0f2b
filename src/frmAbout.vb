' An About dialog that fills its labels with application and registration details when it loads.
' Pressing a mouse button on the form and moving lets the user drag it, and clicking the form
' closes it. The link label opens the application website.
Imports System.Windows.Forms

Public Class frmAbout
    Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler Me.MouseDown, AddressOf frmAbout_MouseDown
    End Sub

    ''' <summary>
    ''' Cursor position in form client coordinates at the moment of the press, so dragging keeps
    ''' that point under the cursor.
    ''' </summary>
    Dim mouse_offset As Point

    ''' <summary>
    ''' True only between a mouse press and its release on the form.
    ''' </summary>
    Dim ismove As Boolean = False
    Private Sub frmAbout_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ismove = True
        mouse_offset = e.Location
    End Sub
    Private Sub frmAbout_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        ismove = False
    End Sub
    Private Sub frmAbout_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            If ismove Then
                If e.Button = System.Windows.Forms.MouseButtons.Left Or e.Button = System.Windows.Forms.MouseButtons.Right Then
                    Dim new_location As Point = Sender.findform.MousePosition ' Get new position
                    ' Subtracting the press offset from the screen cursor position gives the
                    ' form's top-left corner. For example, a press at (30,10) with the cursor at
                    ' (500,300) moves the form to (470,290).
                    new_location.Offset(-mouse_offset.X, -mouse_offset.Y) ' Set new location offset
                    Me.Location = new_location
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub


    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Icon = My.Resources.logo
            If Reg.Registered Then
                ' Inserts the registered email into the localized text by replacing its
                ' placeholder token.
                lblRegInfo.Text = Lang.regRegistredFor.Replace("[#email@email.com#]", Reg.UserEmail)
                lblRegVersion.Text = Reg.getAppType
            Else
                lblRegInfo.Text = Lang.commUnregistered
                lblRegVersion.Text = ""
            End If
            lblWeb.Text = App.Website
            lblAppName.Text = App.Name & "  " & App.Version
            lblAppCopyright.Text = App.Copyright
            ' Right-aligns the link with a 10-pixel margin. For example, a form 400 wide and a
            ' label 100 wide give Left = 290.
            lblWeb.Left = Me.Width - lblWeb.Width - 10

            If lblAppCopyright.Right > Me.Width Then
                lblAppCopyright.AutoSize = False
                lblAppCopyright.Width = Me.Width - lblAppCopyright.Left - 10
            End If
        Catch ex As System.Exception
        End Try

    End Sub

    Private Sub lblWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked
        Try
            Tools.OpenWebsite(App.Website)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

End Class
