' Deals cards to the four seats and keeps the on-screen discard pile in step with the card data.
' ActualDeal picks a hand size from the round number and a starting seat from the Dealer setting,
' then calls the per-seat deal routines in rotation. DealCardWest takes one card, marks it as held
' by WH.WHW, optionally animates it and re-sorts that hand. AddCardDiscard appends a card to DCard
' and the count NCD, which SortDiscard then reads to lay out the pile.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "Deal"

    Private Sub DealCardWest()
        Dim Cd As Integer

        Cd = GetSingleCard()
        Cards(Cd).Pos = WH.WHW
        Cds(Cd).Visible = True
        ' With animation on, the card steps through three points with a 5 ms pause before landing
        ' at (30,60); DelayMS is reset to the Speed setting afterwards either way.
        If My.Settings.Animation = True Then
            DelayMS = 5
            Cds(Cd).Location = New Point(230, 250)
            Cds(Cd).BringToFront()
            PauseIt()
            Cds(Cd).Location = New Point(170, 300)
            Cds(Cd).BringToFront()
            PauseIt()
            Cds(Cd).Location = New Point(100, 260)
            Cds(Cd).BringToFront()
            PauseIt()
            Cds(Cd).Location = New Point(30, 60)
            Cds(Cd).BringToFront()
        End If

        If My.Settings.Sound = True Then
            PlayCardDeal()
        End If

        SortHandAll(WH.WHW)
        GetAndDisplayNCH()
        DelayMS = My.Settings.Speed
    End Sub

    Private Sub ActualDeal()

        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim L As Integer
        Dim M As Integer
        Dim NumC As Integer

        ' Round numbers below 5 give 10 cards per seat (40 in all), later rounds 12 (48).
        If My.Settings.Roundnumber < 5 Then
            NumC = 10
        Else
            NumC = 12
        End If
        ' Dealer chooses which seat receives the first card; a value outside 0 to 3 deals nothing.
        If My.Settings.Dealer = 1 Then
            For I = 1 To NumC
                DealCardNorth()
                DealCardEast()
                DealCardSouth()
                DealCardWest()
            Next
        End If
        If My.Settings.Dealer = 2 Then
            For J = 1 To NumC
                DealCardEast()
                DealCardSouth()
                DealCardWest()
                DealCardNorth()
            Next
        End If
        If My.Settings.Dealer = 3 Then
            For K = 1 To NumC
                DealCardSouth()
                DealCardWest()
                DealCardNorth()
                DealCardEast()
            Next
        End If
        If My.Settings.Dealer = 0 Then
            For L = 1 To NumC
                DealCardWest()
                DealCardNorth()
                DealCardEast()
                DealCardSouth()
            Next
        End If
        LblCardsW.Visible = True
        LblHandN.Visible = True
        LblHandE.Visible = True
        For M = 0 To 3
            SortHandAll(M)
        Next
        GetAndDisplayNCH()
    End Sub

#End Region

#Region "Common"

    Private Sub SortDiscard()
        Dim I As Integer
        Dim Left As Double

        Left = 480
        ' CInt rounds half to even, so six cards land at 480, 480, 481, 482, 482, 482.
        For I = 1 To NCD
            Cds(DCard(I)).Left = CInt(Left)
            Cds(DCard(I)).Top = 44
            Cds(DCard(I)).Image = Cards(DCard(I)).Img
            Cds(DCard(I)).BringToFront()
            Left += 0.5
        Next
    End Sub

    Private Sub AddCardDiscard(ByVal Cd As Integer)
        Cds(Cd).Visible = True
        Cds(Cd).Image = Cards(Cd).Img
        ' NCD is raised before storing, so DCard fills from index 1, matching SortDiscard's loop.
        NCD += 1
        LblDiscard.Text = "Discard:  " & NCD
        Cards(Cd).Pos = WH.InDiscard
        DCard(NCD) = Cd
        SortDiscard()
        PlayCardDeal()
    End Sub

#End Region


End Class
