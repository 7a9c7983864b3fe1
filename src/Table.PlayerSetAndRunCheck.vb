' Two routines for the human player's contract melds. MakeTheMeldSetP moves three hand cards into
' meld MN one at a time, marks the meld made, and raises ContractMade when the round's required
' melds are all made. CheckValidityRun counts the hand cards whose Cds control sits at Top = 500
' and stores them in the class fields FCardP, SCardP, TCardP and LCardP. It returns True only when
' those four cards share one suit and hold four consecutive ranks. The four fields stay set after
' it returns.
Option Strict Off
Option Explicit On
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays Fd, Sd and Td into meld MN one at a time as a set for the contract. Each card
    ''' is flagged, announced, counted, moved, and then meld and hand are re-sorted, so the hand is
    ''' in order before the next card goes.
    ''' </summary>
    Private Sub MakeTheMeldSetP(ByVal MN As Integer, ByVal Fd As Integer, ByVal Sd As Integer, ByVal Td As Integer)
        'first make this the meld rank
        ' next - you must move the first card here

        Melds(MN).Rank = Cards(Fd).Rank
        ' The meld takes its rank from Fd alone. Sd and Td are never compared with it, so callers
        ' must pass three cards of the same rank.
        Melds(MN).Started = True


        ' Every label message is followed by PauseIt, so each step stays on screen for a moment
        ' before the next one.
        PrintBotsLabel(WH.WHP, " making Set of Contract")

        PauseIt()

        ' Each card is flagged and counted before MoveToMelds is called. The meld's NCM therefore
        ' already includes the card when it is moved and sorted.
        Cards(Fd).Pos = WH.InMeld
        Cards(Fd).inSet = True
        Cards(Fd).InMeld(MN) = True
        PrintBotsLabel(WH.WHP, " Melding " & Cards(Fd).DisplayName)

        PauseIt()
        ' NCM rises by one per card, so a meld that started empty ends at 3 after this routine.
        Melds(MN).NCM += 1

        ' The meld and the hand are both re-sorted after every single card rather than once at the
        ' end. Each later card then starts from an ordered hand.
        MoveToMelds(WH.WHP, MN, Fd)
        SortMeldsSet(MN)

        ' The hand is sorted after the card has left it, so the gap it leaves is closed before Sd
        ' is handled.
        SortHandAll(WH.WHP)

        ' The second card repeats the first card's steps, except that the meld's rank is not set
        ' again.
        Cards(Sd).Pos = WH.InMeld
        Cards(Sd).InMeld(MN) = True
        Cards(Sd).inSet = True
        PrintBotsLabel(WH.WHP, " Melding " & Cards(Sd).DisplayName)
        PauseIt()
        Melds(MN).NCM += 1

        MoveToMelds(WH.WHP, MN, Sd)
        SortMeldsSet(MN)

        SortHandAll(WH.WHP)

        ' The third and last card goes through the same flag, announce, count, move and sort
        ' cycle.
        Cards(Td).Pos = WH.InMeld
        Cards(Td).InMeld(MN) = True
        Cards(Td).inSet = True
        PrintBotsLabel(WH.WHP, " Melding " & Cards(Td).DisplayName)

        PauseIt()
        Melds(MN).NCM += 1

        MoveToMelds(WH.WHP, MN, Td)
        SortMeldsSet(MN)

        SortHandAll(WH.WHP)



        ' Made is set before the contract test, so meld MN counts toward the contract if it is
        ' meld 7, 8 or 9.
        Melds(MN).Made = True
        ' Rounds below 4 need two melds, 7 and 8. For example, in round 2 with melds 7 and 8 made
        ' the contract is met, and meld 9 is never checked.
        If My.Settings.Roundnumber < 4 Then
            If Melds(7).Made = True And Melds(8).Made = True Then
                ContractMade(WH.WHP) = True
                JustContracted = True
            End If
        Else
            ' From round 4 on, meld 9 must also be made. Whichever of the three completes last
            ' raises ContractMade and JustContracted.
            If Melds(7).Made = True And Melds(8).Made = True And Melds(9).Made = True Then
                ContractMade(WH.WHP) = True
                JustContracted = True
            End If
        End If


        ' The hand counts are refreshed once, after all three cards have moved.
        GetAndDisplayNCH()

    End Sub

    ''' <summary>
    ''' Returns False for a wrong card count, mixed suits or non-consecutive ranks. Only the wrong
    ''' count prints a message and re-sorts the hand.
    ''' </summary>
    Private Function CheckValidityRun() As Boolean
        Dim NumCardOkP As Integer
        ' The four card fields are cleared first, so a failed count leaves them all at 0.
        FCardP = 0
        SCardP = 0
        TCardP = 0
        LCardP = 0

        CheckValidityRun = False
        NumCardOkP = 0
        ' Every slot from 1 to 108 is scanned. A card counts only if it is in the player's hand
        ' and its control is at Top = 500.
        For a = 1 To 108
            If Cards(a).Pos = WH.WHP Then ' players hand
                If Cds(a).Top = 500 Then
                    NumCardOkP += 1
                End If
            End If
        Next

        ' Exactly four cards are required; three or five both fail here. The return value is
        ' already False when the function exits.
        If NumCardOkP <> 4 Then
            PrintBotsLabel(WH.WHP, " wrong number cards for Run, please try again.")
            SortHandAll(WH.WHP)
            Exit Function
        End If

        ' The first matching index becomes FCardP. The next loops skip the indexes already taken,
        ' so the four fields hold the four cards in ascending index order.
        For a = 1 To 108
            If Cards(a).Pos = WH.WHP Then ' players hand
                If Cds(a).Top = 500 Then
                    FCardP = a
                    Exit For
                End If
            End If
        Next
        ' This loop skips FCardP and takes the next matching index as SCardP.
        For a = 1 To 108
            If Cards(a).Pos = WH.WHP Then ' players hand
                If Cds(a).Top = 500 Then
                    If a <> FCardP Then
                        SCardP = a
                        Exit For
                    End If
                End If

            End If
        Next
        For a = 1 To 108
            If Cards(a).Pos = WH.WHP Then ' players hand
                If Cds(a).Top = 500 Then
                    If a <> FCardP And a <> SCardP Then
                        TCardP = a
                        Exit For
                    End If
                End If

            End If
        Next
        ' This loop has no Exit For and keeps the last remaining match. With exactly four matches,
        ' that is the fourth card.
        For a = 1 To 108
            If Cards(a).Pos = WH.WHP Then ' players hand
                If Cds(a).Top = 500 Then
                    If a <> FCardP And a <> SCardP And a <> TCardP Then
                        LCardP = a
                    End If
                End If
            End If
        Next


        ' The suits are compared in a chain of three pairs, F with S, S with T and T with L, which
        ' forces one suit across all four cards. A suit failure returns False with no message.
        If Cards(FCardP).Suit <> Cards(SCardP).Suit Or Cards(SCardP).Suit <> Cards(TCardP).Suit Or Cards(TCardP).Suit <> Cards(LCardP).Suit Then
            CheckValidityRun = False
            Exit Function
        Else

            ' Each block below tests one window of four consecutive ranks. Every rank in the
            ' window must appear among the four cards. Four cards with four required ranks means
            ' exactly those ranks, so a duplicate rank such as two Sevens always fails.
            If Cards(FCardP).Rank = Ranks.Two Or Cards(SCardP).Rank = Ranks.Two Or Cards(TCardP).Rank = Ranks.Two Or Cards(LCardP).Rank = Ranks.Two Then
                If Cards(FCardP).Rank = Ranks.Three Or Cards(SCardP).Rank = Ranks.Three Or Cards(TCardP).Rank = Ranks.Three Or Cards(LCardP).Rank = Ranks.Three Then
                    If Cards(FCardP).Rank = Ranks.Four Or Cards(SCardP).Rank = Ranks.Four Or Cards(TCardP).Rank = Ranks.Four Or Cards(LCardP).Rank = Ranks.Four Then
                        If Cards(FCardP).Rank = Ranks.Five Or Cards(SCardP).Rank = Ranks.Five Or Cards(TCardP).Rank = Ranks.Five Or Cards(LCardP).Rank = Ranks.Five Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' The windows slide up one rank at a time, from Two–Five to Jack–Ace. For example, 7,
            ' 8, 9, 10 of one suit fails the first five windows and returns True at Seven–Ten. The
            ' cards 5, 6, 7, 9 match no window and return False.
            If Cards(FCardP).Rank = Ranks.Three Or Cards(SCardP).Rank = Ranks.Three Or Cards(TCardP).Rank = Ranks.Three Or Cards(LCardP).Rank = Ranks.Three Then
                If Cards(FCardP).Rank = Ranks.Four Or Cards(SCardP).Rank = Ranks.Four Or Cards(TCardP).Rank = Ranks.Four Or Cards(LCardP).Rank = Ranks.Four Then
                    If Cards(FCardP).Rank = Ranks.Five Or Cards(SCardP).Rank = Ranks.Five Or Cards(TCardP).Rank = Ranks.Five Or Cards(LCardP).Rank = Ranks.Five Then
                        If Cards(FCardP).Rank = Ranks.Six Or Cards(SCardP).Rank = Ranks.Six Or Cards(TCardP).Rank = Ranks.Six Or Cards(LCardP).Rank = Ranks.Six Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If
            If Cards(FCardP).Rank = Ranks.Four Or Cards(SCardP).Rank = Ranks.Four Or Cards(TCardP).Rank = Ranks.Four Or Cards(LCardP).Rank = Ranks.Four Then
                If Cards(FCardP).Rank = Ranks.Five Or Cards(SCardP).Rank = Ranks.Five Or Cards(TCardP).Rank = Ranks.Five Or Cards(LCardP).Rank = Ranks.Five Then
                    If Cards(FCardP).Rank = Ranks.Six Or Cards(SCardP).Rank = Ranks.Six Or Cards(TCardP).Rank = Ranks.Six Or Cards(LCardP).Rank = Ranks.Six Then
                        If Cards(FCardP).Rank = Ranks.Seven Or Cards(SCardP).Rank = Ranks.Seven Or Cards(TCardP).Rank = Ranks.Seven Or Cards(LCardP).Rank = Ranks.Seven Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If
            If Cards(FCardP).Rank = Ranks.Five Or Cards(SCardP).Rank = Ranks.Five Or Cards(TCardP).Rank = Ranks.Five Or Cards(LCardP).Rank = Ranks.Five Then
                If Cards(FCardP).Rank = Ranks.Six Or Cards(SCardP).Rank = Ranks.Six Or Cards(TCardP).Rank = Ranks.Six Or Cards(LCardP).Rank = Ranks.Six Then
                    If Cards(FCardP).Rank = Ranks.Seven Or Cards(SCardP).Rank = Ranks.Seven Or Cards(TCardP).Rank = Ranks.Seven Or Cards(LCardP).Rank = Ranks.Seven Then
                        If Cards(FCardP).Rank = Ranks.Eight Or Cards(SCardP).Rank = Ranks.Eight Or Cards(TCardP).Rank = Ranks.Eight Or Cards(LCardP).Rank = Ranks.Eight Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If

            If Cards(FCardP).Rank = Ranks.Six Or Cards(SCardP).Rank = Ranks.Six Or Cards(TCardP).Rank = Ranks.Six Or Cards(LCardP).Rank = Ranks.Six Then
                If Cards(FCardP).Rank = Ranks.Seven Or Cards(SCardP).Rank = Ranks.Seven Or Cards(TCardP).Rank = Ranks.Seven Or Cards(LCardP).Rank = Ranks.Seven Then
                    If Cards(FCardP).Rank = Ranks.Eight Or Cards(SCardP).Rank = Ranks.Eight Or Cards(TCardP).Rank = Ranks.Eight Or Cards(LCardP).Rank = Ranks.Eight Then
                        If Cards(FCardP).Rank = Ranks.Nine Or Cards(SCardP).Rank = Ranks.Nine Or Cards(TCardP).Rank = Ranks.Nine Or Cards(LCardP).Rank = Ranks.Nine Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If
            If Cards(FCardP).Rank = Ranks.Seven Or Cards(SCardP).Rank = Ranks.Seven Or Cards(TCardP).Rank = Ranks.Seven Or Cards(LCardP).Rank = Ranks.Seven Then
                If Cards(FCardP).Rank = Ranks.Eight Or Cards(SCardP).Rank = Ranks.Eight Or Cards(TCardP).Rank = Ranks.Eight Or Cards(LCardP).Rank = Ranks.Eight Then
                    If Cards(FCardP).Rank = Ranks.Nine Or Cards(SCardP).Rank = Ranks.Nine Or Cards(TCardP).Rank = Ranks.Nine Or Cards(LCardP).Rank = Ranks.Nine Then
                        If Cards(FCardP).Rank = Ranks.Ten Or Cards(SCardP).Rank = Ranks.Ten Or Cards(TCardP).Rank = Ranks.Ten Or Cards(LCardP).Rank = Ranks.Ten Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If
            If Cards(FCardP).Rank = Ranks.Eight Or Cards(SCardP).Rank = Ranks.Eight Or Cards(TCardP).Rank = Ranks.Eight Or Cards(LCardP).Rank = Ranks.Eight Then
                If Cards(FCardP).Rank = Ranks.Nine Or Cards(SCardP).Rank = Ranks.Nine Or Cards(TCardP).Rank = Ranks.Nine Or Cards(LCardP).Rank = Ranks.Nine Then
                    If Cards(FCardP).Rank = Ranks.Ten Or Cards(SCardP).Rank = Ranks.Ten Or Cards(TCardP).Rank = Ranks.Ten Or Cards(LCardP).Rank = Ranks.Ten Then
                        If Cards(FCardP).Rank = Ranks.Jack Or Cards(SCardP).Rank = Ranks.Jack Or Cards(TCardP).Rank = Ranks.Jack Or Cards(LCardP).Rank = Ranks.Jack Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If
            If Cards(FCardP).Rank = Ranks.Nine Or Cards(SCardP).Rank = Ranks.Nine Or Cards(TCardP).Rank = Ranks.Nine Or Cards(LCardP).Rank = Ranks.Nine Then
                If Cards(FCardP).Rank = Ranks.Ten Or Cards(SCardP).Rank = Ranks.Ten Or Cards(TCardP).Rank = Ranks.Ten Or Cards(LCardP).Rank = Ranks.Ten Then
                    If Cards(FCardP).Rank = Ranks.Jack Or Cards(SCardP).Rank = Ranks.Jack Or Cards(TCardP).Rank = Ranks.Jack Or Cards(LCardP).Rank = Ranks.Jack Then
                        If Cards(FCardP).Rank = Ranks.Queen Or Cards(SCardP).Rank = Ranks.Queen Or Cards(TCardP).Rank = Ranks.Queen Or Cards(LCardP).Rank = Ranks.Queen Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If
            If Cards(FCardP).Rank = Ranks.Ten Or Cards(SCardP).Rank = Ranks.Ten Or Cards(TCardP).Rank = Ranks.Ten Or Cards(LCardP).Rank = Ranks.Ten Then
                If Cards(FCardP).Rank = Ranks.Jack Or Cards(SCardP).Rank = Ranks.Jack Or Cards(TCardP).Rank = Ranks.Jack Or Cards(LCardP).Rank = Ranks.Jack Then
                    If Cards(FCardP).Rank = Ranks.Queen Or Cards(SCardP).Rank = Ranks.Queen Or Cards(TCardP).Rank = Ranks.Queen Or Cards(LCardP).Rank = Ranks.Queen Then
                        If Cards(FCardP).Rank = Ranks.King Or Cards(SCardP).Rank = Ranks.King Or Cards(TCardP).Rank = Ranks.King Or Cards(LCardP).Rank = Ranks.King Then
                            CheckValidityRun = True
                            Exit Function
                        End If
                    End If
                End If
            End If
            ' Jack–Ace is the last window, so Ace is used only above King. Ace, Two, Three, Four
            ' matches no window and fails.
            If Cards(FCardP).Rank = Ranks.Jack Or Cards(SCardP).Rank = Ranks.Jack Or Cards(TCardP).Rank = Ranks.Jack Or Cards(LCardP).Rank = Ranks.Jack Then
                If Cards(FCardP).Rank = Ranks.Queen Or Cards(SCardP).Rank = Ranks.Queen Or Cards(TCardP).Rank = Ranks.Queen Or Cards(LCardP).Rank = Ranks.Queen Then
                    If Cards(FCardP).Rank = Ranks.King Or Cards(SCardP).Rank = Ranks.King Or Cards(TCardP).Rank = Ranks.King Or Cards(LCardP).Rank = Ranks.King Then
                        If Cards(FCardP).Rank = Ranks.Ace Or Cards(SCardP).Rank = Ranks.Ace Or Cards(TCardP).Rank = Ranks.Ace Or Cards(LCardP).Rank = Ranks.Ace Then
                            ' No Exit Function is needed here because this is the final test. If
                            ' it fails, the function returns the False set at the start.
                            CheckValidityRun = True
                        End If
                    End If
                End If
            End If

        End If

    End Function

End Class
