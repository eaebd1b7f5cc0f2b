' Instruction form for routing Firefox through the recorder's proxy, with the proxy address filled
' in when the form is constructed.
Imports System.Windows.Forms

Public Class frmFirefoxConfigurationInstructions

    ''' <summary>
    ''' The last step names the recorder's proxy (host:port) to enter.
    ''' </summary>
    Public Sub New(ByVal proxyAddress As String)
        InitializeComponent()
        ' The text is set only here, so the address shown stays fixed for the life of the form.
        Label7.Text = "6. Set a manual HTTP proxy: " & proxyAddress & ", as in the following image."
    End Sub

#Region "Button Click Events"

    Private Sub btnLater_MyClick(sender As Object, e As EventArgs) Handles btnLater.MyClick
        Try
            Me.Close()
        Catch ex As Exception
            ' Exceptions are caught and passed to Tools.log instead of propagating from the
            ' handler.
            Tools.log(ex.ToString, True)
        End Try
    End Sub


#End Region

#Region "Form Load"

    Private Sub frmFirefoxConfigurationInstructions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.logo
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

End Class
