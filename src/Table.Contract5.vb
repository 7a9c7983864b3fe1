' Decides, for one bot seat, whether its hand can lay down contract 5 (one run and two sets), and
' if it can, lays the contract down. MakeContract5Bots tries a fixed series of attempts. Each
' attempt first resets the two set ranks and calls ClearInSetInRun, then looks for a run at meld
' point 1 and two set ranks. Once YesMeld turns True, every later attempt is skipped. The joker
' count is read once at the start and decides which joker-based attempts are tried, while the
' run-of-three attempt is open to any count. The run and both sets are confirmed by the FinalCheck
' calls before the three melds are made and JustContracted is raised.
Partial Public Class Table
    Inherits Form



    ''' <summary>
    ''' Who selects the seat, and every helper below is passed Who, so all run flags and card marks
    ''' read or written belong to that seat's hand. Nothing is returned; the only result is the
    ''' melds made at the end and the JustContracted flag.
    ''' </summary>
    Private Sub MakeContract5Bots(ByVal Who As WH)

        Dim YesMeld As Boolean = False 'this is going to trigger when the bots like their hand and want to contract.
        Dim NumberOfJokers As Integer

        ' PotentialSet1 and PotentialSet2 hold the two chosen set ranks. PotentialSet3 serves only
        ' as the counter for the descending rank scans and is never melded itself.
        Dim PotentialSet1 As Ranks = Ranks.NoRank
        Dim PotentialSet2 As Ranks = Ranks.NoRank
        Dim PotentialSet3 As Ranks = Ranks.NoRank


        ' Called once, before any search, so every attempt below starts from whatever it prepares
        ' for this seat.
        ArrangeMeldNumbers(Who)

        YesMeld = False

        ' Stored once and never re-read, so jokers added to runs or sets during the search do not
        ' change which joker blocks are entered.
        NumberOfJokers = NumJokers(Who)

        ' Used only as suit loop counters; their values are not read after the loops end.
        Dim WhichSuit1, WhichSuit2, WhichSuit3 As Suits


        If YesMeld = False Then
            PotentialSet1 = Ranks.NoRank
            PotentialSet2 = Ranks.NoRank
            ' Each attempt starts by clearing the set and run marks, so it does not build on what
            ' a failed earlier attempt left behind.
            ClearInSetInRun(Who)

            If HasRun(Who, 1) = False And YesMeld = False Then
                GetCheckTheRun(Who, 1)  'gets what is possible at 1 point. Doesn't have to be where we need it. Just a run of 4 somevwhere in our hand.


                If HasRun(Who, 1) = True Then   'is in on getchecktherun for dia, club, heart, spade. so at this point we have a run of at least 4 and must try the most possible for our needed sets.
                    ' A second set is sought only when the first was found. With no first set,
                    ' PotentialSet2 stays NoRank and the test that follows cannot meld.
                    PotentialSet1 = Get3SameCheck(Who)
                End If


                If PotentialSet1 <> Ranks.NoRank Then ' if we just found a set of three in our run of at least 4.
                    PotentialSet2 = Get3SameCheck(Who)
                End If

                'PotentialSet1 & 2 are now sets of three which d to pt 1 or sets we can grab at point 1

                If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank And PotentialSet2 <> Ranks.NoRank Then
                    YesMeld = True
                End If   ' we can do the three sets that are in our run at point 1

            End If


            ' Exactly three jokers get two extra joker-based attempts. If both fail, the
            ' two-or-more block below still runs, because 3 also passes that test.
            If NumberOfJokers = 3 Then

                If YesMeld = False Then
                    PotentialSet1 = Ranks.NoRank
                    PotentialSet2 = Ranks.NoRank
                    ClearInSetInRun(Who)
                    WhichSuit1 = Suits.NoSuit

                    ' The run at point 1 comes from GetCheckRunOfThreeJoker. Both sets then come
                    ' from Get2SameCheckWithJoker, and the second call is made only if the first
                    ' found a rank.
                    GetCheckRunOfThreeJoker(Who, 1)

                    If HasRun(Who, 1) = True Then
                        PotentialSet1 = Get2SameCheckWithJoker(Who)
                    End If

                    If PotentialSet1 <> Ranks.NoRank Then
                        PotentialSet2 = Get2SameCheckWithJoker(Who)
                    End If

                    If PotentialSet1 <> Ranks.NoRank And PotentialSet2 <> Ranks.NoRank And HasRun(Who, 1) = True Then
                        YesMeld = True
                    End If
                End If

                If YesMeld = False Then
                    PotentialSet1 = Ranks.NoRank
                    PotentialSet2 = Ranks.NoRank
                    ClearInSetInRun(Who)
                    WhichSuit2 = Suits.NoSuit

                    ' Suits are tried from Diamonds upward, and the loop stops at the first suit
                    ' where InBetweenCardPlusJokerCheck returns True. If no suit does, HasRun
                    ' decides below whether sets are sought at all.
                    For WhichSuit2 = Suits.Diamonds To 7
                        If InBetweenCardPlusJokerCheck(Who, 1, WhichSuit2) = True Then
                            Exit For
                        End If
                    Next

                    If HasRun(Who, 1) = True Then
                        PotentialSet1 = Get2SameCheckWithJoker(Who)
                        If PotentialSet1 <> Ranks.NoRank Then
                            PotentialSet2 = Get2SameCheckWithJoker(Who)
                        End If
                    End If

                    If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank And PotentialSet2 <> Ranks.NoRank Then
                        YesMeld = True
                    End If
                End If

            End If


            If NumberOfJokers >= 2 Then

                If YesMeld = False Then
                    PotentialSet1 = Ranks.NoRank
                    PotentialSet2 = Ranks.NoRank
                    ClearInSetInRun(Who)

                    If HasRun(Who, 1) = False And YesMeld = False Then
                        ' Suits are tried in the order Diamonds, Clubs, Hearts, Spades, each in
                        ' its own block. A block runs only while HasRun is False and YesMeld is
                        ' False, so a later suit is searched only when nothing is held yet.
                        CheckTheRun(Who, 1, Suits.Diamonds)

                        If HasRun(Who, 1) = True Then
                            PotentialSet3 = Ranks.NoRank
                            ' Scans from Ace down to 1 and keeps the first rank where
                            ' ThreeSameCheck is True, so the highest rank in enum order wins. If
                            ' no rank passes, PotentialSet1 keeps the NoRank it was reset to.
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet1 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank Then
                            PotentialSet3 = Ranks.NoRank
                            ' The same descending scan fills the second set. It runs only when a
                            ' run is held and the first set was found.
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet2 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank And PotentialSet2 <> Ranks.NoRank Then
                            YesMeld = True
                        End If
                    End If

                    ' Reset before the next suit, so a suit that gave a run but not both sets
                    ' leaves no partial sets behind. A suit that gave both keeps them.
                    If YesMeld = False Then
                        PotentialSet1 = Ranks.NoRank
                        PotentialSet2 = Ranks.NoRank
                        ClearInSetInRun(Who)
                    End If

                    If HasRun(Who, 1) = False And YesMeld = False Then
                        ' Same three steps as the Diamonds block: run, first set, second set, here
                        ' for Clubs.
                        CheckTheRun(Who, 1, Suits.Clubs)

                        If HasRun(Who, 1) = True Then
                            PotentialSet3 = Ranks.NoRank
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet1 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank Then
                            PotentialSet3 = Ranks.NoRank
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet2 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank And PotentialSet2 <> Ranks.NoRank Then
                            YesMeld = True
                        End If
                    End If

                    If YesMeld = False Then
                        PotentialSet1 = Ranks.NoRank
                        PotentialSet2 = Ranks.NoRank
                        ClearInSetInRun(Who)
                    End If

                    If HasRun(Who, 1) = False And YesMeld = False Then
                        ' Same steps for Hearts.
                        CheckTheRun(Who, 1, Suits.Hearts)

                        If HasRun(Who, 1) = True Then
                            PotentialSet3 = Ranks.NoRank
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet1 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank Then
                            PotentialSet3 = Ranks.NoRank
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet2 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank And PotentialSet2 <> Ranks.NoRank Then
                            YesMeld = True
                        End If
                    End If

                    If YesMeld = False Then
                        PotentialSet1 = Ranks.NoRank
                        PotentialSet2 = Ranks.NoRank
                        ClearInSetInRun(Who)
                    End If

                    If HasRun(Who, 1) = False And YesMeld = False Then
                        ' Same steps for Spades. No reset follows this block, so a run or a first
                        ' set found here carries into the fallback.
                        CheckTheRun(Who, 1, Suits.Spades)

                        If HasRun(Who, 1) = True Then
                            PotentialSet3 = Ranks.NoRank
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet1 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank Then
                            PotentialSet3 = Ranks.NoRank
                            For PotentialSet3 = Ranks.Ace To 1 Step -1
                                If ThreeSameCheck(Who, PotentialSet3) = True Then
                                    PotentialSet2 = PotentialSet3
                                    Exit For
                                End If
                            Next
                        End If

                        If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank And PotentialSet2 <> Ranks.NoRank Then
                            YesMeld = True
                        End If
                    End If

                    ' Fallback for two jokers when no suit gave both sets: whatever run is held is
                    ' paired with two pairs, and each pair is made into a set by adding one joker.
                    If HasRun(Who, 1) = True And YesMeld = False Then
                        PotentialSet3 = Ranks.NoRank
                        For PotentialSet3 = Ranks.Ace To 1 Step -1
                            If TwoSameCheck(Who, PotentialSet3) = True Then
                                PotentialSet1 = PotentialSet3
                                ' AddJokerToSet is called as soon as the first pair is found,
                                ' before it is known whether a second pair exists. If none turns
                                ' up, that joker stays on this set and the test after the block
                                ' does not meld.
                                AddJokerToSet(Who, PotentialSet3)
                                Exit For
                            End If
                        Next
                    End If

                    ' PotentialSet1 can hold a rank from the fallback above. It can also hold one
                    ' left over from the Spades block when that block found a run and one set but
                    ' the fallback found no pair.
                    If PotentialSet1 > 0 And YesMeld = False Then
                        PotentialSet3 = Ranks.NoRank
                        For PotentialSet3 = Ranks.Ace To 1 Step -1
                            If TwoSameCheck(Who, PotentialSet3) = True Then
                                PotentialSet2 = PotentialSet3
                                AddJokerToSet(Who, PotentialSet3)
                                Exit For
                            End If
                        Next
                    End If
                End If

                ' Checked after the fallback, so a run plus two joker-completed pairs counts as a
                ' meld here.
                If PotentialSet1 > 0 And PotentialSet2 > 0 And HasRun(Who, 1) = True Then
                    YesMeld = True
                End If

            End If


            ' Runs for any joker count, zero included, whenever no earlier attempt succeeded.
            If YesMeld = False Then
                PotentialSet1 = Ranks.NoRank
                PotentialSet2 = Ranks.NoRank
                ClearInSetInRun(Who)

                ' Each suit in turn is checked for a three-card run. The first suit that has one
                ' gets a joker added, and HasRun is set directly, which keeps the later suits from
                ' being tried.
                If CheckForRunOf3(Who, 1, Suits.Diamonds) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                End If

                If HasRun(Who, 1) = False Then
                    If CheckForRunOf3(Who, 1, Suits.Clubs) = True Then
                        AddJokerToRun(Who, 1)
                        HasRun(Who, 1) = True
                    End If
                End If

                If HasRun(Who, 1) = False Then
                    If CheckForRunOf3(Who, 1, Suits.Hearts) = True Then
                        AddJokerToRun(Who, 1)
                        HasRun(Who, 1) = True
                    End If
                End If

                If HasRun(Who, 1) = False Then
                    If CheckForRunOf3(Who, 1, Suits.Spades) = True Then
                        AddJokerToRun(Who, 1)
                        HasRun(Who, 1) = True
                    End If
                End If

                ' Sets are scanned even when no run was found. The test after this block still
                ' needs HasRun, so two sets alone never meld.
                PotentialSet3 = Ranks.NoRank
                For PotentialSet3 = Ranks.Ace To 1 Step -1
                    If ThreeSameCheck(Who, PotentialSet3) = True Then
                        PotentialSet1 = PotentialSet3
                        Exit For
                    End If
                Next

                If PotentialSet1 > 0 Then
                    PotentialSet3 = Ranks.NoRank
                    For PotentialSet3 = Ranks.Ace To 1 Step -1
                        If ThreeSameCheck(Who, PotentialSet3) = True Then
                            PotentialSet2 = PotentialSet3
                            Exit For
                        End If
                    Next
                End If
            End If

            ' Not guarded by YesMeld. When a meld was already found, the ranks and run still hold,
            ' so it sets YesMeld to True again and changes nothing.
            If PotentialSet1 > 0 And PotentialSet2 > 0 And HasRun(Who, 1) = True Then
                YesMeld = True
            End If

        End If


        ' Sits outside the block above, so a one-joker hand reaches this point only after the
        ' run-of-three attempt has also failed.
        If NumberOfJokers = 1 Then

            If YesMeld = False Then
                PotentialSet1 = Ranks.NoRank
                PotentialSet2 = Ranks.NoRank
                ClearInSetInRun(Who)
                WhichSuit3 = Suits.NoSuit

                ' CheckTheRun is called for each suit from Diamonds upward until HasRun turns
                ' True. Every suit is searched at the same meld point 1.
                For WhichSuit3 = Suits.Diamonds To 7
                    CheckTheRun(Who, 1, WhichSuit3)
                    If HasRun(Who, 1) = True Then
                        Exit For
                    End If
                Next

                If HasRun(Who, 1) = True Then
                    PotentialSet3 = Ranks.NoRank
                    For PotentialSet3 = Ranks.Ace To 1 Step -1
                        If ThreeSameCheck(Who, PotentialSet3) = True Then
                            PotentialSet1 = PotentialSet3
                            Exit For
                        End If
                    Next
                End If

                ' The second set is a pair completed with the single joker. That gives two sets
                ' from one set of three plus one pair.
                If HasRun(Who, 1) = True And PotentialSet1 <> Ranks.NoRank Then
                    PotentialSet3 = Ranks.NoRank
                    For PotentialSet3 = Ranks.Ace To 1 Step -1
                        If TwoSameCheck(Who, PotentialSet3) = True Then
                            PotentialSet2 = PotentialSet3
                            AddJokerToSet(Who, PotentialSet3)
                            Exit For
                        End If
                    Next
                End If

                If PotentialSet1 > 0 And PotentialSet2 > 0 And HasRun(Who, 1) = True Then
                    YesMeld = True
                End If
            End If

        End If


        ' YesMeld alone is not enough to meld. The run flag and both set ranks are tested again,
        ' then confirmed by the FinalCheck calls before any cards move.
        If YesMeld = True Then
            If HasRun(Who, 1) = True And PotentialSet1 > 0 And PotentialSet2 > 0 Then
                ' Uses And, not AndAlso, so all three FinalCheck functions are called even when an
                ' earlier one returns False.
                If FinalCheckRuns(Who, 1) And FinalCheckSets(PotentialSet1, Who) And FinalCheckSets(PotentialSet2, Who) Then
                    PrintBotsLabel(Who, " going to make Contract number 5 of 2 Sets and 1 Run.")
                    ' The run is laid as WhichMeld1 and the sets as WhichMeld2 and WhichMeld3.
                    ' JustContracted is raised only after all three calls, and stays untouched
                    ' when any final check fails.
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractSet(Who, WhichMeld2, PotentialSet1)
                    MakeContractSet(Who, WhichMeld3, PotentialSet2)
                    JustContracted = True
                End If
            End If
        End If


    End Sub


End Class
