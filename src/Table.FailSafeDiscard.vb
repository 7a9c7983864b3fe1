' Picks a card for the hand identified by Who to discard, as a last-resort rule. FailSafeDiscard
' first runs set or run checks chosen by the round number, then scans the shared Cards array from
' Ace down to Two. It discards the first card that Who holds, that is flagged neither InRun nor
' inSet, that is not at index DisTaken and that lacks NoDiscardPerm. If no such card exists, it
' discards whatever Who holds first. The three functions below search the same Cards array for
' other discard candidates and return a card index or a flag, but FailSafeDiscard does not call
' them.
Option Strict On

Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends after at most one DiscardTheCard call, because every path that discards leaves the
    ''' method right away. The only case with no discard is when Who holds no card at any index from
    ''' 1 to 108.
    ''' </summary>
    Private Sub FailSafeDiscard(ByVal Who As WH)

        ' Rounds are counted from 1, so the case value is one less than the round. For example,
        ' Roundnumber 3 gives case 2. Any round outside 1 to 7 matches no case and skips straight
        ' to the rank scans.
        Select Case My.Settings.Roundnumber - 1

            ' Rounds 1 and 4 run only the same-rank checks, over every rank from Two to Ace.
            Case 0, 3
                For a As Ranks = Ranks.Two To Ranks.Ace

                    ' Any return values are ignored here, so these calls matter only for what they
                    ' change in shared state before the scans below read the card flags.
                    TwoSameCheck(Who, a)
                    ThreeSameCheck(Who, a)

                Next

            ' In rounds 2, 5 and 6, run checks are used when HasRunsContractCheck is False;
            ' otherwise the same-rank checks are used instead.
            Case 1, 4, 5
                If HasRunsContractCheck(Who) = False Then

                    Dim c As Suits = Suits.NoSuit
                    For c = Suits.Diamonds To Suits.Spades
                        ' Runs are numbered 1 to 3 in these rounds, and each suit is checked for
                        ' each run number. That gives 4 suits × 3 runs = 12 calls to each checker.
                        For d As Integer = 1 To 3
                            CheckTheRun(Who, CByte(d), c)
                            CheckForRunOf3(Who, d, c)

                        Next
                    Next

                Else

                    For a As Ranks = Ranks.Two To Ranks.Ace

                        TwoSameCheck(Who, a)
                        ThreeSameCheck(Who, a)

                    Next

                End If

            ' Round 3 checks only run numbers 1 and 2 for each suit, with no set checks.
            Case 2
                Dim c As Suits = Suits.NoSuit
                For c = Suits.Diamonds To Suits.Spades
                    For d As Integer = 1 To 2
                        CheckTheRun(Who, CByte(d), c)
                        CheckForRunOf3(Who, d, c)

                    Next
                Next

            ' Round 7 always does run checks, for run numbers 1 to 3, without consulting
            ' HasRunsContractCheck.
            Case 6
                Dim g As Suits = Suits.NoSuit
                For g = Suits.Diamonds To Suits.Spades
                    For d As Integer = 1 To 3
                        CheckTheRun(Who, CByte(d), g)
                        CheckForRunOf3(Who, d, g)

                    Next
                Next

        End Select


        ' The thirteen scans below go from Ace down to Two, so the highest loose rank goes first.
        ' For example, if Who holds a free Ace and a free King, the Ace is discarded and the King
        ' scan never runs. Within one rank, the lowest index in Cards wins. These scans cover only
        ' indices 1 to 104.
        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Rank = Ranks.Ace Then
                    If Cards(A).InRun = False Then
                        If Cards(A).inSet = False Then
                            ' The card at index DisTaken is held back even when it is otherwise
                            ' loose.
                            If A <> DisTaken Then
                                If Cards(A).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, A)
                                    ' Leaving at once makes sure only one card is discarded per
                                    ' call.
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next A


        ' This scan runs only when no Ace qualified, and it applies the same five tests to Kings.
        For X As Integer = 1 To 104
            If Cards(X).Pos = Who Then
                If Cards(X).Rank = Ranks.King Then
                    If Cards(X).InRun = False Then
                        If Cards(X).inSet = False Then
                            If X <> DisTaken Then
                                If Cards(X).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, X)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next X


        For E As Integer = 1 To 104
            If Cards(E).Pos = Who Then
                If Cards(E).Rank = Ranks.Queen Then
                    If Cards(E).InRun = False Then
                        If Cards(E).inSet = False Then
                            If E <> DisTaken Then
                                If Cards(E).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, E)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next E


        For W As Integer = 1 To 104
            If Cards(W).Pos = Who Then
                If Cards(W).Rank = Ranks.Jack Then
                    If Cards(W).InRun = False Then
                        If Cards(W).inSet = False Then
                            If W <> DisTaken Then
                                If Cards(W).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, W)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next W

        ' Same tests for Tens, reached only when no Ace, King, Queen or Jack qualified.
        For I As Integer = 1 To 104
            If Cards(I).Pos = Who Then
                If Cards(I).Rank = Ranks.Ten Then
                    If Cards(I).InRun = False Then
                        If Cards(I).inSet = False Then
                            If I <> DisTaken Then
                                If Cards(I).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, I)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next I

        For Q As Integer = 1 To 104
            If Cards(Q).Pos = Who Then
                If Cards(Q).Rank = Ranks.Nine Then
                    If Cards(Q).InRun = False Then
                        If Cards(Q).inSet = False Then
                            If Q <> DisTaken Then
                                If Cards(Q).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, Q)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next Q


        For C As Integer = 1 To 104
            If Cards(C).Pos = Who Then
                If Cards(C).Rank = Ranks.Eight Then
                    If Cards(C).InRun = False Then
                        If Cards(C).inSet = False Then
                            If C <> DisTaken Then
                                If Cards(C).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, C)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next C

        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Rank = Ranks.Seven Then
                    If Cards(A).InRun = False Then
                        If Cards(A).inSet = False Then
                            If A <> DisTaken Then
                                If Cards(A).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, A)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next A


        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Rank = Ranks.Six Then
                    If Cards(A).InRun = False Then
                        If Cards(A).inSet = False Then
                            If A <> DisTaken Then
                                If Cards(A).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, A)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next A


        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Rank = Ranks.Five Then
                    If Cards(A).InRun = False Then
                        If Cards(A).inSet = False Then
                            If A <> DisTaken Then
                                If Cards(A).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, A)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next A


        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Rank = Ranks.Four Then
                    If Cards(A).InRun = False Then
                        If Cards(A).inSet = False Then
                            If A <> DisTaken Then
                                If Cards(A).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, A)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next A


        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Rank = Ranks.Three Then
                    If Cards(A).InRun = False Then
                        If Cards(A).inSet = False Then
                            If A <> DisTaken Then
                                If Cards(A).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, A)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next A


        ' Twos are the last rank tried with the full set of tests.
        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Rank = Ranks.Two Then
                    If Cards(A).InRun = False Then
                        If Cards(A).inSet = False Then
                            If A <> DisTaken Then
                                If Cards(A).NoDiscardPerm = False Then
                                    DiscardTheCard(Who, A)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next A

        ' Fallback when every held card is in a run or set, is the DisTaken card, or carries
        ' NoDiscardPerm. The lowest-indexed card Who holds in 1 to 104 is discarded regardless of
        ' those flags, so a card the scans above protected can still go here.
        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                DiscardTheCard(Who, A)
                Exit Sub
            End If
        Next A

        ' This loop is reached only when Who holds nothing in 1 to 104. Its first match therefore
        ' lies between 105 and 108, and with no match nothing is discarded.
        For A As Integer = 1 To 108
            If Cards(A).Pos = Who Then
                DiscardTheCard(Who, A)
                Exit For
            End If
        Next A
    End Sub

    ''' <summary>
    ''' Looks for a card Who holds twice, meaning the same rank and suit at two indices, and returns
    ''' the index of the second copy or 0. Suits are searched in the order Diamonds, Clubs, Hearts,
    ''' Spades, and ranks from Two to Ace within each suit. Only indices 1 to 104 are examined.
    ''' </summary>
    Private Function DiscardTwoSameCheck(ByVal Who As WH) As Integer

        Dim TempI As Integer

        For X As Ranks = Ranks.Two To Ranks.Ace

            ' The count restarts for each rank, so it only ever counts copies of one exact rank
            ' and suit.
            TempI = 0

            For A As Integer = 1 To 104
                If Cards(A).Pos = Who Then
                    If Cards(A).Rank = X And Cards(A).Suit = Suits.Diamonds Then
                        TempI += 1
                        ' For example, if Who holds the 7 of Diamonds at indices 20 and 72 and no
                        ' lower Diamond is doubled, this returns 72, the higher index of the pair.
                        If TempI = 2 Then
                            Return A
                        End If
                    End If
                End If
            Next A

        Next X


        ' Clubs are reached only when no Diamond is doubled, so any Diamond pair takes priority
        ' over any Club pair.
        For X As Ranks = Ranks.Two To Ranks.Ace

            TempI = 0

            For A As Integer = 1 To 104
                If Cards(A).Pos = Who Then
                    If Cards(A).Rank = X And Cards(A).Suit = Suits.Clubs Then
                        TempI += 1
                        If TempI = 2 Then
                            Return A
                        End If
                    End If
                End If
            Next A

        Next X

        For X As Ranks = Ranks.Two To Ranks.Ace

            TempI = 0

            For A As Integer = 1 To 104
                If Cards(A).Pos = Who Then
                    If Cards(A).Rank = X And Cards(A).Suit = Suits.Hearts Then
                        TempI += 1
                        If TempI = 2 Then
                            Return A
                        End If
                    End If
                End If
            Next A

        Next X

        For X As Ranks = Ranks.Two To Ranks.Ace

            TempI = 0

            For A As Integer = 1 To 104
                If Cards(A).Pos = Who Then
                    If Cards(A).Rank = X And Cards(A).Suit = Suits.Spades Then
                        TempI += 1
                        If TempI = 2 Then
                            Return A
                        End If
                    End If
                End If
            Next A

        Next X

        ' A result of 0 means there are no duplicates in any suit, which includes the case where
        ' Who holds no cards.
        Return 0

    End Function


    ''' <summary>
    ''' Reports whether Who holds at least five cards of the given suit among indices 1 to 104. It
    ''' stops counting at the fifth match.
    ''' </summary>
    Private Function DiscardMoreFiveSuitCheck(ByVal Who As WH, ByVal Suit As Suits) As Boolean

        Dim TempI As Integer = 0

        For A As Integer = 1 To 104
            If Cards(A).Pos = Who Then
                If Cards(A).Suit = Suit Then
                    TempI += 1
                    ' With a count of 5 or more, the answer cannot change, so the scan ends early.
                    If TempI >= 5 Then
                        Return True
                    End If
                End If
            End If
        Next A

        ' A hand with four or fewer cards of the suit, or none, gives False.
        Return False

    End Function

    ''' <summary>
    ''' Looks for a card Who holds in the suit of a recorded run whose rank matches none of that
    ''' run's four recorded cards (FCard, SCard, TCard, LCard). It returns that card's index, or 0.
    ''' Unlike FailSafeDiscard, it scans up to index 108 and does not look at InRun or inSet.
    ''' </summary>
    Private Function DiscardWhatRun(ByVal Who As WH) As Integer

        ' When the hand or game is already won, no search is done and the function falls through
        ' to return 0.
        If HandWon = True Or GameWon = True Then

        Else

            ' The offset here is 2, not 1, so case 0 is round 2. For example, round 4 gives case
            ' 2, which matches nothing and returns 0. Rounds 1, 4 and any round above 7 also
            ' return 0.
            Select Case My.Settings.Roundnumber - 2
                Case 0, 3

                    ' Rounds 2 and 5 consider only run 1.
                    If HasRun(Who, 1) = True Then

                        ' All four recorded positions must be positive before their entries are
                        ' used to index Cards below, since the rank tests read every one of them.
                        If FCard(Who, 1) > 0 And SCard(Who, 1) > 0 And TCard(Who, 1) > 0 And LCard(Who, 1) > 0 Then

                            ' The first qualifying index wins, so lower indices take priority.
                            For G As Integer = 1 To 108

                                If Cards(G).Pos = Who Then

                                    ' The run's suit is taken from the card at the FCard position
                                    ' alone.
                                    If Cards(G).Suit = Cards(FCard(Who, 1)).Suit Then

                                        If Cards(G).Rank <> Cards(FCard(Who, 1)).Rank Then

                                            If Cards(G).Rank <> Cards(SCard(Who, 1)).Rank Then

                                                If Cards(G).Rank <> Cards(TCard(Who, 1)).Rank Then

                                                    ' For example, if run 1 is recorded as the 5, 6, 7
                                                    ' and 8 of Hearts and Who also holds the 9 of
                                                    ' Hearts, the 9 qualifies. A second 6 of Hearts
                                                    ' would not qualify.
                                                    If Cards(G).Rank <> Cards(LCard(Who, 1)).Rank Then

                                                        If Cards(G).NoDiscardPerm = False Then

                                                            Return G

                                                        End If

                                                    End If

                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            Next G

                        End If

                    End If


                ' Rounds 3, 6 and 7 try runs 1, 2 and 3 in that order, and the first run that
                ' yields a card decides the result.
                Case 1, 4, 5

                    If HasRun(Who, 1) = True Then

                        If FCard(Who, 1) > 0 And SCard(Who, 1) > 0 And TCard(Who, 1) > 0 And LCard(Who, 1) > 0 Then

                            For G As Integer = 1 To 108

                                If Cards(G).Pos = Who Then

                                    If Cards(G).Suit = Cards(FCard(Who, 1)).Suit Then

                                        If Cards(G).Rank <> Cards(FCard(Who, 1)).Rank And Cards(G).NoDiscardPerm = False Then

                                            If Cards(G).Rank <> Cards(SCard(Who, 1)).Rank And Cards(G).NoDiscardPerm = False Then

                                                If Cards(G).Rank <> Cards(TCard(Who, 1)).Rank And Cards(G).NoDiscardPerm = False Then

                                                    If Cards(G).Rank <> Cards(LCard(Who, 1)).Rank And Cards(G).NoDiscardPerm = False Then

                                                        If Cards(G).NoDiscardPerm = False Then
                                                            Return G
                                                        End If

                                                    End If

                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            Next G

                        End If

                    End If

                    ' This is reached only when run 1 is missing, incomplete, or has no qualifying
                    ' card. The test is the same one, applied to run 2's recorded cards.
                    If HasRun(Who, 2) = True Then

                        If FCard(Who, 2) > 0 And SCard(Who, 2) > 0 And TCard(Who, 2) > 0 And LCard(Who, 2) > 0 Then

                            For G As Integer = 1 To 108

                                If Cards(G).Pos = Who Then

                                    If Cards(G).Suit = Cards(FCard(Who, 2)).Suit Then

                                        If Cards(G).Rank <> Cards(FCard(Who, 2)).Rank And Cards(G).NoDiscardPerm = False Then

                                            If Cards(G).Rank <> Cards(SCard(Who, 2)).Rank And Cards(G).NoDiscardPerm = False Then

                                                If Cards(G).Rank <> Cards(TCard(Who, 2)).Rank And Cards(G).NoDiscardPerm = False Then

                                                    If Cards(G).Rank <> Cards(LCard(Who, 2)).Rank And Cards(G).NoDiscardPerm = False Then

                                                        If Cards(G).NoDiscardPerm = False Then
                                                            Return G
                                                        End If

                                                    End If

                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            Next G

                        End If

                    End If

                    ' Here NoDiscardPerm is tested together with the suit, but a card still has to
                    ' pass the same overall conditions as for runs 1 and 2.
                    If HasRun(Who, 3) = True Then

                        If FCard(Who, 3) > 0 And SCard(Who, 3) > 0 And TCard(Who, 3) > 0 And LCard(Who, 3) > 0 Then

                            For G As Integer = 1 To 108

                                If Cards(G).Pos = Who Then

                                    If Cards(G).Suit = Cards(FCard(Who, 3)).Suit And Cards(G).NoDiscardPerm = False Then

                                        If Cards(G).Rank <> Cards(FCard(Who, 3)).Rank Then

                                            If Cards(G).Rank <> Cards(SCard(Who, 3)).Rank Then

                                                If Cards(G).Rank <> Cards(TCard(Who, 3)).Rank Then

                                                    If Cards(G).Rank <> Cards(LCard(Who, 3)).Rank Then

                                                        If Cards(G).NoDiscardPerm = False Then
                                                            Return G
                                                        End If

                                                    End If

                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            Next G

                        End If

                    End If

            End Select

        End If


        ' A result of 0 covers a won hand or game, a round with no matching case, and runs with no
        ' qualifying card.
        Return 0

    End Function

End Class
