' Lays out one seat's cards on the form: it scans card slots 1 to 108 and, for each slot whose
' Cards entry belongs to that seat, moves, reimages and restacks the Cds control at the same
' index. The three face-down seats each get a tightly packed row at one shared height. The face-up
' seat gets a wider row lower down, either in index order or grouped by rank. Cards and Cds are
' parallel arrays read by the same index, and each placed control stores that index in its Tag.
' Turn decides whether the face-up cards get a hand cursor and are enabled.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Who picks both which cards are placed and which layout is used; a value outside the four
    ''' handled seats matches no Case and leaves every control untouched. Cards and Cds must both
    ''' accept indices 1 through 108.
    ''' </summary>
    Private Sub SortHandAll(ByVal Who As WH)
        ' The y coordinate shared by all three face-down rows. Only the starting x differs between
        ' those rows.
        Dim RowY As Integer = 44
        ' Each face-down row has its own running x that starts here and grows by 3 per card
        ' placed. Ten East cards land at x = 156, 159, ..., 183.
        Dim EastX As Integer = 156
        ' North starts at the left edge, so North's row begins at x = 0.
        Dim NorthX As Integer = 0
        Dim WestX As Integer = 320
        ' The x coordinate of the next face-up card. Every face-up card sits at y = 512.
        Dim HandX As Integer = 90
        ' Each branch repeats the same per-card steps and differs only in which running x it
        ' advances, so a change to one seat's placement has to be copied to the others by hand.
        Select Case Who
            Case WH.WHN
                ' Scanning in index order means the card with the lowest index among the seat's
                ' cards sits leftmost and the highest sits rightmost.
                For n As Integer = 1 To 108
                    If Cards(n).Pos = Who Then
                        ' Face-down seats always show the shared back image, whatever the card is,
                        ' and Visible, Enabled and Cursor are not touched here.
                        Cds(n).Image = My.Resources.Back1
                        Cds(n).Location = New Point(NorthX, RowY)
                        ' Each BringToFront puts the control on top of the z-order, so raising
                        ' cards in left-to-right order draws each later card above the earlier
                        ' ones wherever they overlap.
                        Cds(n).BringToFront()
                        ' The Tag keeps the Cards index on the control, so a control can be traced
                        ' back to its card without searching.
                        Cds(n).Tag = n
                        ' The step is only 3 pixels, so a long row stays narrow. North with 11
                        ' cards ends with its last card at x = 30.
                        NorthX += 3
                    End If
                Next
            ' Same steps as North, but the row starts at EastX.
            Case WH.WHE
                For n As Integer = 1 To 108
                    If Cards(n).Pos = Who Then
                        Cds(n).Image = My.Resources.Back1
                        Cds(n).Location = New Point(EastX, RowY)
                        Cds(n).BringToFront()
                        Cds(n).Tag = n
                        EastX += 3
                    End If
                Next
            ' Same steps as North, but the row starts at WestX.
            Case WH.WHW
                For n As Integer = 1 To 108
                    If Cards(n).Pos = Who Then
                        Cds(n).Image = My.Resources.Back1
                        Cds(n).Location = New Point(WestX, RowY)
                        Cds(n).BringToFront()
                        Cds(n).Tag = n
                        WestX += 3
                    End If
                Next
            ' The face-up seat sets Visible = True explicitly, because unlike the face-down rows
            ' its cards are shown with their own faces.
            Case WH.WHP
                ' With SortSuits set, cards are laid out in plain index order in one pass.
                ' Otherwise they are grouped by rank in the passes below.
                If SortSuits = True Then ' no list here
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = Who Then
                            ' Img on the Cards entry supplies this card's face, in contrast to the
                            ' shared back image used for the other seats.
                            Cds(Counter).Image = Cards(Counter).Img
                            Cds(Counter).Visible = True
                            ' All face-up cards share y = 512, and only HandX moves.
                            Cds(Counter).Location = New Point(HandX, 512)
                            Cds(Counter).BringToFront()
                            Cds(Counter).Tag = Counter
                            ' A 28-pixel step spaces the face-up cards further apart than the
                            ' 3-pixel face-down step. Three cards at indices 7, 10 and 40 land at
                            ' x = 90, 118 and 146.
                            HandX += 28
                            ' Cursor and Enabled are only ever set here, never reset. When it is
                            ' not this seat's turn, each card keeps whatever Cursor and Enabled it
                            ' already had.
                            If Turn(Who) = True Then
                                Cds(Counter).Cursor = Cursors.Hand
                                Cds(Counter).Enabled = True
                            End If
                        End If
                    Next
                Else
                    ' Grouped layout uses one full pass over all 108 cards per rank, from Two up
                    ' to Joker. The pass order is the left-to-right order on screen. Within a
                    ' rank, cards keep index order. HandX carries over from pass to pass, so the
                    ' groups sit end to end with no gap.
                    For n As Integer = 1 To 108
                        ' Every grouped pass checks ownership first and rank second, so cards held
                        ' by other seats are skipped no matter what their rank is.
                        If Cards(n).Pos = Who Then
                            ' Example: if the hand holds a Two at index 40, a Five at index 10 and
                            ' a Two at index 7, this pass places index 7 at x = 90 and index 40 at
                            ' x = 118. The Three and Four passes place nothing, and the Five pass
                            ' puts index 10 at x = 146.
                            If Cards(n).Rank = Ranks.Two Then
                                Cds(n).Image = Cards(n).Img
                                Cds(n).Visible = True
                                Cds(n).Location = New Point(HandX, 512)
                                Cds(n).BringToFront()
                                Cds(n).Tag = n
                                ' HandX is not reset between passes, so the first card of the next
                                ' rank group starts 28 pixels after the last card placed here.
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(n).Cursor = Cursors.Hand
                                    Cds(n).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    ' A rank with no cards in the hand adds no gap, because HandX only moves when
                    ' a card is placed.
                    For n As Integer = 1 To 108
                        If Cards(n).Pos = Who Then
                            If Cards(n).Rank = Ranks.Three Then
                                Cds(n).Image = Cards(n).Img
                                Cds(n).Visible = True
                                Cds(n).Location = New Point(HandX, 512)
                                Cds(n).BringToFront()
                                Cds(n).Tag = n
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(n).Cursor = Cursors.Hand
                                    Cds(n).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For n As Integer = 1 To 108
                        If Cards(n).Pos = Who Then
                            If Cards(n).Rank = Ranks.Four Then
                                Cds(n).Image = Cards(n).Img
                                Cds(n).Visible = True
                                Cds(n).Location = New Point(HandX, 512)
                                Cds(n).BringToFront()
                                Cds(n).Tag = n
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(n).Cursor = Cursors.Hand
                                    Cds(n).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    ' This pass and the ones before it test ownership against Who, and later
                    ' passes test against WH.WHP. Inside this Case, Who equals WH.WHP, so both
                    ' tests select the same cards.
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = Who Then
                            If Cards(Counter).Rank = Ranks.Five Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        ' From here on, ownership is tested against WH.WHP directly. This branch
                        ' only runs when Who is WH.WHP, so the result is the same.
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Six Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Seven Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Eight Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Nine Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Ten Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Jack Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Queen Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.King Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    ' Aces are placed after Kings, so in the grouped layout they sit at the high
                    ' end of the row rather than before the Twos.
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            If Cards(Counter).Rank = Ranks.Ace Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                    ' Jokers get the last pass, so they always end up rightmost and drawn on top
                    ' of every other face-up card.
                    For Counter As Integer = 1 To 108
                        If Cards(Counter).Pos = WH.WHP Then
                            ' A card of a rank that none of these passes checks would be skipped
                            ' entirely, keeping its old image, location and visibility.
                            If Cards(Counter).Rank = Ranks.Joker Then
                                Cds(Counter).Image = Cards(Counter).Img
                                Cds(Counter).Visible = True
                                Cds(Counter).Location = New Point(HandX, 512)
                                Cds(Counter).BringToFront()
                                Cds(Counter).Tag = Counter
                                HandX += 28
                                If Turn(Who) = True Then
                                    Cds(Counter).Cursor = Cursors.Hand
                                    Cds(Counter).Enabled = True
                                End If
                            End If
                        End If
                    Next
                End If
        End Select
    End Sub

End Class
