Imports System.IO
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub LoadExtractsTheHelpersIntoTempA500Manager()
        ' Showing the form runs its load, which writes each helper into A500Manager under TEMP,
        ' and StartMain has pointed TEMP at the tests' own folder.
        Using form = StartMain()
            Dim dir As String = Path.Combine(Temp, "A500Manager")
            ' The executables and DLLs are compared byte for byte, and the two batch files as
            ' text.
            Assert.Equal(A500Manager.My.Resources.adb_exe, File.ReadAllBytes(Path.Combine(dir, "adb.exe")))
            Assert.Equal(A500Manager.My.Resources.sleeper_exe, File.ReadAllBytes(Path.Combine(dir, "sleeper.exe")))
            Assert.Equal(A500Manager.My.Resources.AdbWinApi_dll, File.ReadAllBytes(Path.Combine(dir, "AdbWinApi.dll")))
            Assert.Equal(A500Manager.My.Resources.AdbWinUsbApi_dll, File.ReadAllBytes(Path.Combine(dir, "AdbWinUsbApi.dll")))
            Assert.Equal(A500Manager.My.Resources.dmesg_bat, File.ReadAllText(Path.Combine(dir, "dmesg.bat")))
            Assert.Equal(A500Manager.My.Resources.extractdmesg_bat, File.ReadAllText(Path.Combine(dir, "extractdmesg.bat")))
        End Using
    End Sub
End Class
