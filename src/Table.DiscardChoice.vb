' Picks and makes computer players' discards in a card game built on a shared Cards array, indexed
' 1 to 108, and 12 Melds slots. DiscardBotsWithContract clears the NoDiscard flags and lets
' NoDiscardCheck flag cards that fit made melds. It then scans by rank and hands the chosen index
' to DiscardTheCard, which moves the card to the discard pile or, with one card left, draws two
' instead. The grouping helpers mark inSet and InRun on the same cards, so DiscardWhatSet can
' return a card outside any set or run. HasRunsContractCheck tests each round's run requirement
' through HasRun and the FCard to LCard slot indices that ConfirmRun and BackToZero maintain.
Partial Public Class Table
    Inherits Form


#Region "Discard Choice Variables"

#End Region

#Region "Discard Choice Subs and Functions"

    ''' <summary>
    ''' Flags cards in Who's hand that could be added to a made meld, so the discard scans in
    ''' DiscardBotsWithContract pass them over. It only sets flags and never clears them, so the
    ''' caller resets NoDiscard first.
    ''' </summary>
    Private Sub NoDiscardCheck(ByVal Who As WH)
        Dim M As Integer
        Dim S As Integer

        ' Indices 105 to 108 are flagged with no Pos test, which keeps them out of every
        ' NoDiscard-filtered scan in DiscardBotsWithContract.
        For M = 105 To 108
            Cards(M).NoDiscard = True
        Next M
        For M = 1 To 12
            ' Any made set among the 12 meld slots protects each of Who's cards of its rank, among
            ' indices 1 to 104; only rank is compared, so suit plays no part.
            If Melds(M).Made = True And Melds(M).MeldType = MeldTypes.aSet Then
                For S = 1 To 104
                    If Cards(S).Pos = Who Then
                        If Cards(S).Rank = Melds(M).Rank Then
                            Cards(S).NoDiscard = True
                        End If
                    End If
                Next S
            End If
        Next M

        For M = 1 To 12
            If Melds(M).Made = True And Melds(M).MeldType = MeldTypes.Arun Then
                For S = 1 To 104
                    If Cards(S).Pos = Who Then
                        ' For a made run, Who's cards one rank below TCRank are protected; for
                        ' example, TCRank Six flags Who's Fives. Only rank is compared here too.
                        If Cards(S).Rank = Melds(M).TCRank - 1 Then
                            Cards(S).NoDiscard = True
                        End If
                    End If
                Next S
            End If
        Next M
        For M = 1 To 12
            If Melds(M).Made = True And Melds(M).MeldType = MeldTypes.Arun Then
                For S = 1 To 104
                    If Cards(S).Pos = Who Then
                        ' The same pass for the other end of the run: BCRank Nine flags Who's
                        ' Tens.
                        If Cards(S).Rank = Melds(M).BCRank + 1 Then
                            Cards(S).NoDiscard = True
                        End If
                    End If
                Next S
            End If
        Next M
    End Sub

    ''' <summary>
    ''' Moves card index Dis from Who's hand to the discard pile, then refreshes the counts, the
    ''' label and the hand order. Who values other than WHW, WHN and WHE leave PName empty.
    ''' </summary>
    Private Sub DiscardTheCard(ByVal Who As WH, ByVal Dis As Integer)
        Dim PName As String = ""

        If Who = WH.WHW Then
            PName = My.MySettings.Default.Wname
        ElseIf Who = WH.WHN Then
            PName = My.MySettings.Default.Nname
        ElseIf Who = WH.WHE Then
            PName = My.MySettings.Default.Ename
        End If
        ' A player down to one card may not go out by discarding it; instead, two stock cards are
        ' taken through TakeTwoDeckCards and none of the discard state below is touched.
        If NCH(Who) = 1 Then
            MessageBox.Show(PName & " has only one card left and cannot discard it and is taking two stock cards", "Not allowed to go out on discarding card", MessageBoxButtons.OK, MessageBoxIcon.Information,
            MessageBoxDefaultButton.Button1)
            TakeTwoDeckCards(Who)
            Exit Sub
        End If
        PrintBotsLabel(Who, " Discarding " & Cards(Dis).DisplayName)
        ' DisTaken is cleared and PBotsDiscarded set before the card moves, marking Who's discard
        ' as made.
        DisTaken = 0

        PBotsDiscarded(Who) = True

        MoveToDiscard(Who, Dis)
        AddCardDiscard(Dis)
        ' GetAndDisplayNCH runs after MoveToDiscard so the displayed counts reflect the card that
        ' left the hand.
        GetAndDisplayNCH()
        SortHandAll(Who)
        JustContracted = False

    End Sub
    ''' <summary>
    ''' Chooses and makes a bot's discard. It scans by rank from Ace down to Two and discards Who's
    ''' first unflagged card of that rank in index order; each scan ends the sub on success. If
    ''' every card is flagged, later scans fall back to any card. Example: Who holds an Ace, flagged
    ''' because a set of Aces is made, and an unflagged King, so the Ace pass finds nothing and the
    ''' King is discarded.
    ''' </summary>
    Private Sub DiscardBotsWithContract(ByVal Who As WH)
        Dim M As Integer
        Dim JR As Integer
        Dim Qu As Integer
        Dim KI As Integer
        Dim TE As Integer
        Dim NI As Integer
        Dim EI As Integer
        Dim SE As Integer
        Dim SI As Integer
        Dim FI As Integer
        Dim FO As Integer
        Dim TH As Integer
        Dim TT As Integer
        Dim AC As Integer
        Dim ST As Integer

        ' An empty hand leaves nothing to discard, so the sub exits before touching any flags.
        SortHandAll(Who)
        If NCH(Who) = 0 Then
            Exit Sub
        End If
        ' NoDiscard is cleared across all 108 cards because NoDiscardCheck only sets flags;
        ' without this, marks from an earlier call would persist.
        For M = 1 To 108
            Cards(M).NoDiscard = False
        Next M
        NoDiscardCheck(Who)
        For AC = 1 To 108
            If Cards(AC).Pos = Who Then
                If Cards(AC).NoDiscard = False Then
                    If Cards(AC).Rank = Ranks.Ace Then
                        DiscardTheCard(Who, AC)
                        Exit Sub
                    End If
                End If
            End If
        Next AC

        ' Each following loop repeats the Ace pass for the next lower rank.
        For KI = 1 To 108
            If Cards(KI).Pos = Who Then
                If Cards(KI).NoDiscard = False Then
                    If Cards(KI).Rank = Ranks.King Then
                        DiscardTheCard(Who, KI)
                        Exit Sub
                    End If
                End If
            End If
        Next KI
        For Qu = 1 To 108
            If Cards(Qu).Pos = Who Then
                If Cards(Qu).NoDiscard = False Then
                    If Cards(Qu).Rank = Ranks.Queen Then
                        DiscardTheCard(Who, Qu)
                        Exit Sub
                    End If
                End If
            End If
        Next Qu
        For JR = 1 To 108
            If Cards(JR).Pos = Who Then
                If Cards(JR).NoDiscard = False Then
                    If Cards(JR).Rank = Ranks.Jack Then
                        DiscardTheCard(Who, JR)
                        Exit Sub
                    End If
                End If
            End If
        Next JR
        For TE = 1 To 108
            If Cards(TE).Pos = Who Then
                If Cards(TE).NoDiscard = False Then
                    If Cards(TE).Rank = Ranks.Ten Then
                        DiscardTheCard(Who, TE)
                        Exit Sub
                    End If
                End If
            End If
        Next TE
        For NI = 1 To 108
            If Cards(NI).Pos = Who Then
                If Cards(NI).NoDiscard = False Then
                    If Cards(NI).Rank = Ranks.Nine Then
                        DiscardTheCard(Who, NI)
                        Exit Sub
                    End If
                End If
            End If
        Next NI
        For EI = 1 To 108
            If Cards(EI).Pos = Who Then
                If Cards(EI).NoDiscard = False Then
                    If Cards(EI).Rank = Ranks.Eight Then
                        DiscardTheCard(Who, EI)
                        Exit Sub
                    End If
                End If
            End If
        Next EI
        For SE = 1 To 108
            If Cards(SE).Pos = Who Then
                If Cards(SE).NoDiscard = False Then
                    If Cards(SE).Rank = Ranks.Seven Then
                        DiscardTheCard(Who, SE)
                        Exit Sub
                    End If
                End If
            End If
        Next SE
        For SI = 1 To 108
            If Cards(SI).Pos = Who Then
                If Cards(SI).NoDiscard = False Then
                    If Cards(SI).Rank = Ranks.Six Then
                        DiscardTheCard(Who, SI)
                        Exit Sub
                    End If
                End If
            End If
        Next SI
        For FI = 1 To 108
            If Cards(FI).Pos = Who Then
                If Cards(FI).NoDiscard = False Then
                    If Cards(FI).Rank = Ranks.Five Then
                        DiscardTheCard(Who, FI)
                        Exit Sub
                    End If
                End If
            End If
        Next FI
        For FO = 1 To 108
            If Cards(FO).Pos = Who Then
                If Cards(FO).NoDiscard = False Then
                    If Cards(FO).Rank = Ranks.Four Then
                        DiscardTheCard(Who, FO)
                        Exit Sub
                    End If
                End If
            End If
        Next FO
        For TH = 1 To 108
            If Cards(TH).Pos = Who Then
                If Cards(TH).NoDiscard = False Then
                    If Cards(TH).Rank = Ranks.Three Then
                        DiscardTheCard(Who, TH)
                        Exit Sub
                    End If
                End If
            End If
        Next TH
        For TT = 1 To 108
            If Cards(TT).Pos = Who Then
                If Cards(TT).NoDiscard = False Then
                    If Cards(TT).Rank = Ranks.Two Then
                        DiscardTheCard(Who, TT)
                        Exit Sub
                    End If
                End If
            End If
        Next TT
        ' Fallback once no rank pass matched: the first unflagged card among indices 1 to 104,
        ' whatever its rank.
        For ST = 1 To 104
            If Cards(ST).Pos = Who Then
                If Cards(ST).NoDiscard = False Then
                    DiscardTheCard(Who, ST)
                    Exit Sub
                End If
            End If
        Next ST

        ' The next fallback ignores NoDiscard, so a flagged card is discarded rather than none.
        For SI = 1 To 104
            If Cards(SI).Pos = Who Then
                DiscardTheCard(Who, SI)
                Exit Sub
            End If
        Next SI
        ' Last resort covering indices 105 to 108, which the earlier passes skip because
        ' NoDiscardCheck always flags them; it is reached only when Who holds nothing in 1 to 104.
        For SI = 1 To 108
            If Cards(SI).Pos = Who Then
                DiscardTheCard(Who, SI)
                Exit For
            End If
        Next SI
    End Sub

    ''' <summary>
    ''' Returns the index of Who's only card in suit St, or 0 when Who holds none or more than one.
    ''' Example: two Hearts raise SelNum to 1 and then 2; the second card resets Dis to 0, and the
    ''' SelNum = 1 branch never fires again, so 0 is returned.
    ''' </summary>
    Private Function DiscardOneInSuitCheck(ByVal Who As WH, ByVal St As Suits) As Integer
        Dim D As Integer
        Dim Dis As Integer
        Dis = 0
        Dim SelNum As Integer
        SelNum = 0
        For D = 1 To 104
            If Cards(D).Pos = Who Then
                If Cards(D).Suit = St Then
                    SelNum = SelNum + 1
                    If SelNum > 1 Then
                        Dis = 0
                    End If
                    If SelNum = 1 Then
                        Dis = D
                    End If
                End If
            End If
        Next D

        DiscardOneInSuitCheck = Dis

    End Function
    ''' <summary>
    ''' Looks among indices 1 to 104 for two of Who's free cards of rank Rnk, neither inSet nor
    ''' InRun. On finding them it marks both inSet and returns True; with fewer than two, nothing is
    ''' marked. It returns False at once when the hand or game is won. The inSet marks stay on the
    ''' cards after the call.
    ''' </summary>
    Private Function TwoSameCheck(ByVal Who As WH, ByVal Rnk As Ranks) As Boolean
        Dim M As Integer
        Dim K As Integer
        Dim NumFound As Integer
        Dim TwoPlace() As Integer
        TwoSameCheck = False
        If HandWon = True Or GameWon = True Then
            Exit Function
        End If
        NumFound = 0
        ReDim TwoPlace(2)
        For M = 1 To 104
            If Cards(M).Pos = Who Then
                If Cards(M).inSet = False And Cards(M).InRun = False Then
                    If Cards(M).Rank = Rnk Then
                        NumFound = NumFound + 1
                        TwoPlace(NumFound) = M
                        If NumFound = 2 Then
                            For K = 1 To 2
                                Cards(TwoPlace(K)).inSet = True
                            Next K
                            TwoSameCheck = True
                            Exit For
                        End If
                    End If
                End If
            End If
        Next M
    End Function
    ''' <summary>
    ''' Works like TwoSameCheck but needs three free cards of Rnk, all three becoming inSet.
    ''' NumFound starts at 0, as every Visual Basic local Integer does.
    ''' </summary>
    Private Function ThreeSameCheck(ByVal Who As WH, ByVal Rnk As Ranks) As Boolean
        Dim M As Integer
        Dim K As Integer
        Dim NumFound As Integer
        Dim ThreePlace() As Integer
        ThreeSameCheck = False
        If HandWon = True Or GameWon = True Then
            Exit Function
        End If
        ReDim ThreePlace(3)
        For M = 1 To 104
            If Cards(M).Pos = Who Then
                If Cards(M).inSet = False And Cards(M).InRun = False Then
                    If Cards(M).Rank = Rnk Then
                        NumFound = NumFound + 1
                        ThreePlace(NumFound) = M
                        If NumFound = 3 Then
                            For K = 1 To 3
                                Cards(ThreePlace(K)).inSet = True
                            Next K
                            ThreeSameCheck = True
                            Exit For
                        End If
                    End If
                End If
            End If
        Next M
    End Function
    ''' <summary>
    ''' Returns Who's first card by index that is in neither a set nor a run after grouping, or 0
    ''' when there is none or the hand or game is won. Grouping marks inSet on the shared Cards
    ''' array, and the Boolean results are ignored.
    ''' </summary>
    Private Function DiscardWhatSet(ByVal Who As WH) As Integer
        Dim Ra As Ranks
        Dim D As Integer
        DiscardWhatSet = 0
        If HandWon = True Or GameWon = True Then
            Exit Function
        End If
        Ra = Ranks.Two
        Do
            ' The triple check runs before the pair check for each rank, so three free cards of a
            ' rank are all kept as a set.
            ThreeSameCheck(Who, Ra)
            ' Four free Sevens thus become one triple plus a leftover Seven that cannot pair and
            ' stays a discard candidate; five become a triple and a pair.
            TwoSameCheck(Who, Ra)
            Ra = Ra + 1
        Loop While Ra <= Ranks.Ace
        For D = 1 To 104
            If Cards(D).Pos = Who Then
                If Cards(D).inSet = False And Cards(D).InRun = False Then
                    DiscardWhatSet = D
                    Exit For
                End If
            End If
        Next D
    End Function
    ''' <summary>
    ''' Tests whether Who's hand meets the run requirement for the round in My.Settings.Roundnumber.
    ''' Rounds other than 2, 5 and 6 always give False, as do won hands or games.
    ''' </summary>
    Private Function HasRunsContractCheck(ByVal Who As WH) As Boolean
        Dim RunSuit1 As Suits
        Dim RunSuit2 As Suits

        RunSuit2 = Suits.NoSuit
        HasRunsContractCheck = False
        If HandWon = True Or GameWon = True Then
            Exit Function
        End If
        Select Case My.Settings.Roundnumber
            Case 2, 5
                RunSuit1 = Suits.Diamonds

                Do

                    ' Tries each suit from Diamonds up to Spades for run slot 1; a success is
                    ' recorded in HasRun.
                    CheckTheRun(Who, 1, RunSuit1)
                    RunSuit1 = RunSuit1 + 1
                Loop While RunSuit1 <= Suits.Spades
                ' Rounds 2 and 5 need one run, and a complete run in slot 1 is enough. Otherwise
                ' slot 2 is tried suit by suit through InBetweenCardPlusJokerCheck, and the first
                ' True settles it.
                If HasRun(Who, 1) = True Then
                    HasRunsContractCheck = True
                    Exit Function
                End If
                RunSuit2 = Suits.Diamonds
                Do
                    If InBetweenCardPlusJokerCheck(Who, 2, RunSuit2) = True Then
                        HasRunsContractCheck = True
                        Exit Function
                    End If
                    RunSuit2 = RunSuit2 + 1
                Loop While RunSuit2 <= Suits.Spades
            Case 6
                ' Round 6 fills slots 1 and 2 across all four suits before testing, so the two
                ' runs may come from different suits.
                RunSuit1 = Suits.Diamonds

                Do
                    CheckTheRun(Who, 1, RunSuit1)
                    RunSuit1 = RunSuit1 + 1
                Loop While RunSuit1 <= Suits.Spades
                RunSuit1 = Suits.Diamonds
                Do
                    CheckTheRun(Who, 2, RunSuit1)
                    RunSuit1 = RunSuit1 + 1
                Loop While RunSuit1 <= Suits.Spades
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    HasRunsContractCheck = True
                    Exit Function
                End If
                ' When both runs are not complete, slot 3 through InBetweenCardPlusJokerCheck
                ' counts only alongside at least one of runs 1 and 2. The call still runs for
                ' every suit when neither run exists.
                RunSuit2 = Suits.Diamonds
                Do
                    If InBetweenCardPlusJokerCheck(Who, 3, RunSuit2) = True Then
                        If HasRun(Who, 1) = True Or HasRun(Who, 2) = True Then
                            HasRunsContractCheck = True
                            Exit Function
                        End If

                    End If
                    RunSuit2 = RunSuit2 + 1
                Loop While RunSuit2 <= Suits.Spades
        End Select
    End Function
    ''' <summary>
    ''' Locks the cards held in FCard, SCard and TCard for this slot as permanently undiscardable
    ''' and in a run. Unlike ConfirmRun, it neither touches LCard nor sets HasRun.
    ''' </summary>
    Private Sub ConfirmRun3(ByVal Who As WH, ByVal RunNum As MeldsNum)
        Cards(FCard(Who, RunNum)).NoDiscardPerm = True
        Cards(SCard(Who, RunNum)).NoDiscardPerm = True
        Cards(TCard(Who, RunNum)).NoDiscardPerm = True
        Cards(FCard(Who, RunNum)).InRun = True
        Cards(SCard(Who, RunNum)).InRun = True
        Cards(TCard(Who, RunNum)).InRun = True
    End Sub
    ''' <summary>
    ''' Confirms a run of the four slot cards: each gets NoDiscardPerm and InRun, and HasRun for Who
    ''' and RunNum is set, which HasRunsContractCheck reads.
    ''' </summary>
    Private Sub ConfirmRun(ByVal Who As WH, ByVal RunNum As MeldsNum)
        Cards(FCard(Who, RunNum)).NoDiscardPerm = True
        Cards(SCard(Who, RunNum)).NoDiscardPerm = True
        Cards(TCard(Who, RunNum)).NoDiscardPerm = True
        Cards(LCard(Who, RunNum)).NoDiscardPerm = True
        Cards(FCard(Who, RunNum)).InRun = True
        Cards(SCard(Who, RunNum)).InRun = True
        Cards(TCard(Who, RunNum)).InRun = True
        Cards(LCard(Who, RunNum)).InRun = True
        HasRun(Who, RunNum) = True

    End Sub
    ''' <summary>
    ''' Clears the four stored card indices of run slot Run for Who by setting them to 0, an index
    ''' that none of the card loops in this class visit.
    ''' </summary>
    Private Sub BackToZero(ByVal Who As WH, ByVal Run As Byte)
        FCard(Who, Run) = 0
        SCard(Who, Run) = 0
        TCard(Who, Run) = 0
        LCard(Who, Run) = 0
    End Sub
#End Region


End Class
