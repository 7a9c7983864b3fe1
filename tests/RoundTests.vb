''' <summary>
''' The computer seats, the rounds and the scoring. Card numbers as in PlayerTests.
''' </summary>
Public Class RoundTests

    ''' <summary>
    ''' Adds the Points of each card that TableFixture.Hand finds at the seat; the scoring tests
    ''' compare this sum with the score labels and the saved totals.
    ''' </summary>
    Private Shared Function HandPoints(ByVal Seat As WH) As Integer
        Return TableFixture.Hand(Seat).Sum(Function(C) Cards(C).Points)
    End Function

    <Fact>
    Public Sub TheSeatsTakeMakeTheirContractDiscardAndHandOn()
        Using T As New TableFixture
            T.DealToPlayer()
            ' West is given the Sevens 6, 19, 32 and the Tens 9, 22, 35, two sets of three and the
            ' round-1 contract, so it can meld on its first turn.
            T.GiveTo(WH.WHW, 6, 19, 32, 9, 22, 35)
            Dim Messages As New List(Of String)
            ' Each text the label shows is kept, because every seat's message replaces the one
            ' before; only this list still holds them all once the seats have played.
            AddHandler T.Table.LblBots.TextChanged, Sub() Messages.Add(T.Table.LblBots.Text)
            T.Table.CmdDiscard.PerformClick()
            ' Taking the discard and then right-clicking a card of the player's hand ends the
            ' player's turn, so West, North and East play before control comes back.
            TableFixture.ClickOn(Cds(TableFixture.Hand().First()), MouseButtons.Right)
            For Each Name As String In {My.MySettings.Default.Wname, My.MySettings.Default.Nname, My.MySettings.Default.Ename}
                Assert.Contains(Name & "  taking Discard/Stock card. If Stock then Discard offered.", Messages)
                Assert.Contains(Name & "  discard card.", Messages)
            Next
            Assert.Contains(Messages, Function(M) M.StartsWith(My.MySettings.Default.Wname & "  Melding "))
            ' Index 1 of ContractMade and MayITwice is West's, and Melds 1 and 2 hold West's two
            ' sets.
            Assert.True(CType(T.Field("ContractMade"), Boolean())(1))
            Assert.True(Melds(1).Made And Melds(2).Made)
            Assert.Equal(3, Melds(1).NCM)
            ' 10 dealt and 1 taken, 6 melded and 1 discarded, and 3 for each May I that West said since.
            Assert.True(TableFixture.Hand(WH.WHW).Count <= 4 + 3 * CType(T.Field("MayITwice"), Integer())(1))
            Assert.True(T.Turn(0))
            Assert.Contains(My.MySettings.Default.Pname & "  it's now your turn.", Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ASeatHoldingAPairClaimsTheOfferedDiscardWithMayI()
        Using T As New TableFixture
            T.DealToPlayer()
            ' NCD is the number of cards on the pile, so DCard(NCD) is its top card.
            Dim Top As Integer = T.DCard(CInt(T.Field("NCD")))
            ' Indexes above 104 are jokers, and a joker's rank matches no card from 1 to 104. It
            ' goes to the player, and GiveTo's swap puts a player's card in its place on the pile,
            ' which becomes the new top.
            If Top > 104 Then
                T.GiveTo(WH.WHP, Top)
                Top = T.DCard(CInt(T.Field("NCD")))
            End If
            ' With two decks each rank has eight cards, so seven others remain, and the first two
            ' of them are taken.
            Dim Pair() As Integer = Enumerable.Range(1, 104).Where(Function(C) C <> Top AndAlso Cards(C).Rank = Cards(Top).Rank).Take(2).ToArray()
            T.GiveTo(WH.WHW, Pair)
            ' Further cards of that rank already in West's hand go to the stock, so West holds
            ' exactly the pair.
            For Each Other As Integer In TableFixture.Hand(WH.WHW).Where(Function(C) Cards(C).Rank = Cards(Top).Rank AndAlso Not Pair.Contains(C))
                Cards(Other).Pos = WH.InStock
            Next
            ' The seats may have played before the player's first turn; West has said no May I yet.
            CType(T.Field("MayITwice"), Integer())(1) = 0
            Dim Held As Integer = TableFixture.Hand(WH.WHW).Count
            Dim Messages As New List(Of String)
            AddHandler T.Table.LblBots.TextChanged, Sub() Messages.Add(T.Table.LblBots.Text)
            ' MayIfrom runs with the player's seat as argument, and West, holding two cards of the
            ' top card's rank, answers with May I.
            T.Run("MayIfrom", WH.WHP)
            Assert.Contains(My.MySettings.Default.Wname & "  says May I? taking Discard and 2 Stock cards.", Messages)
            Assert.Equal(WH.WHW, Cards(Top).Pos)
            ' There are three more cards: the discard and the two stock cards named in the
            ' message.
            Assert.Equal(Held + 3, TableFixture.Hand(WH.WHW).Count)
            Assert.Equal(1, CType(T.Field("MayITwice"), Integer())(1))
        End Using
    End Sub

    ''' <summary>
    ''' A seat lays the contract of its round that its jokers complete: two pairs with two jokers,
    ''' a run and two sets found in the second suit tried, a gap in a run, runs of three. Held is
    ''' West's whole hand; Laid is the number of cards in each of West's contract melds.
    ''' </summary>
    <Theory>
    <InlineData(1, "4 17 8 21 105 106 40 38", "3 3", 0)>
    <InlineData(5, "5 6 7 8 58 14 15 16 17 21 34 12 25 51 105 106", "4 3 3", 2)>
    <InlineData(6, "31 32 34 14 15 16 12 25 105 106 107", "4 4 3", 0)>
    <InlineData(7, "14 15 16 31 32 33 47 48 49 105 106 107", "4 4 4", 0)>
    <InlineData(7, "14 15 16 31 32 33 34 47 48 49 50 105", "4 4 4", 0)>
    Public Sub ASeatMakesTheContractThatItsJokersComplete(ByVal Round As Integer, ByVal Held As String, ByVal Laid As String, ByVal JokersKept As Integer)
        ' In the first row, cards 4 and 17 sit at deck positions 3 and 16, both Fives, and 8 and
        ' 21 are both Nines. Each pair takes one joker, which gives two sets of three and leaves
        ' no joker in hand.
        Using T As New TableFixture
            T.DealToPlayer()
            ' The round setting and the method name, MakeContract plus the round number, pick that
            ' round's contract code.
            My.MySettings.Default.Roundnumber = Round
            T.Holds(WH.WHW, Held.Split(" "c).Select(AddressOf Integer.Parse).ToArray())
            T.Run("MakeContract" & Round & "Bots", WH.WHW)
            Assert.True(CType(T.Field("ContractMade"), Boolean())(1))
            ' Melds 1 to 3 are West's contract slots. The card counts of the slots that were made
            ' are joined with spaces, so two made sets of three give "3 3".
            Assert.Equal(Laid, String.Join(" ", Melds.Skip(1).Take(3).Where(Function(M) M.Made).Select(Function(M) M.NCM)))
            ' Indexes above 104 are jokers, so this counts the jokers West still holds after
            ' melding.
            Assert.Equal(JokersKept, TableFixture.Hand(WH.WHW).Where(Function(C) C > 104).Count())
        End Using
    End Sub

    <Fact>
    Public Sub ASeatWithoutAJokerLeavesItsRunOfThreeFreeToDiscard()
        Using T As New TableFixture
            T.DealToPlayer()
            My.MySettings.Default.Roundnumber = 3
            ' Cards 14, 15 and 16 are the Two, Three and Four of the second suit, a run of three.
            ' Without a joker the contract fails, and none of West's cards may stay barred from
            ' discarding.
            T.Holds(WH.WHW, 14, 15, 16, 8, 38, 43)
            T.Run("MakeContract3Bots", WH.WHW)
            Assert.False(CType(T.Field("ContractMade"), Boolean())(1))
            Assert.DoesNotContain(TableFixture.Hand(WH.WHW), Function(C) Cards(C).NoDiscardPerm)
        End Using
    End Sub

    <Fact>
    Public Sub TheRunAndSetChecksCountOnlyTheCardsThatTheSeatHoldsFree()
        Using T As New TableFixture
            T.DealToPlayer()
            ' The Six and Seven of Hearts with the Nine and a joker make a run, but not when North
            ' holds the Seven.
            T.GiveTo(WH.WHN, 32)
            T.Holds(WH.WHW, 31, 34, 105)
            ' The arguments after the seat are the run number and the suit.
            Assert.False(CBool(T.Run("InBetweenCardPlusJokerCheck", WH.WHW, 1, CInt(Suits.Hearts))))
            Assert.False(Cards(32).NoDiscardPerm)
            ' The Two to Five of Hearts in West's first run make no second run with a joker.
            T.Holds(WH.WHW, 27, 28, 29, 30, 105)
            ' CheckTheRun records West's first Hearts run, so its cards no longer count as free
            ' for run 2.
            T.Run("CheckTheRun", WH.WHW, CByte(1), Suits.Hearts)
            Assert.False(CBool(T.Run("InBetweenCardPlusJokerCheck", WH.WHW, 2, CInt(Suits.Hearts))))
            ' A joker already in a set keeps its rank; the free one fills the gap.
            T.Run("ClearInSetInRun", WH.WHW)
            T.Holds(WH.WHW, 31, 32, 34, 105, 106)
            T.Run("AddJokerToSet", WH.WHW, Ranks.King)
            Assert.True(CBool(T.Run("InBetweenCardPlusJokerCheck", WH.WHW, 1, CInt(Suits.Hearts))))
            ' Cards 31, 32 and 34 are the Six, Seven and Nine of Hearts. Joker 105 stays a King,
            ' and joker 106 is given the missing Eight.
            Assert.Equal(Ranks.King, Cards(105).Rank)
            Assert.Equal(Ranks.Eight, Cards(106).Rank)
            ' The Seven of Hearts on the pile fills the gap in West's Five, Six and Eight.
            T.Run("ClearInSetInRun", WH.WHW)
            ' Card 32 is first brought into West's hand, so that AddCardDiscard moves it from
            ' there onto the pile.
            T.Holds(WH.WHW, 32)
            T.Run("AddCardDiscard", 32)
            T.Holds(WH.WHW, 30, 31, 44, 33, 46)
            Assert.True(CBool(T.Run("WantDiscardRun2Check", WH.WHW)))
            ' In round 6 a set takes three cards outside both runs.
            My.MySettings.Default.Roundnumber = 6
            ' Cards 14 to 17 are the Two to Five of Clubs, West's second run. Cards 8 and 21 are
            ' two Nines, one card short of a set.
            T.Holds(WH.WHW, 27, 28, 29, 30, 14, 15, 16, 17, 8, 21)
            T.Run("CheckTheRun", WH.WHW, CByte(1), Suits.Hearts)
            T.Run("CheckTheRun", WH.WHW, CByte(2), Suits.Clubs)
            Assert.False(CBool(T.Run("FinalCheckSets", Ranks.Nine, WH.WHW)))
            ' Card 47, at deck position 46, is a third Nine, so the set check now passes.
            T.Holds(WH.WHW, 27, 28, 29, 30, 14, 15, 16, 17, 8, 21, 47)
            Assert.True(CBool(T.Run("FinalCheckSets", Ranks.Nine, WH.WHW)))
        End Using
    End Sub

    <Fact>
    Public Sub AGameLoadedAfterAFinishedGameGoesOnFromItsOwnTotals()
        Using T As New TableFixture
            ' Round 7 is the last, so running out of stock twice finishes the game and NextRound
            ' offers a new one.
            T.LoadRound(7)
            T.RunOutOfStockTwice()
            Assert.Equal("New Game", T.Table.NextRound.Text)
            ' West's saved total is set before the next load. The result shows that the loaded
            ' game adds to this setting rather than to the finished game's total.
            My.MySettings.Default.TSW = 100
            T.LoadRound(3)
            Dim West As Integer = HandPoints(WH.WHW)
            T.RunOutOfStockTwice()
            Assert.Equal(100 + West, My.MySettings.Default.TSW)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyStockIsRefilledOnceThenTheRoundIsScored()
        Using T As New TableFixture
            T.DealToPlayer()
            ' With every stock card on the pile, the next draw has to refill the stock, and the
            ' queued OK answers the dialog this shows.
            T.EmptyTheStock()
            Dim Top As Integer = T.DCard(CInt(T.Field("NCD")))
            Dim Pile As Integer = CInt(T.Field("NCD"))
            T.Answer("OK")
            Dim Drawn As Integer = CInt(T.Run("GetSingleCard"))
            Assert.Equal(0, T.Unanswered)
            Assert.Equal(WH.InStock, Cards(Drawn).Pos)
            ' Only the top card stays on the pile and the others become the stock, so with 60
            ' cards on the pile NCS is 59.
            Assert.Equal(1, CInt(T.Field("NCD")))
            Assert.Equal(Top, T.DCard(1))
            Assert.Equal(Pile - 1, CInt(T.Field("NCS")))
            Assert.False(T.Table.FramScore.Visible)
            ' A second empty stock is not refilled. GetSingleCard returns 0, and the round is
            ' scored with no winner, each seat scoring the points left in its hand.
            T.EmptyTheStock()
            T.Answer("OK")
            Assert.Equal(0, CInt(T.Run("GetSingleCard")))
            Assert.Equal(0, T.Unanswered)
            Assert.True(T.Table.FramScore.Visible)
            Assert.Equal("No outright winner on this round. See above for details.", T.Table.LblWhoWon.Text)
            Assert.Equal(CStr(HandPoints(WH.WHP)), T.Table.LblPscore1.Text)
            Assert.Equal(CStr(HandPoints(WH.WHE)), T.Table.LblEscore1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ARoundEndsWhenAHandIsEmptyAndTheNextRoundDeals()
        Using T As New TableFixture
            T.DealToPlayer()
            T.MeldTwoSets()
            ' The player keeps card 58, the fourth Seven, and right-clicks another card to discard
            ' it.
            TableFixture.ClickOn(Cds(TableFixture.Hand().First(Function(C) C <> 58)), MouseButtons.Right)
            T.Table.CmdStock.PerformClick()
            ' Every other card leaves the player's hand, so playing 58 empties it.
            For Each Other As Integer In TableFixture.Hand().Where(Function(C) C <> 58)
                Cards(Other).Pos = WH.InStock
            Next
            Dim West As Integer = HandPoints(WH.WHW)
            Dim North As Integer = HandPoints(WH.WHN)
            Dim Dealer As Integer = My.MySettings.Default.Dealer
            ' Clicking meld label 7, where the Sevens were laid, plays card 58 there, and the
            ' empty hand ends the round.
            TableFixture.ClickOn(MeldLbl(7))
            Assert.True(T.Table.FramScore.Visible)
            Assert.Equal(My.MySettings.Default.Pname & " won this round. See above for details.", T.Table.LblWhoWon.Text)
            ' The player, out of cards, scores 0. West scores its hand points, and North's total
            ' equals its points from this first round.
            Assert.Equal("0", T.Table.LblPscore1.Text)
            Assert.Equal(CStr(West), T.Table.LblWscore1.Text)
            Assert.Equal(CStr(North), T.Table.LblNscoreTotal.Text)
            Assert.Equal(North, My.MySettings.Default.TSN)
            Assert.Equal("Round 2", T.Table.NextRound.Text)
            T.Table.NextRound.PerformClick()
            Assert.Equal(2, My.MySettings.Default.Roundnumber)
            ' The deal passes one seat on, wrapping from seat 3 back to 0.
            Assert.Equal((Dealer + 1) Mod 4, My.MySettings.Default.Dealer)
            Assert.Equal("Contract: Run 4 & Set 3.", T.Table.TSRndDetails.Text)
            Assert.Equal("Run-S", MeldLbl(7).Text)
            Assert.Equal(10, TableFixture.Hand().Count)
            Assert.True(T.Turn(0))
        End Using
    End Sub

    <Fact>
    Public Sub AfterRoundSevenTheLowestTotalWinsAndATieCountsForNobody()
        Using T As New TableFixture
            ' NGWP is read once before both games, so the check can show that the tie adds
            ' nothing.
            Dim Won As Long = My.MySettings.Default.NGWP
            For Each Tie As Boolean In {False, True}
                My.MySettings.Default.TSP = 0
                ' In the first pass only the player has 0; in the second pass West ties it.
                My.MySettings.Default.TSW = If(Tie, 0, 1000)
                My.MySettings.Default.TSN = 1000
                My.MySettings.Default.TSE = 1000
                T.LoadRound(7)
                For Each C As Integer In TableFixture.Hand(WH.WHP).Concat(TableFixture.Hand(WH.WHW))
                    Cards(C).Pos = WH.InStock
                Next
                ' Cards 1 and 53 are the same card of the two decks, so both hands hold equal
                ' points, and TSP becomes 2, the points of that card.
                Cards(1).Pos = WH.WHP
                Cards(53).Pos = WH.WHW
                T.RunOutOfStockTwice()
                Assert.Equal("New Game", T.Table.NextRound.Text)
                Assert.Equal(2, My.MySettings.Default.TSP)
            Next
            ' Over both games NGWP rises by only one, because the clear win counts and the tie
            ' does not.
            Assert.Equal(Won + 1, My.MySettings.Default.NGWP)
            Assert.Equal("Points tied on this game. See above. No statistics kept.", T.Table.LblWhoWon.Text)
            T.Answer("OK")
            ' Save and Exit after a finished game, with its dialog answered OK, leaves no saved
            ' game and resets the round to 0.
            T.Table.CmdSaveExit.PerformClick()
            Assert.Equal(0, T.Unanswered)
            Assert.False(My.MySettings.Default.Gamesaved)
            Assert.Equal(0, My.MySettings.Default.Roundnumber)
        End Using
    End Sub

End Class
