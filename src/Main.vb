' Unpacks bundled adb tools into a temporary folder and uses them to drive a USB-connected tablet
' from a Windows Forms window. On load the tools are written to TempDir, and the current directory
' is moved there. Each button handler starts the adb server, runs one or more commands through
' ShellWaitHide or ShellWaitShow, then kills the server, using its own caption as a progress
' display. A timer polls Windows Plug and Play devices through WMI to report which mode the tablet
' is in. Disposing the form deletes the folder again.
Imports System.IO
Imports System.Management

Public Class Main
    ''' <summary>
    ''' Every helper is extracted here and started from here. If TEMP is unset, the
    ''' concatenation leaves a rooted "\A500Manager" path on the current drive.
    ''' </summary>
    Public TempDir As String = Environment.GetEnvironmentVariable("TEMP") & "\A500Manager"

#Region "Hide Shell Command Line"
    ''' <summary>
    ''' Window style shared by ShellWaitHide and ShellWaitShow. Each one assigns it just before
    ''' starting its process, so its value between calls carries no meaning.
    ''' </summary>
    Private Property winstyle As ProcessWindowStyle
#End Region
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any folder left from an earlier run is removed first. Failures, such as a file still in
        ' use, are swallowed, so loading continues and the files below are written over whatever
        ' remains.
        If Directory.Exists(TempDir) Then
            Try
                Directory.Delete(TempDir, True) 'removes a directory and all its contents
            Catch ex As Exception
            End Try
        End If
        ' CreateDirectory does nothing if the folder survived the delete above.
        Directory.CreateDirectory(TempDir) 'creates the temp directory
        ' The WriteAll calls below and the shell helpers' Process starts use bare file names, so
        ' the current directory must be TempDir.
        ChDir(TempDir)
        ' File.WriteAllBytes replaces an existing file of the same name, so stale copies are
        ' overwritten on every start.
        File.WriteAllBytes("adb.exe", My.Resources.adb_exe)
        File.WriteAllBytes("AdbWinApi.dll", My.Resources.AdbWinApi_dll)
        File.WriteAllBytes("AdbWinUsbApi.dll", My.Resources.AdbWinUsbApi_dll)
        File.WriteAllBytes("sleeper.exe", My.Resources.sleeper_exe)
        ' The batch files are stored as string resources, hence WriteAllText rather than
        ' WriteAllBytes.
        File.WriteAllText("dmesg.bat", My.Resources.dmesg_bat)
        File.WriteAllText("extractdmesg.bat", My.Resources.extractdmesg_bat)
    End Sub
    
#Region "Device Detecting Stuffz"

    ''' <summary>
    ''' Returns True on the first Plug and Play entity whose Caption contains DeviceName, compared
    ''' case-insensitively through CompareMethod.Text. When nothing matches it returns False, and
    ''' with debug set it first shows a message box with the accumulated text.
    ''' </summary>
    Public Function DeviceDetected(ByVal DeviceName As String, Optional ByVal debug As Boolean = False) As Boolean
        Dim retstr As String = "lolz" & vbNewLine
        Dim Searcher As New ManagementObjectSearcher( _
            "SELECT * From Win32_PnPEntity")

        For Each queryObject As ManagementObject In Searcher.Get()
            ' InStr treats a Nothing caption as empty and returns 0, so entities without a caption
            ' never match.
            Dim FieldCaption As String = queryObject("Caption")
            If InStr(FieldCaption, DeviceName, CompareMethod.Text) > 0 Then
                If debug = True Then retstr += FieldCaption & vbNewLine
                Return True
            End If
        Next
        If debug = True Then MsgBox(retstr)
        Return False
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding a Boolean. It scans the Plug
    ''' and Play entities and stops at the first Caption containing one of four mode strings,
    ''' writing that mode's status text. For each device the checks run in the order shown, so a
    ''' caption matching two strings gets the earlier message. The Using block disposes the searcher
    ''' and the result collection even when Return leaves the loop early.
    ''' </summary>
    Public Function DeviceDetected2()
        Using Searcher As New ManagementObjectSearcher( _
            "SELECT * From Win32_PnPEntity"), Results As ManagementObjectCollection = Searcher.Get()
            For Each queryObject As ManagementObject In Results
                Dim FieldCaption As String = queryObject("Caption")
                If InStr(FieldCaption, "APX", CompareMethod.Text) > 0 Then
                    tsslblA500Mode.Text = "A500 Detected in APX Mode. Please install the drivers!"
                    Return True
                ElseIf InStr(FieldCaption, "Acer USB Boot-recovery driver", CompareMethod.Text) > 0 Then
                    tsslblA500Mode.Text = "A500 Detected in APX Mode"
                    Return True
                ElseIf InStr(FieldCaption, "ACER Composite ADB Interface", CompareMethod.Text) > 0 Then
                    tsslblA500Mode.Text = "A500 Detected in normal mode, Debugging Enabled"
                    Return True
                ElseIf InStr(FieldCaption, "ACER Fastboot interface", CompareMethod.Text) > 0 Then
                    tsslblA500Mode.Text = "A500 Detected in Fastboot mode"
                    Return True
                End If
            Next
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Only the no-device message is set here, because when a device is found DeviceDetected2 has
    ''' already written the status. The label therefore reflects the latest poll.
    ''' </summary>
    Private Sub tmrModeChecker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrModeChecker.Tick
        If Not DeviceDetected2() Then
            tsslblA500Mode.Text = "No A500 Connected!"
        End If
    End Sub

    ''' <summary>
    ''' Process.Start with a URL hands it to the shell, which opens it in the default browser. The
    ''' other link labels work the same way.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://forum.tegraowners.com/viewtopic.php?f=30&t=350")
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://forum.tegraowners.com/viewtopic.php?f=30&t=388")
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Process.Start("http://global-download.acer.com/GDFiles/Driver/USB/USB_Acer_1.00.0524_A30HA31HA32H_A.zip?acerid=634534654939912794&Step1=Tablet&Step2=ICONIA%20TAB&Step3=A500&OS=a08&LC=en&BC=Acer&SC=EMEA_27")
    End Sub
    Private Sub btnEnterAPX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterAPX.Click
        ' The bare file names passed to ShellWaitHide below resolve against the current directory.
        ChDir(TempDir)
        ' Only the No answer leaves, because the other Case clauses are empty. Yes, the only other
        ' answer a YesNo box can give, falls through End Select and the sequence runs.
        Select Case MsgBox("Is your A500 connected with USB Debugging switched on?", MsgBoxStyle.YesNo, "A500 Manager")
            Case Is = vbOK
            Case Is = vbCancel
            Case Is = vbAbort
            Case Is = vbRetry
            Case Is = vbIgnore
            Case Is = vbYes
            Case Is = vbNo
                Exit Sub
        End Select

        ' The button must be disabled because ShellWaitHide pumps messages while it waits.
        ' Otherwise a second click could start the same sequence again inside the first.
        btnEnterAPX.Enabled = False
        btnEnterAPX.Text = "Entering APX Mode in 3..."
        ' Three 1000 waits form a countdown. The captions treat the sleeper argument as
        ' milliseconds, as the 5000 step labelled five seconds shows.
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterAPX.Text = "Entering APX Mode in 2..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterAPX.Text = "Entering APX Mode in 1..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterAPX.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnEnterAPX.Text = "Entering APX Mode..."
        ' The shell command runs on the device through the server started just before. The
        ' kill-server that follows stops that server, so no adb server stays running between
        ' actions.
        ShellWaitHide("adb.exe", "shell cmdclient ec_recovery")
        btnEnterAPX.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnEnterAPX.Text = "Waiting 5 seconds..."
        ShellWaitHide("sleeper.exe", "5000")
        btnEnterAPX.Text = "Enter APX Mode"
        btnEnterAPX.Enabled = True
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Process.Start("http://driver-mirror.example/res/ICONIATABUSBDriverSetup.exe")
    End Sub

#End Region

#Region "ShellwaitHide module"
    ''' <summary>
    ''' Do shellwait function with hidden window
    ''' </summary>
    ''' <remarks>Due to an unidentified bug we must call the DoEvents method
    ''' to let the VB code get some time in the message queue; else this code
    ''' loops forever and never lets the started program show.</remarks>
    Public Sub ShellWaitHide(ByVal file As String, ByVal arg As String)
        ' Starts file with arg and blocks the caller until it exits while keeping the form
        ' responsive. Between each HasExited check the inner loop makes 5,000,001 DoEvents calls,
        ' so clicks, timer ticks and repaints are processed during the wait.
        Dim pb As New Process
        winstyle = ProcessWindowStyle.Hidden
        With pb
            .StartInfo.FileName = file
            ' A leading space is always added, so an empty arg becomes a single space.
            .StartInfo.Arguments = " " & arg
            .StartInfo.WindowStyle = winstyle
            Application.DoEvents()
            .Start()
            'Let all pending messages be processed before looping in code below.
            While (Not .HasExited)
                Application.DoEvents() 'Let VB take care of other messages.
                For i As Integer = 0 To 5000000
                    Application.DoEvents()
                Next i
            End While
            ' By the time the loop ends the process has exited, so WaitForExit only confirms it;
            ' Dispose then releases the process handle.
            .WaitForExit()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Do shellwait function for a visible window
    ''' </summary>
    ''' <remarks>Due to an unidentified bug we must call the DoEvents method
    ''' to let the VB code get some time in the message queue; else this code
    ''' loops forever and never lets the started program show.</remarks>
    Public Sub ShellWaitShow(ByVal file As String, ByVal arg As String)
        ' Same wait loop as ShellWaitHide but with a maximized window. It is used for commands the
        ' user watches and ends by closing the window, such as logcat and dmesg.bat.
        Dim pb As New Process
        winstyle = ProcessWindowStyle.Maximized
        With pb
            .StartInfo.FileName = file
            .StartInfo.Arguments = " " & arg
            .StartInfo.WindowStyle = winstyle
            Application.DoEvents()
            .Start()
            'Let all pending messages be processed before looping in code below.
            While (Not .HasExited)
                Application.DoEvents() 'Let VB take care of other messages.
                For i As Integer = 0 To 5000000
                    Application.DoEvents()
                Next i
            End While
            .WaitForExit()
        End With
    End Sub
#End Region

    Private Sub btnEnterRecovery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterRecovery.Click
        ' Same Yes/No gate as in btnEnterAPX_Click: only No cancels.
        Select Case MsgBox("Is your A500 connected with USB Debugging switched on?", MsgBoxStyle.YesNo, "A500 Manager")
            Case Is = vbOK
            Case Is = vbCancel
            Case Is = vbAbort
            Case Is = vbRetry
            Case Is = vbIgnore
            Case Is = vbYes
            Case Is = vbNo
                Exit Sub
        End Select
        btnEnterRecovery.Enabled = False
        ChDir(TempDir)
        btnEnterRecovery.Text = "Entering Recovery Mode in 3..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterRecovery.Text = "Entering Recovery Mode in 2..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterRecovery.Text = "Entering Recovery Mode in 1..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterRecovery.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnEnterRecovery.Text = "Entering Recovery Mode..."
        ' adb reboot recovery restarts the device into its recovery mode. The 5000 wait afterwards
        ' keeps the button disabled while the device restarts.
        ShellWaitHide("adb.exe", "reboot recovery")
        btnEnterRecovery.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnEnterRecovery.Text = "Waiting 5 seconds to enter Recovery..."
        ShellWaitHide("sleeper.exe", "5000")
        btnEnterRecovery.Text = "Enter Recovery Mode"
        btnEnterRecovery.Enabled = True
    End Sub
    Private Sub btnEnterFastboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterFastboot.Click
        Select Case MsgBox("Is your A500 connected with USB Debugging switched on?", MsgBoxStyle.YesNo, "A500 Manager")
            Case Is = vbOK
            Case Is = vbCancel
            Case Is = vbAbort
            Case Is = vbRetry
            Case Is = vbIgnore
            Case Is = vbYes
            Case Is = vbNo
                Exit Sub
        End Select
        ChDir(TempDir)
        btnEnterFastboot.Enabled = False
        btnEnterFastboot.Text = "Entering Fastboot Mode in 3..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterFastboot.Text = "Entering Fastboot Mode in 2..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterFastboot.Text = "Entering Fastboot Mode in 1..."
        ShellWaitHide("sleeper.exe", "1000")
        btnEnterFastboot.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnEnterFastboot.Text = "Entering Fastboot (bootloader) Mode..."
        ' adb reboot bootloader restarts the device into its bootloader. The restored caption
        ' notes that this mode needs a patched bootloader.
        ShellWaitHide("adb.exe", "reboot bootloader")
        btnEnterFastboot.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnEnterFastboot.Text = "Waiting 5 seconds..."
        ShellWaitHide("sleeper.exe", "5000")
        btnEnterFastboot.Text = "Enter Fastboot (Requires a patched bootloader)"
        btnEnterFastboot.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs when the form is disposed and removes TempDir with everything extracted into it. Errors
    ''' are ignored, so files still in use are left behind.
    ''' </summary>
    Private Sub killed() Handles Me.Disposed
        If Directory.Exists(TempDir) Then
            Try
                Directory.Delete(TempDir, True) 'removes a directory and all its contents
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the BackgroundWorker's thread, yet ChDir changes the current directory of the whole
    ''' process, not just this thread. It starts adb logcat with no window and redirected output and
    ''' error streams, then spins on HasExited until the process ends.
    ''' </summary>
    Private Sub bgwkLogcat_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwkLogcat.DoWork
        ChDir(TempDir)
        Dim process As New System.Diagnostics.Process
        process.StartInfo.FileName = "adb.exe"
        process.StartInfo.Arguments = "logcat"
        process.StartInfo.CreateNoWindow = True
        process.StartInfo.UseShellExecute = False
        process.StartInfo.RedirectStandardOutput = True
        process.StartInfo.RedirectStandardError = True
        process.Start()
        Dim mstreamotpt As System.IO.StreamReader = process.StandardOutput()
        Dim mstreamerr As System.IO.StreamReader = process.StandardError()
        While (Not process.HasExited)
        End While
    End Sub

    ''' <summary>
    ''' ShellWaitShow blocks this sequence until the user closes the logcat window, so kill-server
    ''' runs only after that.
    ''' </summary>
    Private Sub btnLogcat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogcat.Click
        ChDir(TempDir)
        btnLogcat.Enabled = False
        btnLogcat.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnLogcat.Text = "Showing Logcat... (close command window to exit)"
        ShellWaitShow("adb.exe", "logcat")
        btnLogcat.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnLogcat.Text = "View Logcat"
        btnLogcat.Enabled = True
    End Sub

    Private Sub btnViewDmesg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDmesg.Click
        ChDir(TempDir)
        btnViewDmesg.Enabled = False
        btnViewDmesg.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnViewDmesg.Text = "Showing dmesg... (close command window to exit)"
        ' dmesg.bat is given an empty argument, which ShellWaitShow turns into a single space.
        ShellWaitShow("dmesg.bat", "")
        btnViewDmesg.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnViewDmesg.Text = "View dmesg"
        btnViewDmesg.Enabled = True
    End Sub

    Private Sub btnExtractSerialno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtractSerialno.Click
        ChDir(TempDir)
        btnExtractSerialno.Enabled = False
        btnExtractSerialno.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnExtractSerialno.Text = "Extracting Serial Number String..."
        ' A short 100 pause separates starting the server from the query.
        ShellWaitHide("sleeper.exe", "100")
        Dim process As New System.Diagnostics.Process
        ' An absolute path is used here instead of the bare name that the ShellWait helpers rely
        ' on.
        process.StartInfo.FileName = TempDir & "\adb.exe"
        process.StartInfo.UseShellExecute = False
        process.StartInfo.CreateNoWindow = True
        process.StartInfo.RedirectStandardInput = True
        process.StartInfo.RedirectStandardOutput = True
        process.StartInfo.RedirectStandardError = True
        ' The quotes keep the whole pipeline as one argument to adb shell, so the pipes run in the
        ' device's shell. head -c 123 keeps the first 123 bytes of the matching dmesg lines, and
        ' tail -c 42 keeps the last 42 of those, which is bytes 82 through 123. If grep yields
        ' only 100 bytes, the result is bytes 59 through 100.
        process.StartInfo.Arguments = "shell " & Chr(34) & "dmesg | grep androidboot.serialno | head -c 123 | tail -c 42" & Chr(34)

        process.Start()
        Dim stmwrter As System.IO.StreamWriter = process.StandardInput()
        Dim mstreamotpt As System.IO.StreamReader = process.StandardOutput()
        Dim mstreamerr As System.IO.StreamReader = process.StandardError()
        stmwrter.AutoFlush = True
        process.WaitForExit()
        ' The text box receives the whole standard output, including any trailing newline from the
        ' device.
        txtSerialno.Text = mstreamotpt.ReadToEnd()
        stmwrter.Dispose()
        mstreamotpt.Dispose()
        mstreamerr.Dispose()
        process.Dispose()
        btnExtractSerialno.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnExtractSerialno.Text = "Get Serial Number"
        btnExtractSerialno.Enabled = True
    End Sub

    Private Sub btnExtractBLVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtractBLVersion.Click
        ChDir(TempDir)
        btnExtractBLVersion.Enabled = False
        btnExtractBLVersion.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnExtractBLVersion.Text = "Extracting Bootloader Version String..."
        ShellWaitHide("sleeper.exe", "100")
        Dim process As New System.Diagnostics.Process
        process.StartInfo.FileName = TempDir & "\adb.exe"
        process.StartInfo.UseShellExecute = False
        process.StartInfo.CreateNoWindow = True
        process.StartInfo.RedirectStandardInput = True
        process.StartInfo.RedirectStandardOutput = True
        process.StartInfo.RedirectStandardError = True
        ' tail -c 29 keeps the last 29 bytes of all lines containing bootloader_ver, counting the
        ' final newline. With several matches, only the end of the last one appears.
        process.StartInfo.Arguments = "shell " & Chr(34) & "dmesg | grep bootloader_ver  | tail -c 29" & Chr(34)

        process.Start()
        Dim stmwrter As System.IO.StreamWriter = process.StandardInput()
        Dim mstreamotpt As System.IO.StreamReader = process.StandardOutput()
        Dim mstreamerr As System.IO.StreamReader = process.StandardError()
        stmwrter.AutoFlush = True
        process.WaitForExit()
        txtBLVersion.Text = mstreamotpt.ReadToEnd()
        stmwrter.Dispose()
        mstreamotpt.Dispose()
        mstreamerr.Dispose()
        process.Dispose()
        btnExtractBLVersion.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnExtractBLVersion.Text = "Get Bootloader Version"
        btnExtractBLVersion.Enabled = True
    End Sub

    Private Sub btnRebootTablet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRebootTablet.Click
        ChDir(TempDir)
        btnRebootTablet.Enabled = False
        btnRebootTablet.Text = "Starting ADB Server..."
        ShellWaitHide("adb.exe", "start-server")
        btnRebootTablet.Text = "Syncing filesystems..."
        ' The device shell splits the command on the semicolons and runs sync three times,
        ' flushing filesystems before the reboot step.
        ShellWaitHide("adb.exe", "shell sync;sync;sync")
        btnRebootTablet.Text = "Rebooting tablet..."
        ShellWaitHide("adb.exe", "reboot")
        btnRebootTablet.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnRebootTablet.Text = "Waiting 5 seconds..."
        ShellWaitHide("sleeper.exe", "5000")
        btnRebootTablet.Text = "Reboot Tablet"
        btnRebootTablet.Enabled = True
    End Sub

    Private Sub btnDumpDmesgToDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDumpDmesgToDesktop.Click
        ChDir(TempDir)
        btnDumpDmesgToDesktop.Text = "Starting ADB Server..."
        btnDumpDmesgToDesktop.Enabled = False
        ShellWaitHide("adb.exe", "start-server")
        btnDumpDmesgToDesktop.Text = "Dumping dmesg..."
        ShellWaitHide("sleeper.exe", "100")
        ' The batch file runs hidden through ShellWaitHide, so nothing it prints is shown. The
        ' caption only reports progress, and the button stays disabled until the file exits.
        ShellWaitHide("extractdmesg.bat", "")
        btnDumpDmesgToDesktop.Text = "Killing ADB Server..."
        ShellWaitHide("adb.exe", "kill-server")
        btnDumpDmesgToDesktop.Text = "Dump dmesg to desktop"
        btnDumpDmesgToDesktop.Enabled = True
    End Sub

End Class
