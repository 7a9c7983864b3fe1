''' <summary>
''' Starts the program through TableFixture and checks the cards SetItUp fills: suit and rank by
''' place in each deck, both decks alike, the jokers and some penalty points.
''' </summary>
Public Class SetUpTests

    <Fact>
    Public Sub StartDealsTwoDecksAndFourJokersInSuitAndRankOrder()
        Using T As New TableFixture
            For I As Integer = 1 To 104
                ' InDeck runs 0 to 51 in each deck, so I = 40 gives 39: suit 39 \ 13 = 3 (Spades),
                ' rank 0 (Two).
                Dim InDeck As Integer = (I - 1) Mod 52
                Assert.Equal(CType(Suits.Diamonds + InDeck \ 13, Suits), Cards(I).Suit)
                Assert.Equal(CType(Ranks.Two + InDeck Mod 13, Ranks), Cards(I).Rank)
                Assert.Equal(Cards(I).DisplayName, Cards(If(I > 52, I - 52, I + 52)).DisplayName)
            Next
            Assert.Equal(52, Cards.Skip(1).Take(104).Select(Function(C) C.DisplayName).Distinct().Count())
            For I As Integer = 105 To 108
                Assert.Equal(Ranks.Joker, Cards(I).Rank)
                Assert.Equal(Suits.NoSuit, Cards(I).Suit)
            Next
            Assert.All(Cards.Skip(1), Sub(C)
                                          Assert.NotNull(C.Img)
                                          Assert.InRange(C.Points, 2, 25)
                                      End Sub)
            ' Card 37 is the eleventh card of the third suit, so it is the Queen of Hearts; card
            ' 13 is the Ace of Diamonds.
            Assert.Equal("Queen of Hearts", Cards(37).DisplayName)
            Assert.Equal(10, Cards(37).Points)
            Assert.Equal(15, Cards(13).Points)
        End Using
    End Sub

End Class
