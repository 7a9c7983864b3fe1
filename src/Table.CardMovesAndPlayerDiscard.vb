' Moves cards between hands, the discard pile and melds, checks the player's chosen set and
' contract, and handles the player's clicks and discards. Cards(i) holds a card's logical state
' and Cds(i) is its on-screen control, both indexed by the same card number 1 to 108. A left click
' on a hand card after drawing raises it to Top = 500, and CheckValiditySet reads that height to
' find the chosen cards. A right click goes through DiscardingP, which checks the round's contract
' melds, then DiscardCardP, which passes the turn to West and runs MainLoop. The animated moves
' raise DelayMS for PauseIt and set it back to My.Settings.Speed when done.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    Private Sub MoveDiscardto(ByVal Who As WH, ByVal DT As Integer)
        ' Ownership moves to Who before any animation, so SortHandAll below already treats the
        ' card as part of that hand. The card marked is DisTaken, while the control animated is
        ' Cds(DT).
        Cards(DisTaken).Pos = Who
        If My.Settings.Animation Then
            ' The animation runs three steps, each with a pause 50 ms longer than the normal
            ' speed. DelayMS is set back to Speed at the end, so later moves run at the usual
            ' pace.
            DelayMS = My.Settings.Speed + 50
            Select Case Who
                Case WH.WHP
                    Cds(DT).Location = New Point(440, 100)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(300, 200)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(250, 400)
                    Cds(DT).BringToFront()
                    PauseIt()
                Case WH.WHN
                    Cds(DT).Location = New Point(400, 100)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(300, 100)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(85, 54)
                    Cds(DT).BringToFront()
                    PauseIt()
                Case WH.WHW
                    Cds(DT).Location = New Point(400, 100)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(246, 100)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(161, 47)
                    Cds(DT).BringToFront()
                    PauseIt()
                Case WH.WHE
                    Cds(DT).Location = New Point(453, 100)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(415, 100)
                    Cds(DT).BringToFront()
                    PauseIt()
                    Cds(DT).Location = New Point(340, 47)
                    Cds(DT).BringToFront()
                    PauseIt()
            End Select
        End If
        SortHandAll(Who)
        DelayMS = My.Settings.Speed
    End Sub
    Private Sub MoveToMelds(ByVal Who As WH, ByVal MI As MeldsNum, ByVal CI As Integer)
        ' The card is turned face up before it moves, and this happens whether or not animation is
        ' on.
        Cds(CI).Image = Cards(CI).Img
        If My.Settings.Animation Then
            DelayMS = My.Settings.Speed + 25
            Select Case Who
                Case WH.WHP
                    ' The player's own move overrides the Speed-based delay with a fixed 100.
                    DelayMS = 100
                    Cds(CI).Location = New Point(313, 350)
                    Cds(CI).BringToFront()
                    PauseIt()
                    Cds(CI).Location = New Point(350, 250)
                    Cds(CI).BringToFront()
                    PauseIt()
                    Cds(CI).Location = New Point(380, 200)
                    Cds(CI).BringToFront()
                Case WH.WHN
                    Cds(CI).Location = New Point(100, 112)
                    Cds(CI).BringToFront()
                    PauseIt()
                    Cds(CI).Location = New Point(200, 169)
                    Cds(CI).BringToFront()
                Case WH.WHW
                    Cds(CI).Location = New Point(300, 169)
                    Cds(CI).BringToFront()
                    PauseIt()
                    Cds(CI).Location = New Point(350, 170)
                    Cds(CI).BringToFront()
                Case WH.WHE
                    Cds(CI).Location = New Point(400, 170)
                    Cds(CI).BringToFront()
                    PauseIt()
                    Cds(CI).Location = New Point(495, 170)
                    Cds(CI).BringToFront()
            End Select
            ' The final slot depends on the meld number: slots sit 65 pixels apart along y = 200
            ' from Meld2 at x = 1. For example, Meld5 gives 1 + 65*3 = 196. Any other meld value
            ' leaves the card where the animation stopped. All of this happens only when animation
            ' is on.
            If MI = MeldsNum.Meld2 Then Cds(CI).Location = New Point(1, 200)
            If MI = MeldsNum.Meld3 Then Cds(CI).Location = New Point(66, 200)
            If MI = MeldsNum.Meld4 Then Cds(CI).Location = New Point(131, 200)
            If MI = MeldsNum.Meld5 Then Cds(CI).Location = New Point(196, 200)
            If MI = MeldsNum.Meld6 Then Cds(CI).Location = New Point(261, 200)
            If MI = MeldsNum.Meld7 Then Cds(CI).Location = New Point(326, 200)
            If MI = MeldsNum.Meld8 Then Cds(CI).Location = New Point(391, 200)
            If MI = MeldsNum.Meld9 Then Cds(CI).Location = New Point(456, 200)
            If MI = MeldsNum.Meld10 Then Cds(CI).Location = New Point(521, 200)
            If MI = MeldsNum.Meld11 Then Cds(CI).Location = New Point(586, 200)
            If MI = MeldsNum.Meld12 Then Cds(CI).Location = New Point(651, 200)
            If MI = MeldsNum.Meld12 Then Cds(CI).Location = New Point(716, 200)
        End If
        ' The sound plays even when animation is off.
        If My.Settings.Sound Then PlayCardOther()
        DelayMS = My.Settings.Speed
    End Sub
    Private Sub MakeContractSet(ByVal Who As WH, ByVal Meld As MeldsNum, ByVal Rk As Ranks)
        ' The slots h(1) to h(3) hold the chosen card numbers, and slot 0 is never used.
        Dim h(3) As Integer
        Dim c As Integer = 0
        ' Rank and Started are set first, so SortMeldsSet and MoveToMelds work on a meld that is
        ' already marked.
        Melds(Meld).Started = True
        Melds(Meld).Rank = Rk
        PrintBotsLabel(Who, " making Set of Contract.")
        ' Takes the first three of Who's cards that have rank Rk, in card-number order. Each card
        ' goes into the meld and is placed and sorted as it is found.
        For i = 1 To 108
            If Cards(i).Pos = Who Then
                If Cards(i).Rank = Rk Then
                    c += 1
                    Cards(i).Pos = WH.InMeld
                    Cards(i).InMeld(Meld) = True
                    h(c) = i
                    PrintBotsLabel(Who, " Melding " & Cards(h(c)).DisplayName)
                    Cds(h(c)).Image = Cards(h(c)).Img
                    Melds(Meld).NCM += 1 ' Number Of Cards In Meld
                    MoveToMelds(Who, Meld, h(c))
                    SortMeldsSet(Meld)
                    ' Stops after the third card, so extra cards of that rank stay in the hand.
                    If c = 3 Then Exit For
                End If
            End If
        Next
        SortHandAll(Who)
        ' Made and ContractMade are set however many matching cards were found in the loop.
        Melds(Meld).Made = True
        ContractMade(Who) = True
    End Sub
    Private Sub GetAndDisplayNCH()
        ' Counts are kept in the order player, West, North, East. GetCard_Click reads NCH(WH.WHP) to
        ' find the last card.
        For i = 0 To 3
            ' Clears all four counters first; otherwise the counts would add onto the last call's
            ' totals.
            NCH(i) = 0
        Next i
        For i = 1 To 108
            If Cards(i).Pos = WH.WHP Then NCH(WH.WHP) += 1
        Next
        For i = 1 To 108
            If Cards(i).Pos = WH.WHW Then NCH(WH.WHW) += 1
        Next
        For i = 1 To 108
            If Cards(i).Pos = WH.WHN Then NCH(WH.WHN) += 1
        Next
        For i = 1 To 108
            If Cards(i).Pos = WH.WHE Then NCH(WH.WHE) += 1
        Next
        TSCardsHand.Text = "Cards Hand: " & NCH(WH.WHP)
        LblCardsW.Text = "Cards Hand: " & NCH(WH.WHW)
        LblHandN.Text = "Cards Hand: " & NCH(WH.WHN)
        LblHandE.Text = "Cards Hand: " & NCH(WH.WHE)
    End Sub
    Private Function CheckValiditySet() As Boolean
        Dim b As Boolean = False
        ' The chosen cards are the player's cards that GetCard_Click raised to Top = 500.
        FCardP = 0 : SCardP = 0 : TCardP = 0
        Dim N As Integer = 0
        For i = 1 To 108
            ' Only cards the player holds and has raised by clicking count. The check needs
            ' exactly three.
            If Cards(i).Pos = WH.WHP Then If Cds(i).Top = 500 Then N += 1
        Next
        If N <> 3 Then
            PrintBotsLabel(WH.WHP, " wrong number cards for Set, try again.")
            SortHandAll(WH.WHP)
            Return False
        End If
        ' Three scans find the first, second and third raised cards in card-number order, and each
        ' scan skips the ones already found. With N = 3 all three are always found. For example,
        ' raised cards 12, 40 and 77 give FCardP = 12, SCardP = 40 and TCardP = 77.
        For i = 1 To 108
            If Cards(i).Pos = WH.WHP Then
                If Cds(i).Top = 500 Then
                    FCardP = i
                    Exit For
                End If
            End If
        Next
        For i = 1 To 108
            If Cards(i).Pos = WH.WHP Then
                If Cds(i).Top = 500 Then
                    If i <> FCardP Then
                        SCardP = i
                        Exit For
                    End If
                End If
            End If
        Next
        For i = 1 To 108
            If Cards(i).Pos = WH.WHP Then
                If Cds(i).Top = 500 Then
                    If i <> FCardP And i <> SCardP Then
                        TCardP = i
                        Exit For
                    End If
                End If
            End If
        Next

        If FCardP > 0 And SCardP > 0 And TCardP > 0 Then
            ' All three ranks must match, so 7, 7, 7 passes and 7, 7, 8 does not. On failure the
            ' hand is sorted again.
            If Cards(FCardP).Rank = Cards(SCardP).Rank And Cards(SCardP).Rank = Cards(TCardP).Rank Then
                b = True
            Else
                MessageBox.Show(My.Settings.Pname & " cards do not seem to make set.Try again or Right click to discard.", "Cards do not make Set.", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                SortHandAll(WH.WHP)
                Return False
            End If
        End If
        Return b
    End Function
    Private Sub DiscardingP(ByVal Card As Integer)
        ' In rounds 1 to 3 the contract is melds 7 and 8. From round 4 on it is melds 7, 8 and 9.
        If My.Settings.Roundnumber < 4 Then
            If Melds(7).Made And Melds(8).Made Then
                ContractMade(WH.WHP) = True
            ElseIf (Melds(7).Made And Not Melds(8).Made) Or (Melds(8).Made And Not Melds(7).Made) Then
                ContractMade(WH.WHP) = False
                MessageBox.Show(My.Settings.Pname & " you have an unfinished contract. Please click 'Take Back' button and try again. Afterwards click card to discard.", "Contract incomplete.", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                CmdTakeBack.Visible = True
                CmdTakeBack.BringToFront()
                Exit Sub
            End If
        Else
            If Melds(7).Made And Melds(8).Made And Melds(9).Made Then
                ContractMade(WH.WHP) = True
            ElseIf (Melds(7).Made And Not Melds(8).Made) Or (Melds(7).Made And Not Melds(9).Made) Or (Not Melds(8).Made And Melds(9).Made) Or (Not Melds(9).Made And Melds(7).Made) Or (Melds(8).Made And Not Melds(7).Made) Then
                ContractMade(WH.WHP) = False
                MessageBox.Show(My.Settings.Pname & " you have an unfinished contract. Please click 'Take Back' and try again. Afterwards right click to Discard.", "Contract incomplete.", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                CmdTakeBack.Visible = True
                CmdTakeBack.BringToFront()
                Exit Sub
            End If
        End If
        ' Clears the melding state and hides Take Back before the card leaves the hand.
        PMelding = False
        PlayingOff = False
        CmdTakeBack.Visible = False
        JustContracted = False
        DiscardCardP(Card)
    End Sub
    Private Function CheckIfCardMeldable(ByVal Who As WH, ByVal Card As Ranks) As Boolean
        Dim b As Boolean = False
        ' Scans only cards 1 to 104, and counts only cards that Who holds. The result is True on
        ' the first made meld that the rank Card could join.
        For i = 1 To 104
            If Cards(i).Pos = Who Then
                For j = 1 To 12
                    If Melds(j).Made And Melds(j).MeldType = MeldTypes.aSet Then
                        ' A made set matches on rank alone.
                        If Card = Melds(j).Rank Then
                            b = True
                            GoTo TheEnd
                        End If
                    End If
                Next
                For j = 1 To 12
                    If Melds(j).Made And Melds(j).MeldType = MeldTypes.Arun Then
                        ' A run matches when Card would sit just past its TCRank end or its BCRank
                        ' end. The suit checked is that of the held card Cards(i), not of the card
                        ' being tested.
                        If Card = Melds(j).TCRank - 1 Then
                            If Cards(i).Suit = Melds(j).Suit Then
                                b = True
                                GoTo TheEnd
                            End If
                        End If
                    End If
                Next
                For j = 1 To 12
                    If Melds(j).Made And Melds(j).MeldType = MeldTypes.Arun Then
                        If Card = Melds(j).BCRank + 1 Then
                            If Cards(i).Suit = Melds(j).Suit Then
                                b = True
                                GoTo TheEnd
                            End If
                        End If
                    End If
                Next
            End If
        Next
TheEnd:
        Return b
    End Function
    Private Sub DiscardCardP(ByVal Cd As Integer)
        CardTaken = False
        ' The card goes onto the discard pile before its Pos changes and before the joker
        ' placement flags are cleared for the new turn.
        AddCardDiscard(Cd)
        For i = 1 To 12
            JokerPlacedMeld(i) = False
        Next
        CmdTakeBack.Visible = False
        JustContracted = False
        Cards(Cd).Pos = WH.InDiscard
        PBotsDiscarded(WH.WHP) = False
        ' Sets ContractMade again from the meld flags, using the same rule for each round as
        ' DiscardingP.
        Select Case My.Settings.Roundnumber
            Case 1, 2, 3
                If Melds(7).Made And Melds(8).Made Then ' Round 1 -3 Contract
                    ContractMade(WH.WHP) = True
                    CmdTakeBack.Visible = False
                End If
            Case 4, 5, 6, 7
                If Melds(7).Made And Melds(8).Made And Melds(9).Made Then
                    ContractMade(WH.WHP) = True
                    CmdTakeBack.Visible = False
                End If
        End Select
        ' If the hand or game is over, the turn is not passed and MainLoop is not run.
        If GameWon = True Or HandWon = True Then Exit Sub
        ' Turn(WH.WHW) is the next seat. MainLoop goes on with the computer players.
        Turn(WH.WHW) = True
        Turn(WH.WHP) = False
        CardTaken = False
        SortHandAll(WH.WHP)
        GetAndDisplayNCH()
        MainLoop()
    End Sub

    Private Sub GetCard_Click(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.MouseEventArgs)
        If GameStarted = False Then Exit Sub
        If HandWon = True Or GameWon = True Then Exit Sub
        If Turn(WH.WHP) = False Then Exit Sub
        ' Re-enables every card in the player's hand, so a card disabled earlier can be clicked
        ' again.
        For i = 1 To 108
            If Cards(i).Pos = WH.WHP Then Cds(i).Enabled = True
        Next i
        Dim H As Integer = 0
        ' The control's Tag holds its card number, which indexes both Cards and Cds.
        H = sender.Tag
        If Cards(H).Pos = WH.WHW Then Exit Sub
        If Cards(H).Pos = WH.WHN Then Exit Sub
        If Cards(H).Pos = WH.WHE Then Exit Sub
        If Cards(H).Pos = WH.InDiscard Then Exit Sub
        If Cards(H).Pos = WH.InStock Then Exit Sub
        If Cards(H).Pos = WH.InMeld Then Exit Sub
        ' The player must have drawn a card this turn before they can select or discard.
        If CardTaken = False Then Exit Sub
        If ContractMade(WH.WHP) = False Then
            ' Before the contract is made, a click raises the card to Top = 500, and this marks it
            ' as chosen for CheckValiditySet. After the contract is made, the card stays where it
            ' is and the click counts as playing off.
            Cds(H).Top = 500
            PMelding = True : PlayingOff = False
        Else
            PlayingOff = True : PMelding = False
        End If
        GetAndDisplayNCH()
        If Cards(H).Pos = WH.WHP And CardTaken = True Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' The last card cannot be discarded. The player takes two stock cards as a
                ' penalty, and the turn passes to West with no discard.
                If NCH(WH.WHP) = 1 Then
                    MessageBox.Show(My.Settings.Pname & " you are trying to discard your last card which cannot be done. You must meld it. You are being given a 2 Stock cards.", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    TakeTwoDeckCards(WH.WHP)
                    SortHandAll(WH.WHP)
                    GetAndDisplayNCH()
                    Turn(WH.WHP) = False
                    Turn(WH.WHW) = True
                    CardTaken = False
                    MainLoop()
                    Exit Sub
                End If
                DiscardingP(H)
                Exit Sub
            End If
        End If
        ' Clicking a joker stores its number in JokerIndex and shows the joker frame so the player
        ' can place it.
        If Cards(H).Rank = Ranks.Joker Then
            JokerIndex = H
            FramJoker.Visible = True
            FramJoker.BringToFront()
            FramJoker.Update()
        End If
    End Sub
End Class
