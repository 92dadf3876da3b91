Imports System.ComponentModel

Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    '''  Application entry point
    ''' </summary>
    ''' <remarks>
    '''   This is injected to startup .run(New Form1())
    ''' </remarks>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    'permorming trivial task for now. clock.
    Private WithEvents _Timer As System.Windows.Forms.Timer
    Dim timeElapsed As TimeSpan
    Dim lastTick As DateTime
    Dim Paused As Boolean = False


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'init timer
        _Timer = New Timer
        _Timer.Interval = 1000

        'set default value 
        timeElapsed = System.TimeSpan.Zero

        Me.KeyPreview = True

        Maximize()

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' After a pause the count carries on; otherwise Start resets it to zero.
        If Paused Then
            Paused = False
        Else
            'set default value 
            timeElapsed = System.TimeSpan.Zero
            lblTime.Text = "00:00:00"
        End If

        lastTick = DateTime.UtcNow
        _Timer.Start()
        Minimize()
    End Sub

    Private Sub Maximize()
        Me.Location = New Point(0, 0)
        Me.Size = Screen.PrimaryScreen.Bounds.Size

        Me.TopMost = True

        'place start center screen
        btnStart.Location = New Point(((Me.Size.Width / 2) - (btnStart.Size.Width / 2)), _
            ((Me.Size.Height / 2) - (btnStart.Size.Height / 2)))
        btnStart.Visible = True
        btnPause.Visible = False
        btnStop.Visible = False

        'under start button
        lblTime.Location = New Point(btnStart.Location.X, btnStart.Location.Y + btnStart.Size.Height + 4)
        lblTime.Visible = Paused

        btnStart.Text = IIf(Paused, "CONTINUE", "START")
    End Sub

    Private Sub Minimize()

        ' With the designer sizes: 14 + 72 + 72 = 158 wide, 23 + 12 + 32 = 67 high.
        Me.Size = New Size(14 + btnPause.Size.Width + btnStop.Size.Width, (btnPause.Size.Height + 12 + lblTime.Size.Height))
        ' X uses the full screen width, but Y uses the working-area height, keeping the window
        ' above the taskbar with a 4-pixel margin.
        Me.Location = New Point(Screen.PrimaryScreen.Bounds.Size.Width - Me.Size.Width - 4, Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height - 4)
        Me.TopMost = False

        btnStart.Visible = False

        'place pause/stop at upper left.
        btnPause.Location = New Point(4, 4)
        btnPause.Visible = True

        btnStop.Location = New Point(8 + btnPause.Size.Width, 4)
        btnStop.Visible = True

        'next line, under start and pause
        lblTime.Location = New Point(4, btnPause.Size.Height + 8)
        lblTime.Visible = True
    End Sub

    ''' <summary>
    ''' The close is not cancelled, so the form still closes after the message.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        MsgBox("Ask for a password here or something similar...", MsgBoxStyle.Question)

    End Sub

    Private Sub _Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Timer.Tick
        'show elapsed time here

        ' Adds the real time since the last tick, as the timer may fire late or skip a second.
        Dim tickTime As DateTime = DateTime.UtcNow
        timeElapsed = timeElapsed.Add(tickTime - lastTick)
        lastTick = tickTime

        ' Hours come from TotalHours so they keep counting past 23 instead of wrapping; 25 h 3
        ' min 7 s shows "25:03:07".
        lblTime.Text = String.Format("{0}:{1}:{2}", Format(Math.Floor(timeElapsed.TotalHours), "00"), _
            Format(timeElapsed.Minutes, "00"), Format(timeElapsed.Seconds, "00"))

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' Cleared before Maximize, which reads Paused for the label and button text, so the
        ' next Start resets the count.
        Paused = False
        _Timer.Stop()
        Maximize()
    End Sub

    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        _Timer.Stop()
        ' Set before Maximize so the panel shows CONTINUE and the held time.
        Paused = True
        Maximize()
    End Sub
End Class
