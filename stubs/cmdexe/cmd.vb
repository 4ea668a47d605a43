' Stand-in for Windows' cmd.exe, for running the program off Windows (../cmd starts it). It runs a
' "/c" line: "CD [/D] dir", then the commands joined by "&&", stopping at the first that fails, and
' exits with its code.
' Mono hands the line over split by shell rules that drop each backslash outside quotes, so
' ".\Resources\esptool.exe" arrives as ".Resourcesesptool.exe". Such a word is mapped back to the
' file under the current folder whose path, its separators left out, spells it.
Module Cmd
    Function Main(args As String()) As Integer
        Dim command As New List(Of String)
        For Each word In args.Skip(1).Concat({"&&"})
            If word <> "&&" Then
                command.Add(word)
                Continue For
            End If
            Dim code = Run(command)
            If code <> 0 Then Return code
            command.Clear()
        Next
        Return 0
    End Function

    Private Function Run(command As List(Of String)) As Integer
        If command(0).Equals("CD", StringComparison.OrdinalIgnoreCase) Then
            IO.Directory.SetCurrentDirectory(String.Join(" ", command.Skip(1).Where(Function(w) Not w.Equals("/D", StringComparison.OrdinalIgnoreCase))))
            Return 0
        End If
        Dim files = IO.Directory.GetFiles(".", "*", IO.SearchOption.AllDirectories)
        Dim words = command.Select(Function(w) Unsplit(w, files)).ToList()
        Dim arguments = String.Join(" ", words.Skip(1).Select(Function(w) """" & w & """"))
        Using started = Process.Start(New ProcessStartInfo(words(0), arguments) With {.UseShellExecute = False})
            started.WaitForExit()
            Return started.ExitCode
        End Using
    End Function

    Private Function Unsplit(word As String, files As String()) As String
        For Each file In files
            If file.Replace("/", "").Replace("\", "") = word Then Return IO.Path.GetFullPath(file)
        Next
        Return word
    End Function
End Module
