' Handles the human player's meld clicks, laying a four-card run, resetting the table between
' rounds, and dealing single cards to the North, East and South seats. MeldLbl_Click is the entry
' point for the player at WH.WHP, the hand DealCardSouth fills. Each click recomputes whether
' contract melds 7 and 8 are made, plus 9 from round 4. It then lays down a new contract meld,
' swaps a joker out of a run, or lays off one card through LayEmOffSetP or LayEmOffRunP. The
' animated routines share DelayMS: each sets it low for its pauses and restores it from
' My.Settings.Speed. ClearNextRound returns every card to WH.NoWhere, empties melds 1 to 12 and
' resets the per-seat arrays for seats 0 to 3.
Partial Public Class Table
    Inherits Form

#Region "Making a Meld and Card Clicked"

    ''' <summary>
    ''' Lays a four-card run into meld Md for the player at WH.WHP, taking the meld's suit from the
    ''' first card Fd. Each card goes through the same steps: mark it InMeld and InRun, bump NCM,
    ''' move it, then re-sort the meld and the hand so the layout is current before the next pause.
    ''' DelayMS stays at 150 for these pauses and goes back to My.Settings.Speed at the end.
    ''' </summary>
    Private Sub MakeTheMeldRun4P(ByVal Md As Integer, ByVal Fd As Integer, ByVal Sd As Integer, ByVal Td As Integer, ByVal Ld As Integer)
        DelayMS = 150
        Melds(Md).Suit = Cards(Fd).Suit
        Melds(Md).Started = True

        PrintBotsLabel(WH.WHP, " making Run of Contract")
        PauseIt()

        Cards(Fd).Pos = WH.InMeld
        Cards(Fd).InRun = True
        Cards(Fd).InMeld(Md) = True

        PrintBotsLabel(WH.WHP, " Melding " & Cards(Fd).DisplayName)
        Melds(Md).NCM += 1
        MoveToMelds(WH.WHP, Md, Fd)
        SortMeldsRun(Md)
        SortHandAll(WH.WHP)

        Cards(Sd).Pos = WH.InMeld
        Cards(Sd).InMeld(Md) = True
        Cards(Sd).InRun = True
        PrintBotsLabel(WH.WHP, " Melding " & Cards(Sd).DisplayName)
        PauseIt()
        Melds(Md).NCM += 1
        MoveToMelds(WH.WHP, Md, Sd)
        SortMeldsRun(Md)
        SortHandAll(WH.WHP)

        Cards(Td).Pos = WH.InMeld
        Cards(Td).InMeld(Md) = True
        Cards(Td).InRun = True
        PrintBotsLabel(WH.WHP, " Melding " & Cards(Td).DisplayName)
        PauseIt()
        Melds(Md).NCM += 1
        MoveToMelds(WH.WHP, Md, Td)
        SortMeldsRun(Md)
        SortHandAll(WH.WHP)

        Cards(Ld).Pos = WH.InMeld
        Cards(Ld).InMeld(Md) = True
        Cards(Ld).InRun = True
        PrintBotsLabel(WH.WHP, " Melding " & Cards(Ld).DisplayName)
        PauseIt()
        Melds(Md).NCM += 1
        MoveToMelds(WH.WHP, Md, Ld)
        SortMeldsRun(Md)
        SortHandAll(WH.WHP)

        ' Rounds below 4 need melds 7 and 8 for the contract; later rounds also need 9. For
        ' example, in round 2 with meld 7 already made, finishing meld 8 here sets ContractMade.
        ' In round 5 the same pair is not enough.
        Melds(Md).Made = True
        If My.Settings.Roundnumber < 4 Then
            If Melds(7).Made And Melds(8).Made Then
                ContractMade(WH.WHP) = True
                ' JustContracted stops the player laying off until the next turn, as checked in
                ' MeldLbl_Click.
                JustContracted = True
            End If
        Else
            If Melds(7).Made And Melds(8).Made And Melds(9).Made Then
                ContractMade(WH.WHP) = True
                JustContracted = True
            End If
        End If
        ' Called once all four cards have left the hand, so the displayed counts reflect the whole
        ' run.
        GetAndDisplayNCH()
        DelayMS = My.Settings.Speed
    End Sub

    ''' <summary>
    ''' Click handler for a meld label. The label's Tag must hold the meld index used to index
    ''' Melds. Clicks are ignored unless it is the player's turn. PlayingOff and ContractMade are
    ''' recomputed from melds 7 to 9 on every click, so they follow the board rather than any
    ''' earlier value.
    ''' </summary>
    Private Sub MeldLbl_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Turn(WH.WHP) = False Then Exit Sub
        Dim SelectedMeld As Short = 0
        SelectedMeld = CType(sender.Tag, Short)

        'See if contract has been made
        If My.Settings.Roundnumber < 4 Then
            If Melds(7).Made And Melds(8).Made Then
                PlayingOff = True
                ContractMade(WH.WHP) = True
            Else
                PlayingOff = False
                ContractMade(WH.WHP) = False
            End If
        End If
        If My.Settings.Roundnumber >= 4 Then
            If Melds(7).Made And Melds(8).Made And Melds(9).Made Then
                PlayingOff = True
                ContractMade(WH.WHP) = True
            Else
                PlayingOff = False
                ContractMade(WH.WHP) = False
            End If
        End If

        'Lay it down here
        If PlayingOff = False And ContractMade(WH.WHP) = False Then
            If CardTaken = False Then
                MessageBox.Show(My.Settings.Pname & " you cannot Meld anything until you have taken a card.", "False Move", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            If Melds(SelectedMeld).MeldType = MeldTypes.aSet Then
                If SelectedMeld = 7 Or SelectedMeld = 8 Or SelectedMeld = 9 Then
                    If Melds(SelectedMeld).Made = False Then
                        If CheckValiditySet() Then
                            MakeTheMeldSetP(SelectedMeld, FCardP, SCardP, TCardP)
                            CmdTakeBack.Visible = True
                            CmdTakeBack.BringToFront()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If Melds(SelectedMeld).MeldType = MeldTypes.Arun Then
                If SelectedMeld = 7 Or SelectedMeld = 8 Or SelectedMeld = 9 Then
                    If Melds(SelectedMeld).Made = False Then
                        If CheckValidityRun() Then
                            MakeTheMeldRun4P(SelectedMeld, FCardP, SCardP, TCardP, LCardP)
                            CmdTakeBack.Visible = True
                            CmdTakeBack.BringToFront()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ''Find suit, joker rank of suit to clear joker.
        If JustContracted Then MessageBox.Show(My.Settings.Pname & " you must wait for your next turn to lay off as you have just made contract.", "Right click card to discard.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) : Exit Sub
        ' Joker swap after the contract: clicking a made run looks for a joker, one of cards 105
        ' to 108, inside it. The joker's Rank holds the rank it fills. A natural card of that rank
        ' and of the run's suit from the hand takes its place. The joker returns to the hand reset
        ' to NoSuit and Ranks.Joker.
        If Turn(WH.WHP) AndAlso ContractMade(WH.WHP) AndAlso CardTaken = True Then
            Dim SuitJk As Suits = Suits.NoSuit
            Dim RankJk As Ranks = Ranks.NoRank
            Dim PosJoker As Integer = 0
            Dim IX As Integer

            If Melds(SelectedMeld).MeldType = MeldTypes.Arun AndAlso Melds(SelectedMeld).Made = True Then
                ' If more than one joker sits in the run, the loop keeps the last one found, so
                ' the highest-numbered joker is the one offered for exchange.
                For IX = 105 To 108
                    If Cards(IX).InMeld(SelectedMeld) Then
                        RankJk = Cards(IX).Rank
                        SuitJk = Melds(SelectedMeld).Suit
                        PosJoker = IX
                    End If
                Next
                If PosJoker > 0 Then
                    ' Only cards 1 to 104 are searched, so a joker in the hand never replaces a
                    ' joker. The first matching card ends the click.
                    For IX = 1 To 104
                        If Cards(IX).Pos = WH.WHP Then
                            If Cards(IX).Rank = RankJk Then
                                If Cards(IX).Suit = SuitJk Then
                                    Cards(PosJoker).Pos = WH.WHP
                                    Cards(PosJoker).InMeld(SelectedMeld) = False
                                    Cards(PosJoker).Suit = Suits.NoSuit
                                    Cards(PosJoker).Rank = Ranks.Joker
                                    MoveJokerHand(WH.WHP, PosJoker)
                                    SortHandAll(WH.WHP)

                                    Cards(IX).InMeld(SelectedMeld) = True
                                    Cards(IX).Pos = WH.InMeld
                                    Cards(IX).InRun = True
                                    Cards(IX).InMeld(SelectedMeld) = True
                                    MoveToMelds(WH.WHP, SelectedMeld, IX)
                                    SortMeldsRun(SelectedMeld)
                                    SortHandAll(WH.WHP)
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' Lay off: with the contract made and a card taken, each click places at most one card on
        ' the clicked set or run. A failed search falls through to the message below.
        If ContractMade(WH.WHP) AndAlso CardTaken AndAlso Turn(WH.WHP) Then
            If Melds(SelectedMeld).MeldType = MeldTypes.aSet Then
                If PlayingOff Then
                    If LayEmOffSetP(SelectedMeld) Then Exit Sub
                End If
            End If
            If Melds(SelectedMeld).MeldType = MeldTypes.Arun And CardTaken Then
                If PlayingOff Then
                    If LayEmOffRunP(SelectedMeld) Then Exit Sub
                End If
            End If
        End If
        ' Reached whenever nothing above placed a card, including an invalid set or run before the
        ' contract.
        PrintBotsLabel(WH.WHP, " you do not seem to have a card that will meld in this Meld.")
    End Sub

    ''' <summary>
    ''' Scans cards 1 to 108 in index order and adds the first card in the player's hand whose rank
    ''' equals the set's rank, then returns True. It returns False if there is none. A joker
    ''' qualifies only if its Rank field equals the set's rank.
    ''' </summary>
    Private Function LayEmOffSetP(Meld As Integer) As Boolean
        For IX As Integer = 1 To 108
            If Cards(IX).Pos = WH.WHP Then
                If Cards(IX).Rank = Melds(Meld).Rank Then
                    AddOneToMeld(WH.WHP, Meld, IX)
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' A card extends the run if it is in the run's suit and its rank is one above BCRank or one
    ''' below TCRank, compared as enum values. For example, with BCRank at value 7, a card of value
    ''' 8 passes the first test. The first qualifying card in index order is added and True
    ''' returned. AnyWinner is called only on the TCRank branch.
    ''' </summary>
    Private Function LayEmOffRunP(Meld As Integer) As Boolean
        For IX As Integer = 1 To 108
            If Cards(IX).Pos = WH.WHP Then
                If Cards(IX).Suit = Melds(Meld).Suit Then
                    If Cards(IX).Rank = Melds(Meld).BCRank + 1 Then
                        AddOneToMeld(WH.WHP, Meld, IX) : Return True
                    End If
                    If Cards(IX).Rank = Melds(Meld).TCRank - 1 Then
                        AddOneToMeld(WH.WHP, Meld, IX)
                        AnyWinner(WH.WHP)
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

#End Region

#Region "Clear next round"

    ''' <summary>
    ''' Prepares the table for a new round after SetItUp runs: flags, counters, labels, melds,
    ''' per-seat arrays and card flags are all put back to their starting values.
    ''' </summary>
    Private Sub ClearNextRound()
        SetItUp()

        JustContracted = False

        DisTaken = 0

        BtnSortSuits.Visible = False
        BtnSortSets.Visible = False
        For W As Integer = 0 To 3
            ClearInSetInRun(W)
            HasRun(W, W) = False
        Next

        Dim IX As Integer

        For IX = 1 To 108
            ' ReDim Preserve sizes each card's InMeld to indexes 0 to 12, so the meld loop below
            ' and the InMeld(Md) writes elsewhere stay in range. Existing flags are kept here and
            ' cleared further down.
            ReDim Preserve Cards(IX).InMeld(12)
            Cards(IX).Pos = WH.NoWhere
        Next
        CmdPass.Visible = False
        CmdMayI.Visible = False
        CmdDiscard.Visible = False
        CmdStock.Visible = False
        For IX = 0 To 3
            MayITwice(IX) = 0
            NCH(IX) = 0
        Next
        ' The running totals in My.Settings are zeroed and saved only when GameWon is set on
        ' entry. Otherwise they carry into the next round.
        If GameWon Then
            My.Settings.TSP = 0
            My.Settings.TSW = 0
            My.Settings.TSN = 0
            My.Settings.TSE = 0
            My.Settings.Save()
        End If

        HandWon = False
        GameWon = False

        Replenished = 0
        TSCardsHand.Text = "Cards Hand: "
        LblCardsW.Text = "Cards Hand: "
        LblHandN.Text = "Cards Hand: "
        LblHandE.Text = "Cards Hand: "
        TSPointsHand.Text = "Points Hand: "
        TSRndDetails.Text = " Round details"
        TSRoundNo.Text = " Round Number: "
        LblBots.Text = " General information and help."

        If GameWon = True Then
            GameStarted = False
            My.Settings.TSP = 0
            My.Settings.TSW = 0
            My.Settings.TSN = 0
            My.Settings.TSE = 0
            My.Settings.Save()

            For I As Integer = 0 To 3
                For j = 1 To 7
                    Points(I, j) = 0
                Next
            Next

            LblPscore1.Text = "0"
            LblPscore2.Text = "0"
            LblPscore3.Text = "0"
            LblPscore4.Text = "0"
            LblPscore5.Text = "0"
            LblPscore6.Text = "0"
            LblPscore7.Text = "0"

            LblWscore1.Text = "0"
            LblWscore2.Text = "0"
            LblWscore3.Text = "0"
            LblWscore4.Text = "0"
            LblWscore5.Text = "0"
            LblWscore6.Text = "0"
            LblWscore7.Text = "0"

            LblNscore1.Text = "0"
            LblNscore2.Text = "0"
            LblNscore3.Text = "0"
            LblNscore4.Text = "0"
            LblNscore5.Text = "0"
            LblNscore6.Text = "0"
            LblNscore7.Text = "0"

            LblEscore1.Text = "0"
            LblEscore2.Text = "0"
            LblEscore3.Text = "0"
            LblEscore4.Text = "0"
            LblEscore5.Text = "0"
            LblEscore6.Text = "0"
            LblEscore7.Text = "0"
            LblPpoints.Text = My.Settings.Pname & " Points: " & My.Settings.TSP
            LblWpoints.Text = My.Settings.Wname & " Points: " & My.Settings.TSW
            LblNpoints.Text = My.Settings.Nname & " Points: " & My.Settings.TSN
            LblEpoints.Text = My.Settings.Ename & " Points: " & My.Settings.TSE
            LblToRnd.Text = "To Round: 0"
        End If

        HandWon = False
        GameWon = False
        LblStock.Text = " 0"
        LblDiscard.Text = "Discard: 0"
        Replenished = 0

        ' Meld slots 1 to 12 return to an untyped, unstarted state with no suit or ranks. MeldType
        ' must be assigned again before MeldLbl_Click can treat a slot as a set or run.
        For IX = 1 To 12
            Melds(IX).TCRank = Ranks.NoRank
            Melds(IX).BCRank = Ranks.NoRank
            Melds(IX).Made = False
            Melds(IX).NCM = 0
            Melds(IX).Suit = Suits.NoSuit
            Melds(IX).Rank = Ranks.NoRank
            Melds(IX).MeldType = MeldTypes.NoType
            Melds(IX).Started = False
        Next

        ' NCS goes back to 108, the full card count that the loops over cards 1 to 108 assume.
        NCS = 108

        Dim WHS As Integer
        ' Per-seat reset for seats 0 to 3. For FCard to LCard, only the entries whose two indexes
        ' are equal are cleared.
        For WHS = 0 To 3
            NCH(WHS) = 0
            Turn(WHS) = False
            FCard(WHS, WHS) = 0
            SCard(WHS, WHS) = 0
            TCard(WHS, WHS) = 0
            LCard(WHS, WHS) = 0
            ContractMade(WHS) = False
            Discarded(WHS) = False
        Next

        ' Clears the player's selected card indexes, so no earlier selection carries into the new
        ' round.
        FCardP = 0
        SCardP = 0
        TCardP = 0
        LCardP = 0

        CardTaken = False

        Dim MLD As Integer
        Dim CDS As Integer
        ' Clears every card's InMeld flag for melds 1 to 12. The other card flags are reset inside
        ' the same loop, which repeats them once per meld with the same result.
        For MLD = 1 To 12
            For CDS = 1 To 108
                Cards(CDS).InMeld(MLD) = False
                Cards(CDS).InRun = False
                Cards(CDS).inSet = False
                Cards(CDS).NoDiscard = False
                Cards(CDS).NoDiscardPerm = False
            Next
        Next

        For IX = 1 To 108
            DCard(IX) = 0
        Next

        Done = False
        NCD = 0
    End Sub

#End Region

#Region "Dealing cards"

    ''' <summary>
    ''' Deals one card from GetSingleCard to North. Pos is set first so the card belongs to that
    ''' hand. With animation on, the card steps through four screen points with DelayMS at 5, and
    ''' SortHandAll then re-sorts the North hand. DelayMS is restored from My.Settings.Speed whether
    ''' or not the animation ran.
    ''' </summary>
    Private Sub DealCardNorth()
        Dim IX As Integer = GetSingleCard()
        Cards(IX).Pos = WH.WHN
        Cds(IX).Visible = True
        If My.Settings.Animation Then
            DelayMS = 5
            Cds(IX).Location = New Point(300, 240)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(280, 200)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(250, 150)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(210, 60)
            Cds(IX).BringToFront()
        End If
        If My.Settings.Sound Then PlayCardDeal()
        SortHandAll(WH.WHN)
        GetAndDisplayNCH()
        DelayMS = My.Settings.Speed
    End Sub

    ''' <summary>
    ''' Same sequence as DealCardNorth for East, with the card's path moving rightward across the
    ''' form.
    ''' </summary>
    Private Sub DealCardEast()
        Dim IX As Integer = GetSingleCard()
        Cards(IX).Pos = WH.WHE
        Cds(IX).Visible = True
        If My.Settings.Animation Then
            DelayMS = 5
            Cds(IX).Location = New Point(430, 250)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(560, 230)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(630, 210)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(680, 60)
            Cds(IX).BringToFront()
        End If
        If My.Settings.Sound Then PlayCardDeal()
        SortHandAll(WH.WHE)
        GetAndDisplayNCH()
        DelayMS = My.Settings.Speed
    End Sub

    ''' <summary>
    ''' Same sequence for South. The card goes to WH.WHP, the hand that MeldLbl_Click and the
    ''' lay-off functions work on, along a path moving down the form.
    ''' </summary>
    Private Sub DealCardSouth()
        Dim IX As Integer = GetSingleCard()
        Cards(IX).Pos = WH.WHP
        Cds(IX).Visible = True
        If My.Settings.Animation Then
            DelayMS = 5
            Cds(IX).Location = New Point(330, 330)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(300, 400)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(230, 480)
            Cds(IX).BringToFront()
            PauseIt()
            Cds(IX).Location = New Point(170, 545)
            Cds(IX).BringToFront()
        End If
        If My.Settings.Sound Then PlayCardDeal()
        SortHandAll(WH.WHP)
        GetAndDisplayNCH()
        DelayMS = My.Settings.Speed
    End Sub
#End Region

End Class
