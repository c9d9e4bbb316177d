' Stand-in for Android's adb and for the A500 tablet at its other end. The tablet is the folder
' named by the environment variable A500_TABLET: its dmesg.txt is its kernel log, its logcat.txt
' its log, and the one word in its file mode is its current mode.
Imports System.Diagnostics
Imports System.IO

Module Adb
    ' The tablet's own commands, defined in its shell before the command that adb sends.
    Private Const TabletCommands As String =
        "dmesg() { cat ""$A500_TABLET/dmesg.txt""; }" & vbLf &
        "cmdclient() { [ ""$1"" != ec_recovery ] || echo apx > ""$A500_TABLET/mode""; }" & vbLf

    Function Main(ByVal args As String()) As Integer
        If args(0) = "start-server" OrElse args(0) = "kill-server" Then Return 0
        Dim tablet As String = Environment.GetEnvironmentVariable("A500_TABLET")
        If String.IsNullOrEmpty(tablet) OrElse Not Directory.Exists(tablet) Then
            Console.Error.WriteLine("error: no devices/emulators found")
            Return 1
        End If
        Select Case args(0)
            Case "shell"
                Dim info As New ProcessStartInfo("/bin/sh")
                info.UseShellExecute = False
                info.RedirectStandardInput = True
                Dim shell As Process = Process.Start(info)
                shell.StandardInput.Write(TabletCommands & String.Join(" ", args, 1, args.Length - 1) & vbLf)
                shell.StandardInput.Close()
                shell.WaitForExit()
                Return shell.ExitCode
            Case "reboot"
                Dim mode As String = "system"
                If args.Length > 1 Then mode = args(1)
                File.WriteAllText(Path.Combine(tablet, "mode"), mode)
                Return 0
            Case "logcat"
                Console.Write(File.ReadAllText(Path.Combine(tablet, "logcat.txt")))
                Return 0
        End Select
        Return 1
    End Function
End Module
