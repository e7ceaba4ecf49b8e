Imports System.Drawing
Imports System.Media
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Environment
Public NotInheritable Class WarnScreen

    Private MaxHeight As Integer
    Private ScreenCome As Boolean = True
    Private MoveInterval As Integer = 5
    Private WaitInterval As Integer = 3000
    Private MovePix As Integer = 15

    Private Sub WarnScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Using Downloading From Server New PIC.
        Dim wc As New System.Net.WebClient
        Dim cache As New System.Net.CredentialCache
        Try
            wc.Credentials = cache.GetCredential("ftp://warnimages.example", 21, "ftp")
            wc.DownloadFile("ftp://warnimages.example/WarnWWW.jpg", "WarnWWW.jpg")
        Catch ex As Exception
        End Try
        wc.Dispose()

        PicBoxWarn.BackgroundImage = Nothing
        ' Download errors are swallowed, so any WarnWWW.jpg from an earlier run is shown instead.
        ' Both file names resolve against the current directory.
        If FileIO.FileSystem.FileExists("WarnWWW.jpg") = True Then
            PicBoxWarn.BackgroundImage = Image.FromFile("WarnWWW.jpg")
        Else
            PicBoxWarn.BackgroundImage = Image.FromFile("Warn.jpg")
        End If


        MaxHeight = System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Height
        ' Starting at the screen height puts the form just below the visible area, in place of the
        ' CenterScreen start position.
        Me.Top = MaxHeight
        Me.StartPosition = FormStartPosition.Manual
    End Sub


    Private Sub TimerWarn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWarn.Tick
        ' Move the form from bottom to Center of the screen
        If ScreenCome = True Then
            Me.Top -= MovePix
        Else
            Me.Top += MovePix
        End If


        ' The pause is one long tick, so the first tick after it puts the interval back to 5 ms
        ' and the form moves again.
        If TimerWarn.Interval = WaitInterval Then TimerWarn.Interval = MoveInterval

        ' Centre top is half the screen minus half the form. On a 1080-pixel screen with this
        ' 280-pixel form, that is 540 - 140 = 400.
        If Me.Top < ((MaxHeight / 2) - (Me.Height / 2)) Then
            'Wait in the center Position for some time
            TimerWarn.Stop()
            TimerWarn.Interval = WaitInterval
            TimerWarn.Start()
            ScreenCome = False
        End If

        ' Once the timer Ends Start moves form center to Bottom and then close


        If Me.Top > MaxHeight Then
            Me.Close()
        End If

        Me.Refresh()

    End Sub

    Private Sub TimerWarn_TickDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Move the form from top to Center of the screen

        If ScreenCome = True Then
            Me.Top += MovePix
        Else
            Me.Top -= MovePix
        End If


        If TimerWarn.Interval = WaitInterval Then TimerWarn.Interval = MoveInterval

        If Me.Top > ((MaxHeight / 2) - (Me.Height / 2)) Then
            'Wait in the center Position for some time
            TimerWarn.Stop()
            TimerWarn.Interval = WaitInterval
            TimerWarn.Start()
            ScreenCome = False
        End If

        ' Once the timer Ends Start moves form center to Top and then close

        If Me.Top < 0 - Me.Height Then
            Me.Close()
        End If

    End Sub

End Class
