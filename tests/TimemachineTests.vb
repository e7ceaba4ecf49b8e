<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test runs in its own empty folder, which the program takes as its own folder.
Public Class TimemachineTests
    Implements IDisposable

    ''' <summary>
    ''' Folder is a random name under the temp path, so each test instance gets a new, empty folder.
    ''' StartFolder keeps the original working directory so that Dispose can put it back.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly StartFolder As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' Prompt is the exact label text expected when no registration is found, trailing line break
    ''' included.
    ''' </summary>
    Private ReadOnly Prompt As String = "Please Internet Register" & vbNewLine & "Or Email Register" & vbNewLine

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Every relative file name used by the tests and the program, such as Date.txt, now
        ' resolves inside this test's own folder.
        Directory.SetCurrentDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied into a list first, because disposing a form removes it from the
        ' collection being enumerated.
        For Each OpenForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            OpenForm.Dispose()
        Next
        ' The original working directory is restored before the test folder and everything in it
        ' are deleted.
        Directory.SetCurrentDirectory(StartFolder)
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Sub Handle(Target As Object, Name As String, ParamArray Args() As Object)
        ' GetMethod finds a private instance handler by name, and Invoke calls it with the given
        ' sender and event args. A misspelled name makes GetMethod return Nothing, and the call
        ' then throws.
        Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Sub

    Private Shared Function Started() As Global.Timemachine.Timemachine
        Dim Main As New Global.Timemachine.Timemachine
        ' Show raises Load, so the form's start-up work has run before any assertion.
        Main.Show()
        Return Main
    End Function

    ' Unregistered: the prompt is shown and the usage timer stays off.
    Private Sub AssertUnregistered(Main As Global.Timemachine.Timemachine)
        Assert.Equal(Prompt, Main.LabelInfo.Text)
        Assert.False(Main.TimerNow.Enabled)
    End Sub

    <Fact>
    Public Sub StartWithoutRegistrationAsksToRegister()
        AssertUnregistered(Started())
    End Sub

    <Fact>
    Public Sub RegistrationCheckRefusesFilesWithoutValidKey()
        ' Date.txt and Register.txt hold text that is not a valid key, and InfoFileOne.txt is
        ' empty. The form must still come up unregistered.
        File.WriteAllText("Date.txt", "ABCDEFGHIJKLMNOPQRSTUVWXYZABCDEFGHIJKLMNOPQRSTUVWXYZ")
        File.WriteAllText("Register.txt", "1234567890")
        File.WriteAllText("InfoFileOne.txt", "")
        AssertUnregistered(Started())
    End Sub

    <Fact>
    Public Sub CloseHidesToTrayAndTrayIconShowsAgain()
        Dim Main = Started()
        Handle(Main, "PicBoxClose_Click", Main.PicBoxClose, EventArgs.Empty)
        Assert.False(Main.Visible)
        Handle(Main, "NotifyIcon1_Click", Main.NotifyIcon1, EventArgs.Empty)
        Assert.True(Main.Visible)
    End Sub

    <Fact>
    Public Sub HoverShowsHighlightAndLeaveBringsPlainBack()
        Dim Main = Started()
        Handle(Main, "PicBoxMPUp_MouseEnter", Main.PicBoxMPUp, EventArgs.Empty)
        Assert.True(Main.PicBoxMPDown.Visible)
        Assert.False(Main.PicBoxMPUp.Visible)
        Handle(Main, "PicBoxMPDown_MouseLeave", Main.PicBoxMPDown, EventArgs.Empty)
        Assert.True(Main.PicBoxMPUp.Visible)
        Assert.False(Main.PicBoxMPDown.Visible)
    End Sub

    <Fact>
    Public Sub DoubleClickClosesWindow()
        Dim Main = Started()
        ' The event args describe a left-button double click at (10, 10).
        Handle(Main, "Timemachine_MouseDoubleClick", Main, New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
        Assert.True(Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub WarnScreenRisesPausesFallsAndCloses()
        ' The warn screen reads Warn.jpg from the working folder, so the file is copied there from
        ' the test binaries' folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Warn.jpg"), "Warn.jpg")
        Dim Warn As New Global.Timemachine.WarnScreen
        Warn.Show()
        Dim ScreenHeight As Integer = SystemInformation.PrimaryMonitorSize.Height
        Assert.Equal(New Size(520, 280), Warn.PicBoxWarn.BackgroundImage.Size)
        ' The window starts with its top edge at the bottom of the primary screen, fully out of
        ' view.
        Assert.Equal(ScreenHeight, Warn.Top)

        Dim Clock = Diagnostics.Stopwatch.StartNew()
        Dim Highest As Integer = Warn.Top
        Dim ReachedHighest As TimeSpan
        Dim LeftHighest As TimeSpan
        ' This loop tracks the smallest Top seen and when it was reached. It also records the
        ' first moment Top grows again after that. DoEvents lets the form's timers run, and the
        ' 20-second cap ends the loop if the window never closes.
        Do Until Warn.IsDisposed OrElse Clock.Elapsed.TotalSeconds > 20
            Dim Top As Integer = Warn.Top
            If Top < Highest Then
                Highest = Top
                ReachedHighest = Clock.Elapsed
            ElseIf Top > Highest AndAlso LeftHighest = TimeSpan.Zero Then
                LeftHighest = Clock.Elapsed
            End If
            Application.DoEvents()
            Thread.Sleep(1)
        Loop
        Assert.True(Warn.IsDisposed)
        ' The window must rise past its vertically centred position. For example, a 280-high
        ' window on a 1080 screen must reach a Top below 400.
        Assert.True(Highest < (ScreenHeight - Warn.Height) / 2)
        ' The window must stay at its highest point for at least 2.5 seconds before it starts to
        ' fall.
        Assert.True((LeftHighest - ReachedHighest).TotalSeconds >= 2.5)
    End Sub

    <Fact>
    Public Sub UsageCountsEarlierSessionsAndWarnsAfterAnHour()
        ' Each session line is a start and an end in month-day-year form. The first session lasts
        ' 25 hours and the second 30 minutes, which gives the 25:30:0 total checked below.
        Dim First As String = "12-13-2026 08:00:00 12-14-2026 09:00:00"
        Dim Second As String = "12-14-2026 10:00:00 12-14-2026 10:30:00"
        File.WriteAllText("InfoFileOne.txt", First & vbNewLine & Second & vbNewLine)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Warn.jpg"), "Warn.jpg")
        File.WriteAllText("InfoFileTwo.txt", "")
        Dim Main = Started()

        ' These three private steps are invoked by hand in this order before the labels are
        ' checked.
        Handle(Main, "CheckWriteTime")
        Handle(Main, "WriteTime")
        Handle(Main, "BeginContent")
        Assert.StartsWith("25:30:0", Main.LabelSum.Text)
        ' The listing shows the newer session first and puts two spaces between start and end.
        Assert.Contains("Other:" & vbNewLine & Second.Replace(" 12", "  12") & vbNewLine & First.Replace(" 12", "  12") & vbNewLine, Main.LabelInfo.Text)

        ' With 25:30 already counted, 719 ticks must not open a WarnScreen, and the 720th tick
        ' must open exactly one.
        For Tick As Integer = 1 To 719
            Handle(Main, "TimerNow_Tick", Main.TimerNow, EventArgs.Empty)
        Next
        Assert.Empty(Application.OpenForms.OfType(Of Global.Timemachine.WarnScreen)())
        Handle(Main, "TimerNow_Tick", Main.TimerNow, EventArgs.Empty)
        Assert.Single(Application.OpenForms.OfType(Of Global.Timemachine.WarnScreen)())
    End Sub

    <Fact>
    Public Sub LogoClickWritesUserFileWhenServerCannotBeReached()
        Dim Desktop As String = Directory.CreateDirectory("Desktop").FullName
        ' This points the desktop at a subfolder, so the copy the program places there can be
        ' compared with the one in the working folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Desktop)
        Dim Main = Started()

        ' The click handler is given Nothing as event args.
        Handle(Main, "PicBoxLogoMiniDown_MouseClick", Main.PicBoxLogoMiniDown, Nothing)
        Assert.True(File.Exists("InfoFileOne.txt"))
        Assert.True(File.Exists("InfoFileTwo.txt"))
        ' Exactly one text file whose name starts with the user name must exist in the test
        ' folder.
        Dim UserFile As String = Assert.Single(Directory.GetFiles(Folder, Environment.UserName & "*.txt"))
        Assert.NotEmpty(File.ReadAllText(UserFile))
        Assert.Equal(File.ReadAllText(UserFile), File.ReadAllText(Path.Combine(Desktop, Path.GetFileName(UserFile))))
        Assert.EndsWith("Internet Register Failed" & vbNewLine & "You have a File On Desktop" & vbNewLine &
                        "Please Email to register@timetools.example" & vbNewLine & "Or register@postbox.example" & vbNewLine, Main.LabelInfo.Text)

        ' On repeated clicks after the file exists, the label ends with the already-registered
        ' line, directly after the failure text.
        Handle(Main, "PicBoxLogoMiniDown_MouseClick", Main.PicBoxLogoMiniDown, Nothing)
        Handle(Main, "PicBoxLogoMiniDown_MouseClick", Main.PicBoxLogoMiniDown, Nothing)
        Assert.EndsWith("Or register@postbox.example" & vbNewLine & "You have a registed file already" & vbNewLine, Main.LabelInfo.Text)
    End Sub

    <Fact>
    Public Sub HomePageClickOpensSiteInBrowser()
        Dim Main = Started()
        Handle(Main, "PicBoxMPDown_Click", Main.PicBoxMPDown, EventArgs.Empty)
        Dim Clock = Diagnostics.Stopwatch.StartNew()
        ' The test polls for up to 10 seconds for iexplore.log in the working folder, then expects
        ' it to hold the home page address.
        Do Until File.Exists("iexplore.log") OrElse Clock.Elapsed.TotalSeconds > 10
            Thread.Sleep(50)
        Loop
        Assert.Equal("http://www.timetools.example", File.ReadAllText("iexplore.log").Trim())
    End Sub
End Class
