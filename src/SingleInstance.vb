' Detects a second running copy with a named mutex; CreateMutex returns True only for the first
' process, and False if creation throws.
Imports System.Threading

Public Class SingleInstance
    Public Shared Property Mutex As Mutex = Nothing

    Public Shared Function CreateMutex() As Boolean
        Dim createdNew As Boolean = False
        Try
            ' Named after the entry assembly's full name, so copies of one assembly share it.
            Mutex = New Mutex(True, System.Reflection.Assembly.GetEntryAssembly.FullName, createdNew)
        Catch ex As Exception
        End Try

        Return createdNew
    End Function

    Public Shared Sub ReleaseMutex()
        Try
            If Mutex IsNot Nothing Then
                Mutex.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
