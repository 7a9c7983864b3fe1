''' <summary>
''' The player's jobs at the table. Cards 1 to 52 are Diamonds, Clubs, Hearts and Spades from Two to
''' Ace, and 53 to 104 the same again, so the Seven of Diamonds is 6 and the Seven of Clubs 19.
''' </summary>
Public Class PlayerTests

    <Fact>
    Public Sub QuickDealDealsRoundOneAndAsksBeforeDealingAgain()
        Using T As New TableFixture
            Dim Messages As New List(Of String)
            AddHandler T.Table.LblBots.TextChanged, Sub() Messages.Add(T.Table.LblBots.Text)
            T.DealToPlayer()
            Assert.Contains(Messages, Function(M) M.Contains(" is Dealer and "))
            Assert.Equal(1, My.MySettings.Default.Roundnumber)
            Assert.Equal("Contract: 2 Sets of 3.", T.Table.TSRndDetails.Text)
            ' Label 0 is skipped, so these are labels 1 to 8: two Set labels per seat, matching
            ' the round-one contract of two sets.
            Assert.Equal({"Set-W", "Set-W", "Set-N", "Set-N", "Set-E", "Set-E", "Set-S", "Set-S"}, MeldLbl.Skip(1).Take(8).Select(Function(L) L.Text).ToArray())
            Assert.Equal(10, TableFixture.Hand().Count)
            ' Pos values up to InDiscard cover the four seats, the stock and the discard pile, so
            ' just after the deal no card may be in a meld or nowhere.
            Assert.Equal(108, Enumerable.Range(1, 108).Count(Function(I) Cards(I).Pos <= WH.InDiscard))
            Assert.True(T.Table.CmdStock.Visible And T.Table.CmdDiscard.Visible)
            Dim Dealt As List(Of Integer) = TableFixture.Hand()
            T.Answer("No")
            ' Answering No to starting a new game must leave the dealt hand exactly as it was.
            T.Table.NewToolStripMenuItem.PerformClick()
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(Dealt, TableFixture.Hand())
        End Using
    End Sub

    <Fact>
    Public Sub TakingTheDiscardJoinsTheHandOnceATurn()
        Using T As New TableFixture
            T.DealToPlayer()
            ' DCard indexed by NCD is the top card of the discard pile.
            Dim Top As Integer = T.DCard(CInt(T.Field("NCD")))
            Dim Discards As Integer = CInt(T.Field("NCD"))
            T.Table.CmdDiscard.PerformClick()
            Assert.Equal(WH.WHP, Cards(Top).Pos)
            Assert.Equal(11, TableFixture.Hand().Count)
            Assert.Equal(Discards - 1, CInt(T.Field("NCD")))
            Assert.False(T.Table.CmdStock.Visible Or T.Table.CmdDiscard.Visible)
            Dim Stock As Integer = CInt(T.Field("NCS"))
            ' Both buttons are hidden after the draw, so a second draw in the same turn must
            ' change neither the stock count nor the hand.
            T.Table.CmdStock.PerformClick()
            T.Table.CmdDiscard.PerformClick()
            Assert.Equal(11, TableFixture.Hand().Count)
            Assert.Equal(Stock, CInt(T.Field("NCS")))
        End Using
    End Sub

    <Fact>
    Public Sub MayITakesTheDiscardAndTwoStockCardsTwiceARound()
        Using T As New TableFixture
            T.DealToPlayer()
            T.Turn(0) = False
            Dim Top As Integer = T.DCard(CInt(T.Field("NCD")))
            T.OnOffer = "May I"
            T.Run("MayIfrom", WH.WHE)
            Assert.Equal(WH.WHP, Cards(Top).Pos)
            Assert.Equal(13, TableFixture.Hand().Count)
            CType(T.Field("MayITwice"), Integer())(0) = 2
            T.Answer("OK")
            T.Run("MayIRoutineP")
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(13, TableFixture.Hand().Count)
            ' With the count reset but a Pass offered, no cards move.
            T.OnOffer = "Pass"
            CType(T.Field("MayITwice"), Integer())(0) = 0
            T.Run("MayIfrom", WH.WHE)
            Assert.Equal(13, TableFixture.Hand().Count)
        End Using
    End Sub

    <Fact>
    Public Sub RaisedCardsMeldTheContractOnTheGreenLabels()
        Using T As New TableFixture
            T.DealToPlayer()
            ' By the numbering in the class summary, 6, 19 and 32 are the Sevens of Diamonds,
            ' Clubs and Hearts, and 9, 22 and 35 are the Tens of the same suits.
            T.GiveTo(WH.WHP, 6, 19, 32, 9, 22, 35)
            T.Answer("OK")
            ' Clicking a meld label before drawing only shows a message box.
            TableFixture.ClickOn(MeldLbl(7))
            Assert.Equal(0, T.Unanswered)
            T.Table.CmdDiscard.PerformClick()
            TableFixture.ClickOn(Cds(6)) : TableFixture.ClickOn(Cds(19))
            ' A left click raises a card from the hand row at y = 512 to y = 500.
            Assert.Equal(500, Cds(19).Top)
            Dim Messages As New List(Of String)
            AddHandler T.Table.LblBots.TextChanged, Sub() Messages.Add(T.Table.LblBots.Text)
            TableFixture.ClickOn(MeldLbl(7))
            Assert.Contains(Messages, Function(M) M.Contains("wrong number cards for Set"))
            ' A rejected meld lowers the raised cards back to the hand row.
            Assert.Equal(512, Cds(19).Top)
            T.Answer("OK")
            ' Two Sevens with a Ten do not make a set, so the meld is refused with a message and
            ' the Ten stays in the hand.
            TableFixture.Meld(7, 6, 19, 9)
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(WH.WHP, Cards(9).Pos)
            TableFixture.Meld(7, 6, 19, 32)
            TableFixture.Meld(8, 9, 22, 35)
            Assert.All({6, 19, 32}, Sub(C) Assert.True(Cards(C).Pos = WH.InMeld And Cards(C).InMeld(7)))
            Assert.All({9, 22, 35}, Sub(C) Assert.True(Cards(C).InMeld(8)))
            ' Labels 7 and 8 are the player's two Set labels, so two sets of three on them
            ' complete the contract.
            Assert.True(CType(T.Field("ContractMade"), Boolean())(0))
            ' Take back returns all six cards to the hand and clears the contract flag.
            T.Table.CmdTakeBack.PerformClick()
            Assert.All({6, 19, 32, 9, 22, 35}, Sub(C) Assert.Equal(WH.WHP, Cards(C).Pos))
            Assert.False(CType(T.Field("ContractMade"), Boolean())(0))
        End Using
    End Sub

    <Fact>
    Public Sub TwoOfTheThreeSetsOfRoundFourDoNotLetTheDiscardThrough()
        Using T As New TableFixture
            T.LoadRound(4)
            T.GiveTo(WH.WHP, 6, 19, 32, 9, 22, 35)
            T.Table.CmdDiscard.PerformClick()
            TableFixture.Meld(8, 6, 19, 32)
            TableFixture.Meld(9, 9, 22, 35)
            Dim Thrown As Integer = TableFixture.Hand().First()
            T.Answer("OK")
            ' Round four needs three sets. With two made, the right-click discard is refused, the
            ' card stays in the hand, and Take back is still offered.
            TableFixture.ClickOn(Cds(Thrown), MouseButtons.Right)
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(WH.WHP, Cards(Thrown).Pos)
            Assert.True(T.Table.CmdTakeBack.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub FourRaisedCardsOfASuitInSequenceMeldARun()
        Using T As New TableFixture
            T.LoadRound(2)
            ' Cards 30 to 34 are the Five to Nine of Hearts, so 30, 31, 32 and 34 leave a gap at
            ' the Eight and cannot make a run.
            T.GiveTo(WH.WHP, 30, 31, 32, 34)
            T.Table.CmdDiscard.PerformClick()
            TableFixture.Meld(7, 30, 31, 32, 34)
            Assert.Equal(WH.WHP, Cards(34).Pos)
            T.GiveTo(WH.WHP, 30, 31, 32, 33)
            TableFixture.Meld(7, 30, 31, 32, 33)
            Assert.All({30, 31, 32, 33}, Sub(C) Assert.True(Cards(C).InMeld(7)))
            Assert.Equal(Suits.Hearts, Melds(7).Suit)
            ' TCRank takes the lowest rank of the run and BCRank the highest: Five and Eight for
            ' cards 30 to 33.
            Assert.Equal(Ranks.Five, Melds(7).TCRank)
            Assert.Equal(Ranks.Eight, Melds(7).BCRank)
        End Using
    End Sub

    <Fact>
    Public Sub TheJokerFrameGivesAJokerARankAndSuit()
        Using T As New TableFixture
            T.DealToPlayer()
            T.GiveTo(WH.WHP, 105, 106)
            T.Table.CmdDiscard.PerformClick()
            ' Clicking a Joker opens the frame for picking the rank and suit it stands for.
            TableFixture.ClickOn(Cds(105))
            Assert.True(T.Table.FramJoker.Visible)
            T.Answer("OK")
            ' Confirming with nothing chosen only shows a message, and the Joker keeps its own
            ' rank.
            T.Table.CmdJoker.PerformClick()
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(Ranks.Joker, Cards(105).Rank)
            T.Table.RBV5.Checked = True
            T.Table.RBHearts.Checked = True
            T.Table.CmdJoker.PerformClick()
            Assert.False(T.Table.FramJoker.Visible)
            Assert.Equal(Ranks.Five, Cards(105).Rank)
            Assert.Equal(Suits.Hearts, Cards(105).Suit)
            TableFixture.ClickOn(Cds(106))
            T.Table.RBV9.Checked = True
            ' Cancel discards the chosen rank, so the Joker stays Joker with NoSuit.
            T.Table.CmdCancel.PerformClick()
            Assert.Equal(Ranks.Joker, Cards(106).Rank)
            Assert.Equal(Suits.NoSuit, Cards(106).Suit)
        End Using
    End Sub

    <Fact>
    Public Sub AfterTheContractTheNextTurnLaysOffOnAMeld()
        Using T As New TableFixture
            T.DealToPlayer()
            T.MeldTwoSets()
            T.Answer("OK")
            ' Clicking the label with nothing raised at the start of the next turn shows a
            ' message, and the drawn card 58 joins the hand.
            TableFixture.ClickOn(MeldLbl(7))
            Assert.Equal(0, T.Unanswered)
            ' 58 is the Seven of Diamonds from the second deck.
            Assert.Equal(WH.WHP, Cards(58).Pos)
            TableFixture.ClickOn(Cds(TableFixture.Hand().First(Function(C) C <> 58)), MouseButtons.Right)
            ' By the time the right-click returns, the other seats have played and it is the
            ' player's turn again.
            Assert.True(T.Turn(0))
            T.Table.CmdDiscard.PerformClick()
            TableFixture.ClickOn(MeldLbl(7))
            Assert.True(Cards(58).InMeld(7))
            ' Laying 58 on meld 7 takes its card count from 3 to 4.
            Assert.Equal(4, Melds(7).NCM)
            ' Meld 8 is checked only when the hand holds no Ten, because only then is the refusal
            ' message certain.
            If Not TableFixture.Hand().Any(Function(C) Cards(C).Rank = Ranks.Ten) Then
                TableFixture.ClickOn(MeldLbl(8))
                Assert.Contains("you do not seem to have a card that will meld in this Meld.", T.Table.LblBots.Text)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub RightClickDiscardsAndPassesPlayButNeverTheLastCard()
        Using T As New TableFixture
            T.DealToPlayer()
            T.Table.CmdStock.PerformClick()
            Dim Thrown As Integer = TableFixture.Hand().First()
            Dim Messages As New List(Of String)
            AddHandler T.Table.LblBots.TextChanged, Sub() Messages.Add(T.Table.LblBots.Text)
            TableFixture.ClickOn(Cds(Thrown), MouseButtons.Right)
            ' The first message after the discard is West starting its turn, so play passes to the
            ' left seat first.
            Assert.Equal(My.MySettings.Default.Wname & "  taking Discard/Stock card. If Stock then Discard offered.", Messages(0))
            Assert.NotEqual(WH.WHP, Cards(Thrown).Pos)
            Assert.True(T.Turn(0))
            Assert.Equal(10, TableFixture.Hand().Count)
            T.Table.CmdStock.PerformClick()
            Dim Last As Integer = TableFixture.Hand().First()
            ' Moving every other card into stock leaves a single card, so the next right-click
            ' tries to discard the last one.
            For Each C As Integer In TableFixture.Hand().Skip(1)
                Cards(C).Pos = WH.InStock
            Next
            T.Answer("OK")
            TableFixture.ClickOn(Cds(Last), MouseButtons.Right)
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(WH.WHP, Cards(Last).Pos)
            ' The hand ends with at least three cards, so the refused discard of the last card is
            ' followed by more cards joining the hand.
            Assert.True(TableFixture.Hand().Count >= 3)
        End Using
    End Sub

    <Fact>
    Public Sub SortButtonsLayTheHandOutBySuitOrRankAndDeSelectLowersIt()
        Using T As New TableFixture
            T.DealToPlayer()
            T.Table.BtnSortSuits.PerformClick()
            Dim Hand As List(Of Integer) = TableFixture.Hand()
            ' The suit layout must put cards left to right in the same order that Hand lists them.
            Assert.Equal(Hand, Hand.OrderBy(Function(C) Cds(C).Left).ToList())
            T.Table.BtnSortSets.PerformClick()
            ' The rank layout matches sorting by the Ranks values, where Ace is 13 after King and
            ' Joker is 14, with ties kept in index order. SortHandAll's rank passes keep that
            ' order.
            Assert.Equal(Hand.OrderBy(Function(C) Cards(C).Rank).ThenBy(Function(C) C).ToList(), Hand.OrderBy(Function(C) Cds(C).Left).ToList())
            T.Table.CmdDiscard.PerformClick()
            TableFixture.ClickOn(Cds(Hand(0)))
            Assert.Equal(500, Cds(Hand(0)).Top)
            T.Table.TSDeSelectRaised.PerformClick()
            ' De-select lowers every raised card back to the hand row at y = 512.
            Assert.All(TableFixture.Hand(), Sub(C) Assert.Equal(512, Cds(C).Top))
        End Using
    End Sub

End Class
