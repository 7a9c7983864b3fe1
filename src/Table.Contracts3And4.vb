' Chooses and lays down a bot's meld for two contracts: two runs for contract 3 and three sets for
' contract 4, for the player given by Who. Each routine works through a fixed list of attempts,
' from melds with no jokers to ones padded with the player's jokers. It stops at the first attempt
' the shared helpers accept. Attempts pass results through per-player state: a check such as
' CheckTheRun or ThreeSameCheck is followed by a read through HasRun or by a rank kept in a local,
' and ClearInSetInRun is called before each fresh attempt. Contract 3 ends as soon as
' MakeContractTwoRuns returns True. Contract 4 collects three ranks, then validates and builds all
' three sets together.
Partial Public Class Table
    Inherits Form

    ''' <summary>
    ''' Tries suit pairs for the two runs in a fixed order. Every suit is tried as the first run,
    ''' against the other suits as the second. Later tiers use jokers and are reached only when
    ''' earlier ones fail. Each tier is gated by the joker count taken once at the start. If no
    ''' attempt succeeds, the sub ends without laying any meld.
    ''' </summary>
    Private Sub MakeContract3Bots(ByVal Who As WH)
        ArrangeMeldNumbers(Who)

        Dim NumJ As Integer

        ' The joker count is read once here and not refreshed after AddJokerToRun, so every tier
        ' below is gated by the count the hand started with.
        NumJ = NumJokers(Who)

        ' Called before each new choice of first-run suit, so whatever the previous failed suit
        ' left behind is cleared before the next one is checked.
        ClearInSetInRun(Who)

        ' Tier without jokers. The first run is checked in Diamonds, and each block below tries a
        ' different suit for the second run.
        CheckTheRun(Who, 1, Suits.Diamonds)

        ' When the first suit yields no run, HasRun(Who, 1) stays False. Every block for that suit
        ' is then skipped without checking a second suit.
        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Clubs)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                ' Success ends the whole sub. If MakeContractTwoRuns returns False, the search
                ' goes on with the next second-run suit, and the first run's state is kept.
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Clubs)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Hearts)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Spades)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        ' The first run moves to Clubs. The cycle repeats with Hearts and Spades next, each time
        ' against the three remaining suits.
        ClearInSetInRun(Who)

        CheckTheRun(Who, 1, Suits.Clubs)

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Diamonds)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Hearts)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Spades)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        ClearInSetInRun(Who)

        CheckTheRun(Who, 1, Suits.Hearts)

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Diamonds)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Clubs)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Spades)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        ClearInSetInRun(Who)

        CheckTheRun(Who, 1, Suits.Spades)

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Diamonds)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Clubs)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        If HasRun(Who, 1) Then
            CheckTheRun(Who, 2, Suits.Hearts)
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If
        End If

        '========================================================


        If NumJ >= 2 Then

            ' Tier for two or more jokers. A joker can be added to each run, so either run may
            ' start as only three cards.
            ClearInSetInRun(Who)

            ' AddJokerToRun is called only when CheckForRunOf3 returns True for that slot.
            ' Otherwise HasRun(Who, 1) decides whether the blocks below go on.
            If CheckForRunOf3(Who, 1, Suits.Diamonds) Then AddJokerToRun(Who, 1)

            If HasRun(Who, 1) Then
                ' A run of three for the second slot also gets a joker. This can spend the second
                ' joker, so the pair of runs uses up to two, matching the NumJ >= 2 gate.
                If CheckForRunOf3(Who, 2, Suits.Clubs) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Hearts) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Spades) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            ClearInSetInRun(Who)

            If CheckForRunOf3(Who, 1, Suits.Clubs) Then AddJokerToRun(Who, 1)

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Diamonds) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Hearts) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Spades) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            ClearInSetInRun(Who)

            If CheckForRunOf3(Who, 1, Suits.Hearts) Then AddJokerToRun(Who, 1)

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Diamonds) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Clubs) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Spades) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            ClearInSetInRun(Who)

            If CheckForRunOf3(Who, 1, Suits.Spades) Then AddJokerToRun(Who, 1)

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Diamonds) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Clubs) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

            If HasRun(Who, 1) Then
                If CheckForRunOf3(Who, 2, Suits.Hearts) Then AddJokerToRun(Who, 2)
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If
            End If

        End If

        '=======================================================
        If NumJ >= 1 Then

            ' Tier for one joker. Only the first run may be a three-card run padded with the
            ' joker, and the second run must be found by CheckTheRun alone.
            ClearInSetInRun(Who)

            ' Unlike the tiers above, the second-run checks here are not wrapped in If HasRun(Who,
            ' 1). CheckTheRun therefore runs for slot 2 even when slot 1 failed, but the combined
            ' test below still needs both runs.
            If CheckForRunOf3(Who, 1, Suits.Diamonds) Then AddJokerToRun(Who, 1)

            CheckTheRun(Who, 2, Suits.Clubs)

            ' The VB And operator does not short-circuit, so both HasRun calls are evaluated every
            ' time.
            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Hearts)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Spades)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If


            '====================================================

            ClearInSetInRun(Who)

            ' Same pattern with the first run in Clubs and the other three suits tried for the
            ' second run.
            If CheckForRunOf3(Who, 1, Suits.Clubs) Then AddJokerToRun(Who, 1)


            CheckTheRun(Who, 2, Suits.Hearts)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Diamonds)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Spades)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            '=========================================================
            ClearInSetInRun(Who)

            If CheckForRunOf3(Who, 1, Suits.Hearts) Then AddJokerToRun(Who, 1)


            CheckTheRun(Who, 2, Suits.Clubs)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Diamonds)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Spades)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            '====================================================

            ClearInSetInRun(Who)

            If CheckForRunOf3(Who, 1, Suits.Spades) Then AddJokerToRun(Who, 1)


            CheckTheRun(Who, 2, Suits.Clubs)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Diamonds)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

            CheckTheRun(Who, 2, Suits.Hearts)

            If HasRun(Who, 1) And HasRun(Who, 2) Then
                If MakeContractTwoRuns(Who) Then Exit Sub
            End If

        End If

        '=========================================
        If NumJ >= 1 Then

            ' Last tier, still gated by one joker. InBetweenCardPlusJokerCheck builds the first
            ' run, and only when it returns True is a second run searched for.
            ClearInSetInRun(Who)

            ' The four calls differ only in the final argument (4, 5, 6, 7). Each is paired with
            ' its own set of three suits for the second run.
            If InBetweenCardPlusJokerCheck(Who, 1, 4) Then

                CheckTheRun(Who, 2, Suits.Clubs)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Hearts)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Spades)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

            End If

            '================================
            ClearInSetInRun(Who)

            ' Slot state is cleared again so that a first run built in the block above does not
            ' carry into this attempt.
            If InBetweenCardPlusJokerCheck(Who, 1, 5) Then

                CheckTheRun(Who, 2, Suits.Hearts)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Diamonds)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Spades)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

            End If


            '================================
            ClearInSetInRun(Who)

            ' If none of the four calls leads to two runs, control falls off the end of the tier
            ' and the sub returns with no contract made.
            If InBetweenCardPlusJokerCheck(Who, 1, 6) Then

                CheckTheRun(Who, 2, Suits.Clubs)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Diamonds)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Spades)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

            End If


            '================================
            ClearInSetInRun(Who)

            If InBetweenCardPlusJokerCheck(Who, 1, 7) Then

                CheckTheRun(Who, 2, Suits.Clubs)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Diamonds)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

                CheckTheRun(Who, 2, Suits.Hearts)

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    If MakeContractTwoRuns(Who) Then Exit Sub
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Looks for three sets of equal rank. The first tier uses three natural triples. Then, when
    ''' enough jokers are held, it tries three pairs each padded with a joker, then one triple and
    ''' two padded pairs, then two triples and one padded pair. The first tier that finds all three
    ''' ranks sets PerfectGood, and every later tier is skipped.
    ''' </summary>
    Private Sub MakeContract4Bots(ByVal Who As WH)
        ' PerfectGood is the only link between tiers. Once True, no later tier runs, even if
        ' FinalCheckSets later rejects the ranks found.
        Dim PerfectGood As Boolean = False

        PerfectGood = False

        ArrangeMeldNumbers(Who)


        Dim NumJ As Integer

        NumJ = NumJokers(Who)


        ' Ranks chosen for the three sets. NoRank means not found yet, and each joker tier resets
        ' all three before searching.
        Dim SameNumber1 As Ranks = Ranks.NoRank
        Dim SameNumber2 As Ranks = Ranks.NoRank
        Dim SameNumber3 As Ranks = Ranks.NoRank

        ' Loop variable shared by every scan. Setting it to NoRank before each For has no effect,
        ' because the For assigns Ranks.Ace first.
        Dim Looper4 As Ranks = Ranks.NoRank


        If PerfectGood = False Then
            ClearInSetInRun(Who)

            Looper4 = Ranks.NoRank
            ' Scans from Ace down to Two and keeps the first rank that qualifies, so higher ranks
            ' are taken first.
            For Looper4 = Ranks.Ace To Ranks.Two Step -1
                If ThreeSameCheck(Who, Looper4) Then
                    SameNumber1 = Looper4
                    Exit For
                End If
            Next

            ' A second scan runs only if the first found a rank.
            If SameNumber1 <> Ranks.NoRank Then
                Looper4 = Ranks.NoRank
                ' This scan is the same as the one above. It can return a different rank only if
                ' the earlier ThreeSameCheck call changed the state it reads; otherwise
                ' SameNumber2 would equal SameNumber1.
                For Looper4 = Ranks.Ace To Ranks.Two Step -1
                    If ThreeSameCheck(Who, Looper4) Then
                        SameNumber2 = Looper4
                        Exit For
                    End If
                Next
            End If

            ' The third rank is looked for only when the first two were both found, so a gap early
            ' on leaves the later values at NoRank.
            If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank Then

                Looper4 = Ranks.NoRank
                For Looper4 = Ranks.Ace To Ranks.Two Step -1
                    If ThreeSameCheck(Who, Looper4) Then
                        SameNumber3 = Looper4
                        Exit For
                    End If
                Next
            End If

            ' All three ranks must be set. A partial result, for example two triples and no third,
            ' leaves PerfectGood False, and the next tier starts again from scratch.
            If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank And SameNumber3 <> Ranks.NoRank Then

                PerfectGood = True

            End If

        End If

        ' This tier runs only when three or more jokers are held, one for each pair.
        If NumJ >= 3 Then
            ' Three-joker tier. It is tried before the two- and one-joker tiers, so a hand with
            ' enough jokers tries the most joker-heavy layout first.
            If PerfectGood = False Then
                ClearInSetInRun(Who)

                ' Ranks are cleared so that values left by the failed tier above cannot satisfy
                ' the all-three test below.
                SameNumber1 = Ranks.NoRank
                SameNumber2 = Ranks.NoRank
                SameNumber3 = Ranks.NoRank

                Looper4 = Ranks.NoRank
                For Looper4 = Ranks.Ace To Ranks.Two Step -1
                    If TwoSameCheck(Who, Looper4) Then
                        SameNumber1 = Looper4
                        ' The joker is added as soon as a pair is found, before it is known
                        ' whether the other two pairs exist. If the tier then fails,
                        ' ClearInSetInRun at the start of the next tier is the only reset that
                        ' follows.
                        AddJokerToSet(Who, Looper4)
                        Exit For
                    End If
                Next

                If SameNumber1 <> Ranks.NoRank Then
                    Looper4 = Ranks.NoRank
                    For Looper4 = Ranks.Ace To Ranks.Two Step -1
                        If TwoSameCheck(Who, Looper4) Then
                            SameNumber2 = Looper4
                            AddJokerToSet(Who, Looper4)
                            Exit For
                        End If
                    Next
                End If

                If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank Then

                    Looper4 = Ranks.NoRank
                    For Looper4 = Ranks.Ace To Ranks.Two Step -1
                        If TwoSameCheck(Who, Looper4) Then
                            SameNumber3 = Looper4
                            AddJokerToSet(Who, Looper4)
                            Exit For
                        End If
                    Next
                End If

                If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank And SameNumber3 <> Ranks.NoRank Then

                    PerfectGood = True

                End If

            End If
        End If

        ' Two-joker tier: one rank must pass ThreeSameCheck unaided, and the other two are pairs
        ' that each take a joker.
        If NumJ >= 2 Then
            If PerfectGood = False Then
                ClearInSetInRun(Who)

                SameNumber1 = Ranks.NoRank
                SameNumber2 = Ranks.NoRank
                SameNumber3 = Ranks.NoRank

                Looper4 = Ranks.NoRank
                For Looper4 = Ranks.Ace To Ranks.Two Step -1
                    ' The triple is searched first. If none exists, SameNumber1 stays NoRank and
                    ' neither pair scan runs.
                    If ThreeSameCheck(Who, Looper4) Then
                        SameNumber1 = Looper4
                        Exit For
                    End If
                Next

                If SameNumber1 <> Ranks.NoRank Then
                    Looper4 = Ranks.NoRank
                    For Looper4 = Ranks.Ace To Ranks.Two Step -1
                        ' The pair scan also runs from Ace down, so it may find a rank already
                        ' used for the triple unless that triple's state excludes it.
                        If TwoSameCheck(Who, Looper4) Then
                            SameNumber2 = Looper4
                            AddJokerToSet(Who, Looper4)
                            Exit For
                        End If
                    Next
                End If

                If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank Then

                    Looper4 = Ranks.NoRank
                    For Looper4 = Ranks.Ace To Ranks.Two Step -1
                        If TwoSameCheck(Who, Looper4) Then
                            SameNumber3 = Looper4
                            AddJokerToSet(Who, Looper4)
                            Exit For
                        End If
                    Next
                End If

                If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank And SameNumber3 <> Ranks.NoRank Then

                    PerfectGood = True

                End If
            End If

        End If

        ' One-joker tier: two unaided triples and one pair padded with the single joker.
        If PerfectGood = False Then
            If NumJ >= 1 Then
                ClearInSetInRun(Who)

                SameNumber1 = Ranks.NoRank
                SameNumber2 = Ranks.NoRank
                SameNumber3 = Ranks.NoRank

                Looper4 = Ranks.NoRank
                ' Same descending scan as the no-joker tier, repeated for the second triple.
                For Looper4 = Ranks.Ace To Ranks.Two Step -1
                    If ThreeSameCheck(Who, Looper4) Then
                        SameNumber1 = Looper4
                        Exit For
                    End If
                Next

                If SameNumber1 <> Ranks.NoRank Then
                    Looper4 = Ranks.NoRank
                    For Looper4 = Ranks.Ace To Ranks.Two Step -1
                        If ThreeSameCheck(Who, Looper4) Then
                            SameNumber2 = Looper4
                            Exit For
                        End If
                    Next
                End If

                If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank Then

                    ' The joker goes only to the third rank, so at most one is spent in this tier,
                    ' matching NumJ >= 1.
                    Looper4 = Ranks.NoRank
                    For Looper4 = Ranks.Ace To Ranks.Two Step -1
                        If TwoSameCheck(Who, Looper4) Then
                            SameNumber3 = Looper4
                            AddJokerToSet(Who, Looper4)
                            Exit For
                        End If
                    Next
                End If

                If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank And SameNumber3 <> Ranks.NoRank Then

                    PerfectGood = True

                End If
            End If

        End If

        ' Reached after every tier. When all of them failed, PerfectGood is False and the sub ends
        ' without melding.
        If PerfectGood = True Then


            ' Each tier sets PerfectGood only after this same test, so this check is always True
            ' whenever PerfectGood is.
            If SameNumber1 <> Ranks.NoRank And SameNumber2 <> Ranks.NoRank And SameNumber3 <> Ranks.NoRank Then

                ' And does not short-circuit, so FinalCheckSets runs for all three ranks even when
                ' an earlier one returns False. A rejection here ends the sub without melding.
                If FinalCheckSets(SameNumber1, Who) And _
                   FinalCheckSets(SameNumber2, Who) And _
                   FinalCheckSets(SameNumber3, Who) Then

                    ' The announcement comes before the sets are built, and only on the path where
                    ' all three ranks passed FinalCheckSets.
                    PrintBotsLabel(Who, " is making contract 4 of 3 Sets.")

                    ' Each set goes into its own meld slot, WhichMeld1 to WhichMeld3, in the order
                    ' the ranks were found. Under the descending scans, the first-found rank goes
                    ' into the first slot.
                    MakeContractSet(Who, WhichMeld1, SameNumber1)
                    MakeContractSet(Who, WhichMeld2, SameNumber2)
                    MakeContractSet(Who, WhichMeld3, SameNumber3)

                    ' Set only after all three MakeContractSet calls. The flag is never set on a
                    ' failed path, so True means the contract was laid.
                    JustContracted = True


                End If

            End If

        End If


    End Sub


End Class
