' Stand-in for SystemUpdater.exe, the external program that frmUpdater starts after it has downloaded
' an update. It reads UpdateVersion\UpdateInfo.txt beside it (exeFileName|exeDir|downloadedFile|version,
' as written by frmUpdater) and says what it would install; it installs nothing.
Module Program
    Function Main() As Integer
        ' The caller starts it as StartupPath & "\SystemUpdater.exe"; under Mono that "\" stays in the path.
        Dim exeDir As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        Dim infoFile As String = Path.Combine(exeDir, "UpdateVersion", "UpdateInfo.txt")
        If Not File.Exists(infoFile) Then
            Console.WriteLine("SystemUpdater: no update information (" & infoFile & ")")
            Return 1
        End If

        Dim parts() As String = File.ReadAllText(infoFile).Trim().Split("|"c)
        If parts.Length < 4 Then
            Console.WriteLine("SystemUpdater: malformed update information: " & String.Join("|", parts))
            Return 1
        End If

        Console.WriteLine("SystemUpdater: would install version " & parts(3) & " of " & parts(0) & " in " & parts(1) &
                          " from " & parts(2) & If(File.Exists(parts(2)), "", " (file not found)"))
        Return 0
    End Function
End Module
