' Finds four-card runs in one suit among the cards a player holds. A run is built either from four
' real cards or from a pair of consecutive cards completed by a joker. CheckTheRun slides a window
' of four consecutive ranks, from Two–Five up to Jack–Ace, across the 104 ordinary cards, stops at
' the lowest window that is fully present, and hands the slots to ConfirmRun.
' InBetweenCardPlusJokerCheck instead builds a run around a pair and a gap, writing the slots and
' card flags itself. Both methods fill the FCard, SCard, TCard and LCard tables, indexed by player
' and run number, with card indices in ascending rank order; 0 means an empty slot. Cards 1 to 104
' are the ordinary cards and 105 to 108 the jokers, and the Pos, InRun and inSet fields decide
' whether a card can still be used.
Partial Class Table
    Inherits System.Windows.Forms.Form

#Region "Check Up Turn"

#Region "Check For Runs"
    ''' <summary>
    ''' Tries each window of four ascending ranks in suit St, lowest first, and stops at the first
    ''' one whose four cards Who holds outside any run. Each window is a full scan of cards 1 to 104
    ''' that drops matching indices into the four slots. If all four slots are nonzero, ConfirmRun
    ''' takes them; otherwise BackToZero is called and the window one rank higher is tried. Jokers
    ''' are never scanned here. After the Jack–Ace window fails, the method ends with no run
    ''' confirmed.
    ''' </summary>
    Private Sub CheckTheRun(ByVal Who As WH, ByVal Run As Byte, ByVal St As Suits)
        'Runs is the different runs that can be made from St suit to be checked 2,3,4,5
        'and 5,6,7,8 Etc...

        Dim u, v, w, X As Integer
        ' Holds each card's availability test and, after a scan, whether all four slots were
        ' filled.
        Dim tst As Boolean
        ' True when the current card has suit St and one of the four ranks of the window being
        ' scanned.
        Dim PickCard As Boolean

        ' Zero marks an empty slot. The first window clears the slots directly, and each later
        ' window is preceded by a BackToZero call.
        FCard(Who, Run) = 0
        SCard(Who, Run) = 0
        TCard(Who, Run) = 0
        LCard(Who, Run) = 0

        ' First window: Two, Three, Four and Five of St go to FCard, SCard, TCard and LCard in
        ' that order. There is no Exit For, so if Who holds two matching cards of one rank, the
        ' one with the higher index ends up in the slot.
        For X = 1 To 104
            ' Only cards held by Who and not yet in a run count, so a card already confirmed in
            ' another run is not picked again.
            tst = (Cards(X).Pos = Who And Cards(X).InRun = False)
            If tst Then
                ' The rank tests form an Else chain, but a card has one rank, so each card writes
                ' at most one slot.
                PickCard = (Cards(X).Rank = Ranks.Two And Cards(X).Suit = St)
                If PickCard Then
                    FCard(Who, Run) = X
                Else
                    PickCard = (Cards(X).Rank = Ranks.Three And Cards(X).Suit = St)
                    If PickCard Then
                        SCard(Who, Run) = X
                    Else
                        PickCard = (Cards(X).Rank = Ranks.Four And Cards(X).Suit = St)
                        If PickCard Then
                            TCard(Who, Run) = X
                        Else
                            PickCard = (Cards(X).Rank = Ranks.Five And Cards(X).Suit = St)
                            If PickCard Then
                                LCard(Who, Run) = X
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' A run exists only when every slot got a card. For example, holding the Two, Three and
        ' Five but no Four leaves TCard at 0, and the next window is tried.
        tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
        If tst Then
            ' ConfirmRun receives only Who and Run; the four indices reach it through the slot
            ' tables.
            ConfirmRun(Who, Run)
        Else
            ' The next scan only writes the slots it finds cards for, so an index left over from
            ' this failed window would count toward the all-nonzero test unless it is cleared
            ' first.
            BackToZero(Who, Run)

            ' Second window: Three to Six. Each later window moves every slot up one rank in the
            ' same way.
            For u = 1 To 104
                tst = (Cards(u).Pos = Who And Cards(u).InRun = False)
                If tst Then
                    PickCard = (Cards(u).Rank = Ranks.Three And Cards(u).Suit = St)
                    If PickCard Then
                        FCard(Who, Run) = u
                    Else
                        PickCard = (Cards(u).Rank = Ranks.Four And Cards(u).Suit = St)
                        If PickCard Then
                            SCard(Who, Run) = u
                        Else
                            PickCard = (Cards(u).Rank = Ranks.Five And Cards(u).Suit = St)
                            If PickCard Then
                                TCard(Who, Run) = u
                            Else
                                PickCard = (Cards(u).Rank = Ranks.Six And Cards(u).Suit = St)
                                If PickCard Then
                                    LCard(Who, Run) = u
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' Same completeness test as above, now for the Three to Six window.
            tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
            If tst Then
                ConfirmRun(Who, Run)
            Else
                BackToZero(Who, Run)

                ' Third window: Four to Seven.
                For v = 1 To 104
                    tst = (Cards(v).Pos = Who And Cards(v).InRun = False)
                    If tst Then
                        PickCard = (Cards(v).Rank = Ranks.Four And Cards(v).Suit = St)
                        If PickCard Then
                            FCard(Who, Run) = v
                        Else
                            PickCard = (Cards(v).Rank = Ranks.Five And Cards(v).Suit = St)
                            If PickCard Then
                                SCard(Who, Run) = v
                            Else
                                PickCard = (Cards(v).Rank = Ranks.Six And Cards(v).Suit = St)
                                If PickCard Then
                                    TCard(Who, Run) = v
                                Else
                                    PickCard = (Cards(v).Rank = Ranks.Seven And Cards(v).Suit = St)
                                    If PickCard Then
                                        LCard(Who, Run) = v
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next

                ' Failing here moves on to the Five to Eight window.
                tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                If tst Then
                    ConfirmRun(Who, Run)
                Else
                    BackToZero(Who, Run)

                    ' Fourth window: Five to Eight.
                    For w = 1 To 104
                        tst = (Cards(w).Pos = Who And Cards(w).InRun = False)
                        If tst Then
                            PickCard = (Cards(w).Rank = Ranks.Five And Cards(w).Suit = St)
                            If PickCard Then
                                FCard(Who, Run) = w
                            Else
                                PickCard = (Cards(w).Rank = Ranks.Six And Cards(w).Suit = St)
                                If PickCard Then
                                    SCard(Who, Run) = w
                                Else
                                    PickCard = (Cards(w).Rank = Ranks.Seven And Cards(w).Suit = St)
                                    If PickCard Then
                                        TCard(Who, Run) = w
                                    Else
                                        PickCard = (Cards(w).Rank = Ranks.Eight And Cards(w).Suit = St)
                                        If PickCard Then
                                            LCard(Who, Run) = w
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next

                    tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                    If tst Then
                        ConfirmRun(Who, Run)
                    Else
                        BackToZero(Who, Run)

                        ' Fifth window: Six to Nine. X is reused from the first window; each For
                        ' starts it again at 1.
                        For X = 1 To 104
                            tst = (Cards(X).Pos = Who And Cards(X).InRun = False)
                            If tst Then
                                PickCard = (Cards(X).Rank = Ranks.Six And Cards(X).Suit = St)
                                If PickCard Then
                                    FCard(Who, Run) = X
                                Else
                                    PickCard = (Cards(X).Rank = Ranks.Seven And Cards(X).Suit = St)
                                    If PickCard Then
                                        SCard(Who, Run) = X
                                    Else
                                        PickCard = (Cards(X).Rank = Ranks.Eight And Cards(X).Suit = St)
                                        If PickCard Then
                                            TCard(Who, Run) = X
                                        Else
                                            PickCard = (Cards(X).Rank = Ranks.Nine And Cards(X).Suit = St)
                                            If PickCard Then
                                                LCard(Who, Run) = X
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next

                        tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                        If tst Then
                            ConfirmRun(Who, Run)
                        Else
                            BackToZero(Who, Run)

                            ' Sixth window: Seven to Ten.
                            For X = 1 To 104

                                tst = (Cards(X).Pos = Who And Cards(X).InRun = False)
                                If tst Then

                                    PickCard = (Cards(X).Rank = Ranks.Seven And Cards(X).Suit = St)
                                    If PickCard Then
                                        FCard(Who, Run) = X
                                    Else
                                        PickCard = (Cards(X).Rank = Ranks.Eight And Cards(X).Suit = St)
                                        If PickCard Then
                                            SCard(Who, Run) = X
                                        Else
                                            PickCard = (Cards(X).Rank = Ranks.Nine And Cards(X).Suit = St)
                                            If PickCard Then
                                                TCard(Who, Run) = X
                                            Else
                                                PickCard = (Cards(X).Rank = Ranks.Ten And Cards(X).Suit = St)
                                                If PickCard Then
                                                    LCard(Who, Run) = X
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                            If tst Then
                                ConfirmRun(Who, Run)
                            Else
                                BackToZero(Who, Run)

                                ' Seventh window: Eight to Jack.
                                For X = 1 To 104

                                    tst = (Cards(X).Pos = Who And Cards(X).InRun = False)
                                    If tst Then

                                        PickCard = (Cards(X).Rank = Ranks.Eight And Cards(X).Suit = St)
                                        If PickCard Then
                                            FCard(Who, Run) = X
                                        Else
                                            PickCard = (Cards(X).Rank = Ranks.Nine And Cards(X).Suit = St)
                                            If PickCard Then
                                                SCard(Who, Run) = X
                                            Else
                                                PickCard = (Cards(X).Rank = Ranks.Ten And Cards(X).Suit = St)
                                                If PickCard Then
                                                    TCard(Who, Run) = X
                                                Else
                                                    PickCard = (Cards(X).Rank = Ranks.Jack And Cards(X).Suit = St)
                                                    If PickCard Then
                                                        LCard(Who, Run) = X
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next

                                tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                                If tst Then
                                    ConfirmRun(Who, Run)
                                Else
                                    BackToZero(Who, Run)

                                    ' Eighth window: Nine to Queen.
                                    For X = 1 To 104

                                        tst = (Cards(X).Pos = Who And Cards(X).InRun = False)
                                        If tst Then

                                            PickCard = (Cards(X).Rank = Ranks.Nine And Cards(X).Suit = St)
                                            If PickCard Then
                                                FCard(Who, Run) = X
                                            Else
                                                PickCard = (Cards(X).Rank = Ranks.Ten And Cards(X).Suit = St)
                                                If PickCard Then
                                                    SCard(Who, Run) = X
                                                Else
                                                    PickCard = (Cards(X).Rank = Ranks.Jack And Cards(X).Suit = St)
                                                    If PickCard Then
                                                        TCard(Who, Run) = X
                                                    Else
                                                        PickCard = (Cards(X).Rank = Ranks.Queen And Cards(X).Suit = St)
                                                        If PickCard Then
                                                            LCard(Who, Run) = X
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next

                                    tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                                    If tst Then
                                        ConfirmRun(Who, Run)
                                    Else
                                        BackToZero(Who, Run)

                                        ' Ninth window: Ten to King.
                                        For X = 1 To 104
                                            tst = (Cards(X).Pos = Who And Cards(X).InRun = False)
                                            If tst Then
                                                PickCard = (Cards(X).Rank = Ranks.Ten And Cards(X).Suit = St)
                                                If PickCard Then
                                                    FCard(Who, Run) = X
                                                Else
                                                    PickCard = (Cards(X).Rank = Ranks.Jack And Cards(X).Suit = St)
                                                    If PickCard Then
                                                        SCard(Who, Run) = X
                                                    Else
                                                        PickCard = (Cards(X).Rank = Ranks.Queen And Cards(X).Suit = St)
                                                        If PickCard Then
                                                            TCard(Who, Run) = X
                                                        Else
                                                            PickCard = (Cards(X).Rank = Ranks.King And Cards(X).Suit = St)
                                                            If PickCard Then
                                                                LCard(Who, Run) = X
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next

                                        tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                                        If tst Then
                                            ConfirmRun(Who, Run)
                                        Else
                                            BackToZero(Who, Run)

                                            ' Tenth and last window: Jack to Ace. Ace ranks above
                                            ' King here, and this method has no window with Ace
                                            ' below Two.
                                            For X = 1 To 104

                                                tst = (Cards(X).Pos = Who And Cards(X).InRun = False)
                                                If tst Then

                                                    PickCard = (Cards(X).Rank = Ranks.Jack And Cards(X).Suit = St)
                                                    If PickCard Then
                                                        FCard(Who, Run) = X
                                                    Else
                                                        PickCard = (Cards(X).Rank = Ranks.Queen And Cards(X).Suit = St)
                                                        If PickCard Then
                                                            SCard(Who, Run) = X
                                                        Else
                                                            PickCard = (Cards(X).Rank = Ranks.King And Cards(X).Suit = St)
                                                            If PickCard Then
                                                                TCard(Who, Run) = X
                                                            Else
                                                                PickCard = (Cards(X).Rank = Ranks.Ace And Cards(X).Suit = St)
                                                                If PickCard Then
                                                                    LCard(Who, Run) = X
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Next

                                            ' If this fails, Who holds no four-card run in St
                                            ' among cards not yet in a run, and the method returns
                                            ' without confirming anything.
                                            tst = (FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 And LCard(Who, Run) > 0)
                                            If tst Then
                                                ConfirmRun(Who, Run)
                                            Else
                                                ' Last call of a failed search; nothing follows it.
                                                BackToZero(Who, Run)

                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Counts the jokers (cards 105 to 108) that Who holds and that are in neither a run nor a set,
    ''' so the result is 0 to 4. InBetweenCardPlusJokerCheck uses it as a precondition. Its tests
    ''' match the ones that method uses to pick a joker, so a count of one or more means a joker
    ''' will be found there.
    ''' </summary>
    Private Function NumJokers(ByVal Who As WH) As Integer
        Dim j As Integer

        NumJokers = 0
        ' The jokers occupy the four indices after the 104 ordinary cards.
        For j = 105 To 108
            If Cards(j).Pos = Who Then
                If Cards(j).InRun = False Then
                    If Cards(j).inSet = False Then
                        NumJokers += 1
                    End If
                End If
            End If
        Next
        Return NumJokers

    End Function

    ''' <summary>
    ''' Tries to make a run of four in suit St from a pair of consecutive ranks plus one joker
    ''' standing in for a missing rank. Shape one is a card two ranks below the pair with the joker
    ''' in the gap (k, joker, Fd, Sd). Shape two is a card two ranks above the pair with the joker
    ''' in the gap (Fd, Sd, joker, KK). On success it writes the slot tables for (Who, Run), marks
    ''' all four cards, sets HasRun and returns True. Every write sits inside a success branch, so a
    ''' False result leaves all state unchanged.
    ''' </summary>
    Private Function InBetweenCardPlusJokerCheck(ByVal Who As WH, ByVal Run As Integer, ByVal St As Integer) As Boolean
        Dim Fd, Sd As Integer
        Dim Tst As Boolean
        Dim j, k, L, KK, Hj As Integer

        ' Default result; every path that builds no run leaves it False.
        InBetweenCardPlusJokerCheck = False

        ' No run is searched for once the hand or the game is won.
        If HandWon = True Or GameWon = True Then Exit Function

        ' Zero means no pair was found, and the precondition tests below rely on that.
        Fd = 0
        Sd = 0

        ' The search stops at the first pair found, so only the lowest-index pair is ever tried,
        ' even if another pair would fit. Both cards of the pair are held by Who and are in no
        ' run or set yet.
        For j = 1 To 104
            ' Availability here also excludes cards in a set, which CheckTheRun does not test.
            Tst = (Cards(j).Pos = Who And Cards(j).InRun = False And Cards(j).inSet = False)
            If Tst Then
                Dim PickCard As Boolean

                ' The partner is always the next index, j + 1, so a pair is found only when two
                ' cards of consecutive rank sit at adjacent indices. Two such cards elsewhere in
                ' the array are not paired.
                PickCard = (Cards(j).Suit = St And Cards(j + 1).Suit = St And Cards(j + 1).Pos = Who And Cards(j + 1).InRun = False And Cards(j + 1).inSet = False)
                If PickCard Then
                    ' Fd must be exactly one rank below its partner. For example, a Six at j and a
                    ' Seven at j + 1 pass, but a Seven followed by a Six does not.
                    PickCard = (Cards(j).Rank = Cards(j + 1).Rank - 1)
                    If PickCard Then
                        ' Fd holds the lower card of the pair and Sd the higher.
                        Fd = j
                        Sd = (j + 1)
                        Exit For
                    End If
                End If
            End If
        Next

        Dim Tst2 As Boolean
        ' Both shapes need the pair and at least one free joker.
        Tst2 = (Fd > 0 And Sd > 0 And NumJokers(Who) >= 1)

        If Tst2 Then
            ' Shape one looks for a free card of suit St two ranks below the pair. For example,
            ' the pair Six–Seven needs a Four, and the joker plays the Five.
            For k = 1 To 104
                Tst = (Cards(k).Pos = Who And Cards(k).InRun = False And Cards(k).inSet = False)
                If Tst Then

                    Tst = (Cards(k).Suit = St)
                    If Tst Then
                        Dim Tst3 As Boolean
                        ' Tst2 is reused here and no longer holds the precondition, which is why
                        ' it is recomputed before shape two.
                        Tst2 = (Cards(Fd).Rank >= Ranks.Three)
                        If Tst2 Then
                            ' The card k cannot be Fd or Sd, since its rank differs from both.
                            Tst3 = (Cards(k).Rank = Cards(Fd).Rank - 2)
                            If Tst3 Then
                                ' The lowest-index card that fits becomes the bottom of the run.
                                FCard(Who, Run) = k
                                ' The first joker held by Who that is in no run or set becomes
                                ' SCard.
                                For L = 105 To 108
                                    Tst2 = (Cards(L).Pos = Who And Cards(L).InRun = False And Cards(L).inSet = False)
                                    If Tst2 Then
                                        SCard(Who, Run) = L
                                        ' The joker's own Rank and Suit fields are overwritten
                                        ' with the missing rank and the pair's suit. Any code that
                                        ' reads this card afterwards sees it as that card, for
                                        ' example the Five of St.
                                        Cards(L).Rank = Cards(Fd).Rank - 1

                                        ' Cards(Fd).Suit equals St, because the pair search
                                        ' required it.
                                        Cards(L).Suit = Cards(Fd).Suit
                                        Exit For
                                    End If
                                Next
                                ' The pair fills the upper two slots, which keeps the four slots
                                ' in ascending rank order.
                                TCard(Who, Run) = Fd
                                LCard(Who, Run) = Sd

                                ' Both flags are set on all four cards. InRun takes the cards out
                                ' of every later availability test in this file.
                                Cards(FCard(Who, Run)).NoDiscardPerm = True
                                Cards(SCard(Who, Run)).NoDiscardPerm = True
                                Cards(TCard(Who, Run)).NoDiscardPerm = True
                                Cards(LCard(Who, Run)).NoDiscardPerm = True
                                Cards(FCard(Who, Run)).InRun = True
                                Cards(SCard(Who, Run)).InRun = True
                                Cards(TCard(Who, Run)).InRun = True
                                Cards(LCard(Who, Run)).InRun = True

                                ' Records that Run is now filled for Who.
                                HasRun(Who, Run) = True
                                InBetweenCardPlusJokerCheck = True
                                ' Jumps past shape two, so at most one run is built per call.
                                GoTo F0
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' Recomputed because the shape-one loop overwrote Tst2. Reaching this line means shape one
        ' found no fitting low card.
        Tst2 = (Fd > 0 And Sd > 0 And NumJokers(Who) >= 1)

        If Tst2 Then
            ' Shape two looks for a free card of suit St two ranks above the pair. For example,
            ' the pair Six–Seven needs a Nine, and the joker plays the Eight.
            For KK = 1 To 104
                Dim PicCard1 As Boolean
                PicCard1 = (Cards(KK).Pos = Who And Cards(KK).InRun = False And Cards(KK).inSet = False)
                If PicCard1 Then
                    Dim PicCard2 As Boolean
                    PicCard2 = (Cards(KK).Suit = St)
                    If PicCard2 Then
                        Dim PicCard3 As Boolean
                        ' The highest pair accepted is Ten–Jack, which needs a King; a Jack–Queen
                        ' pair fails this test.
                        PicCard3 = (Cards(Fd).Rank <= Ranks.Ten)
                        If PicCard3 Then
                            Dim PicCard4 As Boolean
                            PicCard4 = (Cards(KK).Rank = Cards(Sd).Rank + 2)
                            If PicCard4 Then
                                ' Here the pair fills the lower two slots.
                                FCard(Who, Run) = Fd
                                SCard(Who, Run) = Sd
                                ' As in the first pattern, the first free joker held by Who
                                ' becomes TCard.
                                For Hj = 105 To 108
                                    Dim PicCard5 As Boolean
                                    PicCard5 = (Cards(Hj).Pos = Who And Cards(Hj).InRun = False And Cards(Hj).inSet = False)
                                    If PicCard5 Then
                                        TCard(Who, Run) = Hj
                                        ' The joker takes the rank between Sd and KK and the
                                        ' pair's suit, overwriting its own fields as in shape one.
                                        Cards(Hj).Rank = Cards(Sd).Rank + 1

                                        Cards(Hj).Suit = Cards(Fd).Suit
                                        Exit For
                                    End If
                                Next

                                ' KK is the top card of the run.
                                LCard(Who, Run) = KK

                                ' Same marking as in shape one: all four cards get NoDiscardPerm
                                ' and InRun.
                                Cards(FCard(Who, Run)).NoDiscardPerm = True
                                Cards(SCard(Who, Run)).NoDiscardPerm = True
                                Cards(TCard(Who, Run)).NoDiscardPerm = True
                                Cards(LCard(Who, Run)).NoDiscardPerm = True
                                Cards(FCard(Who, Run)).InRun = True
                                Cards(SCard(Who, Run)).InRun = True
                                Cards(TCard(Who, Run)).InRun = True
                                Cards(LCard(Who, Run)).InRun = True

                                HasRun(Who, Run) = True
                                InBetweenCardPlusJokerCheck = True
                                ' Stops after the first fitting high card, so at most one run is
                                ' built.
                                Exit For
                            End If
                        End If
                    End If
                End If

            Next
        End If
' Target of the jump from shape one. The function returns True if either shape built a run, and
' False otherwise.
F0:

    End Function
#End Region

End Class
