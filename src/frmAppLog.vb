Imports System.IO

''' <summary>
''' The log window: the text it is given, or the application log (Config.filelog) when that text
''' is empty.
''' </summary>
Public Class frmAppLog
    Inherits frmShowLog

    Public Sub New(ByVal text As String)
        MyBase.New()
        Try
            If text = "" AndAlso File.Exists(Config.filelog) Then text = File.ReadAllText(Config.filelog)
            rtbLog.Text = text
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
