' Stand-in for sleeper.exe, the helper that Main.vb starts to wait: sleeps for the number of
' milliseconds given as its argument.
Module Sleeper
    Sub Main(ByVal args As String())
        System.Threading.Thread.Sleep(CInt(args(0)))
    End Sub
End Module
