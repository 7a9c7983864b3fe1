' Sets up the game table at run time and handles its option menus, joker dialog and round buttons.
' The table is painted with a gold gradient and a green band, then filled with 12 meld labels and
' 108 card picture boxes, which are stored in the 1-based MeldLbl and Cds arrays alongside Cards.
' Option handlers write player names, speed, animation and sound to My.Settings, save immediately
' and keep the menu check marks in step. The joker radio buttons fill JokerVal and JokerSuit,
' which CmdJoker then writes into Cards(JokerIndex). CmdJoker and CmdPass both end by setting the
' shared Done flag.
Partial Public Class Table
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Paints a gold gradient over the whole client area, then a dark green band 675 wide spanning
    ''' y 170 to 470, where the meld labels sit.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' The gradient runs from (0,0) to (Width,5), so the colour changes mainly from left to
        ' right with only a slight tilt.
        Dim gb As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.Width, 5), Color.DarkGoldenrod, Color.Goldenrod)
        g.FillRectangle(gb, Me.ClientRectangle)
        ' The brush is created here, so it is disposed after use, while the shared
        ' Brushes.DarkGreen below is not.
        gb.Dispose()

        e.Graphics.FillRectangle(Brushes.DarkGreen, 1, 170, 675, 300)
        
    End Sub
    ''' <summary>
    ''' Builds twelve 56x25 meld labels in a row at Top 172, with Left values of 0, 56, up to 616,
    ''' for a total width of 672 that fits inside the 675-wide green band.
    ''' </summary>
    Private Sub MakingLabels()
        Dim Pos As Integer = 0
        For I As Byte = 1 To 12
            ' LblMeld is a shared field used only as a temporary, and each new label is kept in
            ' MeldLbl(I).
            LblMeld = New Label()
            LblMeld.AutoSize = False
            LblMeld.Size = New Size(56, 25)
            ' The Tag holds the 1-based slot number, so the single MeldLbl_Click handler can tell
            ' which label was clicked.
            LblMeld.Tag = I
            LblMeld.Parent = Me
            AddHandler LblMeld.Click, AddressOf MeldLbl_Click
            MeldLbl(I) = LblMeld
            MeldLbl(I).Cursor = Cursors.Hand
            MeldLbl(I).Visible = False
            MeldLbl(I).BorderStyle = BorderStyle.FixedSingle
            MeldLbl(I).TextAlign = ContentAlignment.MiddleCenter
            MeldLbl(I).Top = 172
            MeldLbl(I).Left = Pos
            MeldLbl(I).Visible = True
            Pos += 56
        Next I

    End Sub
    ''' <summary>
    ''' Creates one picture box per card for Cards(1..108), so each card's Img must already be
    ''' loaded. The boxes are stacked diagonally, with x rising by 6.3 and y falling by 4 per card,
    ''' from (0,500) for card 1 up to (674,72) for card 108.
    ''' </summary>
    Private Sub MakingCards()
        ' Pos is a Double so the 6.3 step does not build up rounding error, and it is rounded only
        ' when used. For example, the third card has Pos 12.6, and CInt gives 13.
        Dim Pos As Double = 0
        Dim PosY As Integer = 500
        For I As Int16 = 1 To 108
            Card = New PictureBox
            Card.Image = Cards(I).Img
            Card.BorderStyle = BorderStyle.None
            Card.Padding = New Padding(1, 1, 1, 1)
            Card.BackColor = Color.Black
            Card.SizeMode = PictureBoxSizeMode.AutoSize
            Card.Size = New Size(59, 79)
            ' The Tag holds the card index, which GetCard_Click can use to find the card in Cards
            ' and Cds.
            Card.Tag = I
            Card.Parent = Me
            AddHandler Card.Click, AddressOf GetCard_Click
            Cds(I) = Card
            ' Every card starts marked as in stock before the shuffle.
            Cards(I).Pos = WH.InStock
            Cds(I).Location = New Point(CInt(Pos), PosY)
            Cds(I).Visible = True
            ' Bringing each new box to the front makes later cards overlap earlier ones.
            Cds(I).BringToFront()
            Pos += 6.3
            PosY -= 4
        Next I
        ' Called only after all 108 boxes are placed.
        PlayShuffle()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Clears the four won/lost counters only if the user answers Yes. It saves the settings and
    ''' then calls PrintStats to show the cleared values.
    ''' </summary>
    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click
        Dim DR As DialogResult
        DR = MessageBox.Show(My.Settings.Pname & " saying yes will remove all current statistics of games won and lost. Do you really wish to remove them?", "Remove currents statistics?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DR = DialogResult.Yes Then
            My.Settings.NGWE = 0
            My.Settings.NGWN = 0
            My.Settings.NGWP = 0
            My.Settings.NGWW = 0
            My.Settings.Save()
            PrintStats()
        End If

    End Sub

    ''' <summary>
    ''' Stores the player's name and shows it in LblPname. The VB InputBox returns an empty string
    ''' on Cancel, so cancelling stores an empty name. The West, North and East handlers below
    ''' follow the same pattern.
    ''' </summary>
    Private Sub EnterYourNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterYourNamePleaseToolStripMenuItem.Click

        Dim Pname_str As String
        Pname_str = InputBox("Please enter your name here", "Your Name", "")
        My.Settings.Pname = Pname_str
        My.Settings.Save()

        LblPname.Text = My.Settings.Pname
    End Sub

    Private Sub EnterWestNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterWestNamePleaseToolStripMenuItem.Click
        Dim Wname_str As String
        Wname_str = InputBox("Please enter West's name", "West's Name", "")
        My.Settings.Wname = Wname_str
        My.Settings.Save()
        LblWname.Text = My.Settings.Wname


    End Sub

    Private Sub EnterNorthNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterNorthNamePleaseToolStripMenuItem.Click
        Dim Nname_str As String
        Nname_str = InputBox("Please enter North's name", "North's Name", "")
        My.Settings.Nname = Nname_str
        My.Settings.Save()
        LblNname.Text = My.Settings.Nname
    End Sub

    Private Sub EnterEastNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterEastNamePleaseToolStripMenuItem.Click
        Dim Ename_str As String
        Ename_str = InputBox("Please enter East's name", "East's Name", "")
        My.Settings.Ename = Ename_str
        My.Settings.Save()
        LblEname.Text = My.Settings.Ename
    End Sub

    ''' <summary>
    ''' The three speed items act as one group, and each handler leaves only its own item checked.
    ''' The stored Speed is 800 for slow, 200 for medium and 50 for fast, so a larger value means
    ''' slower play.
    ''' </summary>
    Private Sub SlowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlowToolStripMenuItem.Click
        MessageBox.Show("This will make the game play quite slowly, depending of course on your computers speed.", "Slow Speed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        MediumToolStripMenuItem.Checked = False
        FastToolStripMenuItem.Checked = False
        SlowToolStripMenuItem.Checked = True
        My.Settings.Speed = 800
        My.Settings.Save()

    End Sub

    Private Sub MediumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediumToolStripMenuItem.Click
        MessageBox.Show("This will make the game play at original speed, depending of course on your computers speed.", "Medium Speed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        MediumToolStripMenuItem.Checked = True
        FastToolStripMenuItem.Checked = False
        SlowToolStripMenuItem.Checked = False
        My.Settings.Speed = 200
        My.Settings.Save()

    End Sub

    Private Sub FastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FastToolStripMenuItem.Click
        MessageBox.Show("This will make the game play quite quickly, depending of course on your computers speed.", "Fast Speed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        MediumToolStripMenuItem.Checked = False
        FastToolStripMenuItem.Checked = True
        SlowToolStripMenuItem.Checked = False
        My.Settings.Speed = 50
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Each animation and sound handler saves its setting first and then updates its pair of menu
    ''' check marks, so the menu matches the stored value.
    ''' </summary>
    Private Sub AnimationOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnimationOffToolStripMenuItem.Click
        MessageBox.Show("This will turn animation of the cards off so that they move instantly. You can turn on again when you wish.", "Animation On", MessageBoxButtons.OK, MessageBoxIcon.Information)
        My.Settings.Animation = False
        My.Settings.Save()
        AnimationOnToolStripMenuItem.Checked = False
        AnimationOffToolStripMenuItem.Checked = True
    End Sub

    Private Sub AnimationOnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnimationOnToolStripMenuItem.Click
        MessageBox.Show("This will turn animation of the cards on showing card movements. You can turn this off again when you wish.", "Animation On", MessageBoxButtons.OK, MessageBoxIcon.Information)
        My.Settings.Animation = True
        My.Settings.Save()
        AnimationOnToolStripMenuItem.Checked = True
        AnimationOffToolStripMenuItem.Checked = False
    End Sub

    Private Sub SoundOnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundOnToolStripMenuItem.Click
        MessageBox.Show("This will turn sound of cards moving and shuffling on. You can turn this off again when you wish.", "Animation On", MessageBoxButtons.OK, MessageBoxIcon.Information)

        My.Settings.Sound = True
        My.Settings.Save()
        SoundOnToolStripMenuItem.Checked = True
        SoundOffToolStripMenuItem.Checked = False
    End Sub

    Private Sub SoundOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundOffToolStripMenuItem.Click
        MessageBox.Show("This will turn sound of cards moving and shuffling on. You can turn this off again when you wish.", "Animation On", MessageBoxButtons.OK, MessageBoxIcon.Information)

        My.Settings.Sound = False
        My.Settings.Save()
        SoundOnToolStripMenuItem.Checked = False
        SoundOffToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Shows the latest-points frame and brings it in front of any overlapping controls. The
    ''' handler below hides the frame and sends it behind them.
    ''' </summary>
    Private Sub ShowPointsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FramLatestPoints.Visible = True
        FramLatestPoints.BringToFront()
    End Sub

    Private Sub HidePointsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FramLatestPoints.Visible = False
        FramLatestPoints.SendToBack()
    End Sub

    ''' <summary>
    ''' Lets the user drag the joker frame. While no button is held, it records where the pointer is
    ''' inside the frame. While a button is held, it moves the frame by how far the pointer has
    ''' moved from that point.
    ''' </summary>
    Private Sub FramJoker_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FramJoker.MouseMove
        If e.Button = Windows.Forms.MouseButtons.None Then
            MouseX = e.X
            MouseY = e.Y
        Else
            ' e.X is relative to the frame, which itself moves. For example, grabbing at X=10 and
            ' moving to X=15 shifts Left by 5, after which the pointer is back at X=10 inside the
            ' frame.
            FramJoker.Left = FramJoker.Left + (e.X - MouseX)
            FramJoker.Top = FramJoker.Top + (e.Y - MouseY)
        End If

    End Sub

    ''' <summary>
    ''' Same dragging method for the score frame, with its own ScoreX and ScoreY so the two drags do
    ''' not share offsets.
    ''' </summary>
    Private Sub FramScore_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FramScore.MouseMove
        If e.Button = Windows.Forms.MouseButtons.None Then
            ScoreX = e.X
            ScoreY = e.Y
        Else
            FramScore.Left = FramScore.Left + (e.X - ScoreX)
            FramScore.Top = FramScore.Top + (e.Y - ScoreY)
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires when a button is checked and also when it is unchecked, so these
    ''' handlers assign a value in both cases.
    ''' </summary>
    Private Sub RBVAce_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBVAce.CheckedChanged
        JokerVal = Ranks.Ace
    End Sub

    Private Sub RBV2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV2.CheckedChanged
        JokerVal = Ranks.Two

    End Sub

    Private Sub RBV3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV3.CheckedChanged
        JokerVal = Ranks.Three

    End Sub

    Private Sub RBV4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV4.CheckedChanged
        JokerVal = Ranks.Four

    End Sub

    Private Sub RBV5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV5.CheckedChanged
        JokerVal = Ranks.Five

    End Sub

    Private Sub RBV6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV6.CheckedChanged
        JokerVal = Ranks.Six

    End Sub

    Private Sub RBV7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV7.CheckedChanged
        JokerVal = Ranks.Seven

    End Sub

    Private Sub RBV8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV8.CheckedChanged
        JokerVal = Ranks.Eight

    End Sub

    Private Sub RBV9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV9.CheckedChanged
        JokerVal = Ranks.Nine

    End Sub

    Private Sub RBV10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBV10.CheckedChanged
        JokerVal = Ranks.Ten

    End Sub

    Private Sub RBVJack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBVJack.CheckedChanged
        JokerVal = Ranks.Jack
    End Sub

    Private Sub RBVQueen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBVQueen.CheckedChanged
        JokerVal = Ranks.Queen
    End Sub

    Private Sub RBVKing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBVKing.CheckedChanged
        JokerVal = Ranks.King
    End Sub

    ''' <summary>
    ''' The suit buttons fill JokerSuit in the same way, with NoSuit as a separate choice from
    ''' having no selection.
    ''' </summary>
    Private Sub RBDiamonds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDiamonds.CheckedChanged
        JokerSuit = Suits.Diamonds
    End Sub

    Private Sub RBClubs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBClubs.CheckedChanged
        JokerSuit = Suits.Clubs
    End Sub

    Private Sub RBHearts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBHearts.CheckedChanged
        JokerSuit = Suits.Hearts
    End Sub

    Private Sub RBSpades_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBSpades.CheckedChanged
        JokerSuit = Suits.Spades
    End Sub

    Private Sub RBNoSuit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBNoSuit.CheckedChanged
        JokerSuit = Suits.NoSuit
    End Sub


    ''' <summary>
    ''' Applies the chosen rank and suit to the card at JokerIndex, but only after both have been
    ''' chosen.
    ''' </summary>
    Private Sub CmdJoker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdJoker.Click
        ' Ranks.NoRank and a JokerSuit of 0 are both treated as "not chosen". Or evaluates both
        ' sides, which is harmless here.
        If JokerVal = Ranks.NoRank Or JokerSuit = 0 Then
            MessageBox.Show(My.Settings.Pname & " you must click on both value and suit including No Suit if applicable - please try again", "Please click value and suit", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            ' Nothing resets both enum values to their defaults before the user tries again.
            JokerVal = Nothing
            JokerSuit = Nothing

        Else
            ' The joker card now takes the chosen rank and suit in Cards.
            Cards(JokerIndex).Rank = JokerVal
            Cards(JokerIndex).Suit = JokerSuit
            ' Clears every radio button before hiding the frame. Unchecking a button that was
            ' checked raises its CheckedChanged handler, which assigns JokerVal or JokerSuit
            ' again.
            RBVAce.Checked = False
            RBV2.Checked = False
            RBV3.Checked = False
            RBV4.Checked = False
            RBV5.Checked = False
            RBV6.Checked = False
            RBV7.Checked = False
            RBV8.Checked = False
            RBV9.Checked = False
            RBV10.Checked = False
            RBVJack.Checked = False
            RBVQueen.Checked = False
            RBVKing.Checked = False
            RBDiamonds.Checked = False
            RBClubs.Checked = False
            RBHearts.Checked = False
            RBSpades.Checked = False
            RBNoSuit.Checked = False
            FramJoker.Visible = False
            ' Moves the joker's picture box back to y 500, and Done then signals that the joker
            ' choice is complete.
            Cds(JokerIndex).Top = 500
            Done = True

        End If
    End Sub

    ''' <summary>
    ''' HandWon is set first on both paths, and then set back to False if the game has ended.
    ''' </summary>
    Private Sub NextRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextRound.Click
      
        HandWon = True
        ' Round 7 ends the game. The flags are cleared, and the Points table, indexed by player
        ' 0..3 and round 1..7, is zeroed along with the score labels.
        If My.Settings.Roundnumber = 7 Then
            PrintBotsLabel(WH.WHP, " General information.")
            HandWon = False
            GameWon = False
            GameStarted = False

            FramScore.Visible = False
            For i As Integer = 0 To 3
                For ii As Integer = 1 To 7
                    Points(i, ii) = 0
                Next ii
            Next i
            LabelScoresErase()

        Else
            ' For rounds before 7, the score frame is hidden and the next hand is set up.
            FramScore.Visible = False
            PrintBotsLabel(WH.WHP, " General information.")
            SetUpNewHand()

        End If

    End Sub


    ''' <summary>
    ''' Saves progress if a round before 7 is in play; otherwise it discards the finished game. In
    ''' both cases it then closes the form and exits the application.
    ''' </summary>
    Private Sub CmdSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveExit.Click
        If My.Settings.Roundnumber < 7 Then

            ' The message shows the saved round and the round to resume from. For example,
            ' Roundnumber 3 gives "carry on from round 4".
            MessageBox.Show(My.Settings.Pname & " game has been saved to round number " & My.Settings.Roundnumber & " and if you choose 'Load Game' next session, you will carry on from round " & My.Settings.Roundnumber + 1, "Game Saved.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.Gamesaved = True
            My.Settings.Save()

        Else
            MessageBox.Show(My.Settings.Pname & " no game has been saved as you have just finished one and you will now exit the game.", "No ongoing round to save.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.Gamesaved = False

            ' Clears all seven rounds for each of the four seats, then resets Roundnumber to 0 and
            ' saves, so a new game starts fresh.
            For i As Byte = 1 To 7
                Points(WH.WHP, i) = 0
                Points(WH.WHW, i) = 0
                Points(WH.WHN, i) = 0
                Points(WH.WHE, i) = 0
            Next i
            My.Settings.Roundnumber = 0

            My.Settings.Save()
        End If

        FramScore.Visible = False
        ' AlreadyExited is set before Close so that other code can tell the exit came from this
        ' button.
        AlreadyExited = True
        Me.Close()

        Application.Exit()

    End Sub
    
    ''' <summary>
    ''' Hides both the May-I and Pass buttons and sets Done to signal that the player has passed.
    ''' </summary>
    Private Sub CmdPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPass.Click
        CmdMayI.Visible = False
        CmdPass.Visible = False
        Done = True
    End Sub
  
End Class
