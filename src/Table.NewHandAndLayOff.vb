' Sets up and resets hands of a seven-round card game on the Table form, and moves cards between
' stock, discard pile, hands and melds. LabelScoresErase clears all scores, then calls
' SetUpNewHand, which advances the round, picks the dealer and first player, and calls DealCards,
' which deals and enters MainLoop. Round number and dealer live in My.Settings and are saved, so
' they carry from hand to hand, while GameStarted decides whether the round advances or restarts
' at 1. LayOffCardsBots may first swap melded jokers for natural cards, then lays off onto sets,
' run ends and finally jokers in a fixed order, passing each card through AddOneToMeld and
' stopping once AnyWinner reports a won hand or game. Cards 105 to 108 are handled as jokers, and
' cards 1 to 104 as natural cards.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Game menu stays disabled while dealing, so no new game can start mid-deal. Every card
    ''' goes back to stock, hidden and face down, before ActualDeal. GameStarted is set just before
    ''' MainLoop, so the next GetTheRoundNumber call advances the round instead of resetting it.
    ''' </summary>
    Private Sub DealCards()
        GameToolStripMenuItem.Enabled = False
        SetItUp()
        For i As Integer = 1 To 108
            Cards(i).Pos = WH.InStock
            Cds(i).Visible = False
            Cds(i).Image = My.Resources.Back1
            Cds(i).Enabled = True
        Next i
        PlayShuffle()
        BtnSortSets.Visible = False
        BtnSortSuits.Visible = False
        ActualDeal()
        ' Rounds 1 and 4 sort hands into sets, and all other rounds sort by suit. The same rule is
        ' repeated in GetDealer.
        If My.Settings.Roundnumber = 1 Or My.Settings.Roundnumber = 4 Then
            SortSuits = False
        Else
            SortSuits = True
        End If
        BtnSortSets.Visible = True
        BtnSortSuits.Visible = True
        ' All four seats, 0 to 3, are sorted once the deal is complete. This happens before the
        ' first discard is turned up.
        For i As Integer = 0 To 3
            SortHandAll(i)
        Next i
        PauseIt()
        DealDiscard()
        GameToolStripMenuItem.Enabled = True
        GameStarted = True
        MainLoop()
    End Sub

    ''' <summary>
    ''' Chooses the dealer and gives the first turn to the seat after it. In round 1 the stored
    ''' dealer is random, and in later rounds the previous dealer rotates by one.
    ''' </summary>
    Private Sub GetDealer()
        Dim D As WH
        Randomize()

        If My.Settings.Roundnumber = 1 Then
            ' Int(Rnd() * 3) gives only 0, 1 or 2, and the rotation below then adds one. For
            ' example, Rnd() = 0.5 gives 1, the dealer becomes 2, and East plays first. So in
            ' round 1 dealer 0 never comes up and West never plays first.
            D = CType(Int(Rnd() * 3), WH)
            My.Settings.Dealer = D
        End If
        ' Rotation wraps 3 back to 0. A stored value outside 0 to 3 is left unchanged and then
        ' sets no Turn entry.
        If My.Settings.Dealer = 0 Then
            My.Settings.Dealer = 1
        ElseIf My.Settings.Dealer = 1 Then
            My.Settings.Dealer = 2
        ElseIf My.Settings.Dealer = 2 Then
            My.Settings.Dealer = 3
        ElseIf My.Settings.Dealer = 3 Then
            My.Settings.Dealer = 0
        End If
        My.Settings.Save()

        ' Each dealer value maps to a fixed first player: 0 to West, 1 to North, 2 to East and 3
        ' to the player seat.
        If My.Settings.Dealer = 0 Then
            Turn(WH.WHW) = True
            LblBots.Text = My.Settings.Pname & " is Dealer and " & My.Settings.Wname & " will play first."
            TSPlayingNow.Text = "Playing Now " & My.Settings.Wname
        ElseIf My.Settings.Dealer = 1 Then
            Turn(WH.WHN) = True
            LblBots.Text = My.Settings.Wname & " is Dealer and " & My.Settings.Nname & " will play first."
            TSPlayingNow.Text = "Playing Now " & My.Settings.Nname
        ElseIf My.Settings.Dealer = 2 Then
            Turn(WH.WHE) = True
            LblBots.Text = My.Settings.Nname & " is Dealer and " & My.Settings.Ename & " will play first."
            TSPlayingNow.Text = "Playing Now " & My.Settings.Ename
        ElseIf My.Settings.Dealer = 3 Then
            Turn(WH.WHP) = True
            LblBots.Text = My.Settings.Ename & " is Dealer and " & My.Settings.Pname & " will play first."
            TSPlayingNow.Text = "Playing Now  " & My.Settings.Pname
            ' Only when the player seat plays first is its hand sorted here, using the same round
            ' rule as DealCards.
            If My.Settings.Roundnumber = 1 Or My.Settings.Roundnumber = 4 Then
                SortSuits = False
            Else
                SortSuits = True
            End If
            SortHandAll(WH.WHP)
        End If

    End Sub
    ''' <summary>
    ''' Before the first deal of a game, the round is forced to 1 without saving. After that it
    ''' counts 1 to 7 and wraps, and is saved each time.
    ''' </summary>
    Private Sub GetTheRoundNumber()
        If Not GameStarted Then
            My.Settings.Roundnumber = 1
        Else
            If My.Settings.Roundnumber = 7 Then
                My.Settings.Roundnumber = 1

            Else
                My.Settings.Roundnumber += 1
            End If
            My.Settings.Save()
        End If

    End Sub

    ''' <summary>
    ''' The order matters. GetTheRoundNumber must run before GetDealer, because round 1 triggers the
    ''' random dealer. Both must run before DealCards, which reads the round for sorting.
    ''' </summary>
    Private Sub SetUpNewHand()
        ClearNextRound()
        SetItUp()
        Randomize()
        GetTheRoundNumber()
        TSRoundNo.Text = "Round:-  " & My.Settings.Roundnumber
        LblBots.Visible = True
        GetDealer()
        DealCards()
    End Sub
    ''' <summary>
    ''' Starts a whole new game. It hides the action buttons, zeroes each seat's seven per-round
    ''' points and all score labels, and resets the saved totals and round number.
    ''' </summary>
    Private Sub LabelScoresErase()

        CmdPass.Visible = False
        CmdMayI.Visible = False
        CmdDiscard.Visible = False
        CmdStock.Visible = False


        For I As Integer = 0 To 3

            For J As Integer = 1 To 7
                Points(I, J) = 0
            Next J
        Next I
        LblPpoints.Text = My.Settings.Pname & " Points 0"
        LblWpoints.Text = My.Settings.Wname & " Points 0"
        LblNpoints.Text = My.Settings.Nname & " Points 0"
        LblEpoints.Text = My.Settings.Ename & " Points 0"
        LblToRnd.Text = " To Rnd. No: 0"
        PrintBotsLabel(WH.WHP, " Starting new game.")
        LblWhoWon.Text = "who won"
        LblEscore1.Text = "0"
        LblEscore2.Text = "0"
        LblEscore3.Text = "0"
        LblEscore4.Text = "0"
        LblEscore5.Text = "0"
        LblEscore6.Text = "0"
        LblEscore7.Text = "0"
        LblPscore1.Text = "0"
        LblPscore2.Text = "0"
        LblPscore3.Text = "0"
        LblPscore4.Text = "0"
        LblPscore5.Text = "0"
        LblPscore6.Text = "0"
        LblPscore7.Text = "0"
        LblWscore1.Text = "0"
        LblWscore2.Text = "0"
        LblWscore3.Text = "0"
        LblWscore4.Text = "0"
        LblWscore5.Text = "0"
        LblWscore6.Text = "0"
        LblWscore7.Text = "0"
        LblNscore1.Text = "0"
        LblNscore2.Text = "0"
        LblNscore3.Text = "0"
        LblNscore4.Text = "0"
        LblNscore5.Text = "0"
        LblNscore6.Text = "0"
        LblNscore7.Text = "0"
        LblPscoreTotal.Text = My.Settings.Pname & "0"
        LblWscoreTotal.Text = My.Settings.Wname & "0"
        LblNscoreTotal.Text = My.Settings.Nname & "0"
        LblEscoreTotal.Text = My.Settings.Ename & "0"
        SetItUp()
        BtnSortSets.Visible = False
        BtnSortSuits.Visible = False
        ' Round 0 is saved here. If GameStarted is already true from an earlier game,
        ' GetTheRoundNumber turns 0 into 1. Otherwise it sets 1 directly, so either way the new
        ' game starts at round 1.
        My.Settings.Roundnumber = 0
        My.Settings.TSP = 0
        My.Settings.TSW = 0
        My.Settings.TSN = 0
        My.Settings.TSE = 0
        My.Settings.Save()
        SetUpNewHand()
    End Sub
    ''' <summary>
    ''' NCD counts the discard pile, and DCard(NCD) is its top card. When the pile is empty, only
    ''' the label is refreshed and no card moves.
    ''' </summary>
    Private Sub TakeDiscardCard(ByVal Who As WH)

        If NCD = 0 Then
            LblDiscard.Text = "Discard: " & NCD
            Return
        End If

        PrintBotsLabel(Who, " taking Discard " & Cards(DCard(NCD)).DisplayName)
        ' DisTaken keeps the index of the card taken, read after the count has dropped.
        DisTaken = DCard(NCD)
        MoveDiscardto(Who, DisTaken)
        AddCardHand(Who, DCard(NCD))
        NCD -= 1
        SortDiscard()
        LblDiscard.Text = "Discard: " & NCD

        GetAndDisplayNCH()

    End Sub


    ''' <summary>
    ''' Animates a joker returning to a hand. With animation on, the card stops at two fixed points
    ''' for West, North or East, each with a longer pause of Speed + 100. The player seat gets no
    ''' movement. DelayMS is restored to Speed whether or not anything moved.
    ''' </summary>
    Private Sub MoveJokerHand(ByVal Who As WH, ByVal Ind As Integer)

        If My.Settings.Animation = True Then
            DelayMS = My.Settings.Speed + 100
            With Cds(Ind)
                Select Case Who
                    Case WH.WHW

                        .Location = New Point(85, 115)
                        Cds(Ind).BringToFront()
                        PauseIt()

                        .Location = New Point(65, 48)
                        Cds(Ind).BringToFront()
                        PauseIt()
                    Case WH.WHN

                        .Location = New Point(216, 98)
                        Cds(Ind).BringToFront()
                        PauseIt()

                        .Location = New Point(269, 45)
                        Cds(Ind).BringToFront()
                        PauseIt()
                    Case WH.WHE

                        .Location = New Point(480, 86)
                        Cds(Ind).BringToFront()
                        PauseIt()

                        .Location = New Point(542, 45)
                        Cds(Ind).BringToFront()
                        PauseIt()
                End Select
            End With
        End If
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Swaps melded jokers for natural cards. A joker in a run carries the rank it stands for. If
    ''' Who holds a card from 1 to 104 of that rank and of the run's suit, the two trade places. The
    ''' meld's card count NCM is unchanged, since one card leaves and one joins.
    ''' </summary>
    Private Sub SwapJokerCheck(ByVal Who As WH)
        Dim MRank As Ranks
        Dim MSuit As Suits
        Dim MoCardNum As Integer
        Dim MoNum As Integer


        ' Up to four passes, one per joker. Each pass restarts the search from meld 1 and stops at
        ' the first run holding a joker.
        For J As Integer = 1 To 4
            MRank = Ranks.NoRank
            MSuit = Suits.NoSuit
            MoCardNum = 0
            MoNum = 0

            For I As Integer = 1 To 12
                ' Only runs are searched. The suit is taken from the meld, because a melded
                ' joker's own suit is not used here.
                If Melds(I).MeldType = MeldTypes.Arun Then
                    For N As Integer = 105 To 108
                        If Cards(N).Pos = WH.InMeld Then
                            If Cards(N).InMeld(I) Then
                                MRank = Cards(N).Rank
                                MSuit = Melds(I).Suit
                                MoCardNum = N
                                MoNum = I
                                Exit For
                            End If
                        End If
                    Next N
                End If
                If MRank > Ranks.NoRank Then Exit For
            Next I
            If MRank > Ranks.NoRank Then
                For N As Integer = 1 To 104
                    If Cards(N).Pos = Who Then
                        If Cards(N).Suit = MSuit Then
                            If Cards(N).Rank = MRank Then
                                ' The joker is reset to rank Joker and NoSuit as it returns to the
                                ' hand. It is animated before the natural card is moved into the
                                ' meld.
                                Cards(MoCardNum).InMeld(MoNum) = False
                                Cards(MoCardNum).Pos = Who
                                Cards(MoCardNum).Rank = Ranks.Joker
                                Cards(MoCardNum).Suit = Suits.NoSuit
                                PrintBotsLabel(Who, " exchanging card hand with Joker melded same value.")
                                MoveJokerHand(Who, MoCardNum)
                                Cards(N).InMeld(MoNum) = True
                                Cards(N).Pos = WH.InMeld
                                MoveToMelds(Who, MoNum, N)
                                SortMeldsRun(MoNum)
                                Exit For
                            End If
                        End If
                    End If
                Next N
            End If
        Next J
        SortHandAll(Who)
    End Sub

    ''' <summary>
    ''' Records the card as part of meld MI and counts it in NCM. The card is then sorted into place
    ''' as a run or set member, and the hand and card counts are refreshed. Finally AnyWinner checks
    ''' whether this lay-off emptied the hand.
    ''' </summary>
    Private Sub AddOneToMeld(ByVal Who As WH, ByVal MI As MeldsNum, ByVal CI As Integer)

        Cards(CI).Pos = WH.InMeld
        Cards(CI).InMeld(MI) = True

        With Melds(MI)
            .NCM += 1
        End With
        ' Only the other seats' cards are moved on screen here. The player seat is left out of
        ' this step.
        If Not Who = WH.WHP Then MoveToMelds(Who, MI, CI)
        If Melds(MI).MeldType = MeldTypes.Arun Then
            SortMeldsRun(MI)
            Cards(CI).InRun = True
        Else
            SortMeldsSet(MI)
            Cards(CI).inSet = True
        End If
        SortHandAll(Who)
        PlayCardOther()
        GetAndDisplayNCH()
        AnyWinner(Who)


    End Sub
    ''' <summary>
    ''' GetSingleCard supplies the stock card index. A zero index is treated as no card, so nothing
    ''' is added and the stock is not re-sorted.
    ''' </summary>
    Private Sub TakeDeckCard(ByVal who As WH)
        Dim I As Integer = 0

        PrintBotsLabel(who, " taking Stock Card.")
        I = GetSingleCard()
        If I = 0 Then
            Return
        End If

        MoveDeckCardTo(who, I)
        AddCardHand(who, I)
        SortDeck()
        GetAndDisplayNCH()

    End Sub
    ''' <summary>
    ''' True only when every card in the hand can be laid off. Cards 1 to 104 count if
    ''' CheckIfCardMeldable accepts their rank, and each joker counts as one. For example, 2
    ''' meldable cards plus 1 joker in a 3-card hand gives 3 = NCH, so the result is True.
    ''' </summary>
    Private Function CheckAllMeldable(ByVal Who As WH) As Boolean

        Dim NumJoke As Integer
        Dim NMeldable As Integer
        NumJoke = NumJokers(Who)
        GetAndDisplayNCH()


        For N As Integer = 1 To 104
            If Cards(N).Pos = Who Then
                If CheckIfCardMeldable(Who, Cards(N).Rank) Then NMeldable += 1
            End If
        Next N


        NMeldable += NumJoke
        If NMeldable = NCH(Who) Then Return True
        Return False
    End Function
    ''' <summary>
    ''' A lay-off turn for the other seats. Above four cards, Who first tries joker swaps. At four
    ''' or fewer cards, nothing is laid off unless the whole hand can go, so the seat never strands
    ''' a small unmeldable remainder. Every lay-off is followed by a winner check, and the routine
    ''' exits at once when the hand or game is won.
    ''' </summary>
    Private Sub LayOffCardsBots(ByVal Who As WH)

        GetAndDisplayNCH()

        If NCH(Who) > 4 Then SwapJokerCheck(Who)
        If NCH(Who) <= 4 Then
            If CheckAllMeldable(Who) = False Then Exit Sub
        End If
        'Check if Same Rank Card and lay off 
        For I As Integer = 1 To 12
            ' First pass: any natural card whose rank matches a made set is laid off onto it, and
            ' several cards may go to the same set.
            If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.aSet Then
                For N As Integer = 1 To 104
                    If Cards(N).Pos = Who Then
                        If Cards(N).Rank = Melds(I).Rank Then

                            If N >= 105 Then
                                Cards(N).Rank = Ranks.NoRank
                            End If

                            PrintBotsLabel(Who, MsgLayingOff & Cards(N).DisplayName)
                            AddOneToMeld(Who, I, N)
                            PauseIt()
                            AnyWinner(Who)
                            If GameWon Or HandWon Then Exit Sub
                        End If
                    End If
                Next N
            End If
        Next I
        'Check if Same Rank Card and lay off
        For I As Integer = 1 To 12
            If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.aSet Then
                ' Same test over all 108 cards, so a joker whose current rank matches a set can
                ' also go in. Such a joker is given rank NoRank before it is added.
                For N As Integer = 1 To 108
                    If Cards(N).Pos = Who Then
                        If Cards(N).Rank = Melds(I).Rank Then

                            If N >= 105 Then
                                Cards(N).Rank = Ranks.NoRank
                            End If

                            PrintBotsLabel(Who, MsgLayingOff & Cards(N).DisplayName)
                            AddOneToMeld(Who, I, N)
                            PauseIt()
                            AnyWinner(Who)
                            If GameWon Or HandWon Then Exit Sub
                        End If
                    End If
                Next N
            End If
        Next I

        ' Runs grow by matching suit and adjacent rank. Here a card one rank below TCRank is laid
        ' off, so a run with TCRank Five accepts a Four of its suit.
        For I As Integer = 1 To 12
            If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.Arun Then

                For N As Integer = 1 To 104
                    If Cards(N).Pos = Who Then

                        If Cards(N).Rank = Melds(I).TCRank - 1 Then
                            If Cards(N).Suit = Melds(I).Suit Then
                                PrintBotsLabel(Who, MsgLayingOff & Cards(N).DisplayName)
                                AddOneToMeld(Who, I, N)
                                AnyWinner(Who)
                                If GameWon Or HandWon Then Exit Sub
                            End If
                        End If
                    End If
                Next N
            End If
        Next I

        For I As Integer = 1 To 12
            If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.Arun Then
                For N As Integer = 1 To 104
                    If Cards(N).Pos = Who Then
                        If Cards(N).Rank = Melds(I).TCRank - 1 Then
                            If Cards(N).Suit = Melds(I).Suit Then
                                PrintBotsLabel(Who, MsgLayingOff & Cards(N).DisplayName)
                                AddOneToMeld(Who, I, N)
                                AnyWinner(Who)
                                If GameWon Or HandWon Then Exit Sub
                            End If
                        End If
                    End If
                Next N
            End If
        Next I

        For I As Integer = 1 To 12
            If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.Arun Then
                For N As Integer = 1 To 104
                    If Cards(N).Pos = Who Then
                        ' Extends the run at the other end, with a card one rank above BCRank.
                        If Cards(N).Rank = Melds(I).BCRank + 1 Then
                            If Cards(N).Suit = Melds(I).Suit Then
                                PrintBotsLabel(Who, MsgLayingOff & Cards(N).DisplayName)
                                AddOneToMeld(Who, I, N)
                                AnyWinner(Who)
                                If GameWon Or HandWon Then Exit Sub
                            End If
                        End If
                    End If
                Next N
            End If
        Next I


        For I As Integer = 1 To 12
            If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.Arun Then
                For N As Integer = 1 To 104
                    If Cards(N).Pos = Who Then
                        If Cards(N).Rank = Melds(I).TCRank - 1 Then
                            If Cards(N).Suit = Melds(I).Suit Then
                                PrintBotsLabel(Who, MsgLayingOff & Cards(N).DisplayName)
                                AddOneToMeld(Who, I, N)
                                AnyWinner(Who)
                                If GameWon Or HandWon Then Exit Sub
                            End If
                        End If
                    End If
                Next N
            End If
        Next I

        ' Each set may take at most one joker from the hand. The joker takes the set's rank and
        ' has no suit.
        For I As Integer = 1 To 12
            If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.aSet Then
                For N As Integer = 105 To 108
                    If Cards(N).Pos = Who Then
                        Cards(N).Rank = Melds(I).Rank
                        Cards(N).Suit = Suits.NoSuit
                        PrintBotsLabel(Who, MsgLayingOff & Cards(N).DisplayName)
                        AddOneToMeld(Who, I, N)
                        AnyWinner(Who)
                        If GameWon Or HandWon Then Exit Sub
                        Exit For
                    End If
                Next N
            End If
        Next I

        'Place Joker in Run
        If My.Settings.Roundnumber = 3 Or My.Settings.Roundnumber = 7 Then
            ' In rounds 3 and 7 only, a joker can extend a run. It takes the suit and the rank one
            ' below TCRank, and only if TCRank is above Two, so it never goes below Two.
            For I As Integer = 1 To 12
                If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.Arun Then
                    For N As Integer = 105 To 108
                        If Cards(N).Pos = Who Then
                            If Melds(I).TCRank > Ranks.Two Then
                                Cards(N).Rank = Melds(I).TCRank - 1
                                Cards(N).Suit = Melds(I).Suit
                                PrintBotsLabel(Who, "is Laying Off Joker.")
                                AddOneToMeld(Who, I, N)
                                AnyWinner(Who)
                                If GameWon Or HandWon Then Exit Sub
                                Exit For
                            End If

                        End If
                    Next N
                End If
            Next I
            ' Next, a joker can go on the BCRank end, as BCRank + 1, but only while BCRank is
            ' below Ace. Each run takes at most one joker in each of these loops.
            For I As Integer = 1 To 12
                If Melds(I).Made = True And Melds(I).MeldType = MeldTypes.Arun Then
                    For N As Integer = 105 To 108
                        If Cards(N).Pos = Who Then
                            If Melds(I).BCRank < Ranks.Ace Then
                                Cards(N).Rank = Melds(I).BCRank + 1
                                Cards(N).Suit = Melds(I).Suit
                                PrintBotsLabel(Who, "is Laying Off Joker.")
                                AddOneToMeld(Who, I, N)

                                AnyWinner(Who)
                                If GameWon Or HandWon Then Exit Sub
                                Exit For
                            End If
                        End If
                    Next N
                End If
            Next I
        End If


    End Sub

End Class
