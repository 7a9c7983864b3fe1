' Decides and lays down a bot player's opening contract: two sets, one run plus one set, or two
' runs. The search helpers leave their findings in shared per-player state: the FCard, SCard,
' TCard and LCard card-index slots of each run, the HasRun flags, and the ranks returned for sets.
' The MakeContract methods read that state back and confirm it with FinalCheckRuns and
' FinalCheckSets. They then pass it to MakeContractRun or MakeContractSet, which move the cards
' into melds WhichMeld1 and WhichMeld2. In the two bot routines, each search attempt starts with
' ClearInSetInRun, and shapes using only natural cards are tried before shapes that need jokers.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the cards recorded in run slot Run into meld MI and marks both the meld and Who's
    ''' contract as made. The meld's suit is copied from the card in FCard before anything moves, so
    ''' the slots must already be filled. A slot holding 0 matches no card index, because indices
    ''' start at 1, so a three-card run with an empty LCard moves only three cards.
    ''' </summary>
    Sub MakeContractRun(ByVal Who As WH, ByVal MI As MeldsNum, ByVal Run As Integer)

        PrintBotsLabel(Who, " making Run of Contract.")
        Melds(MI).Suit = Cards(FCard(Who, Run)).Suit
        Melds(MI).Started = True

        ' Element 0 is left unused so the slots line up with the 1-to-4 numbering of FCard through
        ' LCard.
        Dim CD(4) As Integer
        CD(1) = FCard(Who, Run)
        CD(2) = SCard(Who, Run)
        CD(3) = TCard(Who, Run)
        CD(4) = LCard(Who, Run)
        Dim Pos As Integer = 1
        ' The scan covers all 108 indices, including 105 to 108, which CheckForRunOf3 never looks
        ' at, so those cards are found here when a slot holds one.
        For X = 1 To 108
            If Cards(X).Pos = Who Then
                ' A card moves when the scan reaches any of the four indices in CD, so the slots
                ' may hold them in any order, as a joker in the middle of a run or cards from
                ' both decks do.
                If X = CD(1) Or X = CD(2) Or X = CD(3) Or X = CD(4) Then
                    Cards(X).Pos = WH.InMeld
                    Cards(X).InMeld(MI) = True
                    PrintBotsLabel(Who, " Melding " & Cards(X).DisplayName)
                    Cds(X).Image = Cards(X).Img
                    Melds(MI).NCM += 1
                    MoveToMelds(Who, MI, X)
                    ' Cards arrive in index order, not rank order, so the meld is re-sorted after
                    ' each addition to keep it in run order.
                    SortMeldsRun(MI)
                    Pos += 1
                    ' Pos starts at 1 and reaches 5 after the fourth card, which ends the scan
                    ' early; with only three filled slots the loop simply runs to 108.
                    If Pos = 5 Then Exit For
                End If
            End If
        Next
        ' Both hands are re-sorted once, after all the cards have left Who's hand, rather than
        ' after each move.
        SortHandAll(Who)
        SortHandAll(WH.WHP)
        ' These flags are set even if fewer cards moved than the slots named, since the loop's
        ' count is not checked afterwards.
        Melds(MI).Made = True
        ContractMade(Who) = True

    End Sub
    ''' <summary>
    ''' Returns the highest rank, from Ace down to Two, for which ThreeSameCheck succeeds, or NoRank
    ''' if none does. MakeContract1Bots calls it twice in a row within one attempt and treats the
    ''' two results as two distinct sets.
    ''' </summary>
    Function Get3SameCheck(ByVal Who As WH) As Ranks

        Dim R As Ranks = Ranks.NoRank
        Dim Rank As Ranks = Ranks.NoRank
        Rank = Ranks.Ace
        Do
            If ThreeSameCheck(Who, Rank) Then
                R = Rank
                Exit Do
            End If
            ' Stepping down with -= 1 relies on Two through Ace being consecutive enum values; the
            ' loop ends after Two has been tested.
            Rank -= 1
        Loop Until Rank < Ranks.Two

        Return R

    End Function
    ''' <summary>
    ''' Uses the same Ace-to-Two descent with TwoSameCheck, but calls AddJokerToSet on the first
    ''' pair it finds. A joker is therefore committed to that rank as a side effect of the search.
    ''' If no pair exists it returns NoRank and adds no joker.
    ''' </summary>
    Function Get2SameCheckWithJoker(ByVal Who As WH) As Ranks

        Dim R As Ranks = Ranks.NoRank
        Dim Rank As Ranks = Ranks.NoRank
        Rank = Ranks.Ace
        Do
            If TwoSameCheck(Who, Rank) Then
                AddJokerToSet(Who, Rank)
                R = Rank
                Exit Do
            End If
            Rank -= 1
        Loop Until Rank < Ranks.Two

        Return R

    End Function
    ''' <summary>
    ''' Tries three shapes for the two-set contract in a fixed order: two natural sets, then two
    ''' pairs each completed by a joker, then one natural set plus one joker-completed pair. It lays
    ''' down both sets only when FinalCheckSets accepts both ranks.
    ''' </summary>
    Sub MakeContract1Bots(ByVal Who As WH)

        Dim GotIt As Boolean = False
        Dim Jokers As Integer
        Dim SecondRank As Ranks = Ranks.NoRank
        Dim FirstRank As Ranks = Ranks.NoRank
        ArrangeMeldNumbers(Who)
        GotIt = False

        ' The joker count is taken once, before any attempt, so it reflects the hand as it was
        ' before any joker was committed.
        Jokers = NumJokers(Who)
        '/////////////////////////////////////////////////////////////////////////////
        '                         3 Sets NO JOKER
        '/////////////////////////////////////////////////////////////////////////////
        If Not GotIt Then
            ClearInSetInRun(Who)
            ' The second search runs only if the first found a set, so a hand with a single triple
            ' leaves SecondRank at NoRank and this shape fails.
            FirstRank = Get3SameCheck(Who)
            If FirstRank <> Ranks.NoRank Then
                SecondRank = Get3SameCheck(Who)
            End If
            If FirstRank <> Ranks.NoRank And SecondRank <> Ranks.NoRank Then
                If FinalCheckSets(FirstRank, Who) And FinalCheckSets(SecondRank, Who) Then
                    GotIt = True
                End If
            End If
        End If

        '/////////////////////////////////////////////////////////////////////////////
        '                    2 Contract 2 Sets With Joker
        '/////////////////////////////////////////////////////////////////////////////
        If Not GotIt And Jokers >= 2 Then
            ' Both ranks are reset so a half result from the natural attempt cannot pair with a
            ' rank found here; this shape needs at least two jokers, one per pair.
            ClearInSetInRun(Who)
            FirstRank = Ranks.NoRank
            SecondRank = Ranks.NoRank
            FirstRank = Get2SameCheckWithJoker(Who)
            If FirstRank <> Ranks.NoRank Then
                SecondRank = Get2SameCheckWithJoker(Who)
            End If
        End If

        If FirstRank <> Ranks.NoRank And SecondRank <> Ranks.NoRank Then
            If FinalCheckSets(FirstRank, Who) And FinalCheckSets(SecondRank, Who) Then
                GotIt = True
            End If
        End If

        '/////////////////////////////////////////////////////////////////////////////
        '                    1 Contract 2 Sets With Joker
        '/////////////////////////////////////////////////////////////////////////////
        If Not GotIt And Jokers >= 1 Then
            ' Tried after the two-joker shape, this mixes one natural set with one joker pair, so
            ' a single joker is enough.
            ClearInSetInRun(Who)
            FirstRank = Ranks.NoRank
            SecondRank = Ranks.NoRank
            FirstRank = Get3SameCheck(Who)
            If FirstRank > Ranks.NoRank Then
                SecondRank = Get2SameCheckWithJoker(Who)
            End If

            If FirstRank > Ranks.NoRank And SecondRank > Ranks.NoRank Then
                If FinalCheckSets(FirstRank, Who) And FinalCheckSets(SecondRank, Who) Then
                    GotIt = True
                End If
            End If
        End If

        ' The first rank found goes into WhichMeld1 and the second into WhichMeld2.
        If GotIt Then
            PrintBotsLabel(Who, " making Contract number 1 of 2 Sets.")
            MakeContractSet(Who, WhichMeld1, FirstRank)
            MakeContractSet(Who, WhichMeld2, SecondRank)
            JustContracted = True
        End If

    End Sub
    ''' <summary>
    ''' Looks for three consecutive natural cards of suit St in Who's hand that are not already in a
    ''' run, trying start ranks Two through Jack in turn. On success it fills FCard, SCard and TCard
    ''' for slot Run, calls ConfirmRun3, and returns True at the lowest window found. LCard stays 0,
    ''' leaving room for a joker added later.
    ''' </summary>
    Function CheckForRunOf3(ByVal Who As WH, ByVal Run As Integer, ByVal St As Suits) As Boolean

        Dim GotIt As Boolean = False
        ' Zero marks an empty slot, since card indices start at 1.
        FCard(Who, Run) = 0
        SCard(Who, Run) = 0
        TCard(Who, Run) = 0
        LCard(Who, Run) = 0

        ' Only indices 1 to 104 are scanned, so no card above 104 is ever placed in a slot here.
        ' Cards already flagged InRun are skipped, so a run already claimed for another slot is
        ' not reused.
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                ' If the hand holds two copies of a card, the later index overwrites the earlier
                ' one, so the slot keeps the last match in scan order.
                If Cards(X).Rank = Ranks.Two And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Three And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Four And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        ' Example: a hand holding the 5, 6 and 7 of St fails the Two, Three and Four windows and
        ' succeeds here only at the Five window, with FCard holding the 5's index.
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        ' The slots are cleared before the next window so a stale match cannot carry over. Without
        ' this, a Three stored in SCard by the Two-Three-Four window would stay in SCard if the
        ' Three-Four-Five window found no Four, giving a false 3-3-5 run.
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Three And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Four And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Five And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Four And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Five And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Six And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Five And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Six And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Seven And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Six And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Seven And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Eight And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Seven And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Eight And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Nine And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Eight And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Nine And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Ten And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Nine And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Ten And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Jack And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Ten And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Jack And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Queen And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If
            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        BackToZero(Who, Run)
        For X = 1 To 104
            If Cards(X).Pos = Who And Cards(X).InRun = False Then
                If Cards(X).Rank = Ranks.Jack And Cards(X).Suit = St Then
                    FCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.Queen And Cards(X).Suit = St Then
                    SCard(Who, Run) = X
                ElseIf Cards(X).Rank = Ranks.King And Cards(X).Suit = St Then
                    TCard(Who, Run) = X
                End If

            End If
        Next
        If FCard(Who, Run) > 0 And SCard(Who, Run) > 0 And TCard(Who, Run) > 0 Then
            ConfirmRun3(Who, Run)
            GotIt = True
            Return GotIt
        End If
        ' The last window is Jack-Queen-King, so an Ace is never part of a run found here; on
        ' failure the slots are left zeroed and False is returned.
        BackToZero(Who, Run)
        Return GotIt

    End Function
    ''' <summary>
    ''' Tries CheckTheRun for each suit from Diamonds through Spades and stops at the first suit
    ''' that sets HasRun for slot Run. This relies on the suit values between Diamonds and Spades
    ''' being consecutive.
    ''' </summary>
    Sub GetCheckTheRun(ByVal Who As WH, ByVal Run As Integer)

        Dim Suit As Suits = Suits.NoSuit
        Suit = Suits.Diamonds
        Do
            CheckTheRun(Who, Run, Suit)
            If HasRun(Who, Run) Then Exit Do
            Suit += 1
        Loop Until Suit > Suits.Spades

    End Sub
    ''' <summary>
    ''' Finds the first suit with a natural three-card run and adds a joker to it. The joker always
    ''' goes to run slot 1, whatever Run is, and only the first matching suit gets one.
    ''' </summary>
    Sub GetCheckRunOfThreeJoker(ByVal Who As WH, ByVal Run As Integer)

        Dim Suit As Suits = Suits.NoSuit
        Suit = Suits.Diamonds
        Do
            If CheckForRunOf3(Who, Run, Suit) Then
                AddJokerToRun(Who, 1)
                Exit Do
            End If
            Suit += 1
        Loop Until Suit > Suits.Spades

    End Sub
    ''' <summary>
    ''' Tries five shapes for the run-plus-set contract in order: a natural run with a natural set,
    ''' a natural run with a joker pair, a three-card run plus joker with a natural set, an
    ''' InBetweenCardPlusJokerCheck run with a natural set, and, with two jokers, that same run with
    ''' a joker pair. It lays down the contract only if FinalCheckRuns and FinalCheckSets both pass.
    ''' </summary>
    Sub MakeContract2Bots(ByVal Who As WH)

        Dim GotIt As Boolean = False
        Dim Jokers As Integer
        Dim LowJ As Integer
        Dim FirstRank As Ranks = Ranks.NoRank
        Dim F As Suits
        Dim G As Suits
        Dim H As Suits
        ArrangeMeldNumbers(Who)

        Jokers = NumJokers(Who)
        '/////////////////////////////////////////////////////////////////////////////
        '                                   Regular Run NO JOKER
        '/////////////////////////////////////////////////////////////////////////////
        If Not GotIt Then
            ClearInSetInRun(Who)
            ' The set is searched only after a run is in slot 1, so the cards used by the run are
            ' already claimed when the set search runs.
            GetCheckTheRun(Who, 1)
            If HasRun(Who, 1) Then
                FirstRank = Get3SameCheck(Who)
            End If
            If HasRun(Who, 1) And FirstRank <> Ranks.NoRank Then
                GotIt = True
            End If
        End If
        '/////////////////////////////////////////////////////////////////////////////
        '                                   Regular Run Set JOKER
        '/////////////////////////////////////////////////////////////////////////////
        If Not GotIt And Jokers >= 1 Then
            ClearInSetInRun(Who)
            GetCheckTheRun(Who, 1)
            If HasRun(Who, 1) Then
                ' Same natural run as before, but the set may be a pair completed by a joker.
                FirstRank = Get2SameCheckWithJoker(Who)
            End If
            If HasRun(Who, 1) And FirstRank <> Ranks.NoRank Then
                GotIt = True
            End If
        End If
        '/////////////////////////////////////////////////////////////////////////////
        '                                   Run of 3 JOKER
        '/////////////////////////////////////////////////////////////////////////////
        If Not HasRun(Who, 1) And Not GotIt And Jokers >= 1 Then
            ' The remaining shapes run only while slot 1 still has no run. So once a natural run
            ' is found but no set completes it, the joker-run shapes are never tried.
            ClearInSetInRun(Who)
            FirstRank = Ranks.NoRank
            GetCheckRunOfThreeJoker(Who, 1)
            If HasRun(Who, 1) Then
                If HasRun(Who, 1) Then
                    FirstRank = Get3SameCheck(Who)
                End If
            End If
            If HasRun(Who, 1) And FirstRank <> Ranks.NoRank Then
                GotIt = True
            End If
        End If

        '                                   In Between Plus JOKER
        '/////////////////////////////////////////////////////////////////////////////
        If Not HasRun(Who, 1) And Not GotIt And Jokers >= 1 Then
            ClearInSetInRun(Who)
            FirstRank = Ranks.NoRank
            F = Suits.NoSuit
            ' Stops at the first suit value, counting up from Diamonds, for which
            ' InBetweenCardPlusJokerCheck succeeds, and gives up once G passes 7.
            G = Suits.Diamonds
            Do
                If InBetweenCardPlusJokerCheck(Who, 1, G) Then Exit Do
                G += 1
            Loop Until G > 7
            If HasRun(Who, 1) Then
                FirstRank = Get3SameCheck(Who)
            End If

            If HasRun(Who, 1) And FirstRank > Ranks.NoRank Then
                GotIt = True
            End If
        End If

        '/////////////////////////////////////////////////////////////////////////////
        '                                   Run of 2
        '/////////////////////////////////////////////////////////////////////////////
        If Not HasRun(Who, 1) And Not GotIt And Jokers >= 2 Then
            ' This shape needs two jokers, one inside the run and one completing the pair.
            ClearInSetInRun(Who)
            FirstRank = Ranks.NoRank
            H = Suits.NoSuit
            H = Suits.Diamonds
            Do
                If InBetweenCardPlusJokerCheck(Who, 1, H) Then Exit Do
                H += 1
            Loop Until H > 7

            If HasRun(Who, 1) Then
                FirstRank = Get2SameCheckWithJoker(Who)
            End If

            If HasRun(Who, 1) And FirstRank <> Ranks.NoRank Then
                GotIt = True
            End If
        End If

        If GotIt Then
            If FCard(Who, 1) >= 105 Then LowJ = FCard(Who, 1)
            If SCard(Who, 1) >= 105 Then LowJ = SCard(Who, 1)
            If TCard(Who, 1) >= 105 Then LowJ = TCard(Who, 1)
            If LCard(Who, 1) >= 105 Then LowJ = LCard(Who, 1)
        End If

        ' Nothing moves unless both final checks pass; the run goes into WhichMeld1 before the set
        ' goes into WhichMeld2.
        If GotIt Then
            If FinalCheckRuns(Who, 1) Then
                If FinalCheckSets(FirstRank, Who) Then
                    PrintBotsLabel(Who, " is going to make Contract number 2 of 1 Run and and 1 set .")
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractSet(Who, WhichMeld2, FirstRank)
                    JustContracted = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Lays down two runs only if slots 1 and 2 were already found by earlier searches and both
    ''' pass FinalCheckRuns. It returns True only in that case and changes nothing otherwise.
    ''' </summary>
    Function MakeContractTwoRuns(ByVal Who As WH) As Boolean

        Dim GotIt As Boolean = False
        If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
            If FinalCheckRuns(Who, 1) = True And FinalCheckRuns(Who, 2) = True Then
                PrintBotsLabel(Who, " making Contract number 3 of two Runs.")
                MakeContractRun(Who, WhichMeld1, 1)
                MakeContractRun(Who, WhichMeld2, 2)
                JustContracted = True
                GotIt = True
            Else
                GotIt = False
            End If
        End If
        Return GotIt
    End Function

End Class
