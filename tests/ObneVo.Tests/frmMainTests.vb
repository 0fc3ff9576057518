''' <summary>
''' Drives a fresh frmMain per test (xUnit builds a new instance for each), with message boxes
''' answered through Answering and the pad held in the file that RESPONSE_PAD names. The constructor
''' and Dispose both delete that pad file, so no test reads a pad left by another. ClickYes writes
''' or clears the pad before showing the form, and CallPrivate reaches the form's non-public update
''' steps by reflection.
''' </summary>
Public Class frmMainTests
    Implements IDisposable

    Private ReadOnly frm As New frmMain
    Private ReadOnly strPad As String = Path.Combine(Path.GetTempPath(), "ObneVo.Tests.pad")

    Sub New()
        File.Delete(strPad)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
        File.Delete(strPad)
    End Sub

    <Fact>
    Sub StartClearsTempFilesAndFillsTheNineLists()
        ' Each file holds a valid end record, so the test shows that Show deletes files that
        ' already exist.
        For Each strFile In {"check.hex", "new.hex", "default.hex"}
            File.WriteAllText(strFile, ":00000001FF")
        Next
        frm.Show()

        For Each cbo In {frm.cboButton1, frm.cboButton2, frm.cboButton3, frm.cboButton4, frm.cboButton5, frm.cboButton6, frm.cboButton7, frm.cboButton8, frm.cboVoiceKey}
            Assert.Equal(101, cbo.Items.Count)
            Assert.Equal("Win Menu", cbo.Items(100))
        Next
        For Each strFile In {"check.hex", "new.hex", "default.hex"}
            Assert.False(File.Exists(strFile), strFile)
        Next
    End Sub

    <Fact>
    Sub PickedKeystrokeGivesItsUsbCode()
        frm.Show()
        frm.cboButton1.SelectedIndex = 3
        frm.cboVoiceKey.SelectedIndex = 100

        ' Button 2 is never touched, so its box keeps 2C.
        Assert.Equal("04", frm.txtButton1.Text)
        Assert.Equal("65", frm.txtVoiceKey.Text)
        Assert.Equal("2C", frm.txtButton2.Text)
    End Sub

    <Fact>
    Sub CtrlFYesEnablesRestoreAndCancelDisablesIt()
        frm.Show()
        ' Comparing the whole list shows that one box caption was recorded while Ctrl+F ran.
        Assert.Equal({"Forced Flash Mode"}, Answering(DialogResult.Yes, Sub() PressCtrlF(frm)))
        Assert.True(frm.cmdFlashDefault.Enabled)

        ' A later Cancel turns Restore off again, so the button follows the latest answer.
        Answering(DialogResult.Cancel, Sub() PressCtrlF(frm))
        Assert.False(frm.cmdFlashDefault.Enabled)
    End Sub

    <Fact>
    Sub ClosingDeletesTheTempFiles()
        Dim strFiles As String() = {"check.exe", "check.hex", "new.exe", "new.hex", "default.exe", "default.hex"}
        frm.Show()
        For Each strFile In strFiles
            ' The files are empty; closing must remove them whatever they hold.
            File.WriteAllText(strFile, "")
        Next
        frm.Close()

        For Each strFile In strFiles
            Assert.False(File.Exists(strFile), strFile)
        Next
    End Sub

    <Fact>
    Sub YesConfirmsModelUrpvk()
        ClickYes("URPVK")

        ' WritePad puts the model at byte 3, and the version 00002 follows it at byte 8.
        Assert.Equal("URPVK 00002", frm.lblCheckingStatus.Text)
        Assert.True(frm.cboVoiceKey.Enabled)
        Assert.True(frm.cmdUpdateResponseDevice.Enabled)
    End Sub

    <Fact>
    Sub YesRefusesAnotherModel()
        ClickYes("URPXX")

        Assert.Equal("URPXX 00002", frm.lblCheckingStatus.Text)
        Assert.False(frm.cboButton1.Enabled)
        Assert.False(frm.cmdUpdateResponseDevice.Enabled)
    End Sub

    <Fact>
    Sub YesWithoutPadReportsFailedRead()
        ClickYes(Nothing)

        ' With RESPONSE_PAD removed, check.exe writes only the end record, and Yes stays enabled
        ' for another try.
        Assert.Equal("Cannot check model or existing firmware version.", frm.lblCheckingStatus.Text)
        Assert.True(frm.cmdYes.Enabled)
        Assert.False(frm.cmdUpdateResponseDevice.Enabled)
    End Sub

    ''' <summary>
    ''' The patch of cmdFlash_Click, step by step on the embedded default.hex. The codes of buttons
    ''' 1 to 4 make that record's checksum 05, which Hex gives as one digit. default.hex is written
    ''' where cmdFlash_Click writes it, in the program's folder; the test host's is not the current one.
    ''' </summary>
    <Fact>
    Sub UpdatePatchesTheKeystrokesAndTheirChecksums()
        ' Splitting on CrLf keeps indexes in step with ReadAllLines, so 434 and 435 are the
        ' records at 1B15 and 1B1D.
        Dim strDefault As String() = Split(Text.Encoding.ASCII.GetString(Global.ObneVo.My.Resources.defaulthex), vbCrLf)
        Dim strDefaultHex As String = Path.Combine(Application.StartupPath, "default.hex")
        File.WriteAllBytes(strDefaultHex, Global.ObneVo.My.Resources.defaulthex)
        CallPrivate("LoadDefaultHexFile")
        frm.InjectKeyStroke3(19517, "30")
        frm.InjectKeyStroke3(19521, "31")
        frm.InjectKeyStroke3(19525, "32")
        frm.InjectKeyStroke3(19529, "30")
        ' Positions count characters: 19509 is record 434's colon and 19535 the last checksum
        ' digit, 24 hex characters between. Sum 08+1B+15+30+31+32+30 = FB, so the checksum is
        ' 100-FB = 05.
        frm.Checksum3_24(19509, 19535)
        frm.InjectKeyStroke3(19546, "04")
        frm.InjectKeyStroke3(19550, "05")
        frm.InjectKeyStroke3(19554, "06")
        frm.InjectKeyStroke3(19558, "07")
        frm.InjectKeyStroke3(19562, "65")
        ' Record 435 starts at 19538, past CrLf, and carries 40 hex characters. Sum
        ' 10+1B+1D+04+05+06+07+65 = C3 gives checksum 3D.
        frm.Checksum3_40(19538, 19580)
        CallPrivate("SaveNewFile")

        ' new.hex is read from the current folder, not from the program's folder.
        Dim strNew As String() = File.ReadAllLines("new.hex")
        Assert.Equal(":081B15003000310032003000" & "05", strNew(434))
        Assert.Equal(":101B1D0004000500060007006500000000000000" & "3D", strNew(435))
        ' With the two patched records put back, every other line must match default.hex
        ' unchanged.
        strNew(434) = strDefault(434)
        strNew(435) = strDefault(435)
        Assert.Equal(strDefault, strNew)
        File.Delete(strDefaultHex)
        File.Delete("new.hex")
    End Sub

    ''' <summary>
    ''' Clicks Yes with a pad that holds model strModel, or with no pad when strModel is Nothing.
    ''' </summary>
    Private Sub ClickYes(ByVal strModel As String)
        If strModel IsNot Nothing Then WritePad(strPad, strModel)
        ' Setting Nothing removes the variable, so the check.exe the form starts sees no pad.
        Environment.SetEnvironmentVariable("RESPONSE_PAD", If(strModel Is Nothing, Nothing, strPad))
        frm.Show()
        Answering(DialogResult.OK, Sub() frm.cmdYes.PerformClick())
    End Sub

    Private Sub CallPrivate(ByVal strMethod As String)
        ' A misspelt name makes GetMethod return Nothing, and Invoke then throws.
        GetType(frmMain).GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
    End Sub

End Class

''' <summary>
''' No, Don't know, Update and Restore end the program, so each runs in a process of its own.
''' </summary>
Public Class EndingJobTests

    ''' <summary>
    ''' This is the same pad path as frmMainTests; the assembly turns off parallel runs, so the two
    ''' classes never use the file at once.
    ''' </summary>
    Private ReadOnly strPad As String = Path.Combine(Path.GetTempPath(), "ObneVo.Tests.pad")

    <Fact>
    Sub NoAndDontKnowEndTheProgram()
        ' Answering prints each caption it answers, so the output is the one box the job opened.
        Assert.Equal("Configuration Status", RunEndingJob("No", strPad).Trim())
        Assert.Equal("Configuration Status", RunEndingJob("DontKnow", strPad).Trim())
    End Sub

    <Fact>
    Sub RestoreFlashesTheDefaultFirmware()
        ' A missing file is a blank pad, so whatever is read afterwards was written by Restore.
        File.Delete(strPad)
        RunEndingJob("Restore", strPad)

        Dim bytFlash As Byte() = File.ReadAllBytes(strPad)
        Assert.Equal("***URPVK00002", Text.Encoding.ASCII.GetString(bytFlash, 0, 13))
        Assert.Equal(New Byte() {&H2C, 0, &H2C}, bytFlash.Skip(&H1B15).Take(3).ToArray())
        File.Delete(strPad)
    End Sub

    <Fact>
    Sub UpdateWritesTheChosenKeystrokes()
        WritePad(strPad, "URPVK")
        RunEndingJob("Update", strPad)

        Dim bytFlash As Byte() = File.ReadAllBytes(strPad)
        Assert.Equal(New Byte() {&H4, 0, &H2C}, bytFlash.Skip(&H1B15).Take(3).ToArray())
        ' 1B1D+8 is the ninth data byte of record 435, where the voice key's 65 sits.
        Assert.Equal(&H65, bytFlash(&H1B1D + 8))
        File.Delete(strPad)
    End Sub

End Class
