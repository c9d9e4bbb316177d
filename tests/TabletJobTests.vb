Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>Each job from its button, through the helpers in TEMP\A500Manager and the sample tablet.</summary>
Public Class TabletJobTests
    <Fact>
    Public Sub EnterApxModeAnsweredYesPutsTheTabletIntoApx()
        ' Each test writes a known starting mode, because the mode file keeps whatever the
        ' previous test left in it.
        Mode = "system"
        Using form = StartMain()
            ClickAndAnswer(form.btnEnterAPX, DialogResult.Yes)
            ' The mode is reread from the tablet folder after the click returns, so it shows what
            ' the form sent through adb.
            Assert.Equal("apx", Mode)
            ' The caption and Enabled state being back to normal show that the job finished and
            ' restored the button.
            Assert.Equal("Enter APX Mode", form.btnEnterAPX.Text)
            Assert.True(form.btnEnterAPX.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EnterRecoveryModeAnsweredYesRebootsIntoRecovery()
        Mode = "system"
        Using form = StartMain()
            ClickAndAnswer(form.btnEnterRecovery, DialogResult.Yes)
            Assert.Equal("recovery", Mode)
        End Using
    End Sub

    <Fact>
    Public Sub AModeButtonAnsweredNoSendsNothing()
        Mode = "system"
        Using form = StartMain()
            ClickAndAnswer(form.btnEnterRecovery, DialogResult.No)
            ' Answering No must leave the mode file as it was and the button usable.
            Assert.Equal("system", Mode)
            Assert.True(form.btnEnterRecovery.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EnterFastbootAnsweredYesRebootsIntoTheBootloader()
        Mode = "system"
        Using form = StartMain()
            ClickAndAnswer(form.btnEnterFastboot, DialogResult.Yes)
            Assert.Equal("bootloader", Mode)
        End Using
    End Sub

    <Fact>
    Public Sub RebootTabletRebootsIntoTheSystem()
        Mode = "recovery"
        Using form = StartMain()
            ' This button asks no question, so a plain Click is enough; starting from recovery
            ' makes the change to system visible.
            Click(form.btnRebootTablet)
            Assert.Equal("system", Mode)
        End Using
    End Sub

    <Fact>
    Public Sub GetSerialNumberShowsTheSerialFromDmesg()
        Using form = StartMain()
            Click(form.btnExtractSerialno)
            ' The expected serial comes from dmesg.txt in the sample tablet folder, which adb's
            ' shell prints through its dmesg function.
            Assert.Equal("androidboot.serialno=260124573302aa0c9b0e7", form.txtSerialno.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetBootloaderVersionShowsTheVersionFromDmesg()
        Using form = StartMain()
            Click(form.btnExtractBLVersion)
            ' The trailing line feed is part of the expected text.
            Assert.Equal("0.03.14-ICS built 2012-01-20" & vbLf, form.txtBLVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ViewLogcatRunsAdbLogcatToItsEnd()
        Using form = StartMain()
            Click(form.btnLogcat)
            ' The adb logcat prints logcat.txt and exits, so the restored caption shows that the
            ' form waited for it to end.
            Assert.Equal("View Logcat", form.btnLogcat.Text)
            Assert.True(form.btnLogcat.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowRemovesTheHelpers()
        ' There is no Using block here because the test closes the form itself, and closing is
        ' what should delete the helper folder.
        Dim form = StartMain()
        form.Close()
        Assert.False(Directory.Exists(Path.Combine(Temp, "A500Manager")))
    End Sub
End Class
