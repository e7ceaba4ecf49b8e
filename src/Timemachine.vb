Imports System.Net
Imports System.IO

''' <summary>
''' Times the current computer session and a running total of past sessions, and shows both only
''' after a registration check passes. On load, CheckUserNow decodes Public.txt, builds a key from
''' Date.txt and compares the transformed result with Register.txt; only a match sets Begined,
''' starts TimerNow and fills the labels. The session's open and latest stamps are rewritten to
''' InfoFileTwo.txt on a tick count and on close. At the next registered start, that record is
''' either merged into the new session or appended to InfoFileOne.txt, whose records
''' CountDateSumBegin sums into the total. Registering creates the two info files, gathers machine
''' details and exchanges files with an FTP server. Every file routine first resets CurrentDirectory
''' to AppDir so the relative file names resolve to one folder.
''' </summary>
Public NotInheritable Class Timemachine
    ''' <summary>
    ''' Working directory captured at load; each file routine assigns it back to CurrentDirectory
    ''' before using relative names such as InfoFileOne.txt.
    ''' </summary>
    Dim AppDir As String
    Dim OpenTime As String
    ''' <summary>
    ''' Session start as DateString, a space, then TimeString, i.e. "MM-dd-yyyy HH:mm:ss", 19
    ''' characters; that length is the stamp width used to slice InfoFileTwo records, and
    ''' CheckUserNow may replace this value with an earlier start.
    ''' </summary>
    Dim OpenDateTime As String
    Dim LeaveDateTime As String
    Dim ToDayString As String
    ''' <summary>
    ''' Length of OpenDateTime taken at load (19 with the standard formats); CountDateSumBegin uses
    ''' it as the width of each stamp in InfoFileOne.txt.
    ''' </summary>
    Dim DateTimeLong As Integer
    Dim ToDayLong As Integer
    Dim WelcomeText As String = "Computer Start On "
    Dim RegisterText As String = "You have a registed file already"
    ''' <summary>
    ''' Status text that most routines append to and then copy into LabelInfo, so messages
    ''' accumulate rather than replace each other.
    ''' </summary>
    Dim LabelInfoText As String = Nothing
    Dim TheDateSum As String
    Dim TheDateNow As String
    ''' <summary>
    ''' TheTimeSpanSum holds past sessions read from InfoFileOne, TheTimeSpanNow the current
    ''' session, and TheTimeSpanSumNow their sum shown in LabelSum.
    ''' </summary>
    Dim TheTimeSpanSum As TimeSpan
    Dim TheTimeSpanNow As TimeSpan
    Dim TheTimeSpanSumNow As TimeSpan
    ''' <summary>
    ''' Both counters advance by a fixed 5 per tick rather than by measured time, so their
    ''' thresholds count ticks: 180 is 36 ticks and 3600 is 720.
    ''' </summary>
    Dim WriteSeconds As Integer = 0
    Dim WarnSeconds As Integer = 0

    Dim WriteTimeStrOK As Boolean
    Dim WriteTimeOK As Boolean
    ''' <summary>
    ''' Set only when the registration comparison in CheckUserNow matches; FormClosed writes the
    ''' final stamps only when it is True.
    ''' </summary>
    Dim Begined As Boolean
    Dim RegistedOK As Boolean
    Dim MakeUserIDOK As Boolean
    Dim MakeUserInfoOK As Boolean
    Dim UpInfoFileOK As Boolean
    Dim DownInfoFileOK As Boolean
    Dim MakeCheckInfoOK As Boolean
    Dim UserID As String
    Dim UserInfo As String

    Dim NowDateTime As DateTime
    Dim NewDateTime As DateTime
    Dim Day
    Dim RandStringOK As Boolean
    Dim ReadRandOK As Boolean
    ''' <summary>
    ''' Keeps the "registered already" message from being appended more than once by repeated
    ''' clicks.
    ''' </summary>
    Dim RegCount As Integer = 0

    ''' <summary>
    ''' The open stamp must be captured before CheckUserNow, which measures its length, slices files
    ''' by it and may overwrite it; when the check does not pass, only the welcome line and register
    ''' prompts are shown.
    ''' </summary>
    Private Sub Timemachine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        OpenTime = TimeString
        OpenDateTime = DateString & " " & OpenTime
        DateTimeLong = Len(OpenDateTime)
        AppDir = FileIO.FileSystem.CurrentDirectory
        CheckUserNow()
        If Begined = False Then
            BeginFirst()
            LabelInfoText &= "Please Internet Register" & vbNewLine
            LabelInfoText &= "Or Email Register" & vbNewLine
            LabelInfo.Text = LabelInfoText
        End If
    End Sub
    ''' <summary>
    ''' Writes the final open/leave record, reads it back, and writes once more if the second stamp
    ''' does not parse; the result of that second write is not checked.
    ''' </summary>
    Private Sub Timemachine_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Begined = True Then
            WriteTime()
            CheckWriteTime()
            If WriteTimeStrOK = False Then

                WriteTime()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides the form instead of closing it, so the timer keeps running and NotifyIcon1's click
    ''' shows it again.
    ''' </summary>
    Private Sub PicBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBoxClose.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Hover effect: entering an Up image swaps in its Down image, and leaving the Down image swaps
    ''' back; click handlers sit on the Down images because those are the ones visible under the
    ''' cursor.
    ''' </summary>
    Private Sub PicBoxMPUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxMPUp.MouseEnter
        PicBoxMPDown.Visible = True
        PicBoxMPUp.Visible = False
    End Sub

    Private Sub PicBoxMPDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxMPDown.Click

        Try
            ' Any exception from starting the browser is swallowed, so a missing browser simply
            ' does nothing.
            System.Diagnostics.Process.Start("C:\Program Files\Internet Explorer\iexplore.exe", "http://www.timetools.example")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PicBoxMPDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxMPDown.MouseLeave
        PicBoxMPUp.Visible = True
        PicBoxMPDown.Visible = False
    End Sub

    Private Sub PicBoxToolUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxToolUp.MouseEnter
        PicBoxToolDown.Visible = True
        PicBoxToolUp.Visible = False
    End Sub

    Private Sub PicBoxToolDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxToolDown.MouseLeave
        PicBoxToolUp.Visible = True
        PicBoxToolDown.Visible = False
    End Sub
    ''' <summary>
    ''' Closing raises FormClosed, which records the session when registered.
    ''' </summary>
    Private Sub Timemachine_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        Me.Close()
    End Sub
    Private Sub PicBoxLogoMiniUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxLogoMiniUp.MouseEnter
        PicBoxLogoMiniDown.Visible = True
        PicBoxLogoMiniUp.Visible = False
    End Sub

    Private Sub PicBoxLogoMiniDown_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBoxLogoMiniDown.MouseClick

        Registering()
    End Sub

    Private Sub PicBoxLogoMiniDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxLogoMiniDown.MouseLeave
        PicBoxLogoMiniUp.Visible = True
        PicBoxLogoMiniDown.Visible = False
    End Sub

    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click
        Me.Visible = True
    End Sub
    ''' <summary>
    ''' Overwrites InfoFileTwo.txt (append False) with one record: open stamp, space, current stamp,
    ''' newline; with 19-character stamps and a two-character newline the record is 19+1+19+2 = 41
    ''' characters, and that length is kept in ToDayString for CountDateSumBegin.
    ''' </summary>
    Private Sub WriteTime()
        LeaveDateTime = DateString & " " & TimeString
        ToDayString = OpenDateTime & " " & LeaveDateTime & vbNewLine
        Try
            FileIO.FileSystem.CurrentDirectory = AppDir
            FileIO.FileSystem.WriteAllText("InfoFileTwo.txt", ToDayString, False, System.Text.Encoding.ASCII)
            WriteTimeOK = True
        Catch ex As Exception
            WriteTimeOK = False
        End Try
    End Sub
    ''' <summary>
    ''' Reads InfoFileTwo back and tests both stamps with IsDate; the second test overwrites the
    ''' first, so WriteTimeStrOK reflects only the leave stamp. If the read throws, the flag keeps
    ''' its earlier value.
    ''' </summary>
    Private Sub CheckWriteTime()
        Dim str As String = Nothing
        Dim strDateTime As String = Nothing
        Try
            FileIO.FileSystem.CurrentDirectory = AppDir
            str = FileIO.FileSystem.ReadAllText("InfoFileTwo.txt", System.Text.Encoding.ASCII)
        Catch ex As Exception
            Return
        End Try
        strDateTime = Mid(str, 1, OpenDateTime.Length)
        If IsDate(strDateTime) = True Then
            WriteTimeStrOK = True
        Else : WriteTimeStrOK = False
        End If
        ' The leave stamp begins after the open stamp and one space: position 21 for 19-character
        ' stamps.
        strDateTime = Mid(str, OpenDateTime.Length + 2, OpenDateTime.Length)
        If IsDate(strDateTime) = True Then
            WriteTimeStrOK = True
        Else : WriteTimeStrOK = False
        End If
    End Sub
    ''' <summary>
    ''' Order matters: CountDateNow sets TheTimeSpanNow, CountDateSumBegin adds it to the stored
    ''' total, and CountDateSum formats that total.
    ''' </summary>
    Private Sub BeginContent()
        CountDateNow()
        CountDateSumBegin()
        CountDateSum()
        LabelSum.Text = TheDateSum
        LabelUse.Text = TheDateNow
    End Sub
    ''' <summary>
    ''' Replaces the label text with the welcome line but leaves LabelInfoText unchanged, so later
    ''' appends to LabelInfoText will not include it.
    ''' </summary>
    Private Sub BeginFirst()
        LabelInfo.Text = WelcomeText & OpenDateTime & vbNewLine
    End Sub

    ''' <summary>
    ''' Parses InfoFileOne.txt as back-to-back open/leave records, adds each duration to
    ''' TheTimeSpanSum and lists up to five of the newest records in the label.
    ''' </summary>
    Private Sub CountDateSumBegin()
        Dim str As String
        Dim A As Integer
        Dim NewDate As Date
        Dim OldDate As Date
        Dim strNewDate As String
        Dim strOldDate As String
        Dim AddnLength As Integer
        Dim AddnBegin As Integer
        Dim AddnTimespan As TimeSpan
        Dim Num As Integer
        Dim strRecentSessions As String
        Dim strColl As Collection
        Dim i As Integer
        FileIO.FileSystem.CurrentDirectory = AppDir
        ' Reached via BeginContent after CheckUserNow has found InfoFileOne.txt; FileInfo.Length
        ' throws when the file is missing, and an empty file skips parsing and leaves the total
        ' unchanged.
        Dim InfoFileOne As FileInfo = FileIO.FileSystem.GetFileInfo("InfoFileOne.txt")
        If InfoFileOne.Length <> 0 Then

            str = FileIO.FileSystem.ReadAllText(InfoFileOne.FullName)
            AddnLength = str.Length
            AddnBegin = 1
            strColl = New Collection
            ' Record count estimate, which relies on ToDayString having been set by WriteTime
            ' first; for three 41-character records, 123 / 41 gives 3.
            i = AddnLength / ToDayString.Length
            strRecentSessions = Nothing
            Num = 5


            ' Each step advances by two stamps, a space and a newline, so with 19-character stamps
            ' records start at 1, 42 and 83, and the loop ends once the start passes the text
            ' length.
            Do Until AddnLength <= AddnBegin
                strOldDate = Mid(str, AddnBegin, DateTimeLong)
                strNewDate = Mid(str, (DateTimeLong + AddnBegin + 1), DateTimeLong)
                strColl.Add(strOldDate & "  " & strNewDate & vbNewLine)
                ' Implicit string-to-Date conversion with no Try here, so a record that does not
                ' parse throws out of the startup path.
                OldDate = strOldDate
                NewDate = strNewDate
                AddnTimespan = NewDate - OldDate
                TheTimeSpanSum += AddnTimespan
                AddnBegin = AddnBegin + (DateTimeLong * 2 + 1 + vbNewLine.Length)

            Loop
            ' Walks the 1-based collection from its last item backward, taking at most five (Num),
            ' so the newest sessions appear first; the counter i, not A, selects the item.
            For A = i To 1 Step -1

                If Num = 0 Then Exit For
                strRecentSessions += strColl.Item(i)
                i -= 1
                Num -= 1
            Next
            LabelInfoText = WelcomeText & OpenDateTime & vbNewLine
            LabelInfoText &= "Other:" & vbNewLine
            LabelInfoText &= strRecentSessions
            LabelInfo.Text = LabelInfoText

        End If
        ' Combined total is computed here for the first display; TimerNow_Tick recomputes it on
        ' every tick.
        TheTimeSpanSumNow = TheTimeSpanSum + TheTimeSpanNow
    End Sub
    ''' <summary>
    ''' Hours come from TotalHours, so sessions over a day show values like "26:05:09", while
    ''' minutes and seconds use the component properties.
    ''' </summary>
    Private Sub CountDateNow()
        TheTimeSpanNow = Now() - CDate(OpenDateTime)

        TheDateNow = Format(Int(TheTimeSpanNow.TotalHours), "00") & ":" & Format(TheTimeSpanNow.Minutes, "00") & ":" & Format(TheTimeSpanNow.Seconds, "00")
    End Sub
    Private Sub CountDateSum()
        TheDateSum = Format(Int(TheTimeSpanSumNow.TotalHours), "00") & ":" & Format(TheTimeSpanSumNow.Minutes, "00") & ":" & Format(TheTimeSpanSumNow.Seconds, "00")
    End Sub
    ''' <summary>
    ''' Each tick refreshes both labels; after 36 ticks the record is rewritten, and after 720
    ''' WarnScreen is shown; assigning Nothing to the Integer counters resets them to 0.
    ''' </summary>
    Private Sub TimerNow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNow.Tick
        CountDateNow()
        TheTimeSpanSumNow = TheTimeSpanSum + TheTimeSpanNow
        CountDateSum()
        LabelUse.Text = TheDateNow
        LabelSum.Text = TheDateSum
        WriteSeconds += 5
        WarnSeconds += 5
        If WriteSeconds >= 180 Then
            WriteTime()
            WriteSeconds = Nothing
        End If
        If WarnSeconds >= 3600 Then
            WarnScreen.Show()
            WarnSeconds = Nothing
        End If
    End Sub

    Private Function IsInternet() As Boolean

    End Function

    ''' <summary>
    ''' Registration gate: needs InfoFileOne.txt, Date.txt and Register.txt; decodes Public.txt,
    ''' derives a 16-character key from Date.txt, transforms the decoded text with it and compares
    ''' the result with Register.txt. A failed read or conversion returns silently with the form not
    ''' started.
    ''' </summary>
    Private Sub CheckUserNow()
        Dim DateStr As String = Nothing
        Dim RegisterStr As String = Nothing
        Dim DateStringBo As Boolean
        Dim RegistringBo As Boolean
        Dim KeyLength As Integer = 16
        FileIO.FileSystem.CurrentDirectory = AppDir
        ' When Date.txt is missing the flag stays False, which later skips the whole comparison
        ' instead of returning here.
        If FileIO.FileSystem.FileExists("Date.txt") = True Then
            Try
                DateStr = FileIO.FileSystem.ReadAllText("Date.txt")
                DateStringBo = True
            Catch ex As Exception
                DateStringBo = False
                Return


            End Try

        End If

        Dim InfoStr As String = Nothing
        Dim Info As FileInfo = Nothing
        Dim IntstallStr As String = Nothing

        ' Without InfoFileOne.txt nothing is checked; its FileInfo is also used later for its
        ' creation time.
        If FileIO.FileSystem.FileExists("InfoFileOne.txt") = True Then
            InfoStr = GetCreateDTStr()
            Info = FileIO.FileSystem.GetFileInfo("InfoFileOne.txt")
        Else
            Return
        End If

        If FileIO.FileSystem.FileExists("Register.txt") = True Then
            Try
                RegisterStr = FileIO.FileSystem.ReadAllText("Register.txt")
                RegistringBo = True
            Catch ex As Exception
                RegistringBo = False
                Return
            End Try
        End If
        Dim RegDay As Integer = Nothing

        ' Both files must have been read; VB's And evaluates both sides, which is harmless for
        ' Booleans.
        If DateStringBo = True And RegistringBo = True Then
            Dim strUseTime As String = Nothing
            Dim strFullTime As String = Nothing
            Dim strChars As String = Nothing
            Dim InfoNew As FileInfo = Nothing
            Dim time As Date
            Dim time10str As String = Nothing
            Try
                time = Now()
                strFullTime = FileIO.FileSystem.ReadAllText("Public.txt")

                ' Decodes Public.txt by lowering every character code by one, mirroring the +1
                ' shift in CreateUserInfoFile.
                For TimeA As Integer = 1 To strFullTime.Length
                    strChars = ChrW(AscW(Mid(strFullTime, TimeA, 1)) - 1)
                    strUseTime += strChars
                Next
                Dim timeTwo As TimeSpan = time - CDate(Mid(strUseTime, strUseTime.Length - 16 + 1, 10))
                time10str = Mid(strUseTime, strUseTime.Length - 16 + 1, 10)
                If timeTwo.Days > CInt(Mid(strUseTime, strUseTime.Length - 6 + 1, 4)) Then
                    For TimeB As Integer = 1 To strFullTime.Length
                        strChars = ChrW(AscW(Mid(strFullTime, TimeB, 1)))
                        strUseTime += strChars
                    Next
                End If

                ' Days remaining shown in LabelDay, e.g. a limit of 0030 after 12 days gives 18.
                RegDay = CInt(Mid(strUseTime, strUseTime.Length - 6 + 1, 4)) - timeTwo.Days

            Catch ex As Exception
                Return
            End Try

            Dim strSignKey As String

            Dim strValOne As String
            Dim strValThree As Integer
            Dim strValTwo As String
            Dim strValTree As String
            Dim strBeginKey As String
            Dim strLenthOne As Integer
            Dim strInOne As String = Nothing
            Dim strInTwo As String = Nothing
            Dim strChar As String = Nothing
            Dim intBeginKey As Integer
            Dim intTailKey As Integer

            ' Builds a 16-character key from Date.txt: offsets use the two characters at positions
            ' 9–10 of the date field; the average of two character codes is a Double whose text
            ' (65 and 66 give "65.5") is located with InStr. The inner loop keeps only its last
            ' value, the character intBeginKey places after that match (or at intBeginKey when
            ' InStr returns 0).
            For intBeginKey = 1 To KeyLength
                strValOne = Mid(DateStr, intBeginKey + CInt(Mid(time10str, 9, 2)), 1)
                strValTwo = Mid(DateStr, intBeginKey + intBeginKey, 1)
                strValOne = (Asc(strValOne) + Asc(strValTwo)) / 2
                For intTailKey = 1 To intBeginKey
                    strValTwo = Mid(DateStr, InStr(DateStr, strValOne) + intTailKey, 1)
                Next
                strInTwo += strValTwo
            Next

            strInOne = strUseTime
            strSignKey = strInTwo
            Dim strOutStr As String = Nothing
            strLenthOne = strInOne.Length

            Dim strLathTwo As Integer = strSignKey.Length

            ' Transforms each decoded character by the formula chosen by the current key letter
            ' and appends the decimal result with no separator. The key index is incremented
            ' before use, so a 16-character key is read from index 1 to 15 and then 0. A key
            ' character outside A–Z matches no Case and repeats the previous value.
            Dim arrInOne() As Char = strInOne
            Dim arrSignKey() As Char = strSignKey
            Dim sinTail As Integer = Nothing

            For sinBegin As Integer = 0 To strLenthOne - 1

                If sinTail < strLathTwo - 1 Then
                    sinTail += 1
                Else : sinTail = 0
                End If

                Dim IntChar As Integer = Asc(arrInOne(sinBegin))
                Select Case (arrSignKey(sinTail))

                    Case "A"
                        ' Each formula reduces to a linear expression; "A" is 8c+176-5c-105 =
                        ' 3c+71, so 'a' (97) becomes 362.
                        strValThree = ((IntChar + 22) * 8) - ((IntChar + 21) * 5)
                    Case "B"
                        strValThree = ((IntChar + 17) * 6) - ((IntChar + 15) * 2)
                    Case "C"
                        strValThree = (IntChar + 6 + 63) - (IntChar + 4 + 40)
                    Case "D"
                        strValThree = ((IntChar + 11) * 3) - ((IntChar + 8) * 2)
                    Case "E"
                        strValThree = ((IntChar + 16) * 6) - ((IntChar + 13) * 4)
                    Case "F"
                        strValThree = (IntChar * 5) + (IntChar * 7) - ((IntChar * 3) + (IntChar * 6))
                    Case "G"
                        strValThree = ((IntChar + 5) * 9) - ((IntChar + 3) * 6)
                    Case "H"
                        strValThree = ((IntChar + 8) * 6) + (IntChar + 3) - ((IntChar + 4) * 4 + (IntChar + 5))
                    Case "I"
                        strValThree = ((IntChar + 19) * 5) - ((IntChar + 15) * 3)
                    Case "J"
                        strValThree = ((IntChar + 17) * 9) - ((IntChar + 13) * 6)
                    Case "K"
                        strValThree = (IntChar + 9 + 20) - (IntChar + 7 + 6)
                    Case "L"
                        strValThree = ((IntChar + 8) * 6) - ((IntChar + 3) * 4)
                    Case "M"
                        strValThree = ((IntChar + 18) * 7) - ((IntChar + 12) * 6)
                    Case "N"
                        strValThree = (IntChar * 6) + (IntChar * 7) - ((IntChar * 3) + (IntChar * 4))
                    Case "O"
                        strValThree = ((IntChar + 15) * 6) - ((IntChar + 13) * 5)
                    Case "P"
                        strValThree = ((IntChar + 14) * 8) + (IntChar + 17) - ((IntChar + 11) * 6 + (IntChar + 13))
                    Case "Q"
                        strValThree = ((IntChar + 7) * 6) - ((IntChar + 3) * 4)
                    Case "R"
                        strValThree = ((IntChar + 17) * 6) - ((IntChar + 14) * 3)
                    Case "S"
                        strValThree = (IntChar + 8 + 42) - (IntChar + 6 + 8)
                    Case "T"
                        strValThree = ((IntChar + 3) * 7) - ((IntChar + 2) * 6)
                    Case "U"
                        strValThree = ((IntChar + 16) * 6) - ((IntChar + 15) * 4)
                    Case "V"
                        strValThree = (IntChar * 5) + (IntChar * 7) - ((IntChar * 2) + (IntChar * 4))
                    Case "W"
                        strValThree = ((IntChar + 19) * 7) - ((IntChar + 15) * 8)
                    Case "X"
                        strValThree = ((IntChar + 19) * 8) + (IntChar + 14) - ((IntChar + 14) * 6 + (IntChar + 11))
                    Case "Y"
                        strValThree = ((IntChar + 8) * 9) + (IntChar + 15) - ((IntChar + 5) * 7 + (IntChar + 12))
                    Case "Z"
                        strValThree = ((IntChar + 18) * 9) - ((IntChar + 13) * 6)
                End Select

                strOutStr &= strValThree
            Next
            Dim CodeMaxS As Integer = 64
            Dim CodeS(CodeMaxS) As Char
            Dim CLetterS As Char = "A"
            Dim ZLetterS As Char = "Z"
            Dim CodeNumS As Integer = Asc(CLetterS)
            Dim ZCodeNumS As Integer = Asc(ZLetterS)
            Dim PointNumS As Integer = 0
            Dim CodeCS As Integer = 0
            Dim RandSignS As New Random
            Dim stringNumS As String = RandSignS.Next

            Dim intRandS(stringNumS.Length) As Char
            Dim strRandS(1) As Char
            Do Until CodeCS > CodeMaxS - 1
                stringNumS = RandSignS.Next
                intRandS = stringNumS
                For PointNumS = 0 To stringNumS.Length - 2
                    strRandS(0) = intRandS(PointNumS)
                    strRandS(1) = intRandS(PointNumS + 1)
                    If CInt(New String(strRandS)) > (CodeNumS - 1) And CInt(New String(strRandS)) < (ZCodeNumS + 1) And CodeCS <= CodeMaxS Then
                        CodeS(CodeCS) = Chr(CInt(New String(strRandS)))
                        CodeCS += 1
                    End If
                    PointNumS = PointNumS + 2
                Next
                PointNumS = 0
            Loop

            Dim CancelS As Boolean = False
            Dim CancelBo As Boolean = False
            FileIO.FileSystem.CurrentDirectory = AppDir
            ' A non-empty InfoFileTwo.txt means a record from the previous run is waiting to be
            ' merged or archived.
            If FileIO.FileSystem.FileExists("InfoFileTwo.txt") = True Then

                Dim IStandFile As FileInfo = FileIO.FileSystem.GetFileInfo("InfoFileTwo.txt")
                If IStandFile.Length = 0 Then
                    CancelBo = False
                Else
                    CancelBo = True
                End If
                Dim days As String
                Dim daysstr As String
                Dim Timers As DateTime = Info.CreationTime
                daysstr = Timers.Day
                days = daysstr
            Else
                CancelBo = False
            End If
            ' Case-insensitive comparison (CompareMethod.Text); only an exact match starts the
            ' timer and marks the form as begun.
            If StrComp(RegisterStr, strOutStr, CompareMethod.Text) = 0 Then
                NowDateTime = Now()
                TimerNow.Start()
                Dim JavaCancelFile As Boolean = False
                Begined = True

                LabelDay.Text = RegDay

                ' A non-empty history file (or one archived below) selects BeginContent with
                ' totals; otherwise only the welcome line is shown.
                If FileIO.FileSystem.FileExists("InfoFileOne.txt") = True Then

                    Dim InStandFile As FileInfo = FileIO.FileSystem.GetFileInfo("InfoFileOne.txt")
                    If InStandFile.Length = 0 Then
                        CancelS = False
                    Else
                        CancelS = True
                    End If
                    Dim days As String
                    Dim daysstr As String
                    Dim Timers As DateTime = InStandFile.CreationTime
                    daysstr = Timers.Day
                    days = daysstr

                Else
                    CancelS = False
                End If

                RegisterText = "You have been registed "

                ' If the new open stamp is less than the decoded minute limit after the previous
                ' leave stamp, the old open stamp is adopted, so the new session continues the old
                ' one; e.g. a limit of 05 with a 3-minute gap merges. Otherwise the old record is
                ' appended to InfoFileOne.txt as history.
                If CancelBo = True Then
                    Dim DTStr As String
                    Try
                        DTStr = FileIO.FileSystem.ReadAllText("InfoFileTwo.txt", System.Text.Encoding.ASCII)
                        JavaCancelFile = True
                    Catch ex As Exception
                        JavaCancelFile = False
                        Return
                    End Try

                    Dim DateOne As String = Mid(DTStr, 1, OpenDateTime.Length)
                    Dim DateTwo As String = Mid(DTStr, OpenDateTime.Length + 2, OpenDateTime.Length)

                    Dim DiffDate As TimeSpan = CDate(OpenDateTime) - CDate(DateTwo)

                    If DiffDate.TotalMinutes < CDbl(Mid(strUseTime, strUseTime.Length - 2 + 1, 2)) Then
                        JavaCancelFile = True
                        OpenDateTime = DateOne
                        ' Position 12 is just past the "MM-dd-yyyy " date part, so this keeps the
                        ' time of the adopted start.
                        OpenTime = Mid(DateOne, 12, OpenTime.Length)

                    Else
                        FileIO.FileSystem.WriteAllText("InfoFileOne.txt", DTStr, True, System.Text.Encoding.ASCII)
                        CancelS = True

                    End If
                End If
                ' Writing now overwrites InfoFileTwo, so an archived record is not archived again
                ' next start, and it sets ToDayString, which CountDateSumBegin divides by. If
                ' verification fails, the method returns with the timer already running but no
                ' totals shown.
                WriteTime()
                CheckWriteTime()
                If WriteTimeStrOK = False Then
                    WriteTime()
                    Return
                End If
                If CancelS = True Then
                    BeginContent()
                Else
                    BeginFirst()
                End If
            Else
                ' Mismatch: the welcome line plus an error message; timing never starts.
                BeginFirst()
                LabelInfoText &= "Your register file is error" & vbNewLine
                LabelInfo.Text = LabelInfoText
            End If

        End If
    End Sub

    ''' <summary>
    ''' Applies the same key-cycling transform as CheckUserNow, passing each character code and key
    ''' letter to AlgorithmServer; the key index again starts at 1 and wraps to 0.
    ''' </summary>
    Private Function AlgStringServer(ByVal InString As String, ByVal InAlgString As String) As String
        Dim StrAlgString As String = Nothing
        Dim LengthString As Integer = InString.Length
        Dim LengthAlg As Integer = InAlgString.Length
        Dim CharString() As Char = InString
        Dim CharAlg() As Char = InAlgString
        Dim StrAlgBegin As Integer = 0
        Dim AlgInt As Integer
        Dim StrCount As Integer

        For Count As Integer = 0 To LengthString - 1
            If StrAlgBegin < LengthAlg - 1 Then
                StrAlgBegin += 1
            Else : StrAlgBegin = 0
            End If
            AlgInt = AlgorithmServer(Asc(CharString(Count)), CharAlg(StrAlgBegin))
            StrAlgString &= AlgInt
        Next

        Return (StrAlgString)
    End Function

    ''' <summary>
    ''' Letter-selected formulas, each linear in the code: "F" gives 3c, while "C", "K" and "S"
    ''' reduce to the constants 25, 16 and 36, so characters paired with those letters do not affect
    ''' the output. Any other character returns 0.
    ''' </summary>
    Private Function AlgorithmServer(ByVal InInt As Integer, ByVal AlgChar As Char) As Integer
        Dim AlgCount As Integer
        Dim strAlgString As String
        Dim SumChar As String
        Dim strColl As Collection
        Dim i As Integer
        Dim IntChar As Integer = InInt
        Select Case (AlgChar)
            Case "A"
                AlgCount = ((IntChar + 22) * 8) - ((IntChar + 21) * 5)
            Case "B"
                AlgCount = ((IntChar + 17) * 6) - ((IntChar + 15) * 2)
            Case "C"
                AlgCount = (IntChar + 6 + 63) - (IntChar + 4 + 40)
            Case "D"
                AlgCount = ((IntChar + 11) * 3) - ((IntChar + 8) * 2)
            Case "E"
                AlgCount = ((IntChar + 16) * 6) - ((IntChar + 13) * 4)
            Case "F"
                AlgCount = (IntChar * 5) + (IntChar * 7) - ((IntChar * 3) + (IntChar * 6))
            Case "G"
                AlgCount = ((IntChar + 5) * 9) - ((IntChar + 3) * 6)
            Case "H"
                AlgCount = ((IntChar + 8) * 6) + (IntChar + 3) - ((IntChar + 4) * 4 + (IntChar + 5))
            Case "I"
                AlgCount = ((IntChar + 19) * 5) - ((IntChar + 15) * 3)
            Case "J"
                AlgCount = ((IntChar + 17) * 9) - ((IntChar + 13) * 6)
            Case "K"
                AlgCount = (IntChar + 9 + 20) - (IntChar + 7 + 6)
            Case "L"
                AlgCount = ((IntChar + 8) * 6) - ((IntChar + 3) * 4)
            Case "M"
                AlgCount = ((IntChar + 18) * 7) - ((IntChar + 12) * 6)
            Case "N"
                AlgCount = (IntChar * 6) + (IntChar * 7) - ((IntChar * 3) + (IntChar * 4))
            Case "O"
                AlgCount = ((IntChar + 15) * 6) - ((IntChar + 13) * 5)
            Case "P"
                AlgCount = ((IntChar + 14) * 8) + (IntChar + 17) - ((IntChar + 11) * 6 + (IntChar + 13))
            Case "Q"
                AlgCount = ((IntChar + 7) * 6) - ((IntChar + 3) * 4)
            Case "R"
                AlgCount = ((IntChar + 17) * 6) - ((IntChar + 14) * 3)
            Case "S"
                AlgCount = (IntChar + 8 + 42) - (IntChar + 6 + 8)
            Case "T"
                AlgCount = ((IntChar + 3) * 7) - ((IntChar + 2) * 6)
            Case "U"
                AlgCount = ((IntChar + 16) * 6) - ((IntChar + 15) * 4)
            Case "V"
                AlgCount = (IntChar * 5) + (IntChar * 7) - ((IntChar * 2) + (IntChar * 4))
            Case "W"
                AlgCount = ((IntChar + 19) * 7) - ((IntChar + 15) * 8)
            Case "X"
                AlgCount = ((IntChar + 19) * 8) + (IntChar + 14) - ((IntChar + 14) * 6 + (IntChar + 11))
            Case "Y"
                AlgCount = ((IntChar + 8) * 9) + (IntChar + 15) - ((IntChar + 5) * 7 + (IntChar + 12))
            Case "Z"
                AlgCount = ((IntChar + 18) * 9) - ((IntChar + 13) * 6)
        End Select
        Return (AlgCount)
    End Function

    ''' <summary>
    ''' Re-runs the registration check when both key files exist; if InfoFileOne.txt is absent,
    ''' creates both info files and starts online registration, otherwise reports once that
    ''' registration exists.
    ''' </summary>
    Private Sub Registering()
        Dim RandKey As String = Nothing
        FileIO.FileSystem.CurrentDirectory = AppDir
        If FileIO.FileSystem.FileExists("Date.txt") = True Then
            If FileIO.FileSystem.FileExists("Register.txt") = True Then
                CheckUserNow()
            End If
        End If

        If FileIO.FileSystem.FileExists("InfoFileOne.txt") = False Then
            Try

                ' GetTempFileName creates an empty file, so copying it yields empty info files;
                ' CopyFile throws if a target exists, and all failures here are ignored.
                Dim strTF As String = FileIO.FileSystem.GetTempFileName
                FileIO.FileSystem.CopyFile(strTF, "InfoFileOne.txt")
                FileIO.FileSystem.DeleteFile(strTF)
                strTF = FileIO.FileSystem.GetTempFileName
                FileIO.FileSystem.CopyFile(strTF, "InfoFileTwo.txt")
                FileIO.FileSystem.DeleteFile(strTF)

            Catch ex As Exception

            End Try

            CreateUserInfoFile()
        Else : If RegCount = 0 Then
                LabelInfoText &= RegisterText & vbNewLine
                LabelInfo.Text = LabelInfoText
                RegCount = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns InfoFileOne.txt's creation time into a file-name fragment by replacing ':', ' ' and
    ''' '/' with '-'; the text follows the current culture's date format, and any failure returns
    ''' Nothing.
    ''' </summary>
    Private Function GetCreateDTStr() As String
        Dim CreDT As String
        Dim strDate As String
        Dim strRet As String = Nothing
        Try
            strDate = FileIO.FileSystem.GetFileInfo("InfoFileOne.txt").CreationTime.ToString
            For i = 1 To strDate.Length
                CreDT = Mid(strDate, i, 1)
                If CreDT = ":" Or CreDT = " " Or CreDT = "/" Then
                    CreDT = "-"
                End If
                strRet += CreDT
            Next
        Catch ex As Exception
            strRet = Nothing
        End Try
        Return strRet
    End Function


    ''' <summary>
    ''' Collects machine details, shifts every character code up by one, uploads a file named user
    ''' name plus creation stamp, then tries up to five times to download the matching info and
    ''' Register-prefixed files and re-runs CheckUserNow on success.
    ''' </summary>
    Private Sub CreateUserInfoFile()
        Dim RegisterDateTime As String = GetCreateDTStr()
        Dim Desktop As String = FileIO.SpecialDirectories.Desktop & "\"
        Dim strChar As String = Nothing

        Dim UserName As String = Environment.UserName
        UserInfo = MakeUserInfoClient()

        For i = 1 To UserInfo.Length
            Dim UserInfoChar As String = ChrW(AscW(Mid(UserInfo, i, 1)) + 1)
            strChar += UserInfoChar
        Next

        Dim client As New System.Net.WebClient
        Dim cRC As New CredentialCache
        Dim UploadUserInfo As Boolean
        ' When MakeUserInfoClient failed, no network call is made and nothing is written.
        If MakeUserInfoOK = True Then
            Try
                client.Credentials = cRC.GetCredential("ftp://www.timetools.example", 21, "ftp")
                client.UploadFile("ftp://www.timetools.example" & "/" & "InputFile" & "/" & UserName & RegisterDateTime & ".txt", UserName & RegisterDateTime & ".txt")
                UpInfoFileOK = True
                LabelInfoText &= "Internet register begin" & vbNewLine
                LabelInfoText &= "Please wait Info comeback" & vbNewLine
                LabelInfo.Text = LabelInfoText
                Dim UploadCount As Integer
                ' The five attempts run back to back with no delay, and each failure appends
                ' another message line.
                For UploadCount = 1 To 5
                    Try
                        Dim RegisterStr As String
                        client.DownloadFile("ftp://www.timetools.example" & "/" & "BuildeFile" & "/" & UserName & RegisterDateTime & ".txt", UserName & RegisterDateTime & ".txt")
                        client.DownloadFile("ftp://www.timetools.example" & "/" & "BuildeFile" & "/" & "Register" & UserName & RegisterDateTime & ".txt", "Register" & UserName & RegisterDateTime & ".txt")
                        UploadUserInfo = True
                    Catch ex As Exception
                        UploadUserInfo = False
                        LabelInfoText &= "The website haven't created file" & vbNewLine
                        LabelInfo.Text = LabelInfoText
                    End Try
                    If UploadUserInfo = True Then
                        LabelInfoText &= "Internet Register Succession" & vbNewLine
                        LabelInfo.Text = LabelInfoText
                        CheckUserNow()
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Fallback when the upload throws: the shifted info is written both to the desktop
                ' and to the app folder for email registration.
                FileIO.FileSystem.WriteAllText(Desktop & UserName & RegisterDateTime & ".txt", strChar, False, System.Text.Encoding.ASCII)
                FileIO.FileSystem.WriteAllText(UserName & RegisterDateTime & ".txt", strChar, False, System.Text.Encoding.ASCII)
                UpInfoFileOK = False
                LabelInfoText &= "Internet Register Failed" & vbNewLine
                LabelInfoText &= "You have a File On Desktop" & vbNewLine
                LabelInfoText &= "Please Email to register@timetools.example" & vbNewLine
                LabelInfoText &= "Or register@postbox.example" & vbNewLine
                LabelInfo.Text = LabelInfoText

            End Try


        End If
        client.Dispose()


    End Sub

    ''' <summary>
    ''' Space-separated client string: machine name, culture name, OS revision, three processor
    ''' environment values joined together, total memory, the first drive's total size and
    ''' DateString. Any exception (for example DriveInfo.TotalSize on a drive that is not ready)
    ''' yields "No" and clears MakeUserInfoOK, which stops the upload.
    ''' </summary>
    Private Function MakeUserInfoClient() As String

        Dim RegisterDateTime As String = DateString
        Dim comp As New Devices.ComputerInfo
        Dim ClientInfo As String
        Try
            Dim PhysicalMemory As String = comp.TotalPhysicalMemory
            Dim disk() As IO.DriveInfo = IO.DriveInfo.GetDrives()
            Dim DiskC As String = disk(0).TotalSize
            Dim OSVer As Version = System.Environment.OSVersion.Version
            Dim EnvVars As IDictionary = System.Environment.GetEnvironmentVariables
            Dim RegisterKey As String = (EnvVars.Item("NUMBER_OF_PROCESSORS") + EnvVars.Item("PROCESSOR_LEVEL") + EnvVars.Item("PROCESSOR_REVISION"))
            Dim ComputerName As String = System.Environment.MachineName
            Dim UserNameService As String = OSVer.Revision
            Dim UserSystem As String = System.Globalization.CultureInfo.CurrentCulture.Name
            ClientInfo = ComputerName & " " & UserSystem & " " & UserNameService & " " & RegisterKey & " " & PhysicalMemory & " " & DiskC & " " & RegisterDateTime
            MakeUserInfoOK = True
            LabelInfoText &= "Created UserInfo Succession" & vbNewLine
            LabelInfo.Text = LabelInfoText
        Catch ex As Exception
            ClientInfo = "No"
            MakeUserInfoOK = False
            LabelInfoText &= "Created UserInfo Failed" & vbNewLine
            LabelInfo.Text = LabelInfoText
        End Try
        Return (ClientInfo)

    End Function

    ''' <summary>
    ''' ID is the machine name followed directly by DateString; on exception it returns "No" and
    ''' clears MakeUserIDOK.
    ''' </summary>
    Private Function MakeUserIDClient() As String
        Dim ClientID As String
        Try
            Dim ComputerName As String = System.Environment.MachineName
            ClientID = ComputerName & DateString
            MakeUserIDOK = True
            LabelInfoText &= "Created UserID Succession" & vbNewLine
            LabelInfo.Text = LabelInfoText
        Catch ex As Exception
            ClientID = "No"
            MakeUserIDOK = False
            LabelInfoText &= "Created UserID Failed" & vbNewLine
            LabelInfo.Text = LabelInfoText
        End Try
        Return (ClientID)
    End Function

End Class
