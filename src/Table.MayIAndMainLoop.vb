' Runs the per-turn decisions of a four-seat card game in which seat WHP is played through buttons
' and WHW, WHN and WHE by the computer. MainLoop hands the turn to the seat whose Turn flag is
' set. A bot then chooses between the top discard, Cards(DCard(NCD)), and the stock, based on the
' round number and on whether its contract is made. Drawing from stock goes through TakingDeck,
' which first offers the discard to two other seats through MayIfrom and MayIWho, and stops once
' MayIDone turns True. The remaining routines keep hands sorted, return the human's started melds
' to the hand, reveal the bot hands at the end and recount hand points for each round into Points.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the top discard, in the same suit, would fill a one-rank gap between a
    ''' non-joker card that Who holds and its neighbouring entry in the Cards array. Returns False
    ''' at once when the hand or game is won.
    ''' </summary>
    Private Function InBetweenCardCheck(ByVal Who As WH) As Boolean
        InBetweenCardCheck = False
        If HandWon Or GameWon = True Then
            Exit Function
        End If

        Dim i As Integer
        ' The first pass treats Who's card as the higher of the pair. Example: Cards(i) is the 7
        ' of hearts held by Who, Cards(i-1) is the 5 of hearts and the discard is the 6 of hearts,
        ' so the result is True. The neighbour at i-1 is compared whatever its Pos.
        For i = 1 To 104
            If Cards(i).Pos = Who Then
                ' This guard keeps the neighbour index inside the 1 to 104 range of non-joker
                ' cards.
                If i > 1 Then
                    If Cards(i).Suit = Cards(i - 1).Suit Then
                        If Cards(i).Rank = Cards(i - 1).Rank + 2 Then
                            If Cards(DCard(NCD)).Suit = Cards(i).Suit Then
                                If Cards(DCard(NCD)).Rank = Cards(i).Rank - 1 Then
                                    Return True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next i

        ' The second pass mirrors the first with Who's card as the lower end: a 5 of hearts held
        ' by Who, with the 7 of hearts at i+1, also accepts a 6 of hearts discard.
        For i = 1 To 104
            If Cards(i).Pos = Who Then
                ' Stopping before 104 means i+1 never reaches the joker indexes 105 to 108.
                If i < 104 Then
                    If Cards(i).Suit = Cards(i + 1).Suit Then
                        If Cards(i).Rank = Cards(i + 1).Rank - 2 Then
                            If Cards(DCard(NCD)).Suit = Cards(i).Suit Then
                                If Cards(DCard(NCD)).Rank = Cards(i).Rank + 1 Then
                                    Return True
                                End If
                            End If
                        End If
                    End If
                End If

            End If
        Next i
    End Function

    ''' <summary>
    ''' Decides, for one bot seat, whether to claim the top discard out of turn, using
    ''' round-dependent checks like those in PlayBots. Any claim is made through TakeMayI.
    ''' </summary>
    Private Sub MayIWho(ByVal Who As WH)

        Select Case My.Settings.Roundnumber

            Case 2, 5
                ' While HasRunsContractCheck is False, the bot wants the discard only for a run,
                ' either to extend one or to fill a gap. Once it is True, the bot looks for set
                ' cards instead.
                If HasRunsContractCheck(Who) = False Then
                    If WantDCRunCheck(Who) = True Then
                        Call TakeMayI(Who)
                    ElseIf InBetweenCardCheck(Who) = True Then
                        Call TakeMayI(Who)
                    End If
                Else
                    ' The bot does not claim a rank it already holds three of, but it does claim
                    ' one it holds a pair of. Exit Select then keeps OneSameDiscardCheck from
                    ' issuing a second TakeMayI for the same discard.
                    If ThreeSameCheck(Who, Cards(DCard(NCD)).Rank) = False Then
                        If TwoSameCheck(Who, Cards(DCard(NCD)).Rank) = True Then
                            Call TakeMayI(Who)
                            Exit Select
                        End If
                    End If
                    If OneSameDiscardCheck(Who) = True Then
                        Call TakeMayI(Who)
                    End If
                End If

            Case 6
                HasRunsContractCheck(Who)
                If HasRunsContractCheck(Who) = False Then
                    If WantDCRunCheck(Who) = True Then
                        Call TakeMayI(Who)
                    ElseIf InBetweenCardCheck(Who) = True Then
                        Call TakeMayI(Who)
                    End If
                Else
                    If ThreeSameCheck(Who, Cards(DCard(NCD)).Rank) = False Then
                        If TwoSameCheck(Who, Cards(DCard(NCD)).Rank) = True Then
                            Call TakeMayI(Who)
                        End If
                    End If
                End If

            Case 3, 7
                HasRunsContractCheck(Who)
                For i As Integer = 1 To 104
                    If Cards(i).Pos = Who Then
                        ' In rounds 3 and 7, a bot that already holds an identical card (same rank
                        ' and suit) never claims the discard. MayIDone stays False, so MayIfrom
                        ' moves on to the next seat.
                        If Cards(i).Rank = Cards(DCard(NCD)).Rank And Cards(i).Suit = Cards(DCard(NCD)).Suit Then
                            MayIDone = False
                            Exit Sub
                        End If
                    End If
                Next i
                If WantDCRunCheck(Who) = True Then
                    Call TakeMayI(Who)
                ElseIf WantDiscardRun2Check(Who) = True Then
                    Call TakeMayI(Who)
                ElseIf InBetweenCardCheck(Who) = True Then
                    Call TakeMayI(Who)
                End If

            ' Rounds 1 and 4 look only at ranks: claim the discard with a pair of it, or with one
            ' matching card if OneSameDiscardCheck agrees, but never when three of that rank are
            ' already held.
            Case 1, 4
                If ThreeSameCheck(Who, Cards(DCard(NCD)).Rank) = False Then
                    If TwoSameCheck(Who, Cards(DCard(NCD)).Rank) = True Then
                        Call TakeMayI(Who)
                    ElseIf OneSameDiscardCheck(Who) = True Then
                        Call TakeMayI(Who)
                    End If
                End If

        End Select

    End Sub

    Private Sub MayIRoutineP()
        Call PrintBotsLabel(WH.WHP, " please click May I or Pass.")
        BtnSortSets.Visible = True
        BtnSortSuits.Visible = True
        CmdPass.Visible = True
        CmdMayI.Visible = True
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until Done = True
        ' Resetting Done makes the next wait block again instead of returning at once.
        Done = False

    End Sub

    ''' <summary>
    ''' Offers the top discard to the two seats that follow Who in the cycle W, N, E, P, W; the
    ''' remaining seat is not asked. Example: when WHN draws from stock, WHE is asked first, then
    ''' the human.
    ''' </summary>
    Private Sub MayIfrom(ByVal Who As WH)
        ' Cleared first so that a claim from an earlier offer does not end this one. A True value
        ' after any seat's turn returns at once, so only one seat can take the card.
        MayIDone = False
        Select Case Who

            Case WH.WHW
                ' A seat is asked only while its contract is unmade and its MayITwice value is not
                ' 2.
                If ContractMade(WH.WHN) = False And MayITwice(WH.WHN) <> 2 Then
                    Call MayIWho(WH.WHN)
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If
                If ContractMade(WH.WHE) = False And MayITwice(WH.WHE) <> 2 Then
                    Call MayIWho(WH.WHE)
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If

            Case WH.WHN
                If ContractMade(WH.WHE) = False And MayITwice(WH.WHE) <> 2 Then
                    Call MayIWho(WH.WHE)
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If
                If ContractMade(WH.WHP) = False And MayITwice(WH.WHP) <> 2 Then
                    Call MayIRoutineP()
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If

            Case WH.WHE
                If ContractMade(WH.WHP) = False And MayITwice(WH.WHP) <> 2 Then
                    Call MayIRoutineP()
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If
                If ContractMade(WH.WHW) = False And MayITwice(WH.WHW) <> 2 Then
                    Call MayIWho(WH.WHW)
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If

            Case WH.WHP
                If ContractMade(WH.WHW) = False And MayITwice(WH.WHW) <> 2 Then
                    Call MayIWho(WH.WHW)
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If
                If ContractMade(WH.WHN) = False And MayITwice(WH.WHN) <> 2 Then
                    Call MayIWho(WH.WHN)
                    If MayIDone = True Then
                        Exit Sub
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Order matters: the discard is offered to the other seats before Who draws from stock, and
    ''' CardTakenAction then continues the turn.
    ''' </summary>
    Private Sub TakingDeck(ByVal Who As WH)
        Call PrintBotsLabel(Who, " wants Stock card,Discard card on offer.")
        Call MayIfrom(Who)
        Call TakeDeckCard(Who)
        Call CardTakenAction(Who)
    End Sub

    Private Sub PlayBots(ByVal Who As WH)
        SortHandAll(Who)
        ' An empty hand ends the turn without drawing anything.
        If NCH(Who) = 0 Then
            Exit Sub
        End If

        Call PrintBotsLabel(Who, " taking Discard/Stock card. If Stock then Discard offered.")

        ' A joker on the discard pile is always taken, whatever the round or contract.
        If Cards(DCard(NCD)).Rank = Ranks.Joker Then
            Call TakingDiscard(Who)
            Exit Sub
        End If

        If ContractMade(Who) = False Then
            Select Case My.Settings.Roundnumber
                Case 1, 4
                    'Do I have the card in my hand??

                    If ThreeSameCheck(Who, Cards(DCard(NCD)).Rank) = False Then
                        ' In rounds 1 and 4, a pair of the discard's rank is enough to take it,
                        ' unless three are already held.
                        If TwoSameCheck(Who, Cards(DCard(NCD)).Rank) = True Then
                            Call TakingDiscard(Who)
                            Exit Sub
                        End If

                        ' Holding at least one joker lowers the bar to a single card of the
                        ' discard's rank. Because the joker case was handled above, the discard
                        ' here is never a joker.
                        If NumJokers(Who) >= 1 Then
                            Dim i As Integer
                            For i = 1 To 108
                                If Cards(i).Pos = Who Then
                                    If Cards(DCard(NCD)).Rank = Cards(i).Rank Then
                                        Call TakingDiscard(Who)
                                        Exit Sub
                                    End If
                                End If
                            Next i
                        End If
                    End If
                    ' Every other case in these rounds draws from stock, which in turn offers the
                    ' discard to the other seats.
                    Call TakingDeck(Who)
                    Exit Sub
                Case 2, 5
                    If HasRunsContractCheck(Who) = False Then

                        ' A discard that duplicates a card already in hand is passed over in
                        ' favour of the stock, even if it would extend a run.
                        If CardinHandCheck(Who, Cards(DCard(NCD)).Rank, Cards(DCard(NCD)).Suit) = True Then
                            Call TakingDeck(Who)

                        ElseIf WantDCRunCheck(Who) = True Then
                            Call TakingDiscard(Who)

                        ElseIf InBetweenCardCheck(Who) = True Then
                            Call TakingDiscard(Who)

                        Else
                            Call TakingDeck(Who)

                        End If
                    Else
                        ' Once HasRunsContractCheck is True, the discard is taken only to join a
                        ' pair, never when three of its rank are already held.
                        If ThreeSameCheck(Who, Cards(DCard(NCD)).Rank) = False Then
                            If TwoSameCheck(Who, Cards(DCard(NCD)).Rank) = True Then
                                Call TakingDiscard(Who)
                            Else
                                Call TakingDeck(Who)
                                Exit Sub
                            End If
                        Else
                            Call TakingDeck(Who)
                            Exit Sub
                        End If
                    End If
                    Exit Sub
                ' Rounds 3 and 7 test gap filling before run extension, the reverse of rounds 2
                ' and 5. Any one of the three run checks is enough to take the discard.
                Case 3, 7

                    If CardinHandCheck(Who, Cards(DCard(NCD)).Rank, Cards(DCard(NCD)).Suit) = True Then
                        Call TakingDeck(Who)
                    ElseIf InBetweenCardCheck(Who) = True Then
                        Call TakingDiscard(Who)
                    ElseIf WantDCRunCheck(Who) = True Then
                        Call TakingDiscard(Who)
                    ElseIf WantDiscardRun2Check(Who) = True Then
                        Call TakingDiscard(Who)
                    Else
                        Call TakingDeck(Who)
                    End If
                    Exit Sub
                ' Round 6 works like rounds 2 and 5 but skips the gap-filling check.
                Case 6
                    If HasRunsContractCheck(Who) = False Then
                        If CardinHandCheck(Who, Cards(DCard(NCD)).Rank, Cards(DCard(NCD)).Suit) = True Then
                            Call TakingDeck(Who)
                        ElseIf WantDCRunCheck(Who) = True Then
                            Call TakingDiscard(Who)
                        Else
                            Call TakingDeck(Who)
                        End If
                    Else
                        If ThreeSameCheck(Who, Cards(DCard(NCD)).Rank) = False Then
                            If TwoSameCheck(Who, Cards(DCard(NCD)).Rank) = True Then
                                Call TakingDiscard(Who)
                            Else
                                Call TakingDeck(Who)
                            End If
                        Else
                            Call TakingDeck(Who)
                        End If
                    End If
                    Exit Sub
            End Select
        End If

        ' With the contract made, the bot takes only a discard it could add to a meld already
        ' made. It searches all 12 Melds slots, whichever seat laid them.
        If ContractMade(Who) = True Then
            For i As Integer = 1 To 12
                If Melds(i).Made = True Then
                    If Melds(i).MeldType = MeldTypes.Arun Then
                        If Cards(DCard(NCD)).Suit = Melds(i).Suit Then
                            ' Example: a made hearts run with TCRank 5 and BCRank 8 accepts the 4
                            ' or the 9 of hearts.
                            If Cards(DCard(NCD)).Rank = Melds(i).TCRank - 1 Then
                                Call TakingDiscard(Who)
                                Exit Sub
                            End If

                            If Cards(DCard(NCD)).Rank = Melds(i).BCRank + 1 Then
                                Call TakingDiscard(Who)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Next i

            For i As Integer = 1 To 12
                If Melds(i).Made = True Then
                    ' A made set accepts any card of its rank, whatever the suit.
                    If Melds(i).MeldType = MeldTypes.aSet Then
                        If Cards(DCard(NCD)).Rank = Melds(i).Rank Then
                            Call TakingDiscard(Who)
                            Exit Sub
                        End If
                    End If
                End If
            Next i
            ' If no made meld can use the discard, the bot draws from stock.
            Call TakingDeck(Who)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Starts the turn of the first seat whose Turn flag is set, checking in the order P, W, N, E.
    ''' Only one seat acts per call.
    ''' </summary>
    Private Sub MainLoop()

        If Turn(WH.WHP) = True Then
            TSPlayingNow.Text = My.Settings.Pname & " playing now."
            ' SortSuits is off in rounds 1 and 4 and on in every other round, set before the
            ' human's hand is sorted and played.
            If My.Settings.Roundnumber = 1 Or My.Settings.Roundnumber = 4 Then
                SortSuits = False
            Else
                SortSuits = True
            End If
            Call SortHandAll(WH.WHP)
            Call PlayP()
            Exit Sub
        End If

        If Turn(WH.WHW) = True Then
            TSPlayingNow.Text = My.Settings.Wname & " playing now."
            Call PlayBots(WH.WHW)
            Exit Sub
        End If

        If Turn(WH.WHN) = True Then
            TSPlayingNow.Text = My.Settings.Nname & " playing now."
            Call PlayBots(WH.WHN)
            Exit Sub
        End If

        If Turn(WH.WHE) = True Then
            TSPlayingNow.Text = My.Settings.Ename & " playing now."
            Call PlayBots(WH.WHE)
        End If

    End Sub

    ''' <summary>
    ''' Undoes the human's contract by returning the cards of every started meld in slots 7 to 9 to
    ''' WHP's hand. It then clears ContractMade and JustContracted and hides CmdTakeBack.
    ''' </summary>
    Private Sub ScrubMeldsMadeP()
        For i As Integer = 7 To 9
            If Melds(i).Started = True Then
                Call RemoveCardsMeldedP(i)
            End If
        Next i

        ContractMade(WH.WHP) = False
        JustContracted = False
        CmdTakeBack.Visible = False
    End Sub

    ''' <summary>
    ''' Gives card CD to Who and re-sorts that hand. Points are recounted for WHP whichever seat
    ''' receives the card, and GetPoints sorts every hand again on its own.
    ''' </summary>
    Private Sub AddCardHand(ByVal Who As WH, ByVal CD As Integer)
        Cards(CD).Pos = Who
        SortHandAll(Who)
        Call GetPoints(WH.WHP)
        Call SortHandAll(Who)
    End Sub

    ''' <summary>
    ''' Moves every card flagged as part of meld NMeld back into WHP's hand and re-enables its
    ''' picture box. The meld is then reset to an empty, unstarted state.
    ''' </summary>
    Private Sub RemoveCardsMeldedP(ByVal NMeld As MeldsNum)
        For i As Integer = 1 To 108
            If Cards(i).InMeld(NMeld) = True Then
                Cards(i).InMeld(NMeld) = False
                Cards(i).Pos = WH.WHP
                Cds(i).Enabled = True
                ' Indexes 105 to 108 are jokers. Any rank and suit they held in the meld is reset
                ' to Joker and NoSuit before they return to the hand.
                If i >= 105 Then
                    Cards(i).Rank = Ranks.Joker
                    Cards(i).Suit = Suits.NoSuit
                End If
                Call AddCardHand(WH.WHP, i)
            End If
        Next i

        Melds(NMeld).Made = False
        Melds(NMeld).Started = False
        Melds(NMeld).BCRank = Ranks.NoRank
        Melds(NMeld).TCRank = Ranks.NoRank
        Melds(NMeld).Rank = Ranks.NoRank
        Melds(NMeld).NCM = 0
        Melds(NMeld).Suit = Suits.NoSuit

    End Sub

    ''' <summary>
    ''' Lays the three bot hands face up in one row at y 44, each fanned to the right from its own
    ''' starting x. The human's cards are not moved.
    ''' </summary>
    Private Sub ShowCardsEndGame()

        Dim RowY As Integer = 44
        Dim NorthX As Integer = 156
        Dim WestX As Integer = 0
        Dim EastX As Integer = 320

        Dim i As Integer

        For i = 1 To 108
            If Cards(i).Pos = WH.WHW Then
                Cds(i).Image = Cards(i).Img
                Cds(i).Location = New Point(WestX, RowY)
                Cds(i).BringToFront()
                ' Cards overlap because each step is narrower than a card: West and East advance
                ' 12 pixels and North 10. So West's fourth card lands at x 36 and East's fourth at
                ' x 356.
                WestX = WestX + 12
            End If

        Next i

        For i = 1 To 108
            If Cards(i).Pos = WH.WHN Then
                Cds(i).Image = Cards(i).Img
                Cds(i).Location = New Point(NorthX, RowY)
                Cds(i).BringToFront()
                NorthX = NorthX + 10
            End If
        Next i

        For i = 1 To 108
            If Cards(i).Pos = WH.WHE Then
                Cds(i).Image = Cards(i).Img
                Cds(i).Location = New Point(EastX, RowY)
                Cds(i).BringToFront()
                EastX = EastX + 12
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Adds up the Points of every card Who holds and stores the total in Points(Who, current
    ''' round), overwriting any earlier value for that round. An empty hand scores 0, and only WHP's
    ''' total is also shown in the status strip.
    ''' </summary>
    Private Sub GetPoints(ByVal Who As WH)
        ' Values 0 to 3 cover all four seats, so every hand is sorted before points are counted.
        For i As Integer = 0 To 3
            Call SortHandAll(i)
        Next i

        Dim NewPts As Integer = 0

        Select Case Who
            Case WH.WHP
                If NCH(WH.WHP) > 0 Then
                    For i As Integer = 1 To 108
                        If Cards(i).Pos = WH.WHP Then
                            'Don't take the first zero slot!!
                            NewPts = NewPts + Cards(i).Points
                        End If
                    Next i
                    Points(WH.WHP, My.Settings.Roundnumber) = NewPts
                    TSPointsHand.Text = "Pts. Hand: " & Points(WH.WHP, My.Settings.Roundnumber)
                Else
                    Points(WH.WHP, My.Settings.Roundnumber) = 0
                    TSPointsHand.Text = "Points Hand: " & Points(WH.WHP, My.Settings.Roundnumber)
                End If

            Case WH.WHW
                NewPts = 0
                If NCH(WH.WHW) > 0 Then
                    For i As Integer = 1 To 108
                        If Cards(i).Pos = WH.WHW Then
                            'Don't take the first zero slot!!
                            NewPts = NewPts + Cards(i).Points
                        End If
                    Next i
                    Points(WH.WHW, My.Settings.Roundnumber) = NewPts
                Else
                    Points(WH.WHW, My.Settings.Roundnumber) = 0
                End If

            Case WH.WHN
                NewPts = 0
                If NCH(WH.WHN) > 0 Then
                    For i As Integer = 1 To 108
                        If Cards(i).Pos = WH.WHN Then
                            'Don't take the first zero slot!!
                            NewPts = NewPts + Cards(i).Points
                        End If
                    Next i
                    Points(WH.WHN, My.Settings.Roundnumber) = NewPts
                Else
                    Points(WH.WHN, My.Settings.Roundnumber) = 0
                End If

            Case WH.WHE
                NewPts = 0
                If NCH(WH.WHE) > 0 Then
                    For i As Integer = 1 To 108
                        If Cards(i).Pos = WH.WHE Then
                            'Don't take the first zero slot!!
                            NewPts = NewPts + Cards(i).Points
                        End If
                    Next i
                    Points(WH.WHE, My.Settings.Roundnumber) = NewPts
                Else
                    Points(WH.WHE, My.Settings.Roundnumber) = 0
                End If

        End Select
    End Sub

End Class
