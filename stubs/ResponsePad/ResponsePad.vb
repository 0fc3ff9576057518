' Stand-in for the USB response pad and its programming tools check.exe, new.exe and default.exe.
' One program, embedded three times; it acts on the name it was started under. The pad's flash
' is the binary file named by the environment variable RESPONSE_PAD, byte n at address n. Unset,
' no pad is connected; a file that does not exist is a blank pad.
Module modResponsePad

    Function Main() As Integer

        Dim strPath As String = Environment.GetCommandLineArgs()(0)
        Dim strName As String = LCase(Mid$(strPath, InStrRev(Replace(strPath, "\", "/"), "/") + 1))
        Dim strPad As String = Environment.GetEnvironmentVariable("RESPONSE_PAD")

        If strName = "check.exe" Then
            ' Read the firmware into check.hex
            WriteCheckHex(strPad)
            Return 0
        End If

        ' new.exe flashes new.hex, default.exe flashes default.hex
        Return FlashHexFile(strPad, Replace(strName, ".exe", ".hex"))
    End Function

    Private Function Hex2(ByVal lngValue As Long) As String
        Return Right$("0" & Hex(lngValue), 2)
    End Function

    ''' <summary>
    ''' Writes the flash as data records of 16 bytes from address 0000, then the end record. No
    ''' pad or a blank pad gives the end record alone.
    ''' </summary>
    Sub WriteCheckHex(ByVal strPad As String)

        Dim bytFlash As Byte() = New Byte() {}
        Dim lngAddress As Long
        Dim lngCount As Long
        Dim lngSum As Long
        Dim i As Long
        Dim strRecord As String

        If strPad <> "" AndAlso File.Exists(strPad) Then
            bytFlash = File.ReadAllBytes(strPad)
        End If

        Dim sw As New StreamWriter("check.hex")
        For lngAddress = 0 To bytFlash.Length - 1 Step 16
            lngCount = Math.Min(16, bytFlash.Length - lngAddress)
            strRecord = ":" & Hex2(lngCount) & Hex2(lngAddress \ 256) & Hex2(lngAddress) & "00"
            lngSum = lngCount + lngAddress \ 256 + lngAddress
            For i = lngAddress To lngAddress + lngCount - 1
                strRecord = strRecord & Hex2(bytFlash(i))
                lngSum = lngSum + bytFlash(i)
            Next
            sw.Write(strRecord & Hex2(256 - (lngSum And 255)) & vbCrLf)
        Next
        sw.Write(":00000001FF" & vbCrLf)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Checks every record of strHexFile, then erases the flash and writes each data record's
    ''' bytes at its address. A gap reads FF. A bad record leaves the pad as it was.
    ''' </summary>
    Function FlashHexFile(ByVal strPad As String, ByVal strHexFile As String) As Integer

        Dim lstRecords As New List(Of Byte())
        Dim bytRecord As Byte()
        Dim lngSum As Long
        Dim lngEnd As Long
        Dim i As Integer

        If strPad = "" Then
            Console.Error.WriteLine("No response pad is connected.")
            Return 1
        End If

        For Each strLine As String In File.ReadAllLines(strHexFile)
            If strLine <> "" Then
                ' Colon, then byte count, address (2 bytes), record type, data and checksum
                ReDim bytRecord(Len(strLine) \ 2 - 1)
                lngSum = 0
                For i = 0 To bytRecord.Length - 1
                    bytRecord(i) = CByte(Val("&H" & Mid$(strLine, 2 * i + 2, 2)))
                    lngSum = lngSum + bytRecord(i)
                Next
                If Left$(strLine, 1) <> ":" Or bytRecord.Length <> bytRecord(0) + 5 Or (lngSum And 255) <> 0 Then
                    Console.Error.WriteLine(strHexFile & ": bad record " & strLine)
                    Return 1
                End If
                If bytRecord(3) = 1 Then Exit For
                lstRecords.Add(bytRecord)
                lngEnd = Math.Max(lngEnd, bytRecord(1) * 256L + bytRecord(2) + bytRecord(0))
            End If
        Next

        Dim bytFlash(CInt(lngEnd) - 1) As Byte
        For i = 0 To bytFlash.Length - 1
            bytFlash(i) = &HFF
        Next
        For Each bytRecord In lstRecords
            Array.Copy(bytRecord, 4, bytFlash, bytRecord(1) * 256 + bytRecord(2), bytRecord(0))
        Next
        File.WriteAllBytes(strPad, bytFlash)
        Return 0
    End Function

End Module
