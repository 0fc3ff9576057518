' Configures a USB response device whose buttons send keyboard keystrokes. Confirming the model
' writes the embedded check.exe, runs it and reads the Intel HEX file check.hex it leaves behind,
' reduced to data bytes, to find a marker followed by a five-character model and a five-character
' version. When the model matches, nine combo boxes each choose a key name, and the parallel
' tables built in frmMain_Load turn that name into a two-digit code. Flashing loads the embedded
' default.hex as text, overwrites fixed character positions with those codes, recomputes the
' affected record checksums, saves new.hex and runs the embedded new.exe; Ctrl+F or a confirmed
' model also allows running default.exe unchanged. Temporary files are deleted at start-up, after
' each run and on closing, and every successful flash ends the process.
Imports System.IO
Public Class frmMain

    ''' <summary>
    ''' Busy-waits for interval milliseconds, timed by a Stopwatch, while Application.DoEvents keeps
    ''' the window painting. Other event handlers can run during the wait, and the callers disable
    ''' their buttons before calling it. A zero or negative interval returns at once; otherwise the
    ''' loop keeps one core busy for the whole interval.
    ''' </summary>
    Public Sub Wait(ByVal interval As Integer)
        Dim sw As New Stopwatch
        sw.Start()
        Do While sw.ElapsedMilliseconds < interval
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub

    ''' <summary>
    ''' Full text of default.hex, colons and CRLF line breaks included. Every offset given to
    ''' InjectKeyStroke3 and the Checksum3 methods is a 1-based character position in this string,
    ''' and those methods store their edited copy back here, so each call sees the edits of the
    ''' calls before it.
    ''' </summary>
    Private strDefultHexFile As String
    ''' <summary>
    ''' Preview text built only by cmdCheck_Click.
    ''' </summary>
    Private strNewButton1Hex As String
    ''' <summary>
    ''' Data bytes of check.hex as one hex string, with each record's header and checksum removed;
    ''' filled by cmdYes_Click or cmdLoadExportedHex_Click.
    ''' </summary>
    Private strCheckHexFile As String
    ''' <summary>
    ''' Parallel to strKeyStrokes: index i holds the two-digit code for the key named at
    ''' strKeyStrokes(i). Only indices 1 to 101 are filled; index 0 stays Nothing, and the combo
    ''' handlers read it when a selection is cleared.
    ''' </summary>
    Private strUSBKeyCodes(125) As String
    ''' <summary>
    ''' Key names listed in the combo boxes; combo item n is strKeyStrokes(n + 1).
    ''' </summary>
    Private strKeyStrokes(125) As String
    ''' <summary>
    ''' Built one character per byte from the five bytes after the marker in check.hex.
    ''' </summary>
    Private strDeviceModel As String
    ''' <summary>
    ''' Built from the five bytes that follow the model bytes.
    ''' </summary>
    Private strDeviceVersion As String
    ''' <summary>
    ''' Latest edited text from InjectKeyStroke3 or a Checksum3 method; SaveNewFile writes it to
    ''' new.hex.
    ''' </summary>
    Private strNewHexFile As String
    ''' <summary>
    ''' Result of the blocking Shell calls; with Wait set to True and no timeout, Shell returns only
    ''' after the started program exits.
    ''' </summary>
    Private procID As Long

    ''' <summary>
    ''' Reads default.hex line by line into strDefultHexFile, adding CRLF after every read,
    ''' including the final read that returns Nothing. Example: lines A and B build "A CRLF B CRLF
    ''' CRLF"; the first Mid keeps "A CRLF B CRLF", and the text box gets two characters fewer
    ''' again, "A CRLF B". Positions inside the text never move, so the fixed offsets used by
    ''' cmdFlash_Click do not depend on these trims.
    ''' </summary>
    Private Sub LoadDefaultHexFile()

        ' Read from the application folder, where cmdFlash_Click writes it.
        Dim reader As New StreamReader(Path.Combine(Application.StartupPath, "default.hex"))

        Dim strData As String = ""
        strDefultHexFile = ""

        ' Read 1st line of file
        strData = reader.ReadLine()

        ' Read until end of file
        strDefultHexFile = strData + vbCrLf
        ' Do Until tests before each pass, so an empty file skips the loop with strDefultHexFile
        ' holding a single CRLF.
        Do Until strData Is Nothing

            ' Read next line from file
            strData = reader.ReadLine()
            strDefultHexFile = strDefultHexFile + strData + vbCrLf
        Loop

        ' Close file
        reader.Close()
        reader.Dispose()

        ' Drops the CRLF that was added for the end-of-file read.
        strDefultHexFile = Mid$(strDefultHexFile, 1, Len(strDefultHexFile) - 2)
        ' Only the displayed copy loses this second CRLF; strDefultHexFile keeps it.
        rtfDefaultHexFile.Text = Mid$(strDefultHexFile, 1, Len(strDefultHexFile) - 2)


    End Sub

    ''' <summary>
    ''' Writes strNewHexFile to new.hex; FileMode.Create truncates any existing file first. The name
    ''' is relative, so it resolves against the current directory, the same place the Kill calls
    ''' use.
    ''' </summary>
    Private Sub SaveNewFile()

        Dim fs As New FileStream("new.hex", FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(fs)

        ' WriteLine adds one more line break after the text.
        sw.WriteLine(strNewHexFile)
        ' Close the file
        sw.Close()
        fs.Close()
    End Sub


    ''' <summary>
    ''' Loads default.hex from the application folder into strDefultHexFile and the text box;
    ''' StreamReader throws if no earlier step wrote the file there.
    ''' </summary>
    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click

        'Load default hex file
        LoadDefaultHexFile()
    End Sub

    ''' <summary>
    ''' Builds a preview in strNewButton1Hex with the two characters at positions 17898 and 17899
    ''' replaced by "04", the code that strUSBKeyCodes pairs with "a", and puts 40 characters from
    ''' position 17888 into txtChecksum for cmdChecksum_Click to sum. strDefultHexFile itself is not
    ''' changed, and LoadDefaultHexFile must have run first.
    ''' </summary>
    Private Sub cmdCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheck.Click

        Dim strChecksum As String
        Dim intChecksum As Integer

        strChecksum = Mid$(strDefultHexFile, 17898, 2)
        intChecksum = Val("&H" & strChecksum)
        strNewButton1Hex = Mid$(strDefultHexFile, 1, 17897)
        strNewButton1Hex = strNewButton1Hex & "04"
        ' The right-hand part starts at 17900, and its length, Len − 17901, stops two characters
        ' before the end of the text.
        strNewButton1Hex = strNewButton1Hex & Mid$(strDefultHexFile, 17900, Len(strDefultHexFile) - 17898 - 3)
        rtfLeft.Text = strNewButton1Hex
        txtChecksum.Text = Mid$(strNewButton1Hex, 17888, 40)

    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

    End Sub

    ''' <summary>
    ''' Sums twelve hex byte pairs from txtChecksum, taken at characters 2–3, 4–5 and so on to 24–25
    ''' (intNumber = 2 × i), and turns the sum into a two's complement checksum byte in the same way
    ''' as Checksum3_24. A pair past the end of the text gives "&amp;H" to Val, which adds 0.
    ''' </summary>
    Private Sub cmdChecksum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChecksum.Click

        Dim strChecksum As String
        Dim lngCheckSum As Long
        Dim i As Integer
        Dim intNumber As Integer
        Dim strVars(20) As Object

        For i = 1 To 12
            intNumber = i * 2
            strVars(i) = Mid$(txtChecksum.Text, intNumber, 2)
            lngCheckSum = lngCheckSum + Val("&H" & strVars(i))
        Next

        ' Hex here and Val("&H" …) on the next line give back the same number, so the round trip
        ' leaves the sum unchanged.
        strChecksum = Hex(lngCheckSum)
        ' 256 minus the sum, masked to its low byte; the worked example is beside the same step in
        ' Checksum3_24.
        lngCheckSum = (Val("&H100") - Val("&H" + strChecksum)) And &HFF
        strChecksum = Hex(lngCheckSum)

    End Sub


    ''' <summary>
    ''' Overwrites the two characters at offset + 1 and offset + 2 of strDefultHexFile with
    ''' strKeyStrokeHex and stores the result back, so later calls edit the already edited text.
    ''' Example: offset 19517 keeps characters 1–19517, drops 19518–19519 and resumes at 19520. The
    ''' length stays the same only when strKeyStrokeHex has exactly two characters; an empty text
    ''' box shortens the text by two, and every later fixed offset then lands two characters early.
    ''' The record checksum is not touched here, so a Checksum3 call covering the same span must
    ''' follow.
    ''' </summary>
    Sub InjectKeyStroke3(ByVal lngKeyStrokeOffset As Long, ByVal strKeyStrokeHex As String)

        Dim strLeft As String
        Dim strRight As String

        strLeft = Mid$(strDefultHexFile, 1, lngKeyStrokeOffset)
        rtfLeft.Text = strLeft
        ' Len − offset − 2 is exactly the number of characters after the replaced pair, so the
        ' right part runs to the end of the string.
        strRight = Mid$(strDefultHexFile, lngKeyStrokeOffset + 3, Len(strDefultHexFile) - Len(strLeft) - 2)
        rtfRight.Text = strRight
        ' Left part, new code and right part are joined with no separator, which keeps every later
        ' position where it was.
        strNewHexFile = strLeft & strKeyStrokeHex & strRight
        rtfLeft.Text = strNewHexFile
        strDefultHexFile = strNewHexFile
    End Sub

    ''' <summary>
    ''' Recomputes one record checksum over the 12 data bytes (24 hex characters) at start + 1 to
    ''' start + 24 and writes it as two characters at start + 25 and start + 26. Example:
    ''' cmdFlash_Click passes (19509, 19535), so the bytes come from 19510–19533 and the checksum
    ''' replaces 19534–19535; that span holds the four button codes written at 19518, 19522, 19526
    ''' and 19530. end − 2 must equal start + 24; a smaller end shortens the slice, and the missing
    ''' pairs add 0.
    ''' </summary>
    Sub Checksum3_24(ByVal lngChecksumStart As Long, ByVal lngChecksumEnd As Long)

        Dim strChecksum As String
        Dim lngCheckSum As Long

        Dim strNewChecksumLeft As String
        Dim strNewChecksumRight As String

        ' $$$$ checksum $$$$
        lngCheckSum = 0
        ' Cutting the text at end − 2 leaves out the old checksum pair, so only data characters
        ' are summed.
        Dim strDefaultHexFileChecksum As String = Mid$(strDefultHexFile, 1, lngChecksumEnd - 2)

        strChecksum = Mid$(strDefaultHexFileChecksum, lngChecksumStart + 1, 24)
        txtChecksum.Text = strChecksum
        ' Adds the twelve byte values one pair at a time; the largest possible sum, 12 × 255 =
        ' 3060, fits easily in a Long.
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 1, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 3, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 5, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 7, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 9, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 11, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 13, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 15, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 17, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 19, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 21, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 23, 2))

        strChecksum = Hex(lngCheckSum)
        ' Two's complement of the low byte. Example: a sum of 0x1A3 (419) gives 256 − 419 = −163,
        ' and −163 And 0xFF = 0x5D; 0xA3 + 0x5D = 0x100, so the data bytes plus the checksum add
        ' up to 0 modulo 256, and a sum that is already a multiple of 256 gives 00.
        lngCheckSum = (Val("&H100") - Val("&H" + strChecksum)) And &HFF

        strChecksum = Hex(lngCheckSum)
        ' Hex writes no leading zero, so a checksum such as 5 comes out as "5"; padding it to "05"
        ' keeps the replacement two characters wide and the text length unchanged.
        If strChecksum.Length = 1 Then
            strChecksum = "0" + strChecksum
        End If
        lblChecksum.Text = strChecksum

        ' Correct hex file
        strNewChecksumLeft = Mid$(strDefultHexFile, 1, lngChecksumStart + 24)
        rtfLeft.Text = strNewChecksumLeft
        ' Resumes at start + 27, just past the old checksum pair, so the new pair replaces it
        ' exactly.
        strNewChecksumRight = Mid$(strDefultHexFile, lngChecksumStart + 27, Len(strDefultHexFile) - Len(strNewChecksumLeft) - 2)
        rtfRight.Text = strNewChecksumRight
        strNewHexFile = strNewChecksumLeft & strChecksum & strNewChecksumRight
        rtfNewHexFile.Text = strNewHexFile
        ' Stored back so that the next InjectKeyStroke3 or Checksum3 call works on the corrected
        ' text.
        strDefultHexFile = strNewHexFile
    End Sub

    ''' <summary>
    ''' Same steps as Checksum3_24 for an 18-byte record: sums the 36 hex characters at start + 1 to
    ''' start + 36 and writes the checksum at start + 37 and start + 38. Example: start 1000 and end
    ''' 1038 sum characters 1001–1036 and replace 1037–1038.
    ''' </summary>
    Sub Checksum3_36(ByVal lngChecksumStart As Long, ByVal lngChecksumEnd As Long)

        Dim strChecksum As String
        Dim lngCheckSum As Long

        Dim strNewChecksumLeft As String
        Dim strNewChecksumRight As String

        ' $$$$ checksum $$$$
        lngCheckSum = 0
        Dim strDefaultHexFileChecksum As String = Mid$(strDefultHexFile, 1, lngChecksumEnd - 2)

        ' As in Checksum3_24, this slice is complete only when end − 2 equals start + 36.
        strChecksum = Mid$(strDefaultHexFileChecksum, lngChecksumStart + 1, 36)
        txtChecksum.Text = strChecksum

        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 1, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 3, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 5, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 7, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 9, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 11, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 13, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 15, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 17, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 19, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 21, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 23, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 25, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 27, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 29, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 31, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 33, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 35, 2))

        strChecksum = Hex(lngCheckSum)
        ' Same two's complement step as in Checksum3_24; eighteen bytes sum to at most 4590.
        lngCheckSum = (Val("&H100") - Val("&H" + strChecksum)) And &HFF

        strChecksum = Hex(lngCheckSum)
        If strChecksum.Length = 1 Then
            strChecksum = "0" + strChecksum
        End If
        lblChecksum.Text = strChecksum

        ' Correct hex file
        strNewChecksumLeft = Mid$(strDefultHexFile, 1, lngChecksumStart + 36)
        rtfLeft.Text = strNewChecksumLeft
        ' Resumes at start + 39, just past the replaced pair.
        strNewChecksumRight = Mid$(strDefultHexFile, lngChecksumStart + 39, Len(strDefultHexFile) - Len(strNewChecksumLeft) - 2)
        rtfRight.Text = strNewChecksumRight
        strNewHexFile = strNewChecksumLeft & strChecksum & strNewChecksumRight
        rtfNewHexFile.Text = strNewHexFile
        strDefultHexFile = strNewHexFile
    End Sub

    ''' <summary>
    ''' Same steps as Checksum3_24 for a 20-byte record, 40 hex characters. With cmdFlash_Click's
    ''' (19538, 19580) the sum covers 19539–19578, which includes the five codes written at 19547,
    ''' 19551, 19555, 19559 and 19563, and the checksum replaces 19579–19580.
    ''' </summary>
    Sub Checksum3_40(ByVal lngChecksumStart As Long, ByVal lngChecksumEnd As Long)

        Dim strChecksum As String
        Dim lngCheckSum As Long

        Dim strNewChecksumLeft As String
        Dim strNewChecksumRight As String

        ' $$$$ checksum $$$$
        lngCheckSum = 0
        Dim strDefaultHexFileChecksum As String = Mid$(strDefultHexFile, 1, lngChecksumEnd - 2)

        strChecksum = Mid$(strDefaultHexFileChecksum, lngChecksumStart + 1, 40)
        txtChecksum.Text = strChecksum
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 1, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 3, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 5, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 7, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 9, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 11, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 13, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 15, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 17, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 19, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 21, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 23, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 25, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 27, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 29, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 31, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 33, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 35, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 37, 2))
        lngCheckSum = lngCheckSum + Val("&H" & Mid(strChecksum, 39, 2))

        strChecksum = Hex(lngCheckSum)
        ' Same two's complement step as in Checksum3_24; twenty bytes sum to at most 5100.
        lngCheckSum = (Val("&H100") - Val("&H" + strChecksum)) And &HFF

        strChecksum = Hex(lngCheckSum)
        If strChecksum.Length = 1 Then
            strChecksum = "0" + strChecksum
        End If
        lblChecksum.Text = strChecksum

        ' Correct hex file
        strNewChecksumLeft = Mid$(strDefultHexFile, 1, lngChecksumStart + 40)
        rtfLeft.Text = strNewChecksumLeft
        ' Resumes at start + 43, just past the old checksum pair.
        strNewChecksumRight = Mid$(strDefultHexFile, lngChecksumStart + 43, Len(strDefultHexFile) - Len(strNewChecksumLeft) - 2)
        rtfRight.Text = strNewChecksumRight
        strNewHexFile = strNewChecksumLeft & strChecksum & strNewChecksumRight
        rtfNewHexFile.Text = strNewHexFile
        strDefultHexFile = strNewHexFile
    End Sub

    Private Sub cmdDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDebug.Click

    End Sub

    ''' <summary>
    ''' Deletes the six temporary files, each inside its own Try so that a missing or locked file
    ''' does not stop the rest. Kill resolves these relative names against the current directory.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            Kill("check.exe")
        Catch
        End Try
        Try
            Kill("check.hex")

        Catch
        End Try
        Try

            Kill("new.exe")
        Catch
        End Try
        Try
            Kill("new.hex")

        Catch
        End Try
        Try

            Kill("default.exe")
        Catch
        End Try
        Try
            Kill("default.hex")

        Catch
        End Try
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Ctrl+F opens the forced-flash prompt; the form receives the key whichever control has focus
    ''' because frmMain_Load sets KeyPreview. Yes enables cmdFlashDefault without any model check,
    ''' Cancel disables it, and No ends the whole program through End.
    ''' </summary>
    Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.Control AndAlso e.KeyCode = Keys.F Then
            Dim result As DialogResult
            Dim msg As String = "Do you wish to force flash your response device to the latest available firmware? To do this unplug and then replug your response device whilst holding down button 1." + vbNewLine + vbNewLine + "Note: You are soley responsible for identifying your device and selecting the correct firmware." + vbNewLine + vbNewLine + "Northwind Labs"

            msg = msg + " cannot be held responsible for any subsequent damage or loss of functionality." + vbNewLine + vbNewLine + "Do you wish to proceed?"
            result = MessageBox.Show(msg, "Forced Flash Mode", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

            Application.DoEvents()
            If result = DialogResult.Yes Then
                cmdFlashDefault.Enabled = True
            End If
            If result = DialogResult.Cancel Then
                cmdFlashDefault.Enabled = False
            End If
            If result = DialogResult.No Then
                End
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes leftover temporary files, fills the parallel key tables, and loads the same 101 key
    ''' names, in table order, into all nine combo boxes.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.KeyPreview = True

        'Kill program files
        Try
            ' OpenOrCreate in the flash handlers does not truncate, so removing old copies here
            ' keeps a longer file from an earlier run from leaving stale bytes after a newly
            ' written image.
            Kill("check.exe")
        Catch
        End Try
        Try
            Kill("check.hex")

        Catch
        End Try
        Try
            Kill("new.exe")
        Catch
        End Try
        Try
            Kill("new.hex")

        Catch
        End Try
        Try
            Kill("default.exe")
        Catch
        End Try
        Try
            Kill("default.hex")

        Catch
        End Try

        ' Indices 1 to 3 all hold code 2C with a single space as the name, so the first three
        ' combo items look alike and all choose 2C; index 44 maps to 2C as well, under the name
        ' Space.
        strUSBKeyCodes(1) = "2C"
        strKeyStrokes(1) = " "
        strUSBKeyCodes(2) = "2C"
        strKeyStrokes(2) = " "
        strUSBKeyCodes(3) = "2C"
        strKeyStrokes(3) = " "
        strUSBKeyCodes(4) = "04"
        strKeyStrokes(4) = "a"
        strUSBKeyCodes(5) = "05"
        strKeyStrokes(5) = "b"
        strUSBKeyCodes(6) = "06"
        strKeyStrokes(6) = "c"
        strUSBKeyCodes(7) = "07"
        strKeyStrokes(7) = "d"
        strUSBKeyCodes(8) = "08"
        strKeyStrokes(8) = "e"
        strUSBKeyCodes(9) = "09"
        strKeyStrokes(9) = "f"
        strUSBKeyCodes(10) = "0A"
        strKeyStrokes(10) = "g"
        strUSBKeyCodes(11) = "0B"
        strKeyStrokes(11) = "h"
        strUSBKeyCodes(12) = "0C"
        strKeyStrokes(12) = "i"
        strUSBKeyCodes(13) = "0D"
        strKeyStrokes(13) = "j"
        strUSBKeyCodes(14) = "0E"
        strKeyStrokes(14) = "k"
        strUSBKeyCodes(15) = "0F"
        strKeyStrokes(15) = "l"
        strUSBKeyCodes(16) = "10"
        strKeyStrokes(16) = "m"
        strUSBKeyCodes(17) = "11"
        strKeyStrokes(17) = "n"
        strUSBKeyCodes(18) = "12"
        strKeyStrokes(18) = "o"
        strUSBKeyCodes(19) = "13"
        strKeyStrokes(19) = "p"
        strUSBKeyCodes(20) = "14"
        strKeyStrokes(20) = "q"
        strUSBKeyCodes(21) = "15"
        strKeyStrokes(21) = "r"
        strUSBKeyCodes(22) = "16"
        strKeyStrokes(22) = "s"
        strUSBKeyCodes(23) = "17"
        strKeyStrokes(23) = "t"
        strUSBKeyCodes(24) = "18"
        strKeyStrokes(24) = "u"
        strUSBKeyCodes(25) = "19"
        strKeyStrokes(25) = "v"
        strUSBKeyCodes(26) = "1A"
        strKeyStrokes(26) = "w"
        strUSBKeyCodes(27) = "1B"
        strKeyStrokes(27) = "x"
        strUSBKeyCodes(28) = "1C"
        strKeyStrokes(28) = "y"
        strUSBKeyCodes(29) = "1D"
        strKeyStrokes(29) = "z"
        strUSBKeyCodes(30) = "1E"
        strKeyStrokes(30) = "1"
        strUSBKeyCodes(31) = "1F"
        strKeyStrokes(31) = "2"
        strUSBKeyCodes(32) = "20"
        strKeyStrokes(32) = "3"
        strUSBKeyCodes(33) = "21"
        strKeyStrokes(33) = "4"
        strUSBKeyCodes(34) = "22"
        strKeyStrokes(34) = "5"
        strUSBKeyCodes(35) = "23"
        strKeyStrokes(35) = "6"
        strUSBKeyCodes(36) = "24"
        strKeyStrokes(36) = "7"
        strUSBKeyCodes(37) = "25"
        strKeyStrokes(37) = "8"
        strUSBKeyCodes(38) = "26"
        strKeyStrokes(38) = "9"
        strUSBKeyCodes(39) = "27"
        strKeyStrokes(39) = "0"
        strUSBKeyCodes(40) = "28"
        strKeyStrokes(40) = "Enter"
        strUSBKeyCodes(41) = "29"
        strKeyStrokes(41) = "Esc"
        strUSBKeyCodes(42) = "2A"
        strKeyStrokes(42) = "Back Space"
        strUSBKeyCodes(43) = "2B"
        strKeyStrokes(43) = "Tab"
        strUSBKeyCodes(44) = "2C"
        strKeyStrokes(44) = "Space"
        strUSBKeyCodes(45) = "2D"
        strKeyStrokes(45) = "-"
        strUSBKeyCodes(46) = "2E"
        strKeyStrokes(46) = "="
        strUSBKeyCodes(47) = "2F"
        strKeyStrokes(47) = "["
        strUSBKeyCodes(48) = "30"
        strKeyStrokes(48) = "]"
        strUSBKeyCodes(49) = "31"
        strKeyStrokes(49) = "\"
        strUSBKeyCodes(50) = "32"
        strKeyStrokes(50) = "#"
        strUSBKeyCodes(51) = "33"
        strKeyStrokes(51) = ";"
        strUSBKeyCodes(52) = "34"
        strKeyStrokes(52) = "'"
        strUSBKeyCodes(53) = "35"
        strKeyStrokes(53) = "`"
        strUSBKeyCodes(54) = "36"
        strKeyStrokes(54) = ","
        strUSBKeyCodes(55) = "37"
        strKeyStrokes(55) = "."
        strUSBKeyCodes(56) = "38"
        strKeyStrokes(56) = "/"
        strUSBKeyCodes(57) = "39"
        strKeyStrokes(57) = "Caps Lock"
        strUSBKeyCodes(58) = "3A"
        strKeyStrokes(58) = "F1"
        strUSBKeyCodes(59) = "3B"
        strKeyStrokes(59) = "F2"
        strUSBKeyCodes(60) = "3C"
        strKeyStrokes(60) = "F3"
        strUSBKeyCodes(61) = "3D"
        strKeyStrokes(61) = "F4"
        strUSBKeyCodes(62) = "3E"
        strKeyStrokes(62) = "F5"
        strUSBKeyCodes(63) = "3F"
        strKeyStrokes(63) = "F6"
        strUSBKeyCodes(64) = "40"
        strKeyStrokes(64) = "F7"
        strUSBKeyCodes(65) = "41"
        strKeyStrokes(65) = "F8"
        strUSBKeyCodes(66) = "42"
        strKeyStrokes(66) = "F9"
        strUSBKeyCodes(67) = "43"
        strKeyStrokes(67) = "F10"
        strUSBKeyCodes(68) = "44"
        strKeyStrokes(68) = "F11"
        strUSBKeyCodes(69) = "45"
        strKeyStrokes(69) = "F12"
        strUSBKeyCodes(70) = "46"
        strKeyStrokes(70) = "PrtScn"
        strUSBKeyCodes(71) = "47"
        strKeyStrokes(71) = "Scroll Lock"
        strUSBKeyCodes(72) = "48"
        strKeyStrokes(72) = "Pause/Break"
        strUSBKeyCodes(73) = "49"
        strKeyStrokes(73) = "Insert CP"
        strUSBKeyCodes(74) = "4A"
        strKeyStrokes(74) = "Home CP"
        strUSBKeyCodes(75) = "4B"
        strKeyStrokes(75) = "Page Up CP"
        strUSBKeyCodes(76) = "4C"
        strKeyStrokes(76) = "Delete CP"
        strUSBKeyCodes(77) = "4D"
        strKeyStrokes(77) = "End CP"
        strUSBKeyCodes(78) = "4E"
        strKeyStrokes(78) = "Page Down CP"
        strUSBKeyCodes(79) = "4F"
        strKeyStrokes(79) = "Right Arrow CP"
        strUSBKeyCodes(80) = "50"
        strKeyStrokes(80) = "Left Arrow CP"
        strUSBKeyCodes(81) = "51"
        strKeyStrokes(81) = "Down Arrow CP"
        strUSBKeyCodes(82) = "52"
        strKeyStrokes(82) = "Up Arrow CP"
        strUSBKeyCodes(83) = "53"
        strKeyStrokes(83) = "Num Lock"
        strUSBKeyCodes(84) = "54"
        strKeyStrokes(84) = "/ KP"
        strUSBKeyCodes(85) = "55"
        strKeyStrokes(85) = "* KP"
        strUSBKeyCodes(86) = "56"
        strKeyStrokes(86) = "- KP"
        strUSBKeyCodes(87) = "57"
        strKeyStrokes(87) = "+ KP"
        strUSBKeyCodes(88) = "58"
        strKeyStrokes(88) = "Enter KP"
        strUSBKeyCodes(89) = "59"
        strKeyStrokes(89) = "1 KP"
        strUSBKeyCodes(90) = "5A"
        strKeyStrokes(90) = "2 KP"
        strUSBKeyCodes(91) = "5B"
        strKeyStrokes(91) = "3 KP"
        strUSBKeyCodes(92) = "5C"
        strKeyStrokes(92) = "4 KP"
        strUSBKeyCodes(93) = "5D"
        strKeyStrokes(93) = "5 KP"
        strUSBKeyCodes(94) = "5E"
        strKeyStrokes(94) = "6 KP"
        strUSBKeyCodes(95) = "5F"
        strKeyStrokes(95) = "7 KP"
        strUSBKeyCodes(96) = "60"
        strKeyStrokes(96) = "8 KP"
        strUSBKeyCodes(97) = "61"
        strKeyStrokes(97) = "9 KP"
        strUSBKeyCodes(98) = "62"
        strKeyStrokes(98) = "0 KP"
        strUSBKeyCodes(99) = "63"
        strKeyStrokes(99) = ". KP"
        ' Index 100 reuses the name "\" from index 49 but carries a different code, so the two
        ' list entries look alike.
        strUSBKeyCodes(100) = "64"
        strKeyStrokes(100) = "\"
        strUSBKeyCodes(101) = "65"
        strKeyStrokes(101) = "Win Menu"

        ' Adds entries 1 to 101 in order, so combo index n matches table index n + 1, the mapping
        ' the SelectedValueChanged handlers use; indices 102 to 125 stay empty.
        Dim i As Integer = 1
        While i <= 101
            cboButton1.Items.Add(strKeyStrokes(i))
            cboButton2.Items.Add(strKeyStrokes(i))
            cboButton3.Items.Add(strKeyStrokes(i))
            cboButton4.Items.Add(strKeyStrokes(i))
            cboButton5.Items.Add(strKeyStrokes(i))
            cboButton6.Items.Add(strKeyStrokes(i))
            cboButton7.Items.Add(strKeyStrokes(i))
            cboButton8.Items.Add(strKeyStrokes(i))
            cboVoiceKey.Items.Add(strKeyStrokes(i))
            i = i + 1
        End While


    End Sub

    ''' <summary>
    ''' Shows the code for the chosen key; cmdFlash_Click writes txtButton1.Text at offset 19517.
    ''' When the selection is cleared, SelectedIndex is −1, the lookup reads index 0, which is never
    ''' filled, and the text box becomes empty.
    ''' </summary>
    Private Sub cboButton1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton1.SelectedValueChanged
        txtButton1.Text = strUSBKeyCodes(cboButton1.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' Same mapping for button 2; cmdFlash_Click writes txtButton2.Text at offset 19521.
    ''' </summary>
    Private Sub cboButton2_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton2.SelectedValueChanged
        txtButton2.Text = strUSBKeyCodes(cboButton2.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Same mapping for button 3; written at offset 19525.
    ''' </summary>
    Private Sub cboButton3_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton3.SelectedValueChanged
        txtButton3.Text = strUSBKeyCodes(cboButton3.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Same mapping for button 4; written at offset 19529, the last code in the first checksummed
    ''' record.
    ''' </summary>
    Private Sub cboButton4_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton4.SelectedValueChanged
        txtButton4.Text = strUSBKeyCodes(cboButton4.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Same mapping for button 5; written at offset 19546, the first code in the second checksummed
    ''' record.
    ''' </summary>
    Private Sub cboButton5_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton5.SelectedValueChanged
        txtButton5.Text = strUSBKeyCodes(cboButton5.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Same mapping for button 6; written at offset 19550.
    ''' </summary>
    Private Sub cboButton6_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton6.SelectedValueChanged
        txtButton6.Text = strUSBKeyCodes(cboButton6.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Same mapping for button 7; written at offset 19554.
    ''' </summary>
    Private Sub cboButton7_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton7.SelectedValueChanged
        txtButton7.Text = strUSBKeyCodes(cboButton7.SelectedIndex + 1)

    End Sub

    ''' <summary>
    ''' Same mapping for button 8; written at offset 19558.
    ''' </summary>
    Private Sub cboButton8_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboButton8.SelectedValueChanged
        txtButton8.Text = strUSBKeyCodes(cboButton8.SelectedIndex + 1)

    End Sub


    ''' <summary>
    ''' Same mapping for the voice key; written at offset 19562.
    ''' </summary>
    Private Sub cboVoiceKey_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVoiceKey.SelectedValueChanged
        txtVoiceKey.Text = strUSBKeyCodes(cboVoiceKey.SelectedIndex + 1)
    End Sub


    ''' <summary>
    ''' Runs the model and firmware check: writes the embedded check.exe, disables the choice and
    ''' flash buttons, runs the program blocking, then reduces check.hex to data bytes in
    ''' strCheckHexFile and looks for the marker 2A2A2A. The ten bytes after the marker become the
    ''' model and version strings, and only a model equal to Model unlocks the combo boxes and both
    ''' flash buttons. Every failure path restores the cursor; the start-failure, short-file and
    ''' no-marker paths also re-enable cmdYes, cmdNo and cmdDontKnow.
    ''' </summary>
    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click

        ' The device's model string must equal this exactly, letter case included, for
        ' configuration to go ahead.
        Dim Model As String = "URPVK"
        Dim Version As String = "00002"

        ' Moves focus to cmdTempFocus before the buttons below are disabled.
        cmdTempFocus.Select()

        ' Kill program files
        Try
            Kill("check.exe")
        Catch
        End Try

        ' Write the check.exe application to disk
        Dim filename As String = Path.Combine(Application.StartupPath, "check.exe")
        Dim bytCheckExe As Byte() = My.Resources.checkexe
        ' OpenOrCreate does not truncate; the Kill just above makes the file start empty, so no
        ' old bytes follow the written image.
        Dim FS As New FileStream(filename, FileMode.OpenOrCreate)
        Dim BW As New BinaryWriter(FS)
        BW.Write(bytCheckExe)
        BW.Close()
        FS.Close()

        ' Disable buttons
        cmdYes.Enabled = False
        cmdNo.Enabled = False
        cmdDontKnow.Enabled = False
        cmdUpdateResponseDevice.Enabled = False
        cmdFlashDefault.Enabled = False

        Try

            ' Writing a long blank string and refreshing clears the old status on screen first;
            ' Refresh is needed because this handler keeps the message loop busy until it returns.
            lblCheckingStatus.Text = "                                                                                                        "
            lblCheckingStatus.Refresh()
            lblCheckingStatus.ForeColor = Color.Red
            lblCheckingStatus.Text = "Checking. Please wait..."
            lblCheckingStatus.Refresh()
            Me.Cursor = Cursors.WaitCursor

            ' Shell is called with Wait set to True, so this thread blocks until check.exe exits,
            ' and Wait(5000) then adds 5 seconds. The code after the Try reads check.hex from the
            ' current directory, so it must exist by then.
            ' Check model and firmware check
            procID = Shell(Application.StartupPath & "\check.exe", AppWinStyle.NormalFocus, True)

            ' Wait 5 seconds for the firmware check to finish
            Wait(5000)

        Catch ex As System.Exception

            lblCheckingStatus.Text = ""
            lblCheckingStatus.Refresh()
            lblCheckingStatus.Text = "Cannot check model or existing firmware version."
            lblCheckingStatus.Refresh()
            MessageBox.Show("Cannot check model or existing firmware version. Please ensure your response device was connected to your comptuer whilst holding down Button 1.", "Model and Firmware Check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmdYes.Enabled = True
            cmdNo.Enabled = True
            cmdDontKnow.Enabled = True
            cmdUpdateResponseDevice.Enabled = False
            cmdFlashDefault.Enabled = False
            ' check.exe did not run, so there is no check.hex to read
            Me.Cursor = Cursors.Default
            Exit Sub

        End Try


        ' Kill program files
        Try
            ' check.exe is not needed once it has exited; check.hex is removed near the end of
            ' this method.
            Kill("check.exe")
        Catch
        End Try

        ' Load exported check.hex
        Dim reader As New StreamReader("check.hex")

        Dim strData As String = ""
        strDeviceModel = ""
        strDeviceVersion = ""
        strCheckHexFile = ""

        ' Read 1st line of file
        strData = reader.ReadLine()
        ' Reduces each record line to its data bytes. Characters 1 to 9 (colon, byte count,
        ' address, record type) and the trailing 2-character checksum are dropped. Example: the
        ' end-of-file record ":00000001FF" leaves an empty string, and so do an empty file and a line
        ' too short to hold a checksum.
        strData = Mid(strData, 10, Len(strData))
        strData = Mid(strData, 1, Math.Max(Len(strData) - 2, 0))
        strCheckHexFile = strData

        ' Read until end of file
        Do Until strData Is Nothing

            ' Read next line from file
            strData = reader.ReadLine()
            ' Comparing with Nothing through <> treats Nothing as an empty string, so blank lines
            ' are skipped as well; the Do Until ends only when ReadLine itself returns Nothing.
            If strData <> Nothing Then
                strData = Mid(strData, 10, strData.Length())
                strData = Mid(strData, 1, Math.Max(Len(strData) - 2, 0))
                strCheckHexFile = strCheckHexFile + strData
            End If
        Loop


        ' Close file
        reader.Close()
        reader.Dispose()

        rtfNewHexFile.Text = strCheckHexFile

        ' Fewer than 100 hex characters, under 50 data bytes, counts as a failed read; an empty
        ' check.hex also ends here, and this path exits before check.hex is deleted.
        If Len(strCheckHexFile) < 100 Then
            ' The check.exe program failed to read the firmware
            lblCheckingStatus.Text = "Cannot check model or existing firmware version."
            lblCheckingStatus.Refresh()
            MessageBox.Show("Cannot check model or existing firmware version. Please ensure your response device was connected to your comptuer whilst holding down Button 1.", "Model and Firmware Check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmdYes.Enabled = True
            cmdNo.Enabled = True
            cmdDontKnow.Enabled = True
            cmdUpdateResponseDevice.Enabled = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim lngStartofData As Long = 0


        ' InStr returns the 1-based position of the first match in the hex text, or 0 when the
        ' marker is absent.
        lngStartofData = InStr(strCheckHexFile, "2A2A2A", CompareMethod.Binary)
        If lngStartofData > 0 Then
            ' Load Model and Version
            Dim strBData As String
            Dim strData1 As String
            Dim intData2 As Integer

            ' Example: a marker at position 201 fills 201–206, so strBData is characters 207–226
            ' (ten bytes) and strData1 is 227–232.
            strBData = Mid(strCheckHexFile, lngStartofData + 6, 20)
            strData1 = Mid(strCheckHexFile, lngStartofData + 26, 6)


            ' Each hex pair becomes one character through Chr: the first five pairs form
            ' strDeviceModel and the next five strDeviceVersion.
            intData2 = Val("&H" + Mid(strBData, 1, 2))
            strDeviceModel = strDeviceModel + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 3, 2))
            strDeviceModel = strDeviceModel + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 5, 2))
            strDeviceModel = strDeviceModel + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 7, 2))
            strDeviceModel = strDeviceModel + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 9, 2))
            strDeviceModel = strDeviceModel + Chr(intData2)

            intData2 = Val("&H" + Mid(strBData, 11, 2))
            strDeviceVersion = strDeviceVersion + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 13, 2))
            strDeviceVersion = strDeviceVersion + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 15, 2))
            strDeviceVersion = strDeviceVersion + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 17, 2))
            strDeviceVersion = strDeviceVersion + Chr(intData2)
            intData2 = Val("&H" + Mid(strBData, 19, 2))
            strDeviceVersion = strDeviceVersion + Chr(intData2)

            ' cmdYes stays disabled from the start of this method on this path, and the combo
            ' boxes become editable only here.
            If strDeviceModel = Model Then
                lblCheckingStatus.ForeColor = Color.Green
                lblCheckingStatus.Text = strDeviceModel + " " + strDeviceVersion
                lblCheckingStatus.Refresh()
                MessageBox.Show("Please unplug and then replug your response device whilst holding down button 1." + vbNewLine + vbNewLine + "Configure your response device and then click on Update." + vbNewLine + vbNewLine + "Consult the instructions panel for more information.", "Configuration Status: Response device confirmed", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                cboButton1.Enabled = True
                cboButton2.Enabled = True
                cboButton3.Enabled = True
                cboButton4.Enabled = True
                cboButton5.Enabled = True
                cboButton6.Enabled = True
                cboButton7.Enabled = True
                cboButton8.Enabled = True
                cboVoiceKey.Enabled = True
                cmdNo.Enabled = False
                cmdDontKnow.Enabled = False
                cmdUpdateResponseDevice.Enabled = True
                cmdFlashDefault.Enabled = True

                cboButton1.Focus()

            Else
                ' A different model keeps every choice and flash button disabled, as set before
                ' the check ran.
                lblCheckingStatus.ForeColor = Color.Red
                lblCheckingStatus.Text = strDeviceModel + " " + strDeviceVersion
                lblCheckingStatus.Refresh()
                MessageBox.Show("Your response device model does not match the model this utlity and firmware are designed to work with. Please contact Northwind Labs for advice.", "Model and Firmware Check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' No marker in the data; the choice buttons are re-enabled, allowing another check.
            lblCheckingStatus.ForeColor = Color.Red
            lblCheckingStatus.Text = "Model mismatch!"
            lblCheckingStatus.Refresh()
            MessageBox.Show("Your response device model does not match the model this utlity and firmware are designed to work with. Please contact Northwind Labs for advice.", "Model and Firmware Check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmdYes.Enabled = True
            cmdNo.Enabled = True
            cmdDontKnow.Enabled = True
            cmdUpdateResponseDevice.Enabled = False
        End If


        ' Kill program files
        Try
            ' Reached after both model branches; the start-failure and short-file paths leave
            ' before this line.
            Kill("check.hex")
        Catch
        End Try

        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Declining ends the program through End once the message box is closed.
    ''' </summary>
    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        cmdYes.Enabled = False
        cmdDontKnow.Enabled = False
        MessageBox.Show("Please download the correct configuration utility and firmware for your response device.", "Configuration Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Application.DoEvents()
        End
    End Sub

    ''' <summary>
    ''' Same as cmdNo_Click with a different message: the program ends through End.
    ''' </summary>
    Private Sub cmdDontKnow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDontKnow.Click
        cmdYes.Enabled = False
        cmdNo.Enabled = False
        MessageBox.Show("Please download the correct configuration utility and firmware for your response device. If you are unsure please consult our website or contact us for further advice.", "Configuration Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Application.DoEvents()
        End

    End Sub

    ''' <summary>
    ''' Flashes the user's configuration: locks the controls, writes new.exe and default.hex from
    ''' resources, loads default.hex into strDefultHexFile, writes the nine codes and two checksums,
    ''' saves new.hex and runs new.exe blocking. The edits must keep this order, because each
    ''' InjectKeyStroke3 call changes the text that the next call and the checksum read, and each
    ''' checksum must follow every code inside its span. On success it deletes the temporary files
    ''' and ends the program.
    ''' </summary>
    Private Sub cmdFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateResponseDevice.Click

        cboButton1.Enabled = False
        cboButton2.Enabled = False
        cboButton3.Enabled = False
        cboButton4.Enabled = False
        cboButton5.Enabled = False
        cboButton6.Enabled = False
        cboButton7.Enabled = False
        cboButton8.Enabled = False
        cboVoiceKey.Enabled = False
        cmdFlashDefault.Enabled = False
        cmdUpdateResponseDevice.Enabled = False
        cboButton1.Refresh()
        cboButton2.Refresh()
        cboButton3.Refresh()
        cboButton4.Refresh()
        cboButton5.Refresh()
        cboButton6.Refresh()
        cboButton7.Refresh()
        cboButton8.Refresh()
        cmdFlashDefault.Refresh()
        cmdUpdateResponseDevice.Refresh()
        Me.Refresh()
        cmdTempFocus.Select()
        ' Refresh and DoEvents repaint the disabled controls before the long blocking steps below.
        Application.DoEvents()

        ' Write programming files to disk
        Dim filename As String = Path.Combine(Application.StartupPath, "new.exe")
        Dim bytNewExe As Byte() = My.Resources.newexe
        ' OpenOrCreate writes over the start of any existing file without truncating it.
        Dim FS As New FileStream(filename, FileMode.OpenOrCreate)
        Dim BW As New BinaryWriter(FS)
        BW.Write(bytNewExe)
        BW.Close()
        FS.Close()

        Dim filename2 As String = Path.Combine(Application.StartupPath, "default.hex")
        Dim bytDefaultHex As Byte() = My.Resources.defaulthex
        ' default.hex must be in the application folder before LoadDefaultHexFile below reads it
        ' from there.
        Dim FS2 As New FileStream(filename2, FileMode.OpenOrCreate)
        Dim BW2 As New BinaryWriter(FS2)
        BW2.Write(bytDefaultHex)
        BW2.Close()
        FS2.Close()

        'Load default hex file
        LoadDefaultHexFile()

        'Begin changing default.hex
        'Button 1
        InjectKeyStroke3(19517, txtButton1.Text)
        'Button 2
        InjectKeyStroke3(19521, txtButton2.Text)
        'Button 3
        InjectKeyStroke3(19525, txtButton3.Text)
        'Button 4
        InjectKeyStroke3(19529, txtButton4.Text)
        'Checksum for Buttons 1 to 4
        Checksum3_24(19509, 19535)

        'Button 5
        InjectKeyStroke3(19546, txtButton5.Text)
        'Button 6
        InjectKeyStroke3(19550, txtButton6.Text)
        'Button 7
        InjectKeyStroke3(19554, txtButton7.Text)
        'Button 8
        InjectKeyStroke3(19558, txtButton8.Text)
        'Voice Key
        InjectKeyStroke3(19562, txtVoiceKey.Text)
        'Checksum for Buttons 5 to 8 and Voice Key
        Checksum3_40(19538, 19580)

        ' new.hex is written before new.exe is started.
        SaveNewFile()
        Application.DoEvents()

        Try

            lblCheckingStatus.Text = "                                                                                                        "
            lblCheckingStatus.Refresh()
            lblCheckingStatus.ForeColor = Color.Green
            lblCheckingStatus.Text = "Storing new configuration. Please wait..."
            lblCheckingStatus.Refresh()
            Me.Cursor = Cursors.WaitCursor
            ' Blocks until new.exe exits, then waits five more seconds; a program that cannot be
            ' started throws and lands in the Catch.
            procID = Shell(Application.StartupPath & "\new.exe", AppWinStyle.NormalFocus, True)
            Wait(5000)

        Catch ex As System.Exception

            lblCheckingStatus.ForeColor = Color.Red
            lblCheckingStatus.Text = "                                                                                                        "
            lblCheckingStatus.Refresh()
            lblCheckingStatus.Text = "An error has occurred."
            lblCheckingStatus.Refresh()
            MessageBox.Show("Cannot store new configuration. Please ensure your response device was connected to your comptuer whilst holding down button 1.", "An Error Has Occurred", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmdYes.Enabled = True
            cmdNo.Enabled = True
            cmdDontKnow.Enabled = True
            cmdUpdateResponseDevice.Enabled = False
            cmdFlashDefault.Enabled = False
            ' new.exe did not run, so the device was not configured
            Me.Cursor = Cursors.Default
            Exit Sub

        End Try

        ' Kill program files
        Try
            Kill("new.exe")
        Catch
        End Try

        ' Kill program files
        Try
            Kill("new.hex")
        Catch
        End Try

        ' Kill program files
        Try
            Kill("default.hex")
        Catch
        End Try

        Me.Cursor = Cursors.Default

        lblCheckingStatus.Text = "                                                                                                        "
        lblCheckingStatus.Refresh()
        lblCheckingStatus.ForeColor = Color.Black
        lblCheckingStatus.Text = "N/A"
        lblCheckingStatus.Refresh()
        MessageBox.Show("Your response device has been configured. Please test the button keystrokes in a plain text editor.", "Configuration Status", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ' End terminates the process after the success message, so the form never returns to the
        ' configuration state.
        Application.DoEvents()
        End
    End Sub

    ''' <summary>
    ''' Parses an existing check.hex from the current directory the same way as cmdYes_Click,
    ''' without running check.exe, the length check or the model comparison, then beeps. Each line
    ''' is cut with Length − 2, so every non-empty line must have at least 11 characters. When the
    ''' marker is absent, InStr gives 0 and the model and version are read from characters 6 to 25
    ''' instead.
    ''' </summary>
    Private Sub cmdLoadExportedHex_Click(sender As Object, e As EventArgs) Handles cmdLoadExportedHex.Click

        Dim reader As New StreamReader("check.hex")

        Dim strData As String = ""

        strDeviceModel = ""
        strDeviceVersion = ""
        strCheckHexFile = ""

        ' Read 1st line of file
        strData = reader.ReadLine()

        strData = Mid(strData, 10, strData.Length())
        strData = Mid(strData, 1, strData.Length() - 2)
        strCheckHexFile = strData

        ' Read until end of file
        Do Until strData Is Nothing

            ' Read next line from file
            strData = reader.ReadLine()

            If strData <> Nothing Then

                strData = Mid(strData, 10, strData.Length())
                strData = Mid(strData, 1, strData.Length() - 2)
                strCheckHexFile = strCheckHexFile + strData
            End If
        Loop

        ' Close file
        reader.Close()
        reader.Dispose()


        rtfNewHexFile.Text = strCheckHexFile

        Dim lngStartofData As Long
        lngStartofData = 0

        lngStartofData = InStr(strCheckHexFile, "2A2A2A", CompareMethod.Binary)

        ' Load Model and Version
        Dim strBData As String
        Dim strData1 As String
        Dim intData2 As Integer

        strBData = Mid(strCheckHexFile, lngStartofData + 6, 20)
        strData1 = Mid(strCheckHexFile, lngStartofData + 26, 6)


        intData2 = Val("&H" + Mid(strBData, 1, 2))
        strDeviceModel = strDeviceModel + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 3, 2))
        strDeviceModel = strDeviceModel + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 5, 2))
        strDeviceModel = strDeviceModel + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 7, 2))
        strDeviceModel = strDeviceModel + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 9, 2))
        strDeviceModel = strDeviceModel + Chr(intData2)

        intData2 = Val("&H" + Mid(strBData, 11, 2))
        strDeviceVersion = strDeviceVersion + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 13, 2))
        strDeviceVersion = strDeviceVersion + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 15, 2))
        strDeviceVersion = strDeviceVersion + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 17, 2))
        strDeviceVersion = strDeviceVersion + Chr(intData2)
        intData2 = Val("&H" + Mid(strBData, 19, 2))
        strDeviceVersion = strDeviceVersion + Chr(intData2)

        Beep()

    End Sub

    Private Sub cmdRunCheck_Click(sender As Object, e As EventArgs) Handles cmdRunCheck.Click

    End Sub

    ''' <summary>
    ''' Restores the device with the embedded default.exe, writing default.hex beside it, without
    ''' loading or editing any hex text; the combo box choices play no part. Success deletes both
    ''' files and ends the program; a start failure re-enables the choice buttons and keeps both
    ''' flash buttons off.
    ''' </summary>
    Private Sub cmdFlashDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFlashDefault.Click

        cboButton1.Enabled = False
        cboButton2.Enabled = False
        cboButton3.Enabled = False
        cboButton4.Enabled = False
        cboButton5.Enabled = False
        cboButton6.Enabled = False
        cboButton7.Enabled = False
        cboButton8.Enabled = False
        cboVoiceKey.Enabled = False
        cmdFlashDefault.Enabled = False
        cmdUpdateResponseDevice.Enabled = False
        cboButton1.Refresh()
        cboButton2.Refresh()
        cboButton3.Refresh()
        cboButton4.Refresh()
        cboButton5.Refresh()
        cboButton6.Refresh()
        cboButton7.Refresh()
        cboButton8.Refresh()
        cmdFlashDefault.Refresh()
        cmdUpdateResponseDevice.Refresh()
        Me.Refresh()
        cmdTempFocus.Select()
        Application.DoEvents()

        ' Write programming files to disk
        Dim filename As String = Path.Combine(Application.StartupPath, "default.exe")
        Dim bytDefaultExe As Byte() = My.Resources.defaultexe
        Dim FS As New FileStream(filename, FileMode.OpenOrCreate)
        Dim BW As New BinaryWriter(FS)
        BW.Write(bytDefaultExe)
        BW.Close()
        FS.Close()

        Dim filename2 As String = Path.Combine(Application.StartupPath, "default.hex")
        Dim bytDefaultHex As Byte() = My.Resources.defaulthex
        Dim FS2 As New FileStream(filename2, FileMode.OpenOrCreate)
        Dim BW2 As New BinaryWriter(FS2)
        BW2.Write(bytDefaultHex)
        BW2.Close()
        FS2.Close()

        Try

            lblCheckingStatus.Text = "                                                                                                        "
            lblCheckingStatus.Refresh()
            lblCheckingStatus.ForeColor = Color.Green
            lblCheckingStatus.Text = "Restoring to default. Please wait..."
            lblCheckingStatus.Refresh()
            Me.Cursor = Cursors.WaitCursor

            ' Blocks until default.exe exits, then waits five more seconds before the files are
            ' deleted.
            procID = Shell(Application.StartupPath & "\default.exe", AppWinStyle.NormalFocus, True)

            Wait(5000)

        Catch ex As System.Exception

            lblCheckingStatus.ForeColor = Color.Red
            lblCheckingStatus.Text = "                                                                                                        "
            lblCheckingStatus.Refresh()
            lblCheckingStatus.Text = "An erorr has occurred."
            lblCheckingStatus.Refresh()
            MessageBox.Show("Cannot restore to default settings. Please ensure your response device was connected to your comptuer whilst holding down button 1.", "An Error Has Occurred", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmdYes.Enabled = True
            cmdNo.Enabled = True
            cmdDontKnow.Enabled = True
            cmdUpdateResponseDevice.Enabled = False
            cmdFlashDefault.Enabled = False
            ' default.exe did not run, so the device was not configured
            Me.Cursor = Cursors.Default
            Exit Sub

        End Try

        ' Kill program files
        Try
            Kill("default.exe")
        Catch
        End Try

        Try
            Kill("default.hex")
        Catch
        End Try

        Me.Cursor = Cursors.Default

        lblCheckingStatus.Text = "                                                                                                        "
        lblCheckingStatus.Refresh()
        lblCheckingStatus.ForeColor = Color.Black
        lblCheckingStatus.Text = "N/A"
        lblCheckingStatus.Refresh()
        MessageBox.Show("Your response device has been configured. Please test the button keystrokes in a plain text editor.", "Configuration Status", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Application.DoEvents()
        End
    End Sub

End Class
