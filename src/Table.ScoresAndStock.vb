' Runs the scoring and stock side of a four-hand card game on the Table form. It draws random
' cards from the stock, refills the stock from the discard pile when it runs out, decides when a
' round or the seven-round game ends, and shows scores and win statistics. GetSingleCard drives
' the flow: an empty stock raises Replenished and calls ReplenishStock, which moves discards back
' and redraws the pile with SortDeck. When Replenished reaches 2, GetSingleCard calls AnyWinner.
' AnyWinner calls GetTheScores and PrintStats, which both read and save the running totals and win
' counts kept in My.Settings, so these persist between runs.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes each hand's round points through GetPoints first, because every label below reads
    ''' Points. Only the current round's column is rewritten, but the totals are always recomputed
    ''' over all seven rounds, so a round number outside 1 to 7 updates the totals and no round
    ''' column.
    ''' </summary>
    Private Sub GetTheScores()
        GetPoints(WH.WHP)
        GetPoints(WH.WHW)
        GetPoints(WH.WHN)
        GetPoints(WH.WHE)

        Select Case My.Settings.Roundnumber
            Case 1
                LblEscore1.Text = Points(WH.WHE, My.Settings.Roundnumber)
                LblPscore1.Text = Points(WH.WHP, My.Settings.Roundnumber)
                LblWscore1.Text = Points(WH.WHW, My.Settings.Roundnumber)
                LblNscore1.Text = Points(WH.WHN, My.Settings.Roundnumber)
            Case 2
                LblEscore2.Text = Points(WH.WHE, My.Settings.Roundnumber)
                LblPscore2.Text = Points(WH.WHP, My.Settings.Roundnumber)
                LblWscore2.Text = Points(WH.WHW, My.Settings.Roundnumber)
                LblNscore2.Text = Points(WH.WHN, My.Settings.Roundnumber)
            Case 3
                LblEscore3.Text = Points(WH.WHE, My.Settings.Roundnumber)
                LblPscore3.Text = Points(WH.WHP, My.Settings.Roundnumber)
                LblWscore3.Text = Points(WH.WHW, My.Settings.Roundnumber)
                LblNscore3.Text = Points(WH.WHN, My.Settings.Roundnumber)
            Case 4
                LblEscore4.Text = Points(WH.WHE, My.Settings.Roundnumber)
                LblPscore4.Text = Points(WH.WHP, My.Settings.Roundnumber)
                LblWscore4.Text = Points(WH.WHW, My.Settings.Roundnumber)
                LblNscore4.Text = Points(WH.WHN, My.Settings.Roundnumber)
            Case 5
                LblEscore5.Text = Points(WH.WHE, My.Settings.Roundnumber)
                LblPscore5.Text = Points(WH.WHP, My.Settings.Roundnumber)
                LblWscore5.Text = Points(WH.WHW, My.Settings.Roundnumber)
                LblNscore5.Text = Points(WH.WHN, My.Settings.Roundnumber)
            Case 6
                LblEscore6.Text = Points(WH.WHE, My.Settings.Roundnumber)
                LblPscore6.Text = Points(WH.WHP, My.Settings.Roundnumber)
                LblWscore6.Text = Points(WH.WHW, My.Settings.Roundnumber)
                LblNscore6.Text = Points(WH.WHN, My.Settings.Roundnumber)
            Case 7
                LblEscore7.Text = Points(WH.WHE, My.Settings.Roundnumber)
                LblPscore7.Text = Points(WH.WHP, My.Settings.Roundnumber)
                LblWscore7.Text = Points(WH.WHW, My.Settings.Roundnumber)
                LblNscore7.Text = Points(WH.WHN, My.Settings.Roundnumber)
        End Select

        ' Each total adds the stored points of rounds 1 to 7 for one hand; rounds not yet played
        ' add whatever Points holds for them, so the total reflects only the game so far when
        ' those entries are zero.
        LblPscoreTotal.Text = Points(WH.WHP, 1) + Points(WH.WHP, 2) + Points(WH.WHP, 3) + Points(WH.WHP, 4) + Points(WH.WHP, 5) + Points(WH.WHP, 6) + Points(WH.WHP, 7)
        LblWscoreTotal.Text = Points(WH.WHW, 1) + Points(WH.WHW, 2) + Points(WH.WHW, 3) + Points(WH.WHW, 4) + Points(WH.WHW, 5) + Points(WH.WHW, 6) + Points(WH.WHW, 7)
        LblNscoreTotal.Text = Points(WH.WHN, 1) + Points(WH.WHN, 2) + Points(WH.WHN, 3) + Points(WH.WHN, 4) + Points(WH.WHN, 5) + Points(WH.WHN, 6) + Points(WH.WHN, 7)
        LblEscoreTotal.Text = Points(WH.WHE, 1) + Points(WH.WHE, 2) + Points(WH.WHE, 3) + Points(WH.WHE, 4) + Points(WH.WHE, 5) + Points(WH.WHE, 6) + Points(WH.WHE, 7)

        ' The same sums go into TSP/TSW/TSN/TSE, so AnyWinner can compare the game totals after
        ' round 7 and the totals survive a restart through Save.
        My.Settings.TSP = Points(WH.WHP, 1) + Points(WH.WHP, 2) + Points(WH.WHP, 3) + Points(WH.WHP, 4) + Points(WH.WHP, 5) + Points(WH.WHP, 6) + Points(WH.WHP, 7)
        My.Settings.TSW = Points(WH.WHW, 1) + Points(WH.WHW, 2) + Points(WH.WHW, 3) + Points(WH.WHW, 4) + Points(WH.WHW, 5) + Points(WH.WHW, 6) + Points(WH.WHW, 7)
        My.Settings.TSN = Points(WH.WHN, 1) + Points(WH.WHN, 2) + Points(WH.WHN, 3) + Points(WH.WHN, 4) + Points(WH.WHN, 5) + Points(WH.WHN, 6) + Points(WH.WHN, 7)
        My.Settings.TSE = Points(WH.WHE, 1) + Points(WH.WHE, 2) + Points(WH.WHE, 3) + Points(WH.WHE, 4) + Points(WH.WHE, 5) + Points(WH.WHE, 6) + Points(WH.WHE, 7)
        My.Settings.Save()
        LblPpoints.Text = My.Settings.Pname & " " & My.Settings.TSP
        LblWpoints.Text = My.Settings.Wname & " " & My.Settings.TSW
        LblNpoints.Text = My.Settings.Nname & " " & My.Settings.TSN
        LblEpoints.Text = My.Settings.Ename & " " & My.Settings.TSE

    End Sub
    ''' <summary>
    ''' Games played is the sum of the four win counts, so a game that ends tied, which adds no win,
    ''' is not counted as played.
    ''' </summary>
    Private Sub PrintStats()
        Dim TNGP As Integer = 0

        LblGamesP.Text = "Games Won " & My.Settings.Pname
        LblGamesW.Text = "Games Won " & My.Settings.Wname
        LblGamesN.Text = "Games Won " & My.Settings.Nname
        LblGamesE.Text = "Games Won " & My.Settings.Ename

        LblNumWonP.Text = My.Settings.NGWP
        LblNumWonW.Text = My.Settings.NGWW
        LblNumWonN.Text = My.Settings.NGWN
        LblNumWonE.Text = My.Settings.NGWE

        TNGP = CInt(My.Settings.NGWP + My.Settings.NGWW + My.Settings.NGWN + My.Settings.NGWE)
        LblNumPlayed.Text = TNGP

        ' Guards against dividing by zero before any game has a winner; the percent labels then
        ' keep their previous text. Integer division truncates, e.g. 2 wins out of 3 gives 200 \ 3
        ' = 66, so the four figures can add up to less than 100%.
        If TNGP > 0 Then
            LblPercentE.Text = My.Settings.NGWE * 100 \ TNGP & "%"
            LblPercentP.Text = My.Settings.NGWP * 100 \ TNGP & "%"
            LblPercentN.Text = My.Settings.NGWN * 100 \ TNGP & "%"
            LblPercentW.Text = My.Settings.NGWW * 100 \ TNGP & "%"
        End If

        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Who is the hand checked for having gone out; the round ends when that hand is empty or when
    ''' the stock has been refilled twice.
    ''' </summary>
    Private Sub AnyWinner(ByVal Who As WH)
        Dim Winnername As String
        Dim AWH As WH = WH.WHP

        ' Sorts each hand by stepping the enum from WHP up to WHE, which relies on those two
        ' values bounding the four hands in order.
        Do While AWH <= WH.WHE
            SortHandAll(AWH)
            AWH += 1
        Loop

        Winnername = "No Name"
        Select Case Who
            Case WH.WHP
                Winnername = My.Settings.Pname
            Case WH.WHW
                Winnername = My.Settings.Wname
            Case WH.WHN
                Winnername = My.Settings.Nname
            Case WH.WHE
                Winnername = My.Settings.Ename
        End Select
        'Potential for winner now that we have replenished stock twice.
        If NCH(Who) = 0 Or Replenished = 2 Then

            ' Rounds 1 to 6 only close the round; round 7 ends the game and picks the winner.
            If My.Settings.Roundnumber <> 7 Then
                HandWon = True
                GetTheScores()
                ShowCardsEndGame()
                LblToRnd.Text = "To Rnd.No. " & My.Settings.Roundnumber
                PrintStats()
                ' The button names the round that follows the one just scored.
                Select Case My.Settings.Roundnumber
                    Case 1
                        NextRound.Text = "Round 2"
                    Case 2
                        NextRound.Text = "Round 3"
                    Case 3
                        NextRound.Text = "Round 4"
                    Case 4
                        NextRound.Text = "Round 5"
                    Case 5
                        NextRound.Text = "Round 6"
                    Case 6
                        NextRound.Text = "Round 7"
                    Case 7
                        NextRound.Text = "New Game"
                End Select

                ShowCardsEndGame()
                ' When the ending came from the second refill and no hand is empty, nobody went
                ' out, so no round winner is named.
                If Replenished = 2 And NCH(WH.WHP) > 0 And NCH(WH.WHW) > 0 And NCH(WH.WHN) > 0 And NCH(WH.WHE) > 0 Then
                    LblWhoWon.Text = "No outright winner on this round. See above for details."
                Else
                    LblWhoWon.Text = Winnername & " won this round. See above for details."
                End If
            Else
                ShowCardsEndGame()
                PrintBotsLabel(WH.WHP, "Game over")
                GameWon = True
                HandWon = True
                GameStarted = False
                GetTheScores()
                NextRound.Text = "New Game"

                'Who's Won The Game?
                If My.Settings.TSP = My.Settings.TSW Or My.Settings.TSP = My.Settings.TSN Or My.Settings.TSP = My.Settings.TSE Then
                    ' Any equal pair of totals sets the tie message, even when the pair is not the
                    ' lowest.
                    LblWhoWon.Text = "Points tied on this game. See above. No statistics kept."
                End If
                If My.Settings.TSW = My.Settings.TSN Or My.Settings.TSW = My.Settings.TSE Then
                    LblWhoWon.Text = "Points tied on this game. See above. No statistics kept."
                End If
                If My.Settings.TSN = My.Settings.TSE Then
                    LblWhoWon.Text = "Points tied on this game. See above. No statistics kept."
                End If

                ' The lowest total wins. A strictly lowest total overwrites the tie text set
                ' above: with P=10, W=20, N=20, E=30 the tie text is set, then P's win replaces it
                ' and NGWP goes up. If the lowest total is shared, none of the four tests holds,
                ' so the tie text stays and no win is counted.
                If My.Settings.TSP < My.Settings.TSW And My.Settings.TSP < My.Settings.TSN And My.Settings.TSP < My.Settings.TSE Then
                    My.Settings.NGWP += 1
                    LblWhoWon.Text = My.Settings.Pname & " you are winner of the game. Congratulations!"
                    Playapplause()
                    PlayWin()
                    My.Settings.Save()

                End If

                If My.Settings.TSW < My.Settings.TSP And My.Settings.TSW < My.Settings.TSN And My.Settings.TSW < My.Settings.TSE Then
                    My.Settings.NGWW += 1
                    PlayUh()
                    LblWhoWon.Text = My.Settings.Wname & " is winner of the game."
                    My.Settings.Save()
                End If

                If My.Settings.TSN < My.Settings.TSW And My.Settings.TSN < My.Settings.TSP And My.Settings.TSN < My.Settings.TSE Then
                    My.Settings.NGWN += 1
                    PlayUh()
                    LblWhoWon.Text = My.Settings.Nname & " is winner of the game."
                    My.Settings.Save()
                End If

                ' This branch has no Save of its own; the Save after PrintStats below persists
                ' NGWE.
                If My.Settings.TSE < My.Settings.TSW And My.Settings.TSE < My.Settings.TSN And My.Settings.TSE < My.Settings.TSP Then
                    My.Settings.NGWE += 1
                    PlayUh()
                    LblWhoWon.Text = My.Settings.Ename & " is winner of the game."

                End If

                PrintStats()
                My.Settings.Save()

                LblBots.Text = " Game over"
            End If

            ' The name headers and the score frame are shown for both a round end and a game end.
            LblPScoring.Text = My.Settings.Pname
            LblWscoring.Text = My.Settings.Wname
            LblNscoring.Text = My.Settings.Nname
            LblEscoring.Text = My.Settings.Ename

            FramScore.Visible = True
            FramScore.BringToFront()
        End If


    End Sub
    ''' <summary>
    ''' A Who that matches no case leaves the name empty, so the label text starts with a space.
    ''' </summary>
    Private Sub PrintBotsLabel(ByVal Who As WH, ByVal TheText As String)
        Dim BotN As String = ""
        Select Case Who
            Case WH.WHN
                BotN = My.Settings.Nname
            Case WH.WHE
                BotN = My.Settings.Ename
            Case WH.WHW
                BotN = My.Settings.Wname
            Case WH.WHP
                BotN = My.Settings.Pname
        End Select
        LblBots.Text = BotN & " " & TheText
        PauseIt()
    End Sub
    ''' <summary>
    ''' Recounts NCS from scratch by scanning all 108 cards, so the stock count is always set from
    ''' here after cards move. Each stock card is shown face down in a diagonal stack. Point takes
    ''' whole pixels, so the Double offsets are rounded, and 0.51 steps move the pile about one
    ''' pixel every two cards (0, 1, 1, 2, 2, 3 ...).
    ''' </summary>
    Private Sub SortDeck()
        PauseIt()
        Dim PL As Double = 0D
        Dim PT As Double = 425.0D + 5
        NCS = 0
        For i = 1 To 108
            If Cards(i).Pos = WH.InStock Then
                Cds(i).BorderStyle = BorderStyle.None
                Cds(i).Image = My.Resources.Back1
                Cds(i).Location = New Point(PL, PT)
                ' Bringing cards forward in index order leaves the highest-numbered stock card on
                ' top.
                Cds(i).BringToFront()
                Cds(i).Visible = True
                NCS += 1
                PL += 0.51
                PT -= 0.51
            End If
        Next
        LblStock.Text = "Stock: " & NCS
    End Sub
    ''' <summary>
    ''' Does nothing unless the stock is empty. GetSingleCard has already incremented Replenished,
    ''' so the count in the message includes this refill.
    ''' </summary>
    Private Sub ReplenishStock()
        If NCS = 0 Then
            Dim Ctr As Integer
            If Replenished < 2 Then
                MessageBox.Show(My.Settings.Pname & " Stock card pile is empty and has been replaced " & Replenished & " times. Discard cards, except the top card, will now be placed in Stock pile.", "Stock empty.", MessageBoxButtons.OK, MessageBoxIcon.Information _
      , MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show(My.Settings.Pname & " Stock card pile is empty and has been replaced " & Replenished & " times. Game will now finish and penalty points given as currently in hands.", "Stock empty.", MessageBoxButtons.OK, MessageBoxIcon.Information _
                , MessageBoxDefaultButton.Button1)
            End If

            ' Every discard except the current top card DCard(NCD) goes back to the stock; that
            ' top card then becomes the only discard, so NCD drops to 1.
            For Ctr = 1 To 108
                If Cards(Ctr).Pos = WH.InDiscard Then
                    If Ctr <> DCard(NCD) Then
                        Cards(Ctr).Pos = WH.InStock
                        Cds(Ctr).Visible = True
                    End If
                End If
            Next
            DCard(1) = DCard(NCD)
            NCD = 1
            SortDiscard()
            LblDiscard.Text = "Discard: " & NCD

            ' SortDeck recounts NCS, which is how GetSingleCard sees the size of the refilled
            ' stock.
            SortDeck()
        End If
    End Sub
    ''' <summary>
    ''' Returns a random card index from 1 to 108 that is still in the stock, or 0 when the second
    ''' refill ends the round through AnyWinner; callers must treat 0 as no card.
    ''' </summary>
    Private Function GetSingleCard() As Integer
        Dim HoldCard As Boolean = False
        Dim ASCard As Integer = 0
        Dim Card As Integer

        If NCS = 0 Then
            ' Once Replenished is 3, the stock is neither counted up nor refilled again. At 1 the
            ' draw simply continues from the refilled stock, and only a value of exactly 2 ends
            ' the round.
            If Replenished <> 3 Then
                Replenished += 1
                ReplenishStock()
            End If
            If Replenished = 2 Then
                'See if any player has winning hand
                AnyWinner(WH.WHP)
                Return 0
            End If
        End If

        Do Until HoldCard
            Randomize()
            ' Rnd() is in [0, 1), so Int(Rnd() * 108) + 1 gives each of the cards 1..108 the same
            ' chance, and the loop keeps trying until it hits a card still in the stock.
            Card = Int(Rnd() * 108) + 1

            If Cards(Card).Pos = WH.InStock Then
                ASCard = Card
                HoldCard = True
                Exit Do
            End If
        Loop

        Return ASCard

    End Function
    ''' <summary>
    ''' With a game running, asks the player to confirm. Declining leaves everything untouched;
    ''' accepting clears GameStarted and HandWon before erasing the score labels. With no game
    ''' running, the labels are erased without asking.
    ''' </summary>
    Private Sub StartNewGame()
        If GameStarted = True Then
            If MessageBox.Show(My.Settings.Pname & " you are in the middle of a game, are you sure you really wish to start a new game? If you are at the end of a round you can click 'Save and Exit' and carry on later!.", "Really start new game?", MessageBoxButtons.YesNo, MessageBoxIcon.Question _
                    , MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                GameStarted = False
                HandWon = False
                LabelScoresErase()
            Else
                Exit Sub
            End If
        Else
            LabelScoresErase()
        End If
    End Sub
End Class
