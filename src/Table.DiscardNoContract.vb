' Picks the card a bot seat discards, and provides helpers that build and verify the sets and runs
' behind a contract. DiscardBotsNoContract tries its rules in a fixed order and stops at the first
' card it discards. First it blocks a seat that has made its contract and is nearly out, then it
' drops a lone suit card, then it applies round-specific set or run rules, and FailSafeDiscard is
' the last resort. Cards 105 to 108 are the jokers: AddJokerToSet and AddJokerToRun give one a
' provisional rank and suit, and the discard routine clears those values first. FinalCheckSets and
' FinalCheckRuns test candidate melds against the FCard, SCard, TCard and LCard slots of each run,
' and they reject a card index that appears in two melds.
Option Explicit On

Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes at most one discard per call. Each rule ends with Exit Sub once DiscardTheCard or
    ''' FailSafeDiscard has run, so the order of the blocks is the priority order. A rule whose
    ''' candidate is unusable falls through to the next rule, and the final FailSafeDiscard catches
    ''' every path that discarded nothing.
    ''' </summary>
    Private Sub DiscardBotsNoContract(ByVal Who As WH)

        ' Stops a second discard for the same seat. NCH is refreshed before the hand-size test, so
        ' an empty hand leaves without discarding.
        If PBotsDiscarded(Who) = True Then Exit Sub
        GetAndDisplayNCH()
        If NCH(Who) = 0 Then Exit Sub

        ' NoDiscard is a per-turn flag. Clearing it on all 108 cards drops marks left from earlier
        ' turns before NoDiscardCheck and the later rules read it. NoDiscardPerm is left
        ' untouched.
        For i = 1 To 108
            Cards(i).NoDiscard = False
        Next

        ' Any joker in this hand goes back to a plain Joker with no suit and no meld membership.
        ' This undoes a rank or suit given by AddJokerToSet or AddJokerToRun, so the rank and suit
        ' checks below do not treat it as a natural card.
        For i = 105 To 108
            If Cards(i).Pos = Who Then
                Cards(i).Rank = Ranks.Joker
                Cards(i).Suit = Suits.NoSuit
                Cards(i).InRun = False
                Cards(i).inSet = False
            End If
        Next

        ' If the paired seat (WH2 for WHW, WH3 for WHN, WH1 for WHE) has made its contract and
        ' holds two cards or fewer, NoDiscardCheck marks the cards to hold back. The first
        ' unmarked card in 1 to 104 is then discarded, so a joker is never chosen here. If every
        ' card is marked, control falls through to the normal rules.
        If Who = WH.WHW And ContractMade(WH.WH2) And NCH(WH.WH2) <= 2 Then
            NoDiscardCheck(Who)
            For i = 1 To 104
                If Cards(i).Pos = Who Then
                    If Cards(i).NoDiscard = False Then
                        DiscardTheCard(Who, i)
                        Exit Sub
                    End If
                End If
            Next
        End If

        If Who = WH.WHN And ContractMade(WH.WH3) = True And NCH(WH.WH3) <= 2 Then
            NoDiscardCheck(Who)
            For i = 1 To 104
                If Cards(i).Pos = Who Then
                    If Cards(i).NoDiscard = False Then
                        DiscardTheCard(Who, i)
                        Exit Sub
                    End If
                End If
            Next
        End If

        If Who = WH.WHE And ContractMade(WH.WH1) And NCH(WH.WH1) <= 2 Then
            NoDiscardCheck(Who)
            For i = 1 To 104
                If Cards(i).Pos = Who Then
                    If Cards(i).NoDiscard = False Then
                        DiscardTheCard(Who, i)
                        Exit Sub
                    End If
                End If
            Next
        End If
        ' x holds the index of the candidate card; 0 means the check found none.
        Dim x As Integer

        x = 0
        ' Suits are tried in the fixed order spades, clubs, hearts, diamonds. The first suit whose
        ' check returns a card still in this hand wins, unless that card is DisTaken, in which
        ' case the next suit is tried.
        x = DiscardOneInSuitCheck(Who, Suits.Spades)
        If x > 0 And Cards(x).Pos = Who Then
            If Not x = DisTaken Then
                DiscardTheCard(Who, x)
                Exit Sub
            End If
        End If

        x = DiscardOneInSuitCheck(Who, Suits.Clubs)
        If x > 0 And Cards(x).Pos = Who Then
            If Not x = DisTaken Then
                DiscardTheCard(Who, x)
                Exit Sub
            End If
        End If

        x = DiscardOneInSuitCheck(Who, Suits.Hearts)
        If x > 0 And Cards(x).Pos = Who Then
            If Not x = DisTaken Then
                DiscardTheCard(Who, x)
                Exit Sub
            End If
        End If

        x = DiscardOneInSuitCheck(Who, Suits.Diamonds)
        If x > 0 And Cards(x).Pos = Who Then
            If Not x = DisTaken Then
                DiscardTheCard(Who, x)
                Exit Sub
            End If
        End If

        ' After the suit checks the rule depends on the round. Rounds 1 and 4 discard from sets,
        ' rounds 3 and 7 from pairs, long suits and runs, and rounds 2, 5 and 6 choose according
        ' to HasRunsContractCheck.
        Select Case My.Settings.Roundnumber
            Case 1, 4
                ' When a card is recorded in DisTaken, a candidate of the same rank is kept and
                ' FailSafeDiscard runs instead. For example, if the taken card is a Nine and
                ' DiscardWhatSet picks another Nine, that Nine stays in hand. A candidate flagged
                ' NoDiscard or NoDiscardPerm does nothing in this branch and reaches the
                ' FailSafeDiscard at the end of the method.
                x = DiscardWhatSet(Who)
                If x > 0 And DisTaken > 0 And Cards(x).Pos = Who Then
                    If Cards(x).NoDiscard = False And Cards(x).NoDiscardPerm = False Then
                        If Not Cards(x).Rank = Cards(DisTaken).Rank Then
                            DiscardTheCard(Who, x)
                            Exit Sub
                        Else
                            FailSafeDiscard(Who)
                            Exit Sub

                        End If
                    End If
                Else
                    ' Only a held candidate passes this test, which here means DisTaken is not
                    ' positive. A held candidate that is flagged goes to FailSafeDiscard.
                    If x > 0 And Cards(x).Pos = Who Then
                        If Cards(x).NoDiscard = False And Cards(x).NoDiscardPerm = False Then
                            DiscardTheCard(Who, x)
                            Exit Sub
                        Else
                            FailSafeDiscard(Who)
                            Exit Sub
                        End If

                    End If
                End If

            Case 3, 7
                ' The DiscardTwoSameCheck candidate is used only if it is still in this hand and
                ' is not DisTaken; otherwise the long-suit scan below runs.
                x = DiscardTwoSameCheck(Who)
                If x > 0 Then
                    If Not x = DisTaken Then
                        If Cards(x).Pos = Who Then
                            DiscardTheCard(Who, x)
                            Exit Sub
                        End If
                    End If
                End If


                ' For each suit from NoSuit to Diamonds that DiscardMoreFiveSuitCheck reports, the
                ' first card of that suit in the hand that is not DisTaken, not in a run and not
                ' permanently protected is discarded. The range starts at NoSuit and the scan
                ' covers 105 to 108, so a reset joker can be picked when NoSuit is reported.
                For m As Suits = Suits.NoSuit To Suits.Diamonds
                    If DiscardMoreFiveSuitCheck(Who, m) Then
                        For i = 1 To 108
                            If Cards(i).Pos = Who Then
                                If Cards(i).Suit = m Then
                                    If Not i = DisTaken Then
                                        If Cards(i).InRun = False And Cards(i).NoDiscardPerm = False Then
                                            DiscardTheCard(Who, i)
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                        Next

                    End If
                Next
                ' A usable DiscardWhatRun card is discarded. A card that is DisTaken, not in this
                ' hand, or absent sends the turn to FailSafeDiscard. A held card flagged NoDiscard
                ' or NoDiscardPerm leaves the block and reaches the final FailSafeDiscard.
                x = DiscardWhatRun(Who)

                If x > 0 Then
                    If Not x = DisTaken Then
                        If Cards(x).Pos = Who Then
                            If Cards(x).NoDiscard = False And Cards(x).NoDiscardPerm = False Then
                                DiscardTheCard(Who, x)
                                x = 0
                                Exit Sub
                            End If
                        Else
                            FailSafeDiscard(Who)
                            x = 0
                            Exit Sub
                        End If
                    Else
                        FailSafeDiscard(Who)
                        x = 0
                        Exit Sub
                    End If
                Else
                    FailSafeDiscard(Who)
                    Exit Sub
                End If

            Case 2, 5, 6

                ' A hand that HasRunsContractCheck does not approve discards from pairs, or from
                ' runs when no pair candidate exists; an approved hand discards from sets. A pair
                ' candidate that is DisTaken or not held skips the run check and ends at the final
                ' FailSafeDiscard.
                If Not HasRunsContractCheck(Who) Then
                    x = DiscardTwoSameCheck(Who)
                    If x > 0 Then
                        If Cards(x).Pos = Who Then
                            If Not x = DisTaken Then
                                DiscardTheCard(Who, x)
                                Exit Sub
                            End If
                        End If
                    Else
                        x = DiscardWhatRun(Who)
                        If x > 0 Then
                            If Cards(x).Pos = Who Then
                                If Not x = DisTaken Then
                                    If Cards(x).NoDiscard = False And Cards(x).NoDiscardPerm = False Then
                                        DiscardTheCard(Who, x)
                                        x = 0
                                        Exit Sub
                                    End If
                                Else
                                    FailSafeDiscard(Who)
                                    x = 0
                                    Exit Sub
                                End If
                            Else
                                FailSafeDiscard(Who)
                                x = 0
                                Exit Sub
                            End If
                        Else
                            FailSafeDiscard(Who)
                            Exit Sub
                        End If
                    End If
                Else
                    ' Same acceptance rules as the run branch above, with DiscardWhatSet supplying
                    ' the candidate.
                    x = DiscardWhatSet(Who)
                    If x > 0 Then
                        If Cards(x).Pos = Who Then
                            If Not x = DisTaken Then
                                If Cards(x).NoDiscard = False And Cards(x).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, x)
                                    x = 0
                                    Exit Sub
                                End If
                            Else
                                FailSafeDiscard(Who)
                                x = 0
                                Exit Sub
                            End If
                        Else
                            FailSafeDiscard(Who)
                            Exit Sub
                        End If
                    Else
                        FailSafeDiscard(Who)
                        Exit Sub
                    End If
                End If

        End Select
        ' Reached by every path above that neither discarded nor exited.
        FailSafeDiscard(Who)
    End Sub
    ''' <summary>
    ''' Sets the meld slot numbers for a seat: two per seat up to round 3 and three from round 4 on.
    ''' In the early rounds WhichMeld3 is not assigned and keeps its last value. A seat other than
    ''' WHW, WHN or WHE leaves all three unchanged. East's later-round slots are 10 to 12, not 7 to
    ''' 9.
    ''' </summary>
    Private Sub ArrangeMeldNumbers(ByVal Who As WH)
        If My.Settings.Roundnumber <= 3 Then

            Select Case Who
                Case WH.WHW
                    WhichMeld1 = 1
                    WhichMeld2 = 2

                Case WH.WHN
                    WhichMeld1 = 3
                    WhichMeld2 = 4

                Case WH.WHE
                    WhichMeld1 = 5
                    WhichMeld2 = 6

            End Select

        Else

            Select Case Who
                Case WH.WHW
                    WhichMeld1 = 1
                    WhichMeld2 = 2
                    WhichMeld3 = 3

                Case WH.WHN
                    WhichMeld1 = 4
                    WhichMeld2 = 5
                    WhichMeld3 = 6

                Case WH.WHE
                    WhichMeld1 = 10
                    WhichMeld2 = 11
                    WhichMeld3 = 12

            End Select

        End If


    End Sub
    ''' <summary>
    ''' Returns True when the hand holds three cards of rank Rnk that are not in a run. In rounds 2,
    ''' 5 and 6 those cards must also lie outside run slots that are already complete. A set win
    ''' flag makes it return False at once.
    ''' </summary>
    Private Function FinalCheckSets(ByVal Rnk As Ranks, ByVal Who As WH) As Boolean
        FinalCheckSets = False
        If HandWon = True Or GameWon = True Then Exit Function
        Dim x As Integer = 0
        Dim cutset(4) As Integer
        ' Rounds 2 and 5 compare against run 1, round 6 against runs 1 and 2, and other rounds
        ' only count cards.
        Select Case My.Settings.Roundnumber
            Case 2, 5
                ' Stores the indices of the first three matching cards in cutset(1) to cutset(3);
                ' cutset(0) and cutset(4) stay unused. A joker given rank Rnk by AddJokerToSet is
                ' counted, since the scan covers 105 to 108.
                For i = 1 To 108
                    If Cards(i).Pos = Who Then
                        If Cards(i).InRun = False Then
                            If Cards(i).Rank = Rnk Then
                                x = x + 1
                                cutset(x) = i
                                If x = 3 Then Exit For

                            End If
                        End If
                    End If
                Next

                If x < 3 Then
                    Return False
                Else
                    If cutset(1) = 0 Or cutset(2) = 0 Or cutset(3) = 0 Then Return False
                End If


                ' Every slot of run 1 must be positive before the overlap test, so an unbuilt run
                ' fails the set. Example: set cards 12, 40 and 77 against run slots 5, 6, 7 and 8
                ' give True. If LCard(Who, 1) were 40, that card would sit in both melds and the
                ' result is False.
                If FCard(Who, 1) <= 0 Or SCard(Who, 1) <= 0 Or TCard(Who, 1) <= 0 Or LCard(Who, 1) <= 0 Then Return False
                If cutset(1) = FCard(Who, 1) Or cutset(1) = SCard(Who, 1) Or cutset(1) = TCard(Who, 1) Or cutset(1) = LCard(Who, 1) Then Return False
                If cutset(2) = FCard(Who, 1) Or cutset(2) = SCard(Who, 1) Or cutset(2) = TCard(Who, 1) Or cutset(2) = LCard(Who, 1) Then Return False
                If cutset(3) = FCard(Who, 1) Or cutset(3) = SCard(Who, 1) Or cutset(3) = TCard(Who, 1) Or cutset(3) = LCard(Who, 1) Then Return False
                Return True

            Case 6
                For i = 1 To 108
                    If Cards(i).Pos = Who Then
                        If Cards(i).InRun = False Then
                            If Cards(i).Rank = Rnk Then
                                x = x + 1
                                cutset(x) = i
                                If x = 3 Then Exit For

                            End If
                        End If
                    End If
                Next

                If x < 3 Then Return False
                ' Round 6 needs both runs filled and the set separate from all eight run slots.
                If FCard(Who, 1) <= 0 Or SCard(Who, 1) <= 0 Or TCard(Who, 1) <= 0 Or LCard(Who, 1) <= 0 Then Return False
                If FCard(Who, 2) <= 0 Or SCard(Who, 2) <= 0 Or TCard(Who, 2) <= 0 Or LCard(Who, 2) <= 0 Then Return False
                If cutset(1) = FCard(Who, 1) Or cutset(1) = SCard(Who, 1) Or cutset(1) = TCard(Who, 1) Or cutset(1) = LCard(Who, 1) Then Return False
                If cutset(2) = FCard(Who, 1) Or cutset(2) = SCard(Who, 1) Or cutset(2) = TCard(Who, 1) Or cutset(2) = LCard(Who, 1) Then Return False
                If cutset(3) = FCard(Who, 1) Or cutset(3) = SCard(Who, 1) Or cutset(3) = TCard(Who, 1) Or cutset(3) = LCard(Who, 1) Then Return False
                If cutset(1) = FCard(Who, 2) Or cutset(1) = SCard(Who, 2) Or cutset(1) = TCard(Who, 2) Or cutset(1) = LCard(Who, 2) Then Return False
                If cutset(2) = FCard(Who, 2) Or cutset(2) = SCard(Who, 2) Or cutset(2) = TCard(Who, 2) Or cutset(2) = LCard(Who, 2) Then Return False
                If cutset(3) = FCard(Who, 2) Or cutset(3) = SCard(Who, 2) Or cutset(3) = TCard(Who, 2) Or cutset(3) = LCard(Who, 2) Then Return False

                Return True
            Case Else
                ' With no run to compare against, three matching cards are enough; fewer leave the
                ' initial False as the result.
                For i = 1 To 108
                    If Cards(i).Pos = Who Then
                        If Cards(i).InRun = False Then
                            If Cards(i).Rank = Rnk Then
                                x = x + 1
                                If x = 3 Then Return True

                            End If
                        End If
                    End If
                Next

        End Select
    End Function
    ''' <summary>
    ''' Turns the first free joker in the hand (still ranked Joker and not in a run) into a suitless
    ''' set member of rank Rnk. At most one joker changes per call, and with none free nothing
    ''' changes.
    ''' </summary>
    Private Sub AddJokerToSet(ByVal Who As WH, ByVal Rnk As Ranks)
        For i = 105 To 108
            If Cards(i).Pos = Who Then
                If Cards(i).Rank = Ranks.Joker Then
                    If Cards(i).InRun = False Then
                        Cards(i).Rank = Rnk
                        Cards(i).Suit = Suits.NoSuit
                        Cards(i).inSet = True
                        Exit For

                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Gives the first free joker in the hand the next place in run Run, whose FCard, SCard and
    ''' TCard must already be set. The rank arithmetic assumes that adjacent Ranks values differ by
    ''' one.
    ''' </summary>
    Private Sub AddJokerToRun(ByVal Who As WH, ByVal Run As Integer)
        For i = 105 To 108
            If Cards(i).Pos = Who Then
                If Cards(i).InRun = False Then
                    If Cards(i).Rank = Ranks.Joker Then
                        ' When the third card is not an Ace, the joker extends the run upward as
                        ' LCard. Example: a run of 5, 6 and 7 of hearts makes the joker the 8 of
                        ' hearts in LCard.
                        If Not Cards(TCard(Who, Run)).Rank = Ranks.Ace Then
                            Cards(i).InRun = True
                            Cards(i).Rank = Cards(TCard(Who, Run)).Rank + 1
                            Cards(i).Suit = Cards(TCard(Who, Run)).Suit
                            LCard(Who, Run) = i
                            HasRun(Who, Run) = True

                            Exit For

                        Else
                            ' With an Ace on top there is no room above, so the joker takes the
                            ' rank one below FCard in FCard's suit and becomes FCard. The old
                            ' FCard, SCard and TCard move up to SCard, TCard and LCard.
                            If Not Cards(TCard(Who, Run)).Rank = Ranks.Two Then
                                Cards(i).InRun = True
                                Cards(i).Rank = Cards(FCard(Who, Run)).Rank - 1
                                Cards(i).Suit = Cards(FCard(Who, Run)).Suit
                                LCard(Who, Run) = TCard(Who, Run)
                                TCard(Who, Run) = SCard(Who, Run)
                                SCard(Who, Run) = FCard(Who, Run)
                                FCard(Who, Run) = i
                                HasRun(Who, Run) = True

                                Exit For
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns True only when the four slots of run Run hold cards of this hand that share FCard's
    ''' suit and rise by one rank per slot. A set win flag makes it return False at once.
    ''' </summary>
    Private Function FinalCheckRuns(ByVal Who As WH, ByVal Run As Integer) As Boolean
        FinalCheckRuns = False
        If HandWon = True Or GameWon = True Then Exit Function
        ' x(1) to x(4) record which slots passed; x(0) is unused.
        Dim x(4) As Boolean

        ' A second run may not reuse any card index from run 1, so all sixteen slot pairs are
        ' compared. Two slots holding the same value, including the same unset value, count as a
        ' clash.
        If Run = 2 Then
            If FCard(Who, 1) = FCard(Who, 2) Then
                Return False
            ElseIf FCard(Who, 1) = SCard(Who, 2) Then
                Return False
            ElseIf FCard(Who, 1) = TCard(Who, 2) Then
                Return False
            ElseIf FCard(Who, 1) = LCard(Who, 2) Then
                Return False
            ElseIf SCard(Who, 1) = FCard(Who, 2) Then
                Return False
            ElseIf SCard(Who, 1) = SCard(Who, 2) Then
                Return False
            ElseIf SCard(Who, 1) = TCard(Who, 2) Then
                Return False
            ElseIf SCard(Who, 1) = LCard(Who, 2) Then
                Return False
            ElseIf TCard(Who, 1) = FCard(Who, 2) Then
                Return False
            ElseIf TCard(Who, 1) = SCard(Who, 2) Then
                Return False
            ElseIf TCard(Who, 1) = TCard(Who, 2) Then
                Return False
            ElseIf TCard(Who, 1) = LCard(Who, 2) Then
                Return False
            ElseIf LCard(Who, 1) = FCard(Who, 2) Then
                Return False
            ElseIf LCard(Who, 1) = SCard(Who, 2) Then
                Return False
            ElseIf LCard(Who, 1) = TCard(Who, 2) Then
                Return False
            ElseIf LCard(Who, 1) = LCard(Who, 2) Then
                Return False
            End If
        End If

        ' A third run is compared with runs 2 and 1 the same way. Runs 1 and 2 are compared with
        ' each other only when Run is 2.
        If Run = 3 Then
            If FCard(Who, 3) = FCard(Who, 2) Then
                Return False
            ElseIf FCard(Who, 3) = SCard(Who, 2) Then
                Return False
            ElseIf FCard(Who, 3) = TCard(Who, 2) Then
                Return False
            ElseIf FCard(Who, 3) = LCard(Who, 2) Then
                Return False

            ElseIf SCard(Who, 3) = FCard(Who, 2) Then
                Return False
            ElseIf SCard(Who, 3) = SCard(Who, 2) Then
                Return False
            ElseIf SCard(Who, 3) = TCard(Who, 2) Then
                Return False
            ElseIf SCard(Who, 3) = LCard(Who, 2) Then
                Return False

            ElseIf TCard(Who, 3) = FCard(Who, 2) Then
                Return False
            ElseIf TCard(Who, 3) = SCard(Who, 2) Then
                Return False
            ElseIf TCard(Who, 3) = TCard(Who, 2) Then
                Return False
            ElseIf TCard(Who, 3) = LCard(Who, 2) Then
                Return False

            ElseIf LCard(Who, 3) = FCard(Who, 2) Then
                Return False
            ElseIf LCard(Who, 3) = SCard(Who, 2) Then
                Return False
            ElseIf LCard(Who, 3) = TCard(Who, 2) Then
                Return False
            ElseIf LCard(Who, 3) = LCard(Who, 2) Then
                Return False

            ElseIf FCard(Who, 3) = FCard(Who, 1) Then
                Return False
            ElseIf FCard(Who, 3) = SCard(Who, 1) Then
                Return False
            ElseIf FCard(Who, 3) = TCard(Who, 1) Then
                Return False
            ElseIf FCard(Who, 3) = LCard(Who, 1) Then
                Return False

            ElseIf SCard(Who, 3) = FCard(Who, 1) Then
                Return False
            ElseIf SCard(Who, 3) = SCard(Who, 1) Then
                Return False
            ElseIf SCard(Who, 3) = TCard(Who, 1) Then
                Return False
            ElseIf SCard(Who, 3) = LCard(Who, 1) Then
                Return False

            ElseIf TCard(Who, 3) = FCard(Who, 1) Then
                Return False
            ElseIf TCard(Who, 3) = SCard(Who, 1) Then
                Return False
            ElseIf TCard(Who, 3) = TCard(Who, 1) Then
                Return False
            ElseIf TCard(Who, 3) = LCard(Who, 1) Then
                Return False

            ElseIf LCard(Who, 3) = FCard(Who, 1) Then
                Return False
            ElseIf LCard(Who, 3) = SCard(Who, 1) Then
                Return False
            ElseIf LCard(Who, 3) = TCard(Who, 1) Then
                Return False
            ElseIf LCard(Who, 3) = LCard(Who, 1) Then
                Return False
            End If
        End If

        ' Each slot is tested in turn and marked InRun as soon as it passes, so after a partial
        ' failure the passing cards stay InRun. Suit is always compared with FCard's suit, and
        ' rank with the slot before.
        For i = 1 To 108
            If Cards(i).Pos = Who Then
                If i = FCard(Who, Run) Then
                    x(1) = True
                    Cards(i).InRun = True
                    Exit For
                End If
            End If
        Next

        For i = 1 To 108
            If Cards(i).Pos = Who Then
                If i = SCard(Who, Run) Then
                    If Cards(i).Rank = Cards(FCard(Who, Run)).Rank + 1 Then
                        If Cards(i).Suit = Cards(FCard(Who, Run)).Suit Then
                            x(2) = True
                            Cards(i).InRun = True
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        For i = 1 To 108
            If Cards(i).Pos = Who Then
                If i = TCard(Who, Run) Then
                    If Cards(i).Rank = Cards(SCard(Who, Run)).Rank + 1 Then
                        If Cards(i).Suit = Cards(FCard(Who, Run)).Suit Then
                            x(3) = True
                            Cards(i).InRun = True
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        For i = 1 To 108
            If Cards(i).Pos = Who Then
                If i = LCard(Who, Run) Then
                    ' Example: 7, 8, 9 and 10 of clubs pass all four tests. With the Jack of clubs
                    ' in LCard instead of the 10, x(4) stays False and the result is False, though
                    ' the first three cards are already marked.
                    If Cards(i).Rank = Cards(TCard(Who, Run)).Rank + 1 Then
                        If Cards(i).Suit = Cards(FCard(Who, Run)).Suit Then
                            x(4) = True
                            Cards(i).InRun = True
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        If x(1) = True And x(2) = True And x(3) = True And x(4) = True Then
            FinalCheckRuns = True
        Else
            FinalCheckRuns = False

        End If
    End Function
End Class
