''' <summary>
''' The menus and the frames. Each test leaves My.Settings as it found them (TableFixture).
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub SaveAndExitThenLoadGoesOnFromTheSavedRoundAndTotals()
        Using T As New TableFixture
            ' Loading with no game in progress answers one message box, and the Unanswered check
            ' of 0 shows that the queued answer was used up.
            T.Answer("OK")
            T.Table.LoadToolStripMenuItem.PerformClick()
            Assert.Equal(0, T.Unanswered)
            T.DealToPlayer()
            ' After stock runs out twice, the round number stored when the game is reloaded is 2,
            ' and TSW already holds West's total from the first round.
            T.RunOutOfStockTwice()
            Dim Saved As Integer = My.MySettings.Default.TSW
            T.Answer("OK")
            T.Table.CmdSaveExit.PerformClick()
            Assert.Equal(0, T.Unanswered)
            ' Save and exit disposes the form, so Restart has to build a new Table from the stored
            ' settings alone.
            Assert.True(T.Table.IsDisposed)
            T.Restart()
            Assert.True(My.MySettings.Default.Gamesaved)
            T.Table.LoadToolStripMenuItem.PerformClick()
            Assert.Equal(2, My.MySettings.Default.Roundnumber)
            ' The points label is West's name, one space, then the saved total.
            Assert.Equal(My.MySettings.Default.Wname & " " & Saved, T.Table.LblWpoints.Text)
            T.Answer("OK")
            T.Table.LoadToolStripMenuItem.PerformClick()
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(2, My.MySettings.Default.Roundnumber)
            ' The points are summed with the values SetItUp gives, so a King and a Joker in West's
            ' hand count 10 + 25 = 35. The next round end must add exactly this sum to the saved
            ' total.
            Dim West As Integer = TableFixture.Hand(WH.WHW).Sum(Function(C) Cards(C).Points)
            T.RunOutOfStockTwice()
            Assert.Equal(Saved + West, My.MySettings.Default.TSW)
            Assert.Equal(CStr(Saved + West), T.Table.LblWscoreTotal.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAndClosingTheWindowAskFirst()
        Using T As New TableFixture
            T.DealToPlayer()
            T.Answer("No")
            T.Table.ExitToolStripMenuItem.PerformClick()
            Assert.Equal(0, T.Unanswered)
            ' Answering No to the exit question leaves the game running.
            Assert.True(CBool(T.Field("GameStarted")))
            T.Answer("No")
            T.Table.Close()
            Assert.Equal(0, T.Unanswered)
            ' Answering No cancels the close, so the window stays visible. Answering Yes lets it
            ' close and be disposed.
            Assert.True(T.Table.Visible)
            T.Answer("Yes")
            T.Table.Close()
            Assert.True(T.Table.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub StatisticsShowGamesWonAndResetClearsThem()
        Using T As New TableFixture
            My.MySettings.Default.NGWP = 3
            My.MySettings.Default.NGWW = 1
            My.MySettings.Default.NGWN = 0
            My.MySettings.Default.NGWE = 0
            T.Table.ViewGamesWonStatisticsToolStripMenuItem.PerformClick()
            Assert.True(T.Table.FramStats.Visible)
            ' Child index 0 is the front of the z-order, so the statistics frame is drawn above
            ' everything else on the table.
            Assert.Equal(0, T.Table.Controls.GetChildIndex(T.Table.FramStats))
            Assert.Equal("3", T.Table.LblNumWonP.Text)
            Assert.Equal("75%", T.Table.LblPercentP.Text)
            ' Games played is the sum of the four seats' wins, 3 + 1 + 0 + 0 = 4, and 3 of 4 shows
            ' as 75%.
            Assert.Equal("4", T.Table.LblNumPlayed.Text)
            T.Answer("Yes")
            T.Table.CmdReset.PerformClick()
            Assert.Equal("0", T.Table.LblNumWonP.Text)
            T.Table.CmdSet.PerformClick()
            Assert.False(T.Table.FramStats.Visible)
            T.Restart()
            ' Both win counts read 0 after Restart, so Reset must change the stored settings and
            ' not only the labels.
            Assert.Equal(0L, My.MySettings.Default.NGWP + My.MySettings.Default.NGWW)
        End Using
    End Sub

    <Fact>
    Public Sub ChangedNamesShowOnTheTableAndAfterARestart()
        Using T As New TableFixture
            ' Each name prompt takes two queued answers: the button and the text that is typed in.
            T.Answer("OK", "Zed")
            T.Table.EnterYourNamePleaseToolStripMenuItem.PerformClick()
            T.Answer("OK", "Wes")
            T.Table.EnterWestNamePleaseToolStripMenuItem.PerformClick()
            Assert.Equal("Zed", T.Table.LblPname.Text)
            Assert.Equal("Wes", T.Table.LblWname.Text)
            T.Restart()
            Assert.Equal("Zed", T.Table.LblPname.Text)
            Assert.Equal("Wes", T.Table.LblWname.Text)
            ' The greeting puts two spaces after the name.
            Assert.StartsWith("Zed  Welcome", T.Table.LblBots.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SpeedAnimationAndSoundChoicesAreTickedAgainAfterARestart()
        Using T As New TableFixture
            T.Answer("OK")
            T.Table.SlowToolStripMenuItem.PerformClick()
            T.Answer("OK")
            T.Table.AnimationOnToolStripMenuItem.PerformClick()
            T.Answer("OK")
            T.Table.SoundOnToolStripMenuItem.PerformClick()
            Assert.Equal(0, T.Unanswered)
            ' Slow stores 800 ms. After Restart, DelayMS reads 800 as well, so PauseIt waits that
            ' long.
            Assert.Equal(800, My.MySettings.Default.Speed)
            T.Restart()
            Assert.True(T.Table.SlowToolStripMenuItem.Checked)
            Assert.False(T.Table.MediumToolStripMenuItem.Checked Or T.Table.FastToolStripMenuItem.Checked)
            Assert.Equal(800, DelayMS)
            Assert.True(T.Table.AnimationOnToolStripMenuItem.Checked And Not T.Table.AnimationOffToolStripMenuItem.Checked)
            Assert.True(T.Table.SoundOnToolStripMenuItem.Checked And Not T.Table.SoundOffToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub TheJokerAndScoreFramesFollowTheMouse()
        Using T As New TableFixture
            For Each Frame As GroupBox In {T.Table.FramJoker, T.Table.FramScore}
                Dim Start As Point = Frame.Location
                ' The move with no button sets the grab point at (10, 10). Dragging with the left
                ' button to (15, 12) must then shift the frame by (5, 2).
                TableFixture.Mouse(Frame, "OnMouseMove", MouseButtons.None, 10, 10)
                TableFixture.Mouse(Frame, "OnMouseMove", MouseButtons.Left, 15, 12)
                Assert.Equal(New Point(Start.X + 5, Start.Y + 2), Frame.Location)
            Next
        End Using
    End Sub

End Class
