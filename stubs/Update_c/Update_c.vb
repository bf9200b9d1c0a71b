' Stand-in for Update_c.exe, the updater that TELTEFEN hands on to when it closes for an update
' (K_MAIN.FormClosing); the real one can't be had. Started in the program folder with the program's
' name ("#" in front when registered), it waits until the program has ended, copies the files that
' K_UPDATE downloaded into Update\ into the program folder, records their versions in Update.dat
' and starts the program again.
Module Update_c

    Sub Main(ByVal args As String())
        Dim exe As String = String.Join(" ", args).Trim.TrimStart("#"c)
        If exe = "" Then exe = "TELTEFEN.exe"
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim till As Date = Now.AddSeconds(30)
        Do While Process.GetProcessesByName(Path.GetFileNameWithoutExtension(exe)).Length > 0 AndAlso Now < till
            Threading.Thread.Sleep(200)
        Loop

        Dim installed As New List(Of String)
        Dim downloads As String = Path.Combine(folder, "Update")
        If Directory.Exists(downloads) Then
            For Each f As String In Directory.GetFiles(downloads)
                File.Copy(f, Path.Combine(folder, Path.GetFileName(f)), True)
                File.Delete(f)
                installed.Add(Path.GetFileName(f).ToUpperInvariant)
            Next
        End If
        Record(Path.Combine(folder, "Update.dat"), installed)
        Process.Start(Path.Combine(folder, exe))
    End Sub

    ''' <summary>
    ''' Update.dat holds record i at (i + 4) * 64: ActVer, PreVer, NewVer, Downloaded (Int16) and the
    ''' file name at byte 12. An installed file's downloaded version becomes its installed one.
    ''' </summary>
    Sub Record(ByVal dat As String, ByVal installed As List(Of String))
        If Not File.Exists(dat) Then Return
        Using fs As New FileStream(dat, FileMode.Open), r As New BinaryReader(fs), w As New BinaryWriter(fs)
            Dim pos As Integer = 5 * 64
            Do While pos < fs.Length
                fs.Position = pos + 4
                Dim newVer As Short = r.ReadInt16()
                Dim downloaded As Short = r.ReadInt16()
                fs.Position = pos + 12
                If downloaded <> 0 AndAlso installed.Contains(r.ReadString().ToUpperInvariant) Then
                    fs.Position = pos
                    w.Write(newVer)
                    fs.Position = pos + 4
                    w.Write(CShort(0))
                    w.Write(CShort(0))
                End If
                pos += 64
            Loop
        End Using
    End Sub
End Module
