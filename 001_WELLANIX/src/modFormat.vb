' Converts operator-entered text to and from packed integers, and turns packed times into TwinCAT
' time literals ("T#12m30s") or "hh:mm:ss" time-span strings and back. Times are packed as decimal
' digits: minutes followed by exactly two digits of seconds (1230 is 12 min 30 s), or seconds
' followed by one digit of tenths (125 is 12.5 s). F_InputValid checks text for an E_InputTypes
' value before Format_For_Storage packs it, since most packing goes through CShort and throws or
' returns 0 above 32767. Format_For_Display reverses the packing. No function keeps state; F_PADL
' and F_PADR are the only shared helpers.
Option Compare Text
Module modFormat
    ''' <summary>
    ''' Picks the parse, pack and display rule in the functions below. IT_Temp, IT_Vol and
    ''' IT_Numeric have no branch of their own in Format_For_Storage or Format_For_Display and take
    ''' the plain whole-number path there. IT_ms_as_whole_sec is typed as seconds and stored as
    ''' milliseconds.
    ''' </summary>
    Public Enum E_InputTypes
        IT_Time '                     Format XX:XX
        IT_Temp '                     Format XXX
        IT_Level '                     Format XXX.X
        IT_Vol '                     Format XXXX.XX
        IT_Numeric '                     Format 0 - 9999
        IT_10ths '                     Format xxx.x
        IT_100ths '                     Format xxxx.xx
        IT_ms_as_whole_sec
    End Enum
    ''' <summary>
    ''' Adds sChar to the front once for each position below nLen: F_PADL("7", 2, "0") gives "07".
    ''' Input already nLen long or longer comes back unchanged. Called with nLen 1, it only turns an
    ''' empty string into "0", which lets CShort accept an empty field.
    ''' </summary>
    Public Function F_PADL(ByRef sInput As String, ByRef nLen As Short, ByRef sChar As String) As String
        Dim i As Object
        F_PADL = sInput
        For i = Len(sInput) + 1 To nLen
            F_PADL = sChar & F_PADL
        Next
    End Function
    ''' <summary>
    ''' Mirror of F_PADL that pads on the right. It fills missing fraction digits, so "5" padded to
    ''' 2 becomes "50", meaning half a unit.
    ''' </summary>
    Public Function F_PADR(ByRef sInput As String, ByRef nLen As Short, ByRef sChar As String) As String
        'UPGRADE_WARNING: Couldn't resolve default property of object i. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim i As Object
        F_PADR = sInput
        For i = Len(sInput) + 1 To nLen
            F_PADR = F_PADR & sChar
        Next
    End Function
    ''' <summary>
    ''' Reads nInput as seconds followed by one tenths digit and builds a TwinCAT literal with zero
    ''' parts left out: 125 gives "T#12s500ms", 5 gives "T#500ms", 120 gives "T#12s" and 0 gives
    ''' "T#0s".
    ''' </summary>
    Public Function Shrt10thsToTwinCAT_Time(ByRef nInput As Short) As String
        Dim sTime As String
        Dim nSecs As Short
        Dim n10ths As Byte
        sTime = Trim(CStr(nInput))
        ' The last decimal digit is the tenths. The string is converted to Byte implicitly.
        n10ths = Right(sTime, 1)
        If Len(sTime) > 1 Then
            nSecs = Left(sTime, Len(sTime) - 1)
        Else
            nSecs = 0
        End If
        If n10ths = 0 And nSecs = 0 Then
            Shrt10thsToTwinCAT_Time = "T#0s"
        Else
            Shrt10thsToTwinCAT_Time = "T#"
            If nSecs > 0 Then Shrt10thsToTwinCAT_Time = Shrt10thsToTwinCAT_Time + CStr(nSecs) + "s"
            ' One tenth is 100 ms, so the digit is followed by "00ms".
            If n10ths > 0 Then Shrt10thsToTwinCAT_Time = Shrt10thsToTwinCAT_Time + CStr(n10ths) + "00ms"
        End If
    End Function
    ''' <summary>
    ''' Splits packed minutes and seconds into a TwinCAT literal: 1230 gives "T#12m30s" and 45 gives
    ''' "T#45s". A seconds field of 60 to 99 carries one minute, so 90 gives "T#1m30s". Two digits
    ''' never exceed 99, so a single carry is enough.
    ''' </summary>
    Public Function ShrtToTwinCAT_Time(ByRef intInput As Short) As String
        Dim sTime As String
        Dim intSeconds As Short
        Dim intMins As Short
        sTime = Trim(CStr(intInput))
        ' With fewer than three digits there is no minutes part, and the whole number is seconds.
        If Len(sTime) < 3 Then
            intMins = 0
            intSeconds = sTime
        Else
            intMins = Mid(sTime, 1, Len(sTime) - 2)
            intSeconds = Mid(sTime, Len(sTime) - 1, 2)
        End If
        If intSeconds > 59 Then
            intMins = intMins + 1
            intSeconds = intSeconds - 60
        End If
        sTime = "T#"
        If intMins = 0 And intSeconds = 0 Then
            sTime = sTime & "0s"
        Else
            If intMins > 0 Then sTime = sTime & intMins & "m"
            If intSeconds > 0 Then sTime = sTime & intSeconds & "s"
        End If
        ShrtToTwinCAT_Time = sTime
    End Function
    ''' <summary>
    ''' Same split and carry as ShrtToTwinCAT_Time, but the result is "hh:mm:ss". For example, 130
    ''' gives "00:01:30". Every field is padded to two digits.
    ''' </summary>
    Public Function ShrtToTwinCAT_TimeSpan(ByRef intInput As Short) As String
        Dim sTime As String
        Dim intSeconds As Short
        Dim intMins As Short
        sTime = Trim(CStr(intInput))
        If Len(sTime) < 3 Then
            intMins = 0
            intSeconds = sTime
        Else
            intMins = Mid(sTime, 1, Len(sTime) - 2)
            intSeconds = Mid(sTime, Len(sTime) - 1, 2)
        End If
        If intSeconds > 59 Then
            intMins = intMins + 1
            intSeconds = intSeconds - 60
        End If
        If intMins = 0 And intSeconds = 0 Then
            ShrtToTwinCAT_TimeSpan = "00:00:00"
        Else
            If intMins > 0 Then
                ' Minutes of 60 or more carry into hours: 6530 gives "01:05:30".
                ShrtToTwinCAT_TimeSpan = CStr(intMins \ 60).PadLeft(2, "0") & ":" & CStr(intMins Mod 60).PadLeft(2, "0") & ":"
            Else
                ShrtToTwinCAT_TimeSpan = "00:00:"
            End If
            If intSeconds > 0 Then
                ShrtToTwinCAT_TimeSpan = ShrtToTwinCAT_TimeSpan & CStr(intSeconds).PadLeft(2, "0")
            Else
                ShrtToTwinCAT_TimeSpan = ShrtToTwinCAT_TimeSpan & "00"
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads nInput as seconds plus a tenths digit and writes "00:mm:ss.fffffff": 125 gives
    ''' "00:00:12.5000000" and 5 gives "00:00:00.5000000". The hours field is fixed at "00" because
    ''' the largest Short, 32767, is only 3276.7 s, about 54 minutes.
    ''' </summary>
    Public Function Shrt10thsToTwinCAT_TimeSpan(ByRef nInput As Short) As String
        Dim sTime As String
        Dim nSecs As Short
        Dim n10ths As Byte
        sTime = Trim(CStr(nInput))
        n10ths = Right(sTime, 1)
        If Len(sTime) > 1 Then
            nSecs = Left(sTime, Len(sTime) - 1)
        Else
            nSecs = 0
        End If
        If n10ths = 0 And nSecs = 0 Then
            Shrt10thsToTwinCAT_TimeSpan = "00:00:00"
        Else
            ' Seconds of 60 or more carry into minutes: 600 gives "00:01:00.0000000".
            Shrt10thsToTwinCAT_TimeSpan = "00:" & CStr(nSecs \ 60).PadLeft(2, "0") & ":"
            If nSecs > 0 Then
                Shrt10thsToTwinCAT_TimeSpan = Shrt10thsToTwinCAT_TimeSpan & CStr(nSecs Mod 60).PadLeft(2, "0") & "."
            Else
                Shrt10thsToTwinCAT_TimeSpan = Shrt10thsToTwinCAT_TimeSpan & "00."
            End If
            ' The tenths digit is followed by six zeros, which makes seven fraction digits.
            Shrt10thsToTwinCAT_TimeSpan = Shrt10thsToTwinCAT_TimeSpan & CStr(n10ths) & "000000"
        End If
    End Function
    ''' <summary>
    ''' Reads a TwinCAT literal back into packed minutes and seconds. Each digit is added to a
    ''' buffer, and each "m" moves the buffer into the minutes. Every other character, including
    ''' "T", "#" and "s", is skipped. For example, "T#12m30s" gives minutes "12" and seconds "30",
    ''' so the result is 1230.
    ''' </summary>
    Public Function TwinCAT_TimeToMinSecShrt(ByRef strInput As String) As Short
        Dim strSecs, strMins As String
        Dim ch As Byte
        strMins = "" : strSecs = ""
        For ch = 1 To Len(strInput)
            If IsNumeric(Mid(strInput, ch, 1)) Then
                strSecs = strSecs & Mid(strInput, ch, 1)
            Else
                Select Case Mid(strInput, ch, 1).ToLower
                    Case "m"
                        strMins = strSecs
                        strSecs = ""
                End Select
            End If
        Next
        ' Only the first two remaining digits are seconds, padded to two places so that they
        ' follow the minutes: "T#5s" gives "" & "05", which is 5. An empty input gives "00", which
        ' is 0.
        strMins = strMins & Left(strSecs, 2).PadLeft(2, "0")
        TwinCAT_TimeToMinSecShrt = CShort(strMins)
    End Function
    ''' <summary>
    ''' Reads a TwinCAT literal into packed seconds and tenths. Digits before "s" become the
    ''' seconds. The scan stops at the first "m", which ends the digits of "ms", and only the first
    ''' of those digits is kept as tenths. For example, "T#12s500ms" gives "12" &amp; "5", which is
    ''' 125, and "T#500ms" gives 5.
    ''' </summary>
    Public Function TwinCAT_TimeToSec10thShrt(ByRef strInput As String) As Short
        Dim strSecs, s10ths As String
        Dim ch As Byte
        s10ths = "" : strSecs = ""
        For ch = 1 To Len(strInput)
            If IsNumeric(Mid(strInput, ch, 1)) Then
                strSecs = strSecs & Mid(strInput, ch, 1)
            Else
                Select Case Mid(strInput, ch, 1).ToLower
                    Case "s"
                        s10ths = strSecs
                        strSecs = ""
                    Case "m"
                        Exit For
                End Select
            End If
        Next
        ' When no fraction digits follow, the tenths digit is "0": "T#12s" gives 120.
        s10ths = s10ths & Left(strSecs, 1).PadLeft(1, "0")
        TwinCAT_TimeToSec10thShrt = CShort(s10ths)
    End Function
    ''' <summary>
    ''' Parses "h:m:s" from right to left, so that fields are counted from the seconds end. At the
    ''' first colon, sWrk goes to bySecs. At the second colon it goes to byMinSecs. The digits left
    ''' over at the far left go to nMins. Then everything is packed as minutes and two seconds
    ''' digits. For example, "01:05:30" gives 60+5 minutes and 30 seconds, which is 6530, the
    ''' inverse of ShrtToTwinCAT_TimeSpan. A third colon returns 0.
    ''' </summary>
    Public Function TwinCAT_TimeSpanToMinSecShrt(ByRef strInput As String) As Short
        Dim sWrk As String
        Dim nColons As Byte
        Dim nMins As Byte
        Dim byMinSecs As UInt16
        Dim bySecs As Byte
        sWrk = ""
        nColons = 0 : nMins = 0 : byMinSecs = 0 : bySecs = 0
        Try
            'compensate for error if user adds 00 without adding the : to make it 00:00
            For i As SByte = Len(strInput) To 1 Step -1
                If IsNumeric(Mid(strInput, i, 1)) Then
                    sWrk = Mid(strInput, i, 1) & sWrk
                Else
                    Select Case Mid(strInput, i, 1).ToLower
                        ' A point clears the buffer, so fraction digits are dropped:
                        ' "00:01:30.5000000" is read as 130.
                        Case "."
                        Case ":"
                            nColons += 1
                            Select Case nColons
                                Case 1
                                    bySecs = CShort(sWrk)
                                Case 2
                                    byMinSecs = CShort(sWrk)
                                Case Else
                                    Return 0
                            End Select
                    End Select
                    sWrk = ""
                End If
            Next
            ' With fewer than two colons, the leftover digits are minutes: "05:30" gives 530, and
            ' "90" alone gives 9000.
            If nColons < 2 Then
                byMinSecs = CShort(sWrk)
            Else
                nMins = CShort(sWrk)
            End If
            ' From 6 upward the leftmost field times 60 is already over 327, so the result goes
            ' straight to the cap of 327 minutes and 59 seconds. Packed, that is 32759, which fits
            ' a Short.
            If nMins < 6 Then
                byMinSecs = byMinSecs + (60 * nMins)
                ' Seconds over 59 carry whole minutes: "00:01:90" gives 2 minutes and 30 seconds,
                ' which is 230.
                If bySecs > 59 Then
                    byMinSecs = byMinSecs + Math.Floor(bySecs / 60)
                    If byMinSecs > 327 Then
                        byMinSecs = 327
                        bySecs = 59
                    Else
                        bySecs = bySecs Mod 60
                    End If
                End If
                If byMinSecs > 327 Then byMinSecs = 327 : bySecs = 59
            Else
                byMinSecs = 327 : bySecs = 59
            End If
            ' Str puts a leading space before a positive number, which Trim removes. The seconds
            ' are padded to two digits so that the packed form stays mmss.
            Return CShort(Trim(Str(byMinSecs)) & Trim(Str(bySecs)).PadLeft(2, "0"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Parses "h:m:s.f" from right to left into packed seconds plus one tenths digit. The point
    ''' keeps the first fraction digit, the first colon gives seconds and the second gives minutes.
    ''' The leftover leftmost digits are hours if there were two colons, and minutes otherwise. For
    ''' example, "00:01:12.5000000" gives 12+60 seconds and 5 tenths, which is 725.
    ''' </summary>
    Public Function TwinCAT_TimeSpanToSec10thShrt(ByRef strInput As String) As Short
        Dim byteHours As Byte
        Dim i As SByte
        Dim sWrk As String
        Dim nColons As Byte
        Dim nMins As UInt16
        Dim nSecs As UInt16
        Dim n1Sec As Byte
        sWrk = ""
        nColons = 0 : nMins = 0 : nSecs = 0 : n1Sec = 0
        Try
            'compensate for error if user adds 00 without adding the : to make it 00:00
            For i = Len(strInput) To 1 Step -1
                If IsNumeric(Mid(strInput, i, 1)) Then
                    sWrk = Mid(strInput, i, 1) & sWrk
                Else
                    Select Case Mid(strInput, i, 1).ToLower
                        Case "."
                            ' Only the first digit after the point counts, because tenths are the
                            ' only resolution stored.
                            n1Sec = Left(sWrk, 1)
                        Case ":"
                            nColons += 1
                            Select Case nColons
                                Case 1
                                    nSecs = CShort(sWrk)
                                Case 2
                                    nMins = CShort(sWrk)
                                Case Else
                                    Return 0
                            End Select
                    End Select
                    sWrk = ""
                End If
            Next
            ' With no colon, the lone number is read as minutes: "12.5" gives 720 seconds and 5
            ' tenths, which is 7205.
            If nColons < 2 Then
                nMins = CShort(sWrk)
            Else
                byteHours = CShort(sWrk)
            End If
            ' Any hour exceeds the cap, so the result becomes 3276.7 s. Packed, that is 32767, the
            ' largest Short.
            If byteHours > 0 Then
                nSecs = 3276
                n1Sec = 7
            Else
                If nMins > 0 Then
                    nSecs = nSecs + (nMins * 60)
                End If
                ' At exactly 3276 s, tenths above 7 would push the packed value past 32767, so
                ' they are cut to 7.
                If nSecs = 3276 Then
                    nSecs = 3276
                    If n1Sec > 7 Then n1Sec = 7
                ElseIf nSecs > 3276 Then
                    nSecs = 3276
                    n1Sec = 7
                End If
            End If
            ' Seconds and the single tenths digit are joined as digits: 72 and 5 give "725".
            Return CShort(Trim(Str(nSecs)).PadLeft(2, "0") & Trim(Str(n1Sec)).PadLeft(1, "0"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Packs validated text into an integer according to eInputType. IT_Time and IT_Level let
    ''' conversion errors escape to the caller. The other branches swallow them and return the
    ''' default of 0.
    ''' </summary>
    Public Function Format_For_Storage(ByRef strInput As String, ByRef eInputType As E_InputTypes) As UInt32
        Dim decPoint As Byte
        Dim wrkCross As Short
        Dim wrkShort1, wrkShort2 As Short
        Dim wrkStr As String
        wrkStr = Trim(strInput)
        decPoint = InStr(wrkStr, ".")
        Select Case eInputType
            ' Time may be typed as "m:ss" or as bare digits. Only two digits after the colon are
            ' read, and an empty side counts as 0. For example, "12:30" gives 1230, ":45" gives 45
            ' and "12:" gives 1200.
            Case E_InputTypes.IT_Time
                wrkCross = InStr(wrkStr, ":")
                If wrkCross = 1 Then
                    wrkShort1 = 0
                    wrkShort2 = F_PADL(Mid(wrkStr, wrkCross + 1, 2), 1, "0")
                ElseIf wrkCross > 1 Then
                    wrkShort1 = F_PADL(Mid(wrkStr, 1, wrkCross - 1), 1, "0")
                    wrkShort2 = F_PADL(Mid(wrkStr, wrkCross + 1, 2), 1, "0")
                Else
                    ' Without a colon, the last two digits are seconds and the rest are minutes.
                    ' "1230" gives 12 and 30, and "90" gives 0 and 90.
                    If Len(wrkStr) < 3 Then
                        wrkShort1 = 0
                        wrkShort2 = CShort(wrkStr)
                    Else
                        wrkShort1 = F_PADL(Mid(wrkStr, 1, Len(wrkStr) - 2), 1, "0")
                        wrkShort2 = F_PADL(Mid(wrkStr, Len(wrkStr) - 1, Len(wrkStr)), 1, "0")
                    End If
                End If
                ' Seconds are fully carried into minutes, so "1:90" is stored as 230 and "90" as
                ' 130.
                wrkShort1 = wrkShort1 + (wrkShort2 \ 60)
                wrkShort2 = wrkShort2 Mod 60
                Format_For_Storage = CShort(CStr(wrkShort1) & F_PADL(CStr(wrkShort2), 2, "0"))

            Case E_InputTypes.IT_Level
                decPoint = InStr(wrkStr, ".")
                If decPoint > 0 Then
                    ' Only one digit after the point is kept, and a missing one is 0: "12.34" gives
                    ' 123 and "12." gives 120.
                    Format_For_Storage = CShort(Mid(wrkStr, 1, decPoint - 1) & F_PADR(Mid(wrkStr, decPoint + 1, 1), 1, "0"))
                Else
                    ' A whole number gets a tenths digit of 0: "12" gives 120.
                    Format_For_Storage = CShort(wrkStr & CStr(0))
                End If

            ' Same packing as IT_Level: "3.5" gives 35 and "3" gives 30. A value too big for a
            ' Short returns 0 instead of throwing.
            Case E_InputTypes.IT_10ths
                If decPoint > 0 Then
                    Try
                        Format_For_Storage = CShort(Mid(wrkStr, 1, decPoint - 1) & F_PADR(Mid(wrkStr, decPoint + 1, 1), 1, "0"))
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        Format_For_Storage = CShort(wrkStr & "0")
                    Catch ex As Exception
                    End Try
                End If

            Case E_InputTypes.IT_100ths
                If decPoint > 0 Then
                    Try
                        ' Keeps two fraction digits and pads a short fraction: "3.5" gives 350 and
                        ' "3.456" gives 345.
                        Format_For_Storage = CShort(Mid(wrkStr, 1, decPoint - 1) & F_PADR(Mid(wrkStr, decPoint + 1, 2), 2, "0"))
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        Format_For_Storage = CShort(wrkStr & "00")
                    Catch ex As Exception
                    End Try
                End If

            ' The fraction is dropped before the value is scaled to milliseconds: "2.7" gives 2000
            ' and "5" gives 5000.
            Case E_InputTypes.IT_ms_as_whole_sec
                If decPoint > 0 Then
                    Try
                        Format_For_Storage = CUInt(Mid(wrkStr, 1, decPoint - 1) & "000")
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        Format_For_Storage = CUInt(wrkStr & "000")
                    Catch ex As Exception
                    End Try
                End If

            ' IT_Temp, IT_Vol and IT_Numeric are converted whole with CUInt.
            Case Else
                Try
                    Format_For_Storage = CUInt(wrkStr)
                Catch ex As Exception
                End Try
        End Select
    End Function
    ''' <summary>
    ''' Turns a packed value back into display text, the reverse of Format_For_Storage.
    ''' </summary>
    Public Function Format_For_Display(ByVal nInput As UInt32, ByVal eInputType As E_InputTypes) As String
        Dim wrkStr As String

        Select Case eInputType
            Case E_InputTypes.IT_10ths
                ' Padding to two digits keeps a digit before the point: 5 gives "0.5" and 125
                ' gives "12.5".
                wrkStr = F_PADL(Trim(CStr(nInput)), 2, "0")
                Format_For_Display = Mid(wrkStr, 1, Len(wrkStr) - 1) & "." & Mid(wrkStr, Len(wrkStr), 1)

            Case E_InputTypes.IT_100ths
                ' Padding to three digits keeps a digit before the point: 7 gives "0.07" and 350
                ' gives "3.50".
                wrkStr = F_PADL(Trim(CStr(nInput)), 3, "0")
                Format_For_Display = Mid(wrkStr, 1, Len(wrkStr) - 2) & "." & Mid(wrkStr, Len(wrkStr) - 1, 2)

            Case E_InputTypes.IT_Level
                wrkStr = F_PADL(Trim(CStr(nInput)), 2, "0")
                Format_For_Display = Mid(wrkStr, 1, Len(wrkStr) - 1) & "." & Mid(wrkStr, Len(wrkStr), 1)

            Case E_InputTypes.IT_Time
                ' Splits the value into minutes and two seconds digits, with one carry for seconds
                ' of 60 to 99. For example, 1230 gives "12:30", 45 gives "00:45" and 90 gives
                ' "01:30". Minutes are padded to at least two digits, so 12345 gives "123:45".
                wrkStr = Trim(CStr(nInput))
                Dim wrkShort1, wrkShort2 As Short
                If Len(wrkStr) < 3 Then
                    wrkShort1 = 0
                    wrkShort2 = CShort(wrkStr)
                Else
                    wrkShort1 = CShort(Mid(wrkStr, 1, Len(wrkStr) - 2))
                    wrkShort2 = CShort(Mid(wrkStr, Len(wrkStr) - 1, 2))
                End If
                If wrkShort2 > 59 Then
                    wrkShort1 = wrkShort1 + 1
                    wrkShort2 = wrkShort2 - 60
                End If
                Format_For_Display = F_PADL(CStr(wrkShort1), 2, "0") & ":" & F_PADL(CStr(wrkShort2), 2, "0")

            Case E_InputTypes.IT_ms_as_whole_sec
                ' Milliseconds are divided into seconds, and the Double is turned into a string
                ' implicitly: 2500 gives "2.5".
                Format_For_Display = nInput / 1000

            Case Else
                Format_For_Display = Trim(CStr(nInput))
        End Select
    End Function
    ''' <summary>
    ''' Scans the text one character at a time. The result is True only if the text has at least one
    ''' numeric character and every other character is allowed for the type. Empty text leaves the
    ''' default of False. Types with an upper bound also check it after the scan.
    ''' </summary>
    Public Function F_InputValid(ByRef eInputType As E_InputTypes, ByRef strInput As String) As Boolean
        Dim i As Byte
        Select Case eInputType
            Case E_InputTypes.IT_Time
                For i = 1 To Len(strInput)
                    If IsNumeric(Mid(strInput, i, 1)) Then
                        F_InputValid = True
                    Else
                        ' A colon is allowed only where at most two characters follow it, which
                        ' matches the two seconds digits that Format_For_Storage reads.
                        If Not (Mid(strInput, i, 1) = ":" And (Len(strInput) - i) <= 2) Then
                            F_InputValid = False
                            Exit For
                        End If
                    End If
                Next
            Case E_InputTypes.IT_Temp
                ' Temperatures and plain numbers accept numeric characters only. There is no point
                ' and no range check.
                For i = 1 To Len(strInput)
                    If IsNumeric(Mid(strInput, i, 1)) Then
                        F_InputValid = True
                    Else
                        F_InputValid = False
                        Exit For
                    End If
                Next
            Case E_InputTypes.IT_Level
                For i = 1 To Len(strInput)
                    If IsNumeric(Mid(strInput, i, 1)) Then
                        F_InputValid = True
                    Else
                        ' A point may have at most one digit after it. No minus sign: the value is
                        ' stored unsigned.
                        If Not (Mid(strInput, i, 1) = "." And (Len(strInput) - i) <= 1) Then
                            F_InputValid = False
                            Exit For
                        End If
                    End If
                Next
                ' Format_For_Storage converts through a Short, so 3276.7 is the largest level.
                If Val(strInput) > 3276.7 Then F_InputValid = False
            Case E_InputTypes.IT_Vol
                For i = 1 To Len(strInput)
                    If IsNumeric(Mid(strInput, i, 1)) Then
                        F_InputValid = True
                    Else
                        ' A point in a volume may have at most one digit after it. No range is
                        ' checked here.
                        If Not (Mid(strInput, i, 1) = "." And (Len(strInput) - i) <= 1) Then
                            F_InputValid = False
                            Exit For
                        End If
                    End If
                Next
            Case E_InputTypes.IT_Numeric
                For i = 1 To Len(strInput)
                    If IsNumeric(Mid(strInput, i, 1)) Then
                        F_InputValid = True
                    Else
                        F_InputValid = False
                        Exit For
                    End If
                Next
            Case E_InputTypes.IT_10ths
                For i = 1 To Len(strInput)
                    If IsNumeric(Mid(strInput, i, 1)) Then
                        F_InputValid = True
                    Else
                        ' Same point rule as IT_Level. The limit of 3276.7 keeps the packed tenths
                        ' within a Short.
                        If Not (Mid(strInput, i, 1) = "." And (Len(strInput) - i) <= 1) Then
                            F_InputValid = False
                            Exit For
                        End If
                    End If
                Next
                If Val(strInput) > 3276.7 Then F_InputValid = False
            Case E_InputTypes.IT_100ths
                For i = 1 To Len(strInput)
                    If IsNumeric(Mid(strInput, i, 1)) Then
                        F_InputValid = True
                    Else
                        ' Two digits are allowed after the point. The limit of 327.67 packs to at
                        ' most 32767.
                        If Not (Mid(strInput, i, 1) = "." And (Len(strInput) - i) <= 2) Then
                            F_InputValid = False
                            Exit For
                        End If
                    End If
                Next
                If Val(strInput) > 327.67 Then F_InputValid = False
            Case E_InputTypes.IT_ms_as_whole_sec
                ' The whole string is checked at once, unlike the other types. It is stored
                ' unsigned, so a negative number is refused.
                If IsNumeric(strInput) AndAlso CDbl(strInput) >= 0 Then
                    F_InputValid = True
                Else
                    F_InputValid = False
                End If
        End Select
    End Function
    ''' <summary>
    ''' Converts packed minutes and two seconds digits into a total count of tenths of a second.
    ''' Each leading unit counts 600 and each second counts 10, so 1230 gives 12*600 + 30*10, which
    ''' is 7500. Seconds of 60 to 99 carry once, so 90 gives 600+300, which is 900.
    ''' </summary>
    Public Function F_ConvertParamTime_ToSec10ths(ByVal nInput As Short) As UInt16
        Dim sTime As String
        Dim nSecs, n10ths As Short
        sTime = Trim(CStr(nInput))
        If Len(sTime) < 3 Then
            n10ths = 0
            nSecs = CShort(sTime)
        Else
            n10ths = CShort(Mid(sTime, 1, Len(sTime) - 2))
            nSecs = CShort(Mid(sTime, Len(sTime) - 1, 2))
        End If
        If nSecs > 59 Then
            n10ths = n10ths + 1
            nSecs = nSecs - 60
        End If
        F_ConvertParamTime_ToSec10ths = CUShort((n10ths * 600) + (nSecs * 10))
    End Function

End Module
