' Decides whether a computer-controlled player can lay down contract six, which is two runs plus
' one set, and lays the melds down when every check passes. A fixed list of attempts runs in
' order. Each attempt clears the player's in-set and in-run marks, searches the suits Diamonds
' through Spades for run slots 1 and 2, then searches ranks downward from Ace for a set. The joker
' count gates the later attempts, which accept gapped or three-card runs and pairs topped up with
' jokers. The first attempt that fills both run slots and a set rank wins, but final checks must
' still pass before anything is laid. With no contract laid, the run and set searches repeat at
' the end without laying anything.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every helper below is passed the same Who, so all run flags, set checks and marks read or
    ''' written here belong to that one player.
    ''' </summary>
    Private Sub MakeContract6Bots(ByVal Who As WH)

        ' GotContract becomes True only when an attempt finds both runs and a set rank, and from
        ' then on each later attempt skips its body.
        Dim GotContract As Boolean
        Dim NumJokers As Integer
        Dim SetRank As Ranks
        Dim RunSuit As Suits
        Dim RunRank As Ranks

        SetRank = Ranks.NoRank
        RunSuit = Suits.NoSuit
        RunRank = Ranks.NoRank

        GotContract = False

        ' Meld numbering is arranged once, before any attempt; the attempts afterwards only clear
        ' and re-mark.
        ArrangeMeldNumbers(Who)

        ' This local shadows the member of the same name and is read only once, so jokers that
        ' later attempts add to runs or sets do not change which joker-gated blocks are entered.
        NumJokers = Me.NumJokers(Who)

        'A-2-3, A-2-3, AKQ,AAA in PO

        If Not GotContract Then

            ' Each attempt begins by clearing the player's in-set and in-run marks, so it judges
            ' the hand without the marks a previous attempt left.
            ClearInSetInRun(Who)

            SetRank = Ranks.NoRank
            RunSuit = Suits.NoSuit
            RunRank = Ranks.NoRank

            RunSuit = Suits.Diamonds
            ' Do...Loop Until runs the body before testing, so Diamonds is always checked. The
            ' search tries each suit up to Spades and stops at the first slot 1 run. With no
            ' match, RunSuit ends at 8.
            Do
                CheckTheRun(Who, 1, RunSuit)
                If HasRun(Who, 1) Then Exit Do
                RunSuit += 1
            Loop Until RunSuit > Suits.Spades
            ' The second run is searched only once the first is found, so a failed first search
            ' leaves slot 2 alone in this attempt.
            If HasRun(Who, 1) Then
                RunSuit = Suits.Diamonds
                Do
                    ' The slot 2 search restarts at Diamonds, so every suit is tried again,
                    ' including the one slot 1 landed in.
                    CheckTheRun(Who, 2, RunSuit)
                    If HasRun(Who, 2) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades
            End If


            ' The set search starts at Ace and steps down to Two, stopping at the first rank with
            ' three of a kind; if both Ace and a lower rank qualify, Ace wins because it is tested
            ' first, and with no match SetRank stays NoRank.
            RunRank = Ranks.Ace
            Do
                If ThreeSameCheck(Who, RunRank) Then
                    SetRank = RunRank
                    Exit Do
                End If
                RunRank -= 1
            Loop Until RunRank < Ranks.Two

            ' All three parts are required; runs found without a set leave GotContract False, and
            ' the next attempt clears their marks.
            If SetRank <> Ranks.NoRank And HasRun(Who, 1) And HasRun(Who, 2) Then GotContract = True

        End If


        ' All attempts in this block lean on jokers, including the NumJokers >= 2 block nested
        ' inside it, so with fewer than three jokers control goes straight to the one-joker block.
        If NumJokers >= 3 Then

            'A-2-3,AAA,KQ-jo,KQ-jo in PO

            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                RunSuit = Suits.Diamonds
                Do
                    ' The helper's True result ends the suit search, but nothing here sets HasRun
                    ' afterwards, so the HasRun test below relies on the helper recording slot 1
                    ' itself.
                    If InBetweenCardPlusJokerCheck(Who, 1, RunSuit) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                RunSuit = Suits.NoSuit

                ' Slot 2 is searched even when slot 1 failed; only the combined test below
                ' decides.
                RunSuit = Suits.Diamonds
                Do
                    If InBetweenCardPlusJokerCheck(Who, 2, RunSuit) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades


                ' The pair search runs only with both runs in place, so no joker is added to a set
                ' in an attempt that has already failed.
                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If TwoSameCheck(Who, RunRank) Then
                            SetRank = RunRank
                            ' A pair at the first matching rank plus one joker makes a three-card
                            ' set, and SetRank records that rank.
                            AddJokerToSet(Who, RunRank)
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two
                End If


                If HasRun(Who, 1) And HasRun(Who, 2) And SetRank <> Ranks.NoRank Then GotContract = True

            End If

            'A-2-3,AAA,A-2-jo,KQ-jo in PO

            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                ' Both run searches in this attempt are skipped if slot 1 is still flagged after
                ' the clear.
                If Not HasRun(Who, 1) Then

                    RunSuit = Suits.Diamonds
                    Do
                        ' Finding a three-card candidate is not enough by itself: a joker is added
                        ' to that run and the slot flag is set here by hand, because this path,
                        ' unlike CheckTheRun, reports only through its return value.
                        If CheckForRunOf3(Who, 1, RunSuit) Then
                            AddJokerToRun(Who, 1)
                            HasRun(Who, 1) = True
                            Exit Do
                        End If
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                    RunSuit = Suits.Diamonds
                    Do
                        If CheckForRunOf3(Who, 2, RunSuit) Then
                            AddJokerToRun(Who, 2)
                            HasRun(Who, 2) = True
                            Exit Do
                        End If
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                End If

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If TwoSameCheck(Who, RunRank) Then
                            SetRank = RunRank
                            AddJokerToSet(Who, RunRank)
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two
                End If


                If HasRun(Who, 1) And HasRun(Who, 2) And SetRank <> Ranks.NoRank Then GotContract = True

            End If

            'A-2-3,AAA,A-2-jo,AA-jo in PO

            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                ' Slot 1 is filled by the in-between joker check; slot 2 and the set are tried
                ' only if that succeeded.
                RunSuit = Suits.Diamonds
                Do
                    If InBetweenCardPlusJokerCheck(Who, 1, RunSuit) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                If HasRun(Who, 1) Then

                    RunSuit = Suits.NoSuit
                    RunSuit = Suits.Diamonds
                    Do
                        If CheckForRunOf3(Who, 2, RunSuit) Then
                            AddJokerToRun(Who, 2)
                            HasRun(Who, 2) = True
                            Exit Do
                        End If
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                    If HasRun(Who, 1) And HasRun(Who, 2) Then
                        RunRank = Ranks.NoRank
                        RunRank = Ranks.Ace
                        Do
                            If TwoSameCheck(Who, RunRank) Then
                                SetRank = RunRank
                                AddJokerToSet(Who, RunRank)
                                Exit Do
                            End If
                            RunRank -= 1
                        Loop Until RunRank < Ranks.Two
                    End If

                    If HasRun(Who, 1) And HasRun(Who, 2) And SetRank <> Ranks.NoRank Then GotContract = True

                End If

            End If


            'can be down to one joker hold run-run-set

            If NumJokers >= 2 Then

                ' This block sits inside the NumJokers >= 3 block, so despite its own test it only
                ' runs with three or more jokers.
                If Not GotContract Then

                    ClearInSetInRun(Who)

                    SetRank = Ranks.NoRank
                    RunSuit = Suits.NoSuit

                    'A-2-x,AAA-x,KQ-jo in PO

                    RunSuit = Suits.Diamonds
                    Do
                        If InBetweenCardPlusJokerCheck(Who, 1, RunSuit) Then Exit Do
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                    RunSuit = Suits.Diamonds
                    Do
                        If InBetweenCardPlusJokerCheck(Who, 2, RunSuit) Then Exit Do
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                    ' Unlike the pair searches, this one needs a natural three of a kind, adds no
                    ' joker, and runs even when a run slot failed.
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If ThreeSameCheck(Who, RunRank) Then
                            SetRank = RunRank
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two

                End If

                ' This test sits outside the Not GotContract guard, but it can only set
                ' GotContract to True, so an earlier success is kept.
                If HasRun(Who, 1) And HasRun(Who, 2) And SetRank <> Ranks.NoRank Then GotContract = True

            End If

            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                ' Natural run in slot 1, a joker-topped three-card run in slot 2, and a set made
                ' from a pair plus a joker.
                RunSuit = Suits.Diamonds
                Do
                    CheckTheRun(Who, 1, RunSuit)
                    If HasRun(Who, 1) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                If HasRun(Who, 1) Then

                    RunSuit = Suits.NoSuit
                    RunSuit = Suits.Diamonds
                    Do
                        If CheckForRunOf3(Who, 2, RunSuit) Then
                            AddJokerToRun(Who, 2)
                            HasRun(Who, 2) = True
                            Exit Do
                        End If
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                End If

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If TwoSameCheck(Who, RunRank) Then
                            SetRank = RunRank
                            AddJokerToSet(Who, RunRank)
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two
                End If

                If SetRank <> Ranks.NoRank And HasRun(Who, 1) And HasRun(Who, 2) Then GotContract = True

            End If

            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit
                RunRank = Ranks.NoRank

                ' Both runs here are three-card runs topped with a joker, and the set must be a
                ' natural three of a kind.
                RunSuit = Suits.Diamonds
                Do
                    If CheckForRunOf3(Who, 1, RunSuit) Then
                        AddJokerToRun(Who, 1)
                        HasRun(Who, 1) = True
                        Exit Do
                    End If
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                RunSuit = Suits.Diamonds
                Do
                    If CheckForRunOf3(Who, 2, RunSuit) Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                        Exit Do
                    End If
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If ThreeSameCheck(Who, RunRank) Then
                            SetRank = RunRank
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two
                End If

                If SetRank <> Ranks.NoRank And HasRun(Who, 1) And HasRun(Who, 2) Then GotContract = True

            End If

            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                RunSuit = Suits.Diamonds
                Do
                    ' Slot 1 uses a joker to fill a gap, slot 2 must be a natural run, and the set
                    ' comes from a pair plus a joker.
                    If InBetweenCardPlusJokerCheck(Who, 1, RunSuit) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                RunSuit = Suits.NoSuit
                RunSuit = Suits.Diamonds
                Do
                    ' HasRun is read after each CheckTheRun call because the check reports its
                    ' result only through that flag.
                    CheckTheRun(Who, 2, RunSuit)
                    If HasRun(Who, 2) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If TwoSameCheck(Who, RunRank) Then
                            SetRank = RunRank
                            AddJokerToSet(Who, RunRank)
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two
                End If

                If HasRun(Who, 1) And HasRun(Who, 2) And SetRank <> Ranks.NoRank Then GotContract = True

            End If

        End If

        ' These attempts run for any hand with at least one joker, including a hand whose
        ' three-joker attempts all failed.
        If NumJokers >= 1 Then

            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                RunSuit = Suits.Diamonds
                Do
                    ' Both runs are natural here and only the set takes a joker, so this attempt
                    ' needs just one.
                    CheckTheRun(Who, 1, RunSuit)
                    If HasRun(Who, 1) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                RunSuit = Suits.NoSuit
                RunSuit = Suits.Diamonds
                Do
                    CheckTheRun(Who, 2, RunSuit)
                    If HasRun(Who, 2) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                ' The slots are tested 2 then 1 here, but And evaluates both operands anyway, so
                ' the order changes nothing.
                If HasRun(Who, 2) And HasRun(Who, 1) Then
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If TwoSameCheck(Who, RunRank) Then
                            SetRank = RunRank

                            AddJokerToSet(Who, RunRank)
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two
                End If

                If SetRank <> Ranks.NoRank And HasRun(Who, 1) And HasRun(Who, 2) Then GotContract = True

            End If


            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                RunSuit = Suits.Diamonds
                Do
                    CheckTheRun(Who, 1, RunSuit)
                    If HasRun(Who, 1) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                ' Natural run in slot 1, then a three-card run plus a joker in slot 2, then a
                ' natural set.
                If HasRun(Who,1) Then

                    RunSuit = Suits.Diamonds
                    Do
                        If CheckForRunOf3(Who, 2, RunSuit) Then
                            AddJokerToRun(Who, 2)
                            HasRun(Who, 2) = True
                            Exit Do
                        End If
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                End If

                If HasRun(Who, 1) And HasRun(Who, 2) Then
                    RunRank = Ranks.NoRank
                    RunRank = Ranks.Ace
                    Do
                        If ThreeSameCheck(Who, RunRank) Then
                            SetRank = RunRank
                            Exit Do
                        End If
                        RunRank -= 1
                    Loop Until RunRank < Ranks.Two
                End If

                If SetRank <> Ranks.NoRank And HasRun(Who, 1) And HasRun(Who, 2) Then GotContract = True

            End If

            ' One joker fills a gap in run 1; run 2 and the set must both be natural.
            If Not GotContract Then

                ClearInSetInRun(Who)

                SetRank = Ranks.NoRank
                RunSuit = Suits.NoSuit

                RunSuit = Suits.Diamonds
                Do
                    If InBetweenCardPlusJokerCheck(Who, 1, RunSuit) Then Exit Do
                    RunSuit += 1
                Loop Until RunSuit > Suits.Spades

                If HasRun(Who, 1) Then

                    RunSuit = Suits.NoSuit
                    RunSuit = Suits.Diamonds
                    Do
                        CheckTheRun(Who, 2, RunSuit)
                        If HasRun(Who, 2) Then Exit Do
                        RunSuit += 1
                    Loop Until RunSuit > Suits.Spades

                End If

                If HasRun(Who, 1) And HasRun(Who, 2) Then

                    If HasRun(Who, 1) And HasRun(Who, 2) Then

                        RunRank = Ranks.NoRank
                        RunRank = Ranks.Ace
                        Do
                            If ThreeSameCheck(Who, RunRank) Then
                                SetRank = RunRank
                                Exit Do
                            End If
                            RunRank -= 1
                        Loop Until RunRank < Ranks.Two
                    End If

                End If

                If HasRun(Who, 1) And HasRun(Who, 2) And SetRank <> Ranks.NoRank Then GotContract = True

            End If


        End If

        ' The run flags and SetRank are tested again here, because GotContract alone gates this
        ' block.
        If GotContract Then

            If HasRun(Who, 1) And SetRank <> Ranks.NoRank And HasRun(Who, 2) Then

                ' The final run and set checks are the last gate; if any of them fails, nothing is
                ' laid down and control falls through to the searches below.
                If FinalCheckRuns(Who, 2) And FinalCheckRuns(Who, 1) And FinalCheckSets(SetRank, Who) Then
                    PrintBotsLabel(Who, " making Contract Number 6 of 2 Runs and 1 Set.")
                    ' The runs are made in slot order, 1 then 2, then the set at SetRank, each
                    ' with its own WhichMeld value.
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractRun(Who, WhichMeld2, 2)
                    MakeContractSet(Who, WhichMeld3, SetRank)
                    ' JustContracted records the lay-down, and Exit Sub keeps the searches below
                    ' from running after the melds are made.
                    JustContracted = True
                    Exit Sub
                End If

            End If

        End If

        ' This point is reached only when no contract was laid; the searches below run without
        ' clearing first, so they start from whatever marks the last attempt left.
        RunSuit = Suits.NoSuit

        'have to have A-2-3

        RunSuit = Suits.Diamonds
        Do
            CheckTheRun(Who, 1, RunSuit)
            If HasRun(Who, 1) Then Exit Do
            RunSuit += 1
        Loop Until RunSuit > Suits.Spades

        RunSuit = Suits.NoSuit
        RunSuit = Suits.Diamonds
        Do
            CheckTheRun(Who, 2, RunSuit)
            If HasRun(Who, 2) Then Exit Do
            RunSuit += 1
        Loop Until RunSuit > Suits.Spades


        'want A's

        RunSuit = Suits.NoSuit
        ' Slot 3 is searched only here, with no condition on slots 1 and 2.
        RunSuit = Suits.Diamonds
        Do
            CheckTheRun(Who, 3, RunSuit)
            If HasRun(Who, 3) Then Exit Do
            RunSuit += 1
        Loop Until RunSuit > Suits.Spades


        'Have But missing20, 30, AAA


        RunRank = Ranks.NoRank
        ' SetRank is reassigned only on a match; otherwise it keeps the value the last attempt
        ' left.
        RunRank = Ranks.Ace
        Do
            If ThreeSameCheck(Who, RunRank) Then
                SetRank = RunRank
                Exit Do
            End If
            RunRank -= 1
        Loop Until RunRank < Ranks.Two

    End Sub

End Class
