' Stand-in for Visual Basic's Shell, compiled into W7NBC where the build is not on Windows: Mono's
' Shell starts only files marked executable and reads the backslashes of a Windows path as folders.
' As Windows does with a batch file, it hands the file to cmd: cmd /c "PathName".
Module WindowsShell
    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False) As Integer
        Dim Info As New ProcessStartInfo("cmd", "/c """ & PathName & """")
        If Style = AppWinStyle.Hide Then Info.WindowStyle = ProcessWindowStyle.Hidden
        Dim Started As Process = Process.Start(Info)
        If Wait Then
            Started.WaitForExit()
            Return 0
        End If
        Return Started.Id
    End Function
End Module
