Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One test a job, through Form1 as Main creates it and shown so that Load runs, clicking its own buttons.
Public Class Form1Tests

    ''' <summary>
    ''' Show runs the form's Load handling, and DoEvents lets pending window messages be handled
    ''' before a test checks layout or clicks anything.
    ''' </summary>
    Private Shared Function Shown() As Form1
        Dim f As New Form1()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Part(f As Form1, name As String) As Control
        ' Find searches nested containers too, and indexing the first match throws
        ' IndexOutOfRangeException when no control has that name.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Click(f As Form1, name As String)
        DirectCast(Part(f, name), Button).PerformClick()
    End Sub

    Private Shared Function Clock(f As Form1) As Timer
        ' The timer is reached through a non-public instance property named _Timer; if that
        ' property is absent, GetProperty returns Nothing and GetValue fails.
        Return GetType(Form1).GetProperty("_Timer", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
    End Function

    ' Raises the timer's own Tick event once, as if it fired that many seconds after the last.
    Private Shared Sub Tick(f As Form1, Optional seconds As Integer = 1)
        Dim lastTick = GetType(Form1).GetField("lastTick", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' Moving lastTick back by the given seconds makes the form see exactly that much time
        ' since the previous tick, so this must happen before OnTick is raised.
        lastTick.SetValue(f, CType(lastTick.GetValue(f), DateTime).AddSeconds(-seconds))
        ' OnTick is protected on the WinForms Timer, so reflection calls it; the Tick handlers
        ' then run at once instead of waiting for the interval.
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Clock(f), New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' startText tells apart the first start, which shows START, from a pause, which shows
    ''' CONTINUE; the time label shows only while paused.
    ''' </summary>
    Private Shared Sub AssertFullScreen(f As Form1, startText As String, timeShows As Boolean)
        Assert.Equal(New Point(0, 0), f.Location)
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, f.Size)
        Assert.True(f.TopMost)
        Assert.True(Part(f, "btnStart").Visible)
        Assert.Equal(startText, Part(f, "btnStart").Text)
        Assert.False(Part(f, "btnPause").Visible)
        Assert.False(Part(f, "btnStop").Visible)
        Assert.Equal(timeShows, Part(f, "lblTime").Visible)
        Assert.False(Clock(f).Enabled)
    End Sub

    Private Shared Sub AssertCorner(f As Form1)
        ' The corner window sits 4 pixels in from the screen's right edge and from the bottom of
        ' the working area, which leaves out the taskbar.
        Assert.Equal(Screen.PrimaryScreen.Bounds.Width - 4, f.Right)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Height - 4, f.Bottom)
        Assert.False(f.TopMost)
        Assert.False(Part(f, "btnStart").Visible)
        Assert.True(Part(f, "btnPause").Visible)
        Assert.True(Part(f, "btnStop").Visible)
        Assert.True(Part(f, "lblTime").Visible)
        Assert.True(Clock(f).Enabled)
    End Sub

    <Fact>
    Public Sub LaunchCoversTheScreenWithStart()
        Using f = Shown()
            AssertFullScreen(f, "START", False)
        End Using
    End Sub

    <Fact>
    Public Sub StartShrinksToTheCornerAndCountsFromZero()
        Using f = Shown()
            Click(f, "btnStart")
            AssertCorner(f)
            Tick(f)
            Assert.Equal("00:00:01", Part(f, "lblTime").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachTickAddsTheRealTimeSinceTheLastAndHoursGoPast23()
        Using f = Shown()
            Click(f, "btnStart")
            ' 25 * 3600 + 3 * 60 + 7 = 90187 seconds in one tick, which must read 25:03:07, so
            ' hours are not wrapped at 24.
            Tick(f, 25 * 3600 + 3 * 60 + 7)
            Assert.Equal("25:03:07", Part(f, "lblTime").Text)
        End Using
    End Sub

    <Fact>
    Public Sub PauseHoldsTheTimeAndContinueCarriesOn()
        Using f = Shown()
            Click(f, "btnStart")
            Tick(f, 5)
            Click(f, "btnPause")
            AssertFullScreen(f, "CONTINUE", True)
            Assert.Equal("00:00:05", Part(f, "lblTime").Text)
            Click(f, "btnStart")
            AssertCorner(f)
            Tick(f)
            Assert.Equal("00:00:06", Part(f, "lblTime").Text)
        End Using
    End Sub

    <Fact>
    Public Sub StopGoesBackToStartAndTheNextStartCountsFromZero()
        Using f = Shown()
            Click(f, "btnStart")
            Tick(f, 5)
            Click(f, "btnStop")
            AssertFullScreen(f, "START", False)
            Click(f, "btnStart")
            Tick(f)
            Assert.Equal("00:00:01", Part(f, "lblTime").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingShowsTheMessageAndStillCloses()
        ' There is no Using block here, because Close is expected to dispose the form, and the
        ' last assert checks that.
        Dim f = Shown()
        Dim message As String = Nothing
        ' Close is expected to block in the closing message box; that box's message loop still
        ' raises this timer's Tick, so the handler can read its text and dismiss it.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms
                                        If box IsNot f Then
                                            message = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                                            box.Close()
                                            ' Stopping the timer keeps the handler from running
                                            ' again once the box is gone.
                                            answer.Stop()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        answer.Start()
        f.Close()
        ' Dispose runs only after Close has returned, so the handler no longer needs the timer.
        answer.Dispose()
        Assert.Equal("Ask for a password here or something similar...", message)
        Assert.True(f.IsDisposed)
    End Sub
End Class
