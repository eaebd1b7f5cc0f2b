''' <summary>
''' Under the test host, Application.StartupPath is the host's folder, not the program's. The
''' files the program reads beside its exe (Lang/*.xml, the helper-program wrappers) are copied
''' there once.
''' </summary>
Public Module ProgramFolder
    Private done As Boolean = False

    Public Sub Prepare()
        If done Then Return
        Dim source As String = Path.GetDirectoryName(GetType(ProgramFolder).Assembly.Location)
        Dim target As String = Windows.Forms.Application.StartupPath
        For Each f As String In Directory.GetFiles(Path.Combine(source, "Lang"))
            Directory.CreateDirectory(Path.Combine(target, "Lang"))
            File.Copy(f, Path.Combine(target, "Lang", Path.GetFileName(f)), True)
        Next
        For Each f As String In Directory.GetFiles(source, "Zenvitor*.dll")
            Dim copy As String = Path.Combine(target, Path.GetFileName(f))
            File.Copy(f, copy, True)
            Process.Start("chmod", "+x " & copy).WaitForExit()
        Next
        done = True
    End Sub
End Module
