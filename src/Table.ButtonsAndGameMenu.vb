' Handles the human player's buttons and the game menu on the card table, and places or animates
' card images for melds, deals and discards. Handlers share form-wide state: Cards holds each
' card's rank, suit, owner and meld flags, Cds holds the matching picture controls, and flags such
' as CardTaken, Done and MayIDone record what has happened in the current turn. Saved running
' totals and the round number live in My.Settings. Exiting clears them, loading reads them once,
' and startup clears them unless a game is saved. Discards always clear the set, run and joker
' state of the discarding seat before the card is moved.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backs out of choosing a joker's value: the joker at JokerIndex goes back to Joker rank with
    ''' NoSuit, the chosen value and suit are cleared, and Done is set as the other choice-ending
    ''' handlers do.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        FramJoker.Visible = False
        Cards(JokerIndex).Rank = Ranks.Joker
        Cards(JokerIndex).Suit = Suits.NoSuit
        JokerVal = Ranks.NoRank
        JokerSuit = 0
        Done = True
    End Sub
    Private Sub CmdMayI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMayI.Click
        ' MayITwice(WH.WHP) counts the player's 'May I' calls in this round. The check runs before
        ' the increment, so the third attempt is refused.
        If MayITwice(WH.WHP) = 2 Then
            ' The button is hidden so the player is left with Pass.
            MessageBox.Show(My.Settings.Pname & " you can only 'May I' twice in each round.", _
            "Please click on Pass.", MessageBoxButtons.OK, _
            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            CmdMayI.Visible = False
            Return
        End If
        MayITwice(WH.WHP) += 1
        PrintBotsLabel(WH.WHP, " said 'May I?' and is taking Stock and Discard card.")
        CmdPass.Visible = False
        CmdMayI.Visible = False
        ' A 'May I' gives the caller the discard plus two stock cards. MayIDone and Done are both
        ' set so the round can continue.
        TakeDiscardCard(WH.WHP)
        TakeTwoDeckCards(WH.WHP)
        MayIDone = True
        Done = True
    End Sub
    Private Sub CmdStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStock.Click
        ' Turn(WH.WHP) and CardTaken together stop a second stock draw in the same turn.
        If Turn(WH.WHP) AndAlso Not CardTaken Then
            CardTaken = True
            CmdStock.Visible = False
            CmdDiscard.Visible = False
            LblBots.Text = My.Settings.Pname & " taking Stock Card." & _
            "Discard Card on offer."
            ' MayIfrom runs before the stock card is drawn, matching the label's note that the
            ' discard is on offer while the player takes from stock.
            MayIfrom(WH.WHP)
            TakeDeckCard(WH.WHP)
            ' The prompt depends on whether this player has already made the contract: lay off if
            ' so, make it if not.
            If ContractMade(WH.WHP) Then
                PrintBotsLabel(WH.WHP, _
                                " lay Off cards if you can/wish.Right click card to discard.")
            Else
                PrintBotsLabel(WH.WHP, _
                                " make Contract if you can/wish.Right click card to discard.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the stock button, this handler does not test Turn or CardTaken. Hiding both take
    ''' buttons and setting CardTaken is what limits the player to one take.
    ''' </summary>
    Private Sub CmdDiscard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDiscard.Click
        LblBots.Text = My.Settings.Pname & " takes Discard Card - not on offer."
        CmdDiscard.Visible = False
        CmdStock.Visible = False
        CardTaken = True
        TakeDiscardCard(WH.WHP)
        If ContractMade(WH.WHP) Then
            PrintBotsLabel(WH.WHP, " lay off cards or right click card to discard.")
        Else
            PrintBotsLabel(WH.WHP, " make contract or right click card to discard.")
        End If
    End Sub
    ''' <summary>
    ''' Closes the statistics panel and sends it behind the table.
    ''' </summary>
    Private Sub CmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSet.Click
        FramStats.Visible = False
        FramStats.SendToBack()
    End Sub
    Private Sub ViewGamesWonStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewGamesWonStatisticsToolStripMenuItem.Click
        FramStats.Visible = True
        FramStats.BringToFront()
        ' PrintStats fills the figures, and the labels take the current player names from
        ' settings.
        PrintStats()
        Me.LblGamesP.Text = My.Settings.Pname & " Games Won:"
        LblGamesW.Text = My.Settings.Wname & " Games Won:"
        LblGamesN.Text = My.Settings.Nname & " Games Won:"

        LblGamesE.Text = My.Settings.Ename & " Games Won:"
    End Sub
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Help.ShowDialog()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Mono hands the shortcut of a top-level menu item to no item, so F1 is passed on here.
        If keyData = HelpToolStripMenuItem.ShortcutKeys Then HelpToolStripMenuItem.PerformClick() : Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim result As DialogResult
        ' A game in progress needs a Yes before quitting. Without one, the game goes on and
        ' nothing is reset.
        If GameStarted Then
            result = MessageBox.Show(My.Settings.Pname & " are you sure you want to Exit California Rummy, there is a game being played.", "Really Exit California Rummy?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = System.Windows.Forms.DialogResult.Yes Then
                ' Exiting wipes the running totals and round number and clears Gamesaved, so a
                ' saved game cannot be loaded after an exit from this menu.
                My.Settings.TSP = 0 : My.Settings.TSW = 0 : My.Settings.TSN = 0 : My.Settings.TSE = 0 : My.Settings.Roundnumber = 0 : My.Settings.Gamesaved = False
                My.Settings.Save()
                ' AlreadyExited makes Table_FormClosing return at once, so Close does not ask a
                ' second confirmation.
                AlreadyExited = True
                Me.Close()
                Application.Exit()
                End
            End If
        Else
            My.Settings.Roundnumber = 0 : My.Settings.TSP = 0 : My.Settings.TSW = 0 : My.Settings.TSN = 0 : My.Settings.TSE = 0 : My.Settings.Gamesaved = False
            My.Settings.Save()
            AlreadyExited = True
            Me.Close()
            Application.Exit()
            End
        End If
    End Sub
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        If GameStarted Then
            MessageBox.Show(My.Settings.Pname & " you are in the middle of a game and cannot load one. Finish the round you are on then save and exit and come back here.", "Cannot load in middle of another game.", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return
        ElseIf Not My.Settings.Gamesaved Then
            MessageBox.Show("You do not have a saved game to load. Please go to menu and start a new game", "No game saved", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return
        ElseIf My.Settings.Gamesaved Then
            ' Gamesaved is cleared as soon as the load starts. A saved game can be loaded only
            ' once unless it is saved again.
            My.Settings.Gamesaved = False
            LblPpoints.Text = My.Settings.Pname & " " & My.Settings.TSP
            LblWpoints.Text = My.Settings.Wname & " " & My.Settings.TSW
            LblNpoints.Text = My.Settings.Nname & " " & My.Settings.TSN
            LblEpoints.Text = My.Settings.Ename & " " & My.Settings.TSE
            ' The labels show the stored totals straight from settings, for example "Name 120" for
            ' TSP = 120.
            LblToRnd.Text = "To Round: " & My.Settings.Roundnumber
            ' The saved totals stand in for the rounds already played, so the totals go on from them.
            ' Round points of a game finished before the load are cleared first.
            For i As Integer = 0 To 3
                For ii As Integer = 1 To 7
                    Points(i, ii) = 0
                Next ii
            Next i
            Points(WH.WHP, My.Settings.Roundnumber) = My.Settings.TSP
            Points(WH.WHW, My.Settings.Roundnumber) = My.Settings.TSW
            Points(WH.WHN, My.Settings.Roundnumber) = My.Settings.TSN
            Points(WH.WHE, My.Settings.Roundnumber) = My.Settings.TSE
            ' GameStarted is set before SetItUp and SetUpNewHand so that a second Load click is
            ' refused by the first branch.
            GameStarted = True
            SetItUp()
            SetUpNewHand()
        Else
            MessageBox.Show(My.Settings.Pname & " you do not have a saved game to load. Please go to 'New Game' on the menu to start a new game.", "No game saved.", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        StartNewGame()
    End Sub
    Private Sub CmdTakeBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdTakeBack.Click
        ' ScrubMeldsMadeP undoes the player's meld, and the button is hidden until it is offered
        ' again.
        ScrubMeldsMadeP()
        CmdTakeBack.Visible = False
    End Sub 'This takes back the Meld when a last minute decision
    Private Sub TSDeSelectRaised_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSDeSelectRaised.Click
        ' Any card 105 to 108 held by the player gets back plain Joker rank and NoSuit, losing any
        ' value it was given. The hand is then re-sorted and redrawn.
        For i = 105 To 108
            If Cards(i).Pos = WH.WHP Then
                Cards(i).Rank = Ranks.Joker
                Cards(i).Suit = Suits.NoSuit
            End If
        Next
        SortHandAll(WH.WHP)
    End Sub 'Deselects all raised cards.
    Private Sub BtnSortSuits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSortSuits.Click
        ' SortHandAll reads SortSuits to choose between ordering by suit and by set.
        SortSuits = True
        SortHandAll(WH.WHP)
    End Sub
    Private Sub BtnSortSets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSortSets.Click
        SortSuits = False
        SortHandAll(WH.WHP)
    End Sub
    Private Sub Table_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Skips the question when the Exit menu has already confirmed and saved.
        If AlreadyExited Then Return
        Dim Reply As MsgBoxResult
        Reply = MsgBox(My.Settings.Pname & " do you really wish to close the whole program?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm closure")
        ' Yes disposes the form and ends the application. No sets e.Cancel, so the form stays
        ' open.
        If Reply = MsgBoxResult.Yes Then 'confirm exit
            Me.Dispose()
            Me.Close() : Application.Exit()
        ElseIf Reply = MsgBoxResult.No Then  'Keep working.
            e.Cancel = True
        End If
    End Sub
    Private Sub Table_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The registration dialog is modal and runs before any table setup.
        If Not My.Settings.Registered Then
            Dim Reg As New Register
            Reg.ShowDialog(Me)
            Reg.BringToFront()
        End If
        DelayMS = My.Settings.Speed
        ' SetItUp, MakingCards and MakingLabels build the table, the card controls and the labels
        ' before the form is shown.
        SetItUp()
        MakingCards()
        MakingLabels()
        ' The fanned deck would cover the start of the welcome message.
        LblBots.BringToFront()
        If My.Settings.Registered Then
            Me.Text = "California Rummy - Registered copy."
        Else
            Me.Text = "California Rummy Unregistered copy."
        End If
        Me.Show()
        DelayMS = My.Settings.Speed
        LblNname.Text = My.Settings.Nname
        LblPname.Text = My.Settings.Pname
        LblWname.Text = My.Settings.Wname
        LblEname.Text = My.Settings.Ename
        LblPpoints.Text = My.Settings.Pname & " Points 0"
        LblWpoints.Text = My.Settings.Wname & " Points 0"
        LblNpoints.Text = My.Settings.Nname & " Points 0"
        LblEpoints.Text = My.Settings.Ename & " Points 0"
        ' Without a saved game, the stored totals and round are zeroed, so stale values cannot
        ' carry into a new game.
        If Not My.Settings.Gamesaved Then
            My.Settings.TSE = 0 : My.Settings.TSP = 0 : My.Settings.TSW = 0 : My.Settings.TSN = 0 : My.Settings.Roundnumber = 0
            My.Settings.Save()
        End If
        ' The menu check marks mirror the stored Animation and Sound settings, exactly one of each
        ' pair checked.
        If My.Settings.Animation Then
            AnimationOffToolStripMenuItem.Checked = False
            AnimationOnToolStripMenuItem.Checked = True
        Else
            AnimationOffToolStripMenuItem.Checked = True
            AnimationOnToolStripMenuItem.Checked = False
        End If
        If My.Settings.Sound Then
            SoundOffToolStripMenuItem.Checked = False
            SoundOnToolStripMenuItem.Checked = True
        Else
            SoundOffToolStripMenuItem.Checked = True
            SoundOnToolStripMenuItem.Checked = False
        End If
        ' Speed 50, 200 and 800 map to Fast, Medium and Slow. Any other stored value leaves none
        ' of the speed items checked.
        If My.Settings.Speed = 50 Then
            FastToolStripMenuItem.Checked = True : MediumToolStripMenuItem.Checked = False : SlowToolStripMenuItem.Checked = False
        End If
        If My.Settings.Speed = 200 Then
            FastToolStripMenuItem.Checked = False : MediumToolStripMenuItem.Checked = True : SlowToolStripMenuItem.Checked = False
        End If
        If My.Settings.Speed = 800 Then
            FastToolStripMenuItem.Checked = False : MediumToolStripMenuItem.Checked = False : SlowToolStripMenuItem.Checked = True
        End If
        PrintBotsLabel(WH.WHP, _
                        " Welcome - Press F2 quick Deal or Menu to load game/Options.")
    End Sub
    Private Sub PlayP()
        ' Nothing is prompted once the hand or game has been won.
        If HandWon Or GameWon Then Return
        CmdStock.Visible = True
        CmdDiscard.Visible = True 'Maybe necessary
        BtnSortSets.Visible = True
        BtnSortSuits.Visible = True
        ' The prompt follows the turn's progress: no card taken yet, card taken without a
        ' contract, or contract already made.
        If Not CardTaken Then
            PrintBotsLabel(WH.WHP, _
                           " click 'Take Discard' or 'Take Stock' button.")
        ElseIf ContractMade(WH.WHP) = False Then
            PrintBotsLabel(WH.WHP, _
                           " click green labels below to Meld cards hand raised.Right click to discard.")
        Else
            PrintBotsLabel(WH.WHP, _
                           " click green labels to Meld cards in hand.Right click to discard.")
        End If
    End Sub
    ''' <summary>
    ''' Lays out one meld as a run in rank order and records its lowest and highest ranks in TCRank
    ''' and BCRank.
    ''' </summary>
    Private Sub SortMeldsRun(ByVal MIndex As MeldsNum)
        Dim B As Integer
        Dim CardY As Integer = 195
        Dim C As Integer = 0
        Dim Cnt As Integer
        Dim counter As Integer
        Dim IsTheCards() As Integer
        Dim TheCard As Integer
        Dim TopC As Integer
        ' Each of the 12 meld slots has its own column's left edge, in steps of about 55 pixels
        ' from 0 to 610.
        Select Case MIndex
            Case MeldsNum.Meld1 : C = 0
            Case MeldsNum.Meld2 : C = 53
            Case MeldsNum.Meld3 : C = 109
            Case MeldsNum.Meld4 : C = 165
            Case MeldsNum.Meld5 : C = 220
            Case MeldsNum.Meld6 : C = 276
            Case MeldsNum.Meld7 : C = 330
            Case MeldsNum.Meld8 : C = 386
            Case MeldsNum.Meld9 : C = 442
            Case MeldsNum.Meld10 : C = 498
            Case MeldsNum.Meld11 : C = 554
            Case MeldsNum.Meld12 : C = 610
        End Select
        ' The array runs from 0 to NCM. Only indexes 1 to NCM are used, so UBound equals the
        ' meld's card count.
        ReDim IsTheCards(Melds(MIndex).NCM)
        ' Cards are gathered in index order, and the scan stops once NCM cards of this meld have
        ' been found.
        For Cnt = 1 To 108
            If Cards(Cnt).InMeld(MIndex) Then
                counter += 1
                IsTheCards(counter) = Cnt
                If counter = Melds(MIndex).NCM Then Exit For
            End If
        Next
        ' Bubble sort on rank over indexes 1 to NCM, with NCM - 1 passes. For example, ranks 7, 5,
        ' 6 end as 5, 6, 7.
        For TopC = 1 To UBound(IsTheCards) - 1
            For B = 1 To UBound(IsTheCards) - 1
                If Cards(IsTheCards(B)).Rank > Cards(IsTheCards(B + 1)).Rank Then
                    TheCard = IsTheCards(B)
                    IsTheCards(B) = IsTheCards(B + 1)
                    IsTheCards(B + 1) = TheCard
                End If
            Next
        Next
        ' Cards stack down the column 15 pixels apart from Top 195, each brought to the front so
        ' lower cards overlap higher ones. After the sort above, TCRank is 5 and BCRank is 7. For
        ' Meld3 with three cards the left edge is 109 and the tops are 195, 210 and 225.
        For B = 1 To UBound(IsTheCards)
            If B = 1 Then Melds(MIndex).TCRank = Cards(IsTheCards(B)).Rank
            Cds(IsTheCards(B)).Top = CardY
            Cds(IsTheCards(B)).Left = C
            Cds(IsTheCards(B)).Image = Cards(IsTheCards(B)).Img
            Cds(IsTheCards(B)).BringToFront()
            Cds(IsTheCards(B)).Enabled = False 'New way to show that you have already made a meld
            CardY += 15
            If B = UBound(IsTheCards) Then Melds(MIndex).BCRank = Cards(IsTheCards(B)).Rank
        Next
    End Sub
    ''' <summary>
    ''' Stacks a set's cards in its meld column without sorting, taking only cards of this meld
    ''' whose Pos is InMeld.
    ''' </summary>
    Private Sub SortMeldsSet(ByVal MIndex As MeldsNum)
        Dim C As Integer
        Dim CardY As Integer = 195
        Select Case MIndex
            Case MeldsNum.Meld1 : C = 0
            Case MeldsNum.Meld2 : C = 53
            Case MeldsNum.Meld3 : C = 109
            Case MeldsNum.Meld4 : C = 165
            Case MeldsNum.Meld5 : C = 220
            Case MeldsNum.Meld6 : C = 276
            Case MeldsNum.Meld7 : C = 330
            Case MeldsNum.Meld8 : C = 386
            Case MeldsNum.Meld9 : C = 442
            Case MeldsNum.Meld10 : C = 498
            Case MeldsNum.Meld11 : C = 554
            Case MeldsNum.Meld12 : C = 610
        End Select
        ' The scan runs from 108 down to 1, so lower-indexed cards are placed lower in the column
        ' and drawn on top.
        For D = 108 To 1 Step -1
            If Cards(D).InMeld(MIndex) And Cards(D).Pos = WH.InMeld Then
                Cds(D).Left = C
                Cds(D).BringToFront()
                Cds(D).Top = CardY
                Cds(D).Enabled = False 'New way to show that you have already made a meld
                CardY += 15
            End If
        Next
    End Sub
    ''' <summary>
    ''' Animates a drawn card toward the receiving seat, then SortHandAll gives it its final place
    ''' in that hand.
    ''' </summary>
    Private Sub MoveDeckCardTo(ByVal Who As WH, ByVal Cd As Integer)
        If My.Settings.Animation Then
            ' Each animation step waits DelayMS, raised here by 50 ms over the speed setting. It
            ' is put back to the plain setting at the end whether or not animation ran.
            DelayMS = My.Settings.Speed + 50
            ' Each seat has its own fixed path of 2 to 4 points. Any other Who value moves the
            ' card only through SortHandAll.
            Select Case Who
                Case WH.WHP
                    Cds(Cd).Location = New Point(100, 443) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(120, 400) : Cds(Cd).BringToFront() : PauseIt()
                Case WH.Right
                    Cds(Cd).Location = New Point(60, 300) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(80, 200) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(60, 86) : Cds(Cd).BringToFront() : PauseIt()
                Case WH.North
                    Cds(Cd).Location = New Point(60, 300) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(80, 200) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(200, 86) : Cds(Cd).BringToFront() : PauseIt()
                Case WH.Left
                    Cds(Cd).Location = New Point(80, 200) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(200, 100) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(250, 50) : Cds(Cd).BringToFront() : PauseIt()
                    Cds(Cd).Location = New Point(320, 56) : Cds(Cd).BringToFront() : PauseIt()
            End Select
        End If
        ' SortHandAll runs even with animation off, so the hand is always redrawn with the new
        ' card.
        SortHandAll(Who)
        If My.Settings.Sound Then PlayCardDeal()
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Clears the InRun and inSet flags of all 108 cards, not only this seat's. Also clears this
    ''' seat's three HasRun entries and resets any card 105 to 108 it holds to plain Joker rank and
    ''' NoSuit.
    ''' </summary>
    Private Sub ClearInSetInRun(ByVal Who As WH)
        Dim ctr As Integer
        Dim TheCard As Integer

        For ctr = 1 To 108
            Cards(ctr).InRun = False
            Cards(ctr).inSet = False
        Next
        For ctr = 1 To 3
            HasRun(Who, ctr) = False
        Next
        For TheCard = 105 To 108
            If Cards(TheCard).Pos = Who Then
                Cards(TheCard).InRun = False
                Cards(TheCard).Suit = Suits.NoSuit
                Cards(TheCard).inSet = False
                Cards(TheCard).Rank = Ranks.Joker
            End If
        Next
    End Sub
    Private Sub MoveToDiscard(ByVal Who As WH, ByVal Card As Integer)
        ' Meld planning flags and joker values are cleared before the discard moves, so no stale
        ' grouping survives the end of the turn.
        ClearInSetInRun(Who)
        ' Every seat's path ends at point 472, 54. With animation off, this method does not move
        ' the card at all.
        If My.Settings.Animation Then
            ' Discard steps pause 25 ms longer than the speed setting, less than the 50 ms added
            ' for deals.
            DelayMS = My.Settings.Speed + 25
            Select Case Who
                Case WH.Right
                    Cds(Card).Location = New Point(350, 137) : Cds(Card).BringToFront() : PauseIt()
                    Cds(Card).Location = New Point(472, 54) : Cds(Card).BringToFront()
                Case WH.North
                    Cds(Card).Location = New Point(350, 137) : Cds(Card).BringToFront() : PauseIt()
                    Cds(Card).Location = New Point(472, 54) : Cds(Card).BringToFront()
                Case WH.Left
                    Cds(Card).Location = New Point(350, 141) : Cds(Card).BringToFront() : PauseIt()
                    Cds(Card).Location = New Point(472, 54) : Cds(Card).BringToFront()
                Case WH.WHP
                    Cds(Card).Location = New Point(420, 200) : Cds(Card).BringToFront() : PauseIt()
                    Cds(Card).Location = New Point(472, 54) : Cds(Card).BringToFront()
            End Select
        End If

        If My.Settings.Sound Then PlayCardDeal()
        DelayMS = My.Settings.Speed
    End Sub
End Class
