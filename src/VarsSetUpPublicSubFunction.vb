Public Module VarsSetUpPublicSubFunction

    ' Seats 0 to 3 index the per-seat arrays; WH1 to WH3 and Left, North, Right are other names for
    ' West, North and East. The last four are places that are no seat.
    Public Enum WH
        WHP = 0
        WHW = 1
        WHN = 2
        WHE = 3
        WH1 = 1
        WH2 = 2
        WH3 = 3
        Left = 1
        North = 2
        Right = 3
        InStock = 4
        InDiscard = 5
        InMeld = 6
        NoWhere = 7
    End Enum

    ' Ace is high; 0 means no rank picked.
    Public Enum Ranks
        NoRank = 0
        Two = 1
        Three = 2
        Four = 3
        Five = 4
        Six = 5
        Seven = 6
        Eight = 7
        Nine = 8
        Ten = 9
        Jack = 10
        Queen = 11
        King = 12
        Ace = 13
        Joker = 14
    End Enum

    ' 0 means no suit picked, so NoSuit is a value of its own; the four suits run 4 to 7.
    Public Enum Suits
        NoSuit = 3
        Diamonds = 4
        Clubs = 5
        Hearts = 6
        Spades = 7
    End Enum

    Public Enum MeldsNum
        Meld1 = 1
        Meld2 = 2
        Meld3 = 3
        Meld4 = 4
        Meld5 = 5
        Meld6 = 6
        Meld7 = 7
        Meld8 = 8
        Meld9 = 9
        Meld10 = 10
        Meld11 = 11
        Meld12 = 12
    End Enum

    Public Enum MeldTypes
        NoType = 0
        aSet = 1
        Arun = 2
    End Enum

    Public Structure CardType
        Dim Img As Image
        Dim Pos As WH
        Dim Rank As Ranks
        Dim Suit As Suits
        Dim InMeld() As Boolean
        Dim InRun As Boolean
        Dim inSet As Boolean
        Dim NoDiscard As Boolean
        Dim NoDiscardPerm As Boolean
        Dim Points As Integer
        Dim DisplayName As String
    End Structure

    Public Structure MeldType
        Dim Made As Boolean
        Dim MeldType As MeldTypes
        Dim Suit As Suits
        Dim Rank As Ranks
        Dim BCRank As Ranks
        Dim TCRank As Ranks
        Dim NCM As Integer
        Dim Started As Boolean
    End Structure

    Public Cards(108) As CardType
    Public Melds(12) As MeldType
    Public Cds(108) As PictureBox
    Public MeldLbl(12) As Label
    Public Card As PictureBox
    Public LblMeld As Label
    Public DelayMS As Integer
    Public MouseX As Integer
    Public MouseY As Integer
    Public ScoreX As Integer
    Public ScoreY As Integer

    ''' <summary>
    ''' Cards 1 to 104 are two decks, each in suit order Diamonds, Clubs, Hearts, Spades and within a
    ''' suit from Two up to Ace; 105 to 108 are the jokers. Penalty points: Two to Nine their face
    ''' value, Ten to King 10, Ace 15, Joker 25.
    ''' </summary>
    Public Sub SetItUp()
        Dim RankKeys() As String = {"2", "3", "4", "5", "6", "7", "8", "9", "10", "J", "Q", "K", "A"}
        Dim I As Integer = 0
        For Deck As Integer = 1 To 2
            For S As Integer = 0 To 3
                For R As Integer = 0 To 12
                    I += 1
                    Cards(I).Suit = CType(Suits.Diamonds + S, Suits)
                    Cards(I).Rank = CType(Ranks.Two + R, Ranks)
                    ' The face is named by the suit's initial and the rank, as D2 or SA.
                    Cards(I).Img = CType(My.Resources.ResourceManager.GetObject(Cards(I).Suit.ToString().Substring(0, 1) & RankKeys(R)), Image)
                    Cards(I).DisplayName = Cards(I).Rank.ToString() & " of " & Cards(I).Suit.ToString()
                    Cards(I).Points = If(R < 8, R + 2, If(R < 12, 10, 15))
                Next R
            Next S
        Next Deck
        For I = 105 To 108
            Cards(I).Suit = Suits.NoSuit
            Cards(I).Rank = Ranks.Joker
            Cards(I).Img = If(I < 107, My.Resources.JB, My.Resources.JR)
            Cards(I).DisplayName = "Joker"
            Cards(I).Points = 25
        Next I
    End Sub

    ''' <summary>
    ''' Waits DelayMS milliseconds while the window keeps painting.
    ''' </summary>
    Public Sub PauseIt()
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do While Watch.ElapsedMilliseconds < DelayMS
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    Private Sub PlaySound(ByVal Sound As IO.Stream)
        My.Computer.Audio.Play(Sound, AudioPlayMode.Background)
    End Sub

    Public Sub PlayCardDeal()
        PlaySound(My.Resources.CardDeal1)
    End Sub

    Public Sub PlayCardOther()
        PlaySound(My.Resources.playcard)
    End Sub

    Public Sub PlayShuffle()
        PlaySound(My.Resources.RIFFLE)
    End Sub

    Public Sub PlayUh()
        PlaySound(My.Resources.Uhho)
    End Sub

    Public Sub Playapplause()
        PlaySound(My.Resources.softapplause)
    End Sub

    Public Sub PlayWin()
        PlaySound(My.Resources.win)
    End Sub

    Public Sub PlayMale()
        PlaySound(My.Resources.MayIC)
    End Sub

    Public Sub PlayFirstFemale()
        PlaySound(My.Resources.MayIJ)
    End Sub

    Public Sub PlaySecondFemale()
        PlaySound(My.Resources.MayID)
    End Sub

End Module
