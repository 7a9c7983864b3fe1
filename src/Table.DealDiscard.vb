' Finishes dealing a hand by moving one card from the stock to the discard, then prepares the
' table for the round's contract. DealDiscard runs a fixed sequence. GetSingleCard feeds
' AddCardDiscard, SortDeck re-sorts, and GetPoints refreshes the score that the status strip then
' reads. The twelve meld slots are then shown, trimmed and labelled. Everything is keyed on shared
' state: My.Settings.Roundnumber picks the contract, WH.WHP indexes Points and ContractMade, and
' the Melds array receives the run or set type that the labels show. Each seat has one back colour
' for all its slots: Cyan for West, SkyBlue for North, LightCoral for East and LawnGreen for
' South.
Partial Public Class Table
  Inherits System.Windows.Forms.Form

#Region "Modules - Play Rounds - Process Play "

#Region "Deal Mod - Deal Hands - Shuffle Back Row -- Ok"

  ''' <summary>
  ''' Roundnumber minus one selects a case from 0 to 6, that is rounds 1 to 7. Rounds 1 to 3 use
  ''' eight slots in pairs: West 1-2, North 3-4, East 5-6, South 7-8. Rounds 4 to 7 use twelve slots
  ''' in threes, but East takes 10-12 while South keeps 7-9, so slot numbers do not follow seat
  ''' order there. A round number outside 1 to 7 matches no case, so all twelve slots stay visible
  ''' and keep the text, colours, tooltips and meld types left by whatever ran before.
  ''' </summary>
  Private Sub DealDiscard() ' discard card 
    '=============================
    '
    'Take one card from the TopStock position and add it to the discard, then sort.
    '
    '=============================TopStock / NCD--
    Dim TheTopStockCardValue As Integer = 0

    ' The returned value is kept only to pass it straight to AddCardDiscard; nothing here checks
    ' it first.
    TheTopStockCardValue = GetSingleCard()
    AddCardDiscard(TheTopStockCardValue)

    'once added to discard then we can sort all cards. 
    SortDeck()

    ' Both pile labels are shown on every call. NCD is read only after AddCardDiscard and SortDeck
    ' have run, so the discard label shows its value as those calls leave it.
    LblStock.Visible = True
    LblDiscard.Visible = True
    LblDiscard.Text = "Discard: " & NCD

    ' GetPoints must run before the next line reads Points, or the status strip would show the
    ' previous score. Points is indexed by the round number itself, whereas the contract switch
    ' below uses round number minus one. In round 3, for example, the score comes from
    ' Points(WH.WHP, 3) and the contract from Case 2.
    GetPoints(WH.WHP)
    TSPointsHand.Text = "Points Hand: " & Points(WH.WHP, My.Settings.Roundnumber)
    '============================
    'Go thru all meld lbls and make visible 
    For I = 1 To 12
      ' Every slot is made visible first, so slots hidden by an earlier short round reappear; the
      ' next block then hides whatever this round does not use.
      MeldLbl(I).Visible = True
    Next
    '############################

    'Then - Check out which are not used - based on round number 
    Select Case My.Settings.Roundnumber - 1
      ' Cases 0 to 2 are rounds 1 to 3, whose contracts need two melds per seat, so slots 9 to 12
      ' are hidden and eight remain. In round 4 the value is 3, no case matches, and all twelve
      ' stay visible; the same holds for rounds 5 to 7.
      Case 0, 1, 2
        For II = 9 To 12
          MeldLbl(II).Visible = False
        Next
    End Select

    'group by color - West / North / East / South.
    'Then need to change both the text and the back color to match.
    '##########################################################################################
    '
    '  CONTRACT CARDS -- By Group -- 1 to 4 - West -- 

    Select Case My.Settings.Roundnumber - 1

      ' Round 1: all eight visible slots become sets. Melds 9 to 12 are not assigned here and keep
      ' whatever type an earlier round gave them; they are hidden in this round.
      Case 0  ' 2 sets of 3's
        '======================================================
        'Select CONTRACT as SETS
        '=======================================================

        For I = 1 To 8
          Melds(I).MeldType = MeldTypes.aSet
        Next

        MeldLbl(1).Text = "Set-W"
        MeldLbl(2).Text = "Set-W"
        MeldLbl(1).BackColor = Color.Cyan
        MeldLbl(2).BackColor = Color.Cyan
        ToolTip1.SetToolTip(MeldLbl(1), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(2), My.Settings.MsgLayOffContractMsg)

        MeldLbl(3).Text = "Set-N"
        MeldLbl(3).BackColor = Color.SkyBlue
        MeldLbl(4).Text = "Set-N"
        MeldLbl(4).BackColor = Color.SkyBlue
        ToolTip1.SetToolTip(MeldLbl(3), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(4), My.Settings.MsgLayOffContractMsg)

        MeldLbl(5).Text = "Set-E"
        MeldLbl(5).BackColor = Color.LightCoral
        MeldLbl(6).Text = "Set-E"
        MeldLbl(6).BackColor = Color.LightCoral
        ToolTip1.SetToolTip(MeldLbl(5), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(6), My.Settings.MsgLayOffContractMsg)

        MeldLbl(7).Text = "Set-S"
        MeldLbl(8).Text = "Set-S"
        MeldLbl(7).BackColor = Color.LawnGreen
        MeldLbl(8).BackColor = Color.LawnGreen
        ' Only South's tooltips depend on ContractMade(WH.WHP): before the contract they prompt to
        ' meld, after it they prompt to lay off. West, North and East always get the lay-off text.
        ' The same pattern repeats in every round below.
        If ContractMade(WH.WHP) = False Then
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgMeldSet)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgMeldSet)
        Else
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgLayOffContractMsg)
        End If

        ' Each case sets the contract text on the status strip, so a round outside 1 to 7 leaves
        ' the text from the last round that matched.
        TSRndDetails.Text = "Contract: 2 Sets of 3."

      ' Round 2: in each seat's pair the lower slot is a run and the upper a set. Melds 1, 3, 5
      ' and 7 become Arun and Melds 2, 4, 6 and 8 become aSet, each assigned one by one because
      ' the types alternate.
      Case 1  'one run 4, one set 3
        '=======================================================
        'Select CONTRACT as RUNS and SETS
        '=======================================================

        MeldLbl(1).Text = "Run-W"
        MeldLbl(2).Text = "Set-W"
        Melds(1).MeldType = MeldTypes.Arun
        Melds(2).MeldType = MeldTypes.aSet
        MeldLbl(2).BackColor = Color.Cyan
        MeldLbl(1).BackColor = Color.Cyan
        ToolTip1.SetToolTip(MeldLbl(1), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(2), My.Settings.MsgLayOffContractMsg)

        MeldLbl(3).Text = "Run-N"
        MeldLbl(4).Text = "Set-N"
        Melds(3).MeldType = MeldTypes.Arun
        Melds(4).MeldType = MeldTypes.aSet
        MeldLbl(4).BackColor = Color.SkyBlue
        MeldLbl(3).BackColor = Color.SkyBlue
        ToolTip1.SetToolTip(MeldLbl(3), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(4), My.Settings.MsgLayOffContractMsg)

        MeldLbl(5).Text = "Run-E"
        MeldLbl(6).Text = "Set-E"
        Melds(5).MeldType = MeldTypes.Arun
        Melds(6).MeldType = MeldTypes.aSet
        MeldLbl(6).BackColor = Color.LightCoral
        MeldLbl(5).BackColor = Color.LightCoral
        ToolTip1.SetToolTip(MeldLbl(5), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(6), My.Settings.MsgLayOffContractMsg)

        MeldLbl(8).BackColor = Color.LawnGreen
        MeldLbl(7).BackColor = Color.LawnGreen
        MeldLbl(7).Text = "Run-S"
        MeldLbl(8).Text = "Set-S"
        Melds(7).MeldType = MeldTypes.Arun
        Melds(8).MeldType = MeldTypes.aSet
        ' Before the contract, South's tooltips follow the slot types: MsgMeldRun on slot 7, the
        ' run, and MsgMeldSet on slot 8, the set.
        If ContractMade(WH.WHP) = False Then
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgMeldRun)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgMeldSet)
        Else
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgLayOffContractMsg)
        End If

        TSRndDetails.Text = "Contract: Run 4 & Set 3."
      Case 2  ' 2 runs of 4's
        '=======================================================
        'Select CONTRACT as RUNS
        '=======================================================
        For I As Byte = 1 To 8
          ' Round 3: the loop marks Melds 1 to 8 as runs, while Melds 9 to 12 keep earlier types
          ' and stay hidden. A Byte counter holds these small indices without overflow.
          Melds(I).MeldType = MeldTypes.Arun
        Next

        MeldLbl(1).Text = "Run-W"
        MeldLbl(2).Text = "Run-W"
        MeldLbl(2).BackColor = Color.Cyan
        MeldLbl(1).BackColor = Color.Cyan
        ToolTip1.SetToolTip(MeldLbl(1), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(2), My.Settings.MsgLayOffContractMsg)

        MeldLbl(3).Text = "Run-N"
        MeldLbl(4).Text = "Run-N"
        MeldLbl(4).BackColor = Color.SkyBlue
        MeldLbl(3).BackColor = Color.SkyBlue
        ToolTip1.SetToolTip(MeldLbl(3), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(4), My.Settings.MsgLayOffContractMsg)

        MeldLbl(5).Text = "Run-E"
        MeldLbl(6).Text = "Run-E"
        MeldLbl(6).BackColor = Color.LightCoral
        MeldLbl(5).BackColor = Color.LightCoral
        ToolTip1.SetToolTip(MeldLbl(5), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(6), My.Settings.MsgLayOffContractMsg)

        MeldLbl(7).BackColor = Color.LawnGreen
        MeldLbl(8).BackColor = Color.LawnGreen
        MeldLbl(7).Text = "Run-S"
        MeldLbl(8).Text = "Run-S"
        ' Both of South's slots are runs in this round, so both prompt with MsgMeldRun until
        ' ContractMade is true for WH.WHP.
        If ContractMade(WH.WHP) = False Then
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgMeldRun)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgMeldRun)
        Else
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgLayOffContractMsg)
        End If
        TSRndDetails.Text = "Contract: 2 Runs of 4."


      Case 3  ' set 3, 3's
        ' Round 4: three sets per seat. The loop covers all twelve Melds, so no type left over
        ' from round 3, which did not touch Melds 9 to 12, survives into this round.
        For I As Byte = 1 To 12
          Melds(I).MeldType = MeldTypes.aSet
        Next

        MeldLbl(2).BackColor = Color.Cyan
        MeldLbl(1).BackColor = Color.Cyan
        MeldLbl(3).BackColor = Color.Cyan
        MeldLbl(1).Text = "Set-W"
        MeldLbl(2).Text = "Set-W"
        MeldLbl(3).Text = "Set-W"
        ToolTip1.SetToolTip(MeldLbl(1), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(2), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(3), My.Settings.MsgLayOffContractMsg)

        MeldLbl(4).BackColor = Color.SkyBlue
        MeldLbl(5).BackColor = Color.SkyBlue
        MeldLbl(6).BackColor = Color.SkyBlue
        MeldLbl(4).Text = "Set-N"
        MeldLbl(5).Text = "Set-N"
        MeldLbl(6).Text = "Set-N"
        ToolTip1.SetToolTip(MeldLbl(4), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(5), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(6), My.Settings.MsgLayOffContractMsg)

        ' East uses slots 10 to 12 here, not 7 to 9; South's green slots are 7 to 9 below, and
        ' those are the only slots whose tooltips depend on ContractMade.
        MeldLbl(10).BackColor = Color.LightCoral
        MeldLbl(11).BackColor = Color.LightCoral
        MeldLbl(12).BackColor = Color.LightCoral
        MeldLbl(10).Text = "Set-E"
        MeldLbl(11).Text = "Set-E"
        MeldLbl(12).Text = "Set-E"
        ToolTip1.SetToolTip(MeldLbl(10), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(11), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(12), My.Settings.MsgLayOffContractMsg)

        MeldLbl(8).BackColor = Color.LawnGreen
        MeldLbl(7).BackColor = Color.LawnGreen
        MeldLbl(9).BackColor = Color.LawnGreen
        MeldLbl(7).Text = "Set-S"
        MeldLbl(8).Text = "Set-S"
        MeldLbl(9).Text = "Set-S"
        ' All three of South's slots get MsgMeldSet before the contract and the lay-off message
        ' after it.
        If ContractMade(WH.WHP) = False Then
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgMeldSet)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgMeldSet)
          ToolTip1.SetToolTip(MeldLbl(9), My.Settings.MsgMeldSet)
        Else
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(9), My.Settings.MsgLayOffContractMsg)
        End If
        TSRndDetails.Text = "Contract: 3 Sets of 3."

      ' Round 5: the first slot of each seat's three is a run and the other two are sets. Melds 1,
      ' 4, 7 and 10 become Arun and the other eight become aSet. All twelve are assigned
      ' explicitly, so nothing depends on earlier rounds.
      Case 4


        MeldLbl(1).BackColor = Color.Cyan
        MeldLbl(2).BackColor = Color.Cyan
        MeldLbl(3).BackColor = Color.Cyan
        MeldLbl(1).Text = "Run-W"
        MeldLbl(2).Text = "Set-W"
        MeldLbl(3).Text = "Set-W"
        Melds(1).MeldType = MeldTypes.Arun
        Melds(2).MeldType = MeldTypes.aSet
        Melds(3).MeldType = MeldTypes.aSet
        ToolTip1.SetToolTip(MeldLbl(1), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(2), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(3), My.Settings.MsgLayOffContractMsg)

        MeldLbl(4).BackColor = Color.SkyBlue
        MeldLbl(5).BackColor = Color.SkyBlue
        MeldLbl(6).BackColor = Color.SkyBlue
        MeldLbl(4).Text = "Run-N"
        MeldLbl(5).Text = "set-N"
        MeldLbl(6).Text = "Set-N"
        Melds(4).MeldType = MeldTypes.Arun
        Melds(5).MeldType = MeldTypes.aSet
        Melds(6).MeldType = MeldTypes.aSet
        ToolTip1.SetToolTip(MeldLbl(4), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(5), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(6), My.Settings.MsgLayOffContractMsg)

        MeldLbl(10).BackColor = Color.LightCoral
        MeldLbl(11).BackColor = Color.LightCoral
        MeldLbl(12).BackColor = Color.LightCoral
        MeldLbl(10).Text = "Run-E"
        MeldLbl(11).Text = "Set-E"
        MeldLbl(12).Text = "Set-E"
        Melds(10).MeldType = MeldTypes.Arun
        Melds(11).MeldType = MeldTypes.aSet
        Melds(12).MeldType = MeldTypes.aSet
        ToolTip1.SetToolTip(MeldLbl(10), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(11), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(12), My.Settings.MsgLayOffContractMsg)

        MeldLbl(7).BackColor = Color.LawnGreen
        MeldLbl(8).BackColor = Color.LawnGreen
        MeldLbl(9).BackColor = Color.LawnGreen
        MeldLbl(7).Text = "Run-S"
        MeldLbl(8).Text = "Set-S"
        MeldLbl(9).Text = "Set-S"
        Melds(7).MeldType = MeldTypes.Arun
        Melds(8).MeldType = MeldTypes.aSet
        Melds(9).MeldType = MeldTypes.aSet
        ' South's tooltips mirror slots 7 to 9: a run prompt on 7 and set prompts on 8 and 9 until
        ' the contract is made, then the lay-off message on all three.
        If ContractMade(WH.WHP) = False Then
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgMeldRun)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgMeldSet)
          ToolTip1.SetToolTip(MeldLbl(9), My.Settings.MsgMeldSet)
        Else
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(9), My.Settings.MsgLayOffContractMsg)
        End If
        TSRndDetails.Text = "Contract 1 Run 4 - 2 Sets 3."

      ' Round 6: the first two slots of each seat's three are runs and the third is a set. That
      ' gives runs at 1, 2, 4, 5, 7, 8, 10 and 11 and sets at 3, 6, 9 and 12, all twelve assigned
      ' explicitly as in round 5.
      Case 5 'West  -  2 Run 4 - 1 Set 3
        MeldLbl(1).BackColor = Color.Cyan
        MeldLbl(2).BackColor = Color.Cyan
        MeldLbl(3).BackColor = Color.Cyan
        MeldLbl(1).Text = "Run-W"
        MeldLbl(2).Text = "Run-W"
        MeldLbl(3).Text = "Set=W"
        Melds(1).MeldType = MeldTypes.Arun
        Melds(2).MeldType = MeldTypes.Arun
        Melds(3).MeldType = MeldTypes.aSet
        ToolTip1.SetToolTip(MeldLbl(1), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(2), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(3), My.Settings.MsgLayOffContractMsg)

        MeldLbl(4).BackColor = Color.SkyBlue
        MeldLbl(5).BackColor = Color.SkyBlue
        MeldLbl(6).BackColor = Color.SkyBlue
        MeldLbl(4).Text = "Run-N"
        MeldLbl(5).Text = "Run-N"
        MeldLbl(6).Text = "Set-N"
        Melds(4).MeldType = MeldTypes.Arun
        Melds(5).MeldType = MeldTypes.Arun
        Melds(6).MeldType = MeldTypes.aSet
        ToolTip1.SetToolTip(MeldLbl(4), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(5), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(6), My.Settings.MsgLayOffContractMsg)

        MeldLbl(10).BackColor = Color.LightCoral
        MeldLbl(11).BackColor = Color.LightCoral
        MeldLbl(12).BackColor = Color.LightCoral
        MeldLbl(10).Text = "Run-E"
        MeldLbl(11).Text = "run-E"
        MeldLbl(12).Text = "Set-E"
        Melds(10).MeldType = MeldTypes.Arun
        Melds(11).MeldType = MeldTypes.Arun
        Melds(12).MeldType = MeldTypes.aSet
        ToolTip1.SetToolTip(MeldLbl(10), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(11), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(12), My.Settings.MsgLayOffContractMsg)

        MeldLbl(7).BackColor = Color.LawnGreen
        MeldLbl(8).BackColor = Color.LawnGreen
        MeldLbl(9).BackColor = Color.LawnGreen
        MeldLbl(7).Text = "Run-S"
        MeldLbl(8).Text = "Run-S"
        MeldLbl(9).Text = "Set-S"
        Melds(7).MeldType = MeldTypes.Arun
        Melds(8).MeldType = MeldTypes.Arun
        Melds(9).MeldType = MeldTypes.aSet
        ' Before the contract South's slots 7 and 8 prompt for runs and slot 9 for a set; after
        ' it, all three prompt to lay off.
        If ContractMade(WH.WHP) = False Then
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgMeldRun)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgMeldRun)
          ToolTip1.SetToolTip(MeldLbl(9), My.Settings.MsgMeldSet)
        Else
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(9), My.Settings.MsgLayOffContractMsg)
        End If
        TSRndDetails.Text = "Contract 2 Runs 4 - 1 Set 3."

      ' Round 7: every slot is a run. South's meld tooltip before the contract is literal text
      ' rather than a settings message.
      Case 6  'West   Runs 4, 4, 4
        ' Round 7: the loop marks all twelve Melds as runs, replacing every type set by round 6.
        For I As Byte = 1 To 12
          Melds(I).MeldType = MeldTypes.Arun
        Next

        MeldLbl(2).BackColor = Color.Cyan
        MeldLbl(1).BackColor = Color.Cyan
        MeldLbl(3).BackColor = Color.Cyan
        MeldLbl(1).Text = "Run-W"
        MeldLbl(2).Text = "Run-W"
        MeldLbl(3).Text = "Run-W"
        ToolTip1.SetToolTip(MeldLbl(1), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(2), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(3), My.Settings.MsgLayOffContractMsg)

        MeldLbl(4).BackColor = Color.SkyBlue
        MeldLbl(5).BackColor = Color.SkyBlue
        MeldLbl(6).BackColor = Color.SkyBlue
        MeldLbl(4).Text = "Run-N"
        MeldLbl(5).Text = "Run-N"
        MeldLbl(6).Text = "Run-N"
        ToolTip1.SetToolTip(MeldLbl(4), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(5), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(6), My.Settings.MsgLayOffContractMsg)

        MeldLbl(10).BackColor = Color.LightCoral
        MeldLbl(11).BackColor = Color.LightCoral
        MeldLbl(12).BackColor = Color.LightCoral
        MeldLbl(10).Text = "Run-E"
        MeldLbl(11).Text = "Run-E"
        MeldLbl(12).Text = "Run-E"
        ToolTip1.SetToolTip(MeldLbl(10), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(11), My.Settings.MsgLayOffContractMsg)
        ToolTip1.SetToolTip(MeldLbl(12), My.Settings.MsgLayOffContractMsg)

        MeldLbl(7).BackColor = Color.LawnGreen
        MeldLbl(8).BackColor = Color.LawnGreen
        MeldLbl(9).BackColor = Color.LawnGreen
        MeldLbl(7).Text = "Run-S"
        MeldLbl(8).Text = "Run-S"
        MeldLbl(9).Text = "Run-S"
        If ContractMade(WH.WHP) = False Then
          ToolTip1.SetToolTip(MeldLbl(7), "Click to Meld Run with 4 cards raised - after contract to lay off cards raised.")
          ToolTip1.SetToolTip(MeldLbl(8), "Click to Meld Run with 4 cards raised - after contract to lay off cards raised.")
          ToolTip1.SetToolTip(MeldLbl(9), "Click to Meld Run with 4 cards raised - after contract to lay off cards raised.")
        Else
          ToolTip1.SetToolTip(MeldLbl(7), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(8), My.Settings.MsgLayOffContractMsg)
          ToolTip1.SetToolTip(MeldLbl(9), My.Settings.MsgLayOffContractMsg)
        End If
        ' This is the last case. After the Select, DelayMS is copied from the speed setting
        ' whichever case ran, or when none did.
        TSRndDetails.Text = "Contract: 3 Runs of 4."

    End Select


    '=======================================================
    'Set Delay from the speed setting
    '=======================================================
    DelayMS = My.Settings.Speed


  End Sub 'Deal Discard - One card. 


#End Region

#End Region

End Class
