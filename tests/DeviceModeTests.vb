Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>The mode check and DeviceDetected, through the WMI stand-in and a device list of the test's own.</summary>
Public Class DeviceModeTests
    ''' <summary>Points PNP_DEVICES at a list of these captions, one a line; Nothing for no list at all.</summary>
    Private Sub ListDevices(ByVal captions As String)
        ' The list lives in the tests' own TEMP folder and is deleted first, so passing Nothing
        ' leaves no file at all; the searcher's File.Exists check then fails and the query returns
        ' no devices.
        Dim list As String = Path.Combine(Temp, "pnp-devices.txt")
        File.Delete(list)
        ' The "|" lets one InlineData string hold several captions, one per line; an empty string
        ' writes an empty file, which also lists no devices.
        If captions IsNot Nothing Then File.WriteAllText(list, captions.Replace("|", vbLf))
        Environment.SetEnvironmentVariable("PNP_DEVICES", list)
    End Sub

    <Theory>
    <InlineData("USB Root Hub|NVIDIA usb boot-recovery driver for Mobile devices (apx)", "A500 Detected in APX Mode. Please install the drivers!")>
    <InlineData("acer usb boot-recovery driver", "A500 Detected in APX Mode")>
    <InlineData("Android ACER Composite ADB Interface #2", "A500 Detected in normal mode, Debugging Enabled")>
    <InlineData("ACER Fastboot interface|ACER Composite ADB Interface", "A500 Detected in Fastboot mode")>
    <InlineData("USB Root Hub|Standard PS/2 Keyboard", "No A500 Connected!")>
    <InlineData("", "No A500 Connected!")>
    <InlineData(Nothing, "No A500 Connected!")>
    Public Sub TheTimerTickShowsTheModeOfTheFirstA500Listed(ByVal captions As String, ByVal status As String)
        Using form = StartMain()
            ' This has to come after StartMain, which points PNP_DEVICES at the sample list in
            ' stubs and would overwrite this setting.
            ListDevices(captions)
            ' OnTick is protected on Timer, so it is called through reflection to raise Tick once,
            ' straight away, without waiting for the interval.
            GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.tmrModeChecker, {EventArgs.Empty})
            Assert.Equal(status, form.tsslblA500Mode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeviceDetectedFindsANameInsideACaptionIgnoringCase()
        Using form = StartMain()
            ListDevices("USB Root Hub|ACER Composite ADB Interface")
            ' This lowercase name still matches "ACER Composite ADB Interface" because the search
            ' is for a substring, ignoring case.
            Assert.True(form.DeviceDetected("acer composite adb"))
            Assert.False(form.DeviceDetected("Fastboot"))
        End Using
    End Sub
End Class
