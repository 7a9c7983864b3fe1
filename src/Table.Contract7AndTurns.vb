' Drives what happens after a seat has taken a card, and passes play around the table.
' TakingDiscard takes the top discard and hands off to CardTakenAction. CardTakenAction either
' tries the contract for the current round or lays off cards, then discards and calls
' WhoPlaysNext. WhoPlaysNext rotates Turn from W to N to E to P and back to W, then re-enters
' MainLoop. MakeContract7Bots tries, in a fixed order, several searches for three runs, tracked
' through the HasRun flags; each search after the first is gated on the count from NumJokers. The
' remaining functions test whether a hand could use the top discard, Cards(DCard(NCD));
' WantDiscardRun2Check fills and sorts the shared CardsBots array that BlnCheckNextinRun then
' reads.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tries up to seven strategies in turn. Each strategy starts with ClearInSetInRun, so flags
    ''' from a failed strategy do not carry into the next one. CanMake is set only when all three
    ''' HasRun flags are True, and once it is set every later strategy is skipped. Runs are sought
    ''' in the order 1, 2, 3, scanning suits 1 to 7 and stopping at the first suit that yields a
    ''' run.
    ''' </summary>
    Private Sub MakeContract7Bots(ByVal Who As WH)

        Dim CanMake As Boolean

        Dim NCJ As Integer

        Dim TheSuit As Suits

        CanMake = False

        Call ArrangeMeldNumbers(Who)

        ' NCJ is read once and gates the later strategies. The joker helper steps in a strategy
        ' (InBetweenCardPlusJokerCheck successes and AddJokerToRun calls) never outnumber the
        ' threshold guarding it: three, two or one.
        NCJ = NumJokers(Who)

        TheSuit = Suits.NoSuit

        ' First strategy: natural runs only, through CheckTheRun. CanMake is still False at this
        ' point, so this block always runs.
        If Not CanMake Then

            Call ClearInSetInRun(Who)

            TheSuit = Suits.NoSuit

            For TheSuit = 1 To 7

                Call CheckTheRun(Who, 1, TheSuit)

                If HasRun(Who, 1) = True Then

                    Exit For

                End If

            Next TheSuit

            ' The loops test HasRun rather than a return value, so CheckTheRun must record its
            ' success in that flag. Run 2 is sought only after run 1 has been found.
            If HasRun(Who, 1) = True Then

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    Call CheckTheRun(Who, 2, TheSuit)

                    If HasRun(Who, 2) = True Then

                        Exit For

                    End If

                Next TheSuit

            End If

            If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    Call CheckTheRun(Who, 3, TheSuit)

                    If HasRun(Who, 3) = True Then

                        Exit For

                    End If

                Next TheSuit

            End If

            If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                CanMake = True

            End If

        End If

        ' Second strategy, needing at least three: each of the three runs comes from
        ' InBetweenCardPlusJokerCheck. Its loop stops on the return value, but the next step reads
        ' HasRun, so that function must also set the flag.
        If NCJ >= 3 Then

            If Not CanMake Then

                Call ClearInSetInRun(Who)

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    If InBetweenCardPlusJokerCheck(Who, 1, TheSuit) = True Then

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        If InBetweenCardPlusJokerCheck(Who, 2, TheSuit) = True Then

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        If InBetweenCardPlusJokerCheck(Who, 3, TheSuit) = True Then

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                    CanMake = True

                End If

            End If

        End If

        ' Third strategy: each run is a run of three found by CheckForRunOf3, followed by an
        ' AddJokerToRun call. HasRun is set here rather than by the helper.
        If NCJ >= 3 Then

            If Not CanMake Then

                Call ClearInSetInRun(Who)

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    If CheckForRunOf3(Who, 1, TheSuit) = True Then

                        Call AddJokerToRun(Who, 1)

                        HasRun(Who, 1) = True

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        If CheckForRunOf3(Who, 2, TheSuit) = True Then

                            Call AddJokerToRun(Who, 2)

                            HasRun(Who, 2) = True

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 2) = True And HasRun(Who, 1) Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        If CheckForRunOf3(Who, 3, TheSuit) = True Then

                            Call AddJokerToRun(Who, 3)

                            HasRun(Who, 3) = True

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                    CanMake = True

                End If

            End If

        End If

        ' Fourth strategy: runs 1 and 2 come from CheckForRunOf3 plus AddJokerToRun, and run 3
        ' must come from natural cards.
        If NCJ >= 2 Then

            If Not CanMake Then

                Call ClearInSetInRun(Who)

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    If CheckForRunOf3(Who, 1, TheSuit) = True Then

                        Call AddJokerToRun(Who, 1)

                        HasRun(Who, 1) = True

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        If CheckForRunOf3(Who, 2, TheSuit) = True Then

                            Call AddJokerToRun(Who, 2)

                            HasRun(Who, 2) = True

                            Exit For

                        End If

                    Next TheSuit

                End If

                ' Run 3 is sought even when run 1 or run 2 was missed; the all-three test below
                ' still decides CanMake.
                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    Call CheckTheRun(Who, 3, TheSuit)

                    If HasRun(Who, 3) = True Then

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                    CanMake = True

                End If

            End If

        End If

        ' Fifth strategy: run 1 comes from InBetweenCardPlusJokerCheck, run 2 from CheckForRunOf3
        ' plus AddJokerToRun, and run 3 from natural cards.
        If NCJ >= 2 Then

            If Not CanMake Then

                Call ClearInSetInRun(Who)

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    If InBetweenCardPlusJokerCheck(Who, 1, TheSuit) = True Then

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        If CheckForRunOf3(Who, 2, TheSuit) = True Then

                            Call AddJokerToRun(Who, 2)

                            HasRun(Who, 2) = True

                            Exit For

                        End If

                    Next TheSuit

                End If

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    Call CheckTheRun(Who, 3, TheSuit)

                    If HasRun(Who, 3) = True Then

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                    CanMake = True

                End If

            End If

        End If

        ' Sixth strategy: only run 1 takes AddJokerToRun; runs 2 and 3 must be found by
        ' CheckTheRun alone.
        If NCJ >= 1 Then

            If Not CanMake Then

                Call ClearInSetInRun(Who)

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    If CheckForRunOf3(Who, 1, TheSuit) = True Then

                        Call AddJokerToRun(Who, 1)

                        HasRun(Who, 1) = True

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        Call CheckTheRun(Who, 2, TheSuit)

                        If HasRun(Who, 2) = True Then

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 2) = True And HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        Call CheckTheRun(Who, 3, TheSuit)

                        If HasRun(Who, 3) = True Then

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                    CanMake = True

                End If

            End If

        End If

        ' Seventh strategy: run 1 comes from InBetweenCardPlusJokerCheck, and runs 2 and 3 must be
        ' natural.
        If NCJ >= 1 Then

            If Not CanMake Then

                Call ClearInSetInRun(Who)

                TheSuit = Suits.NoSuit

                For TheSuit = 1 To 7

                    If InBetweenCardPlusJokerCheck(Who, 1, TheSuit) = True Then

                        Exit For

                    End If

                Next TheSuit

                If HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        Call CheckTheRun(Who, 2, TheSuit)

                        If HasRun(Who, 2) = True Then

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 2) = True And HasRun(Who, 1) = True Then

                    TheSuit = Suits.NoSuit

                    For TheSuit = 1 To 7

                        Call CheckTheRun(Who, 3, TheSuit)

                        If HasRun(Who, 3) = True Then

                            Exit For

                        End If

                    Next TheSuit

                End If

                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                    CanMake = True

                End If

            End If

        End If

        ' The contract is laid only if FinalCheckRuns accepts each of the three runs. The runs
        ' then go to WhichMeld1 to WhichMeld3, and JustContracted is set before leaving.
        If CanMake = True Then

            If HasRun(Who, 1) = True And HasRun(Who, 2) = True And HasRun(Who, 3) = True Then

                If Me.FinalCheckRuns(Who, 1) = True And Me.FinalCheckRuns(Who, 2) = True And Me.FinalCheckRuns(Who, 3) = True Then

                    Call PrintBotsLabel(Who, " making Contract Number 7 of 3 Runs.")

                    Call MakeContractRun(Who, WhichMeld1, 1)

                    Call MakeContractRun(Who, WhichMeld2, 2)

                    Call MakeContractRun(Who, WhichMeld3, 3)

                    JustContracted = True

                    Exit Sub

                End If

            End If

        End If

        ' Reached when no strategy succeeded or FinalCheckRuns rejected a run. The three
        ' natural-run searches run again with no ClearInSetInRun first and no precondition between
        ' them. Flags left by the last strategy therefore stay in place except where CheckTheRun
        ' changes them.
        TheSuit = Suits.NoSuit

        For TheSuit = 1 To 7

            Call CheckTheRun(Who, 1, TheSuit)

            If HasRun(Who, 1) = True Then

                Exit For

            End If

        Next TheSuit

        TheSuit = Suits.NoSuit

        For TheSuit = 1 To 7

            Call CheckTheRun(Who, 2, TheSuit)

            If HasRun(Who, 2) = True Then

                Exit For

            End If

        Next TheSuit

        TheSuit = Suits.NoSuit

        For TheSuit = 1 To 7

            Call CheckTheRun(Who, 3, TheSuit)

            If HasRun(Who, 3) = True Then

                Exit For

            End If

        Next TheSuit

    End Sub

    ''' <summary>
    ''' Whoever Who is, this method then either tries the contract for My.Settings.Roundnumber or
    ''' lays off cards, and then discards and passes the turn. For the player it also prints a
    ''' prompt label first.
    ''' </summary>
    Private Sub CardTakenAction(ByVal Who As WH)

        ' Nothing happens once the hand or game is over, so no discard or turn change follows.
        If GameWon = True Or HandWon = True Then Exit Sub

        If Who = WH.WHP Then

            If ContractMade(WH.WHP) = True Then

                Call PrintBotsLabel(WH.WHP, " lay off cards if you can/wish then discard a card.")

            Else

                Call PrintBotsLabel(WH.WHP, " make Contract if you can/wish then Right Click to discard card.")

            End If

        End If

        ' With a contract already made, SwapJokerCheck runs twice before lay-offs in every round,
        ' because each branch below makes the same two calls.
        If ContractMade(Who) = True Then

            If My.Settings.Roundnumber <> 7 And My.Settings.Roundnumber <> 6 Then

                Call SwapJokerCheck(Who)

                Call SwapJokerCheck(Who)

            End If

            If My.Settings.Roundnumber = 7 Or My.Settings.Roundnumber = 6 Then

                Call SwapJokerCheck(Who)

                Call SwapJokerCheck(Who)

            End If

        End If

        If ContractMade(Who) = False Then

            ' Round numbers 1 to 7 call the contract routine of the same number. Any other value
            ' tries no contract and goes straight on to discarding.
            Select Case My.Settings.Roundnumber

                Case 1

                    Call MakeContract1Bots(Who)

                Case 2

                    Call MakeContract2Bots(Who)

                Case 3

                    Call MakeContract3Bots(Who)

                Case 4

                    Call MakeContract4Bots(Who)

                Case 5

                    Call MakeContract5Bots(Who)

                Case 6

                    Call MakeContract6Bots(Who)

                Case 7

                    Call MakeContract7Bots(Who)

            End Select

        Else

            Call LayOffCardsBots(Who)

        End If

        ' A contract or lay-off can end the hand; in that case there is no discard and no turn
        ' change.
        If HandWon = True Then Exit Sub

        Call PrintBotsLabel(Who, " discard card.")

        ' ContractMade is read again here, so any change the contract attempt above made to it
        ' decides which discard routine runs.
        If ContractMade(Who) = False Then

            Call DiscardBotsNoContract(Who)

            Call WhoPlaysNext(Who)

            Exit Sub

        Else

            Call DiscardBotsWithContract(Who)

            Call WhoPlaysNext(Who)

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Announces the take, moves the top discard into the hand, then continues through
    ''' CardTakenAction, which ends by discarding and calling WhoPlaysNext.
    ''' </summary>
    Private Sub TakingDiscard(ByVal Who As WH)

        Call PrintBotsLabel(Who, " taking Discard card so not on offer.")

        Call TakeDiscardCard(Who)

        Call CardTakenAction(Who)

    End Sub

    ''' <summary>
    ''' Ends a turn. It clears PBotsDiscarded for the seat that just played and re-enables the
    ''' controls of cards 105 to 108 that sit in any run meld among Melds 1 to 12. It then rotates
    ''' Turn from W to N to E to P to W and re-enters MainLoop.
    ''' </summary>
    Private Sub WhoPlaysNext(ByVal Who As WH)

        Dim I As Integer

        PBotsDiscarded(Who) = False

        For I = 1 To 12

            If Melds(I).MeldType <> MeldTypes.Arun Then Continue For

            Dim cardno As Integer
            For cardno = 105 To 108

                If Cards(cardno).InMeld(I) = True Then

                    Cds(cardno).Enabled = True

                End If

            Next

        Next I

        ' The re-enabling above happens even after the hand or game is over; only the turn change
        ' and the MainLoop call are skipped.
        If GameWon = True Or HandWon = True Then Exit Sub

        If Who = WH.WHW Then

            Turn(WH.WHN) = True

            Call PrintBotsLabel(WH.WHN, " taking turn.")

            Turn(WH.WHW) = False

        ElseIf Who = WH.WHN Then

            Turn(WH.WHE) = True

            Call PrintBotsLabel(WH.WHE, " taking turn.")

            Turn(WH.WHN) = False

        ElseIf Who = WH.WHE Then

            ' When the player's turn begins, every card the player holds gets the hand cursor.
            Turn(WH.WHP) = True

            For I = 1 To 108

                If Cards(I).Pos = WH.WHP And Turn(WH.WHP) = True Then

                    Cds(I).Cursor = Cursors.Hand

                End If

            Next I

            Call PrintBotsLabel(WH.WHP, " it's now your turn.")

            Turn(WH.WHE) = False

        ElseIf Who = WH.WHP Then

            ' The player's hand is sorted as their turn ends, before West takes over.
            Call SortHandAll(WH.WHP)

            Turn(WH.WHW) = True

            Call PrintBotsLabel(WH.WHW, " taking  turn.")

            Turn(WH.WHP) = False

        End If

        ' Play resumes by calling MainLoop directly from here, not by returning to a caller.
        Call Me.MainLoop()

    End Sub

    ''' <summary>
    ''' Draws up to two stock cards, stopping as soon as GetSingleCard returns 0. If the first draw
    ''' returns 0, no cards are taken; if the second does, only one is. After each card the deck is
    ''' re-sorted and the hand counts are refreshed.
    ''' </summary>
    Private Sub TakeTwoDeckCards(ByVal Who As WH)

        Dim CardNo As Integer

        Dim I As Integer

        Call PrintBotsLabel(Who, " taking 2 Stock Cards.")

        For I = 1 To 2

            CardNo = GetSingleCard()

            If CardNo = 0 Then Exit Sub

            Call MoveDeckCardTo(Who, CardNo)
            Call AddCardHand(Who, CardNo)

            Call SortDeck()

            Call GetAndDisplayNCH()

        Next I

    End Sub

    Private Sub TakeMayI(ByVal Who As WH)

        Select Case Who
            Case WH.WHW
                Call PrintBotsLabel(WH.WHW, " says May I? taking Discard and 2 Stock cards.")
            Case WH.WHN
                Call PrintBotsLabel(WH.WHN, " says May I? taking Discard and 2 Stock cards.")
            Case WH.WHE
                Call PrintBotsLabel(WH.WHE, " says May I? taking Discard and 2 Stock cards.")
            Case WH.WHP
                Call PrintBotsLabel(WH.WHP, " says May I? taking Discard and 2 Stock cards.")
        End Select

        If Who = WH.WHW Then

            Call PlayMale()

        ElseIf Who = WH.WHN Then

            Call PlayFirstFemale()

        Else

            Call PlaySecondFemale()

        End If

        Call PauseIt()

        Call Me.TakeDiscardCard(Who)

        Call Me.TakeTwoDeckCards(Who)

        MayITwice(Who) += 1

        MayIDone = True

    End Sub

    ''' <summary>
    ''' True when Who holds a card of the same rank and suit as the top discard; only card numbers 1
    ''' to 104 are scanned.
    ''' </summary>
    Private Function OneSameDiscardCheck(ByVal Who As WH) As Boolean

        Dim I As Integer

        OneSameDiscardCheck = False

        For I = 1 To 104

            If Cards(I).Pos = Who Then

                If Cards(I).Rank = Cards(DCard(NCD)).Rank And Cards(I).Suit = Cards(DCard(NCD)).Suit Then

                    OneSameDiscardCheck = True

                    Exit For

                End If

            End If

        Next I

    End Function

    ''' <summary>
    ''' True when Who holds a card of rank Rnk and suit St among card numbers 1 to 104. Once the
    ''' hand or game is won, it returns False without looking.
    ''' </summary>
    Private Function CardinHandCheck(ByVal Who As WH, ByVal Rnk As Ranks, ByVal St As Suits) As Boolean

        Dim I As Integer

        CardinHandCheck = False

        If HandWon = True Or GameWon = True Then Exit Function

        For I = 1 To 104

            If Cards(I).Pos = Who Then

                If Cards(I).Rank = Rnk Then

                    If Cards(I).Suit = St Then

                        CardinHandCheck = True

                        Exit For

                    End If

                End If

            End If

        Next I

    End Function

    ''' <summary>
    ''' i is a slot in CardsBots, not a card number, so CardsBots must already be filled, as
    ''' WantDiscardRun2Check does. It searches all of CardsBots from slot 1, not just the slot after
    ''' i, for a card not InRun with the next rank in TheSuit. For example, with the 5 of hearts at
    ''' slot i, a free 6 of hearts anywhere in the array makes it True.
    ''' </summary>
    Private Function BlnCheckNextinRun(ByVal i As Integer, ByVal TheSuit As Suits) As Boolean
        'Check if a card of TheSuit that has InRun not True

        'is the NEXT one in Rank after card I

        Dim J As Integer

        BlnCheckNextinRun = False

        If HandWon = True Or GameWon = True Then Exit Function

        For J = 1 To (UBound(CardsBots))

            If Not Cards(CardsBots(J)).InRun Then

                If Cards(CardsBots(J)).Rank = Cards(CardsBots(i)).Rank + 1 Then

                    If Cards(CardsBots(J)).Suit = TheSuit Then

                        BlnCheckNextinRun = True

                        Exit For

                    End If

                End If

            End If

        Next J

    End Function

    ''' <summary>
    ''' Fills CardsBots with Who's card numbers and sorts them by rank. It then looks for the two
    ''' patterns below, where the discard would fill a one-rank gap in a suit.
    ''' </summary>
    Private Function WantDiscardRun2Check(ByVal Who As WH) As Boolean
        'all a discarded card must make is that you have two cards one either side
        'which when combined with the disacard card make a run.


        Dim I As Integer
        Dim J As Integer
        Dim X As Integer

        Dim Y As Integer

        WantDiscardRun2Check = False

        ' NCH is counted afresh, and ReDim without Preserve drops any earlier contents and gives
        ' slots 0 to NCH(Who), which the hand's cards fill from slot 1.
        Call GetAndDisplayNCH()
        ReDim CardsBots(NCH(Who))
        For I = 1 To 108
            If Cards(I).Pos = Who Then
                ' X starts at 0, so the first card goes into slot 1 and slot 0 stays unused.
                X += 1
                CardsBots(X) = I
            End If
        Next I

        'SORT HAND

        For X = 1 To UBound(CardsBots) - 1

            ' This is a bubble sort on rank only, with UBound - 1 passes. Suits are not ordered,
            ' so cards of equal rank but different suits keep no fixed order.
            For Y = 1 To UBound(CardsBots) - 1

                If Cards(CardsBots(Y)).Rank > Cards(CardsBots(Y + 1)).Rank Then

                    I = CardsBots(Y)

                    CardsBots(Y) = CardsBots(Y + 1)

                    CardsBots(Y + 1) = I

                End If

            Next Y

        Next X

        ' Pattern one: the card at J has its next rank free in the hand, and the card three slots
        ' on has the same suit and a rank three higher. The discard must be in that suit at J's
        ' rank plus 2. For example, sorted 4h, 5h, 5s, 7h with 6h discarded gives True. The bound
        ' UBound - 3 keeps J + 3 inside the array.
        For J = 1 To UBound(CardsBots) - 3

            If BlnCheckNextinRun(J, Cards(CardsBots(J)).Suit) = True Then

                If Cards(CardsBots(J)).Suit = Cards(CardsBots(J + 3)).Suit Then

                    If Cards(CardsBots(J)).Rank = Cards(CardsBots(J + 3)).Rank - 3 Then

                        If Cards(DCard(NCD)).Suit = Cards(CardsBots(J)).Suit Then

                            If Cards(DCard(NCD)).Rank = Cards(CardsBots(J)).Rank + 2 Then

                                WantDiscardRun2Check = True

                                Exit Function

                            End If

                        End If

                    End If

                End If

            End If

        Next J

        For I = 1 To UBound(CardsBots)

            If I > 2 Then

                If BlnCheckNextinRun(I, Cards(CardsBots(I)).Suit) = True Then

                    If Cards(CardsBots(I)).Suit = Cards(CardsBots(I - 2)).Suit Then

                        If Cards(CardsBots(I)).Rank = Cards(CardsBots(I - 2)).Rank + 2 Then

                            If Cards(DCard(NCD)).Suit = Cards(CardsBots(I)).Suit Then

                                If Cards(DCard(NCD)).Rank = Cards(CardsBots(I)).Rank - 1 Then

                                    WantDiscardRun2Check = True

                                    Exit Function

                                End If

                            End If

                        End If

                    End If

                End If

            End If

        Next I

    End Function

    ''' <summary>
    ''' True when Who holds a card one rank either side of the top discard, in its suit, for whose
    ''' rank TwoSameCheck returns False. For example, with the 8 of spades on top, a held 7 or 9 of
    ''' spades qualifies unless TwoSameCheck(Who, that rank) is True. Only card numbers 1 to 104 are
    ''' scanned.
    ''' </summary>
    Private Function WantDCRunCheck(ByVal Who As WH) As Boolean

        Dim J As Integer

        WantDCRunCheck = False

        ' Once the hand or game is won, it returns False before the label is printed.
        If HandWon = True Or GameWon = True Then Exit Function

        Call PrintBotsLabel(Who, " checking wants a MayI?")

        For J = 1 To 104

            If Cards(J).Pos = Who Then

                If Cards(J).Rank = Cards(DCard(NCD)).Rank - 1 Or Cards(J).Rank = Cards(DCard(NCD)).Rank + 1 Then

                    If Cards(J).Suit = Cards(DCard(NCD)).Suit Then

                        If TwoSameCheck(Who, Cards(J).Rank) = False Then

                            WantDCRunCheck = True

                            Exit For

                        End If

                    End If

                End If

            End If

        Next J

    End Function
End Class
