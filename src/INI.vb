Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes values in an INI file ([section] lines followed by key=value lines).
''' </summary>
Public Class INI
    ''' <summary>
    ''' One lock for every file, so all reads and writes through this class run one at a time, even
    ''' for different files.
    ''' </summary>
    Private Shared ReadOnly lockFile As New Object

    Public Shared Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        Try
            SyncLock lockFile
                ' A missing file is not an error. The default is returned.
                If Not File.Exists(FileName) Then Return lpDefault
                Dim current As String = ""
                ' The whole file is reread on every call. Nothing is cached between calls.
                For Each line As String In File.ReadAllLines(FileName, Encoding.UTF8)
                    Dim s As String = line.Trim
                    If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                        current = s.Substring(1, s.Length - 2).Trim
                    ElseIf String.Equals(current, Section, StringComparison.OrdinalIgnoreCase) AndAlso s.Contains("=") Then
                        If String.Equals(s.Substring(0, s.IndexOf("=")).Trim, AppName, StringComparison.OrdinalIgnoreCase) Then
                            ' Everything after the first "=" is the value. For example, "path=a=b"
                            ' yields "a=b".
                            Return s.Substring(s.IndexOf("=") + 1).Trim
                        End If
                    End If
                Next
            End SyncLock
        Catch ex As Exception
            ' Read errors are logged, and the default is returned below.
            Tools.log(ex.ToString(), True)
        End Try
        Return lpDefault
    End Function

    ''' <summary>
    ''' lpDefault is the value written. Unlike GetINI, errors are not caught here, so they reach the
    ''' caller.
    ''' </summary>
    Public Shared Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Boolean
        SyncLock lockFile
            Dim lines As New List(Of String)
            If File.Exists(FileName) Then lines.AddRange(File.ReadAllLines(FileName, Encoding.UTF8))
            Dim current As String = ""
            ' Becomes the index just after the last non-blank line of the matching section. If the
            ' section header appears more than once, the last occurrence is used.
            Dim sectionEnd As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                Dim s As String = lines(i).Trim
                If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                    current = s.Substring(1, s.Length - 2).Trim
                    If String.Equals(current, Section, StringComparison.OrdinalIgnoreCase) Then sectionEnd = i + 1
                ElseIf String.Equals(current, Section, StringComparison.OrdinalIgnoreCase) Then
                    ' Blank lines do not move the insertion point, so a new key lands right after
                    ' the section's last entry rather than after trailing blank lines.
                    If s <> "" Then sectionEnd = i + 1
                    If s.Contains("=") AndAlso String.Equals(s.Substring(0, s.IndexOf("=")).Trim, AppName, StringComparison.OrdinalIgnoreCase) Then
                        ' The whole line is replaced using the caller's spelling of the key.
                        ' Indentation and any former key casing are lost.
                        lines(i) = AppName & "=" & lpDefault
                        File.WriteAllLines(FileName, lines.ToArray, Encoding.UTF8)
                        Return True
                    End If
                End If
            Next
            ' A missing section is appended at the end of the file, and the key goes right below
            ' it.
            If sectionEnd = -1 Then
                lines.Add("[" & Section & "]")
                sectionEnd = lines.Count
            End If
            ' Example: with "[a]", "x=1", "", "[b]", writing key y=2 in section a gives sectionEnd
            ' 2 and inserts "y=2" before the blank line.
            lines.Insert(sectionEnd, AppName & "=" & lpDefault)
            File.WriteAllLines(FileName, lines.ToArray, Encoding.UTF8)
        End SyncLock
        Return True
    End Function
End Class
