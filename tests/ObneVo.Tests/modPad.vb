<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: message boxes answered as a person would, a simulated pad, and the
''' jobs that end the program, run in a process of their own.
''' </summary>
Module modPad

    ''' <summary>
    ''' Runs actJob while every message box that opens is answered with dlgAnswer. Returns the
    ''' captions of the boxes, and writes each one to the console as well.
    ''' </summary>
    Function Answering(ByVal dlgAnswer As DialogResult, ByVal actJob As Action) As List(Of String)
        Dim lstCaptions As New List(Of String)
        Dim tmrAnswer As New Timer With {.Interval = 100}
        AddHandler tmrAnswer.Tick,
            Sub()
                For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not TypeOf frmOpen Is frmMain Then
                        lstCaptions.Add(frmOpen.Text)
                        Console.WriteLine(frmOpen.Text)
                        frmOpen.DialogResult = dlgAnswer
                    End If
                Next
            End Sub
        tmrAnswer.Start()
        actJob()
        tmrAnswer.Dispose()
        Return lstCaptions
    End Function

    ''' <summary>
    ''' Writes the pad file: the data bytes of the embedded default.hex, with strModel in place of
    ''' URPVK.
    ''' </summary>
    Sub WritePad(ByVal strPad As String, ByVal strModel As String)
        Dim bytFlash(&H1B2C) As Byte
        Dim lngAddress As Long
        Dim i As Integer

        For Each strLine As String In Split(Text.Encoding.ASCII.GetString(Global.ObneVo.My.Resources.defaulthex), vbCrLf)
            If Mid$(strLine, 8, 2) = "00" Then
                lngAddress = Val("&H" & Mid$(strLine, 4, 4))
                For i = 0 To Val("&H" & Mid$(strLine, 2, 2)) - 1
                    bytFlash(lngAddress + i) = Val("&H" & Mid$(strLine, 10 + 2 * i, 2))
                Next
            End If
        Next
        Text.Encoding.ASCII.GetBytes(strModel, 0, 5, bytFlash, 3)
        File.WriteAllBytes(strPad, bytFlash)
    End Sub

    ''' <summary>
    ''' Runs strJob in a process of its own with RESPONSE_PAD set to strPad, and returns what it
    ''' wrote. The program must end with exit code 0, as End does.
    ''' </summary>
    Function RunEndingJob(ByVal strJob As String, ByVal strPad As String) As String
        Dim psi As New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ObneVo.Tests.exe"), strJob)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        psi.EnvironmentVariables("RESPONSE_PAD") = strPad
        Dim prc As Process = Process.Start(psi)
        Dim strOutput As String = prc.StandardOutput.ReadToEnd()
        prc.WaitForExit()
        Assert.True(prc.ExitCode = 0, prc.StandardError.ReadToEnd())
        Return strOutput
    End Function

End Module

''' <summary>
''' The jobs that end with End, each started here in a process of its own by RunEndingJob.
''' </summary>
Module modChild

    Function Main(ByVal strArgs As String()) As Integer
        Dim frm As New frmMain
        frm.Show()
        Answering(DialogResult.Yes,
            Sub()
                Select Case strArgs(0)
                    Case "No"
                        frm.cmdNo.PerformClick()
                    Case "DontKnow"
                        frm.cmdDontKnow.PerformClick()
                    Case "Update"
                        frm.cmdYes.PerformClick()
                        frm.cboButton1.SelectedIndex = 3
                        frm.cboVoiceKey.SelectedIndex = 100
                        frm.cmdUpdateResponseDevice.PerformClick()
                    Case "Restore"
                        PressCtrlF(frm)
                        frm.cmdFlashDefault.PerformClick()
                End Select
            End Sub)
        ' Reached only when the job did not end the program
        Return 3
    End Function

    Sub PressCtrlF(ByVal frm As frmMain)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(Keys.Control Or Keys.F)})
    End Sub

End Module
