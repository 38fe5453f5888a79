' Scores the hand a seat holds and decides whether a bot claims the top discard (the "MayI") while
' another seat draws from stock; the same code draws stock cards, loads hands and animates a taken
' discard. GetBotsHand fills the shared CardsBots array with the card indices of one seat, and
' every run and gap check reads that array together with Cards() and the top discard DCard(NCD).
' So a hand must be loaded, and for the run checks sorted with InvisibleSortHand, before they run.
' Drawing from stock calls MayIfrom, which asks the next two seats in turn through MayIWho or, for
' seat 0, MayIRoutineP. The first seat to claim ends the offer. MayIfrom then reloads CardsBots
' for the drawing seat because asking others has overwritten it.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks for a four-card same-suit run in the hand already loaded in CardsBots, which this
    ''' method does not load itself. It records the run in slot 2 of FCard, SCard, TCard and LCard
    ''' and sets HasRun(Who, 2).
    ''' </summary>
    Private Sub CheckRunTwo(ByVal Who As Integer)
        Dim NextIn As Integer
        Dim Jfirst As Integer
        Dim Jnext As Integer
        Dim ThisRun As Integer

        ' The chain walk moves by index through CardsBots, so the hand is put in order before
        ' scanning.
        InvisibleSortHand()
        Jnext = 1
        Do Until Jnext = UBound(CardsBots) + 1
            ' A positive result is used as the index of the next card in the chain; anything else
            ' ends the chain at Jnext.
            NextIn = CheckNextInRun(Jnext, Cards(CardsBots(Jnext)).IntSuit)
            If NextIn > 0 Then
                'run continues
                If Jfirst = 0 Then
                    Jfirst = Jnext
                End If
                Jnext = NextIn
                ' ThisRun counts links, not cards: 5♥→6♥→7♥→8♥ gives 3 links for four cards, which
                ' is what the >= 3 test below needs.
                ThisRun = ThisRun + 1
            Else
                If ThisRun >= 3 Then
                    ' Slot 2 starts from the chain's first card, and the loop then looks up the
                    ' +1, +2 and +3 cards of the same suit by value rather than by chain index.
                    FCard(Who, 2) = (Cards(CardsBots(Jfirst)).CardNumber)
                    For i As Integer = 1 To UBound(CardsBots)
                        If CardsBots(i) <> FCard(Who, 2) Then
                            ' If a value is held twice before the +3 card is met, the later match
                            ' overwrites SCard or TCard; the search stops at the first +3 match.
                            If Cards(CardsBots(i)).Value = Cards(CardsBots(Jfirst)).Value + 1 And Cards(CardsBots(i)).IntSuit = Cards(CardsBots(Jfirst)).IntSuit Then
                                SCard(Who, 2) = Cards(CardsBots(i)).CardNumber
                            ElseIf Cards(CardsBots(i)).Value = Cards(CardsBots(Jfirst)).Value + 2 And Cards(CardsBots(i)).IntSuit = Cards(CardsBots(Jfirst)).IntSuit Then
                                TCard(Who, 2) = Cards(CardsBots(i)).CardNumber
                            ElseIf Cards(CardsBots(i)).Value = Cards(CardsBots(Jfirst)).Value + 3 And Cards(CardsBots(i)).IntSuit = Cards(CardsBots(Jfirst)).IntSuit Then
                                LCard(Who, 2) = Cards(CardsBots(i)).CardNumber
                                Exit For
                            End If
                        End If
                    Next i
                    ' Marking all four cards keeps them out of discards and out of
                    ' BlnCheckNextinRun, which ignores InRun cards.
                    Cards(FCard(Who, 2)).NoDiscardPerm = True
                    Cards(SCard(Who, 2)).NoDiscardPerm = True
                    Cards(TCard(Who, 2)).NoDiscardPerm = True
                    Cards(LCard(Who, 2)).NoDiscardPerm = True
                    Cards(FCard(Who, 2)).InRun = True
                    Cards(SCard(Who, 2)).InRun = True
                    Cards(TCard(Who, 2)).InRun = True
                    Cards(LCard(Who, 2)).InRun = True
                    HasRun(Who, 2) = True
                    ' Only the first qualifying run is recorded; a second four-card run later in
                    ' the hand is not looked at.
                    Exit Sub
                Else
                    ' A chain that was too short leaves no numbers in slot 2, and the counters
                    ' restart so the next chain is counted from zero.
                    FCard(Who, 2) = 0
                    SCard(Who, 2) = 0
                    TCard(Who, 2) = 0
                    LCard(Who, 2) = 0
                    Jfirst = 0
                    ThisRun = 0
                    ' Jnext is at the last card of the broken chain, so adding one resumes the
                    ' scan just past it.
                    Jnext = Jnext + 1
                End If
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Returns True when the hand meets the run part of the contract for rounds 2, 5 and 6, and
    ''' False for every other round or once the hand or game is won. CheckRunOne and CheckRunTwo set
    ''' the HasRun flags and mark cards as they go.
    ''' </summary>
    Private Function HasRunsContractCheck(ByVal Who As Integer) As Boolean
        HasRunsContractCheck = False

        If HandWon = True Or GameWon = True Then Exit Function
        Select Case My.Settings.RoundNumber
            Case 2, 5
                'either 3 cards of a kind or a 3 card and 4 card run.. means playing second run
                'can have two in first run but not used.. four, five laid down, six laid down and run of 3 with first 3
                CheckRunOne(Who)
                If HasRun(Who, 1) = True Then
                    HasRunsContractCheck = True
                    Exit Function
                Else
                    ' When there is no first run, the values 4 to 7 are tried in turn with
                    ' InBetweenCardPlusJokerCheck for slot 2, and the first success counts.
                    For i As Integer = 4 To 7
                        If InBetweenCardPlusJokerCheck(Who, 2, i) = True Then
                            HasRunsContractCheck = True
                            Exit Function
                        End If
                    Next i
                End If
            Case 6
                'need two runs +7 points
                CheckRunOne(Who)
                CheckRunTwo(Who)
                ' Round 6 needs both a first-slot and a second-slot run.
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    HasRunsContractCheck = True
                    Exit Function
                Else
                    ' The fallback counts only when the slot-3 check passes for one of the values
                    ' 4 to 7 and at least one of the two runs already exists. Exit For keeps the
                    ' True result.
                    For i As Integer = 4 To 7
                        If InBetweenCardPlusJokerCheck(Who, 3, i) = True Then
                            If HasRun(Who, 1) = True Or HasRun(Who, 2) = True Then
                                HasRunsContractCheck = True
                                Exit For
                            End If
                        End If
                    Next i
                End If
        End Select

    End Function

    ''' <summary>
    ''' Linear search of the loaded hand for a card with this value and suit. When the hand or game
    ''' is already won, the early exit returns the default False.
    ''' </summary>
    Private Function CardinHandCheck(ByVal ValCard As Integer, ByVal Suit As Integer) As Boolean
        Dim CardinHand As Boolean = False
        If HandWon = True Or GameWon = True Then Exit Function
        For i As Integer = 1 To UBound(CardsBots)
            If Cards(CardsBots(i)).Value = ValCard AndAlso Cards(CardsBots(i)).IntSuit = Suit Then
                CardinHand = True
                Exit For
            End If
        Next i
        Return CardinHand
    End Function
    ''' <summary>
    ''' Decides whether seat Whichbot wants the top discard to build a run. Three passes run in
    ''' order: three-card runs, then two-card chains, then pairs with a one-value gap. The first
    ''' match marks the cards involved InRun and returns True.
    ''' </summary>
    Private Function WantDCRunCheck(ByVal Whichbot As Integer) As Boolean
        Dim FirstIn As Integer
        Dim NextIn As Integer
        Dim Jfirst As Integer
        Dim J As Integer
        Dim NextfromThis As Integer
        Dim ThisRun As Integer

        WantDCRunCheck = False
        If HandWon = True Or GameWon = True Then Exit Function
        GenInfoBots(Whichbot, " is checking if wishes to say MayI?")
        ' A bot holding 20 or more cards never claims.
        If NCH(Whichbot) >= 20 Then Exit Function
        GetBotsHand(Whichbot)
        InvisibleSortHand()
        J = 1
        Do Until J = UBound(CardsBots) + 1
            NextIn = CheckNextInRun(J, Cards(CardsBots(J)).IntSuit)
            If NextIn > 0 Then
                'run continues
                If Jfirst = 0 Then
                    Jfirst = J
                End If
                J = NextIn
                ThisRun = ThisRun + 1
            Else
                ' ThisRun = 2 is a three-card run, with Jfirst on its first card and J on its
                ' last. For example, 7♣8♣9♣ with 10♣ on the discard gives 10 = 9 + 1, so it is
                ' wanted, and 6♣ matches through Value - 1.
                If ThisRun = 2 Then
                    ' If an identical card is already held, the whole check returns False at once
                    ' and the later passes are skipped.
                    If CardinHandCheck(Cards(DCard(NCD)).Value, Cards(DCard(NCD)).IntSuit) = True Then
                        WantDCRunCheck = False
                        Exit Function
                    End If

                    If Cards(DCard(NCD)).IntSuit = Cards(CardsBots(Jfirst)).IntSuit Then
                        If Cards(DCard(NCD)).Value = Cards(CardsBots(Jfirst)).Value - 1 Or Cards(DCard(NCD)).Value = Cards(CardsBots(J)).Value + 1 Then
                            Cards(DCard(NCD)).InRun = True
                            Cards(CardsBots(Jfirst)).InRun = True
                            Cards(CardsBots(J)).InRun = True
                            WantDCRunCheck = True
                            Exit Function
                        ElseIf Cards(CardsBots(J)).Value <> 13 Then
                            If Cards(DCard(NCD)).Value = Cards(CardsBots(J)).Value + 1 Then
                                Cards(DCard(NCD)).InRun = True
                                Cards(CardsBots(Jfirst)).InRun = True
                                Cards(CardsBots(J)).InRun = True
                                WantDCRunCheck = True
                                Exit Function
                            End If
                        End If
                    End If
                End If
                ' Reached after every chain end, so each chain is counted from scratch and J moves
                ' past the end of the chain just tested.
                Jfirst = 0
                ThisRun = 0
                J = J + 1
            End If
        Loop
        J = 1
        Do Until J = UBound(CardsBots) + 1
            NextIn = CheckNextInRun(J, Cards(CardsBots(J)).IntSuit)
            If NextIn > 0 Then
                'run continues
                If Jfirst = 0 Then
                    Jfirst = J
                End If
                J = NextIn
                ThisRun = ThisRun + 1
            Else
                ' The second pass looks at two-card chains. For example, 6♥7♥ is extended by 5♥
                ' below, or by 8♥ above when the top card is not a king (13). No duplicate test is
                ' made here.
                If ThisRun = 1 Then
                    If Cards(DCard(NCD)).IntSuit = Cards(CardsBots(Jfirst)).IntSuit Then
                        If Cards(DCard(NCD)).Value = Cards(CardsBots(Jfirst)).Value - 1 Then
                            Cards(DCard(NCD)).InRun = True
                            Cards(CardsBots(Jfirst)).InRun = True
                            Cards(CardsBots(J)).InRun = True
                            WantDCRunCheck = True
                            Exit Function
                        ElseIf Cards(CardsBots(J)).Value <> 13 Then
                            If Cards(DCard(NCD)).Value = Cards(CardsBots(J)).Value + 1 Then
                                Cards(DCard(NCD)).InRun = True
                                Cards(CardsBots(Jfirst)).InRun = True
                                Cards(CardsBots(J)).InRun = True
                                WantDCRunCheck = True
                                Exit Function
                            End If
                        End If
                    End If
                End If
                Jfirst = 0
                ThisRun = 0
                J = J + 1
            End If
        Loop
        ' The third pass looks at neighbouring cards of one suit two values apart with the discard
        ' filling the middle: 4♠ then 6♠ with 5♠ on the pile. The i > 1 guard keeps i - 1 inside
        ' the array.
        For i As Integer = 1 To UBound(CardsBots)
            If i > 1 AndAlso Cards(CardsBots(i)).IntSuit = Cards(CardsBots(i - 1)).IntSuit AndAlso Cards(CardsBots(i)).Value = Cards(CardsBots(i - 1)).Value + 2 Then
                If Cards(DCard(NCD)).IntSuit = Cards(CardsBots(i)).IntSuit AndAlso Cards(DCard(NCD)).Value = Cards(CardsBots(i)).Value - 1 Then
                    Cards(CardsBots(i)).InRun = True
                    Cards(DCard(NCD)).InRun = True
                    Cards(CardsBots(i - 1)).InRun = True
                    WantDCRunCheck = True
                    Exit For
                End If
            End If
        Next i

    End Function
    ''' <summary>
    ''' True when an unmarked card of suit TheSuit has a value one above the card at index i. If
    ''' none is found, or the hand or game is won, it falls through to False.
    ''' </summary>
    Private Function BlnCheckNextinRun(ByVal i As Integer, ByVal TheSuit As Integer) As Boolean
        BlnCheckNextinRun = False
        If HandWon = True Or GameWon = True Then Exit Function
        For x As Integer = 1 To UBound(CardsBots)
            If Cards(CardsBots(x)).InRun = False AndAlso Cards(CardsBots(x)).Value = Cards(CardsBots(i)).Value + 1 AndAlso Cards(CardsBots(x)).IntSuit = TheSuit Then
                Return True
            End If
        Next x
    End Function
    ''' <summary>
    ''' True when the discard closes a one-value gap beside a card whose next value is still
    ''' unmarked in the hand. It reloads and sorts the seat's hand itself and has no won-hand guard.
    ''' </summary>
    Private Function WantDiscardRun2Check(ByVal Who As Integer) As Boolean
        Dim j As Integer
        WantDiscardRun2Check = False
        GetBotsHand(Who)
        InvisibleSortHand()
        ' The loop stops three short of the end so that j + 3 stays in the array. For example, if
        ' the card at j is 4♦, a free 5♦ is held and the card three places on is 7♦, then a 6♦
        ' discard gives True.
        For j = 1 To UBound(CardsBots) - 3
            If BlnCheckNextinRun(j, Cards(CardsBots(j)).IntSuit) = True AndAlso Cards(CardsBots(j)).IntSuit = Cards(CardsBots(j + 3)).IntSuit AndAlso Cards(CardsBots(j)).Value = Cards(CardsBots(j + 3)).Value - 3 AndAlso Cards(DCard(NCD)).IntSuit = Cards(CardsBots(j)).IntSuit AndAlso Cards(DCard(NCD)).Value = Cards(CardsBots(j)).Value + 2 Then
                Return True
            End If
        Next j
        For j = 1 To UBound(CardsBots)
            ' The j > 2 guard keeps j - 2 in range. For example, if the card at j is 6♦, a free 7♦
            ' is held and the card two places back is 4♦, then a 5♦ discard gives True.
            If j > 2 AndAlso BlnCheckNextinRun(j, Cards(CardsBots(j)).IntSuit) = True AndAlso Cards(CardsBots(j)).IntSuit = Cards(CardsBots(j - 2)).IntSuit AndAlso Cards(CardsBots(j)).Value = Cards(CardsBots(j - 2)).Value + 2 AndAlso Cards(DCard(NCD)).IntSuit = Cards(CardsBots(j)).IntSuit AndAlso Cards(DCard(NCD)).Value = Cards(CardsBots(j)).Value - 1 Then
                Return True
            End If
        Next j
    End Function
    ''' <summary>
    ''' Gap test like WantDCRunCheck's third pass, but it marks nothing. It relies on CardsBots
    ''' already being loaded and sorted, which MayIWho arranges by calling the other checks first.
    ''' </summary>
    Private Function InBetweenCardCheck() As Boolean
        InBetweenCardCheck = False
        If HandWon = True Or GameWon = True Then Exit Function
        For i As Integer = 1 To UBound(CardsBots)
            ' Looks back from i: the card before is two values lower in the same suit, and the
            ' discard sits one below card i.
            If i > 1 AndAlso Cards(CardsBots(i)).IntSuit = Cards(CardsBots(i - 1)).IntSuit AndAlso Cards(CardsBots(i)).Value = Cards(CardsBots(i - 1)).Value + 2 AndAlso Cards(DCard(NCD)).IntSuit = Cards(CardsBots(i)).IntSuit AndAlso Cards(DCard(NCD)).Value = Cards(CardsBots(i)).Value - 1 Then
                Return True
            End If
        Next i
        For i As Integer = 1 To UBound(CardsBots) - 1
            ' Looks forward from i: the next card is two values higher in the same suit, and the
            ' discard is one above card i.
            If i > 1 AndAlso Cards(CardsBots(i)).IntSuit = Cards(CardsBots(i + 1)).IntSuit AndAlso Cards(CardsBots(i)).Value = Cards(CardsBots(i + 1)).Value - 2 AndAlso Cards(DCard(NCD)).IntSuit = Cards(CardsBots(i)).IntSuit AndAlso Cards(DCard(NCD)).Value = Cards(CardsBots(i)).Value + 1 Then
                Return True
            End If
        Next i

    End Function
    ''' <summary>
    ''' Per round, decides whether seat Who claims the top discard. Each positive path calls
    ''' TakeMayI and leaves, so the order of the checks sets priority.
    ''' </summary>
    Private Sub MayIWho(ByVal Who As Integer)
        Select Case My.Settings.RoundNumber
            Case 1, 4
                GetBotsHand(Who)
                ' In rounds 1 and 4, when ThreeSameCheck passes for the discard's value, the jump
                ' to NoMayI skips every other check and no claim is made.
                If ThreeSameCheck(Cards(DCard(NCD)).Value) = True Then GoTo NoMayI
                If TwoSameCheck(Cards(DCard(NCD)).Value) = True Then
                    TakeMayI(Who)
                    Exit Sub
                End If
                If OneSameDiscardCheck() = True Then
                    TakeMayI(Who)
                    Exit Sub
                End If
            Case 2, 5
                'either 3 cards of a kind or a 3 card and 4 card run.. means playing second run, else 3 cards of a kind
                'can have two in first run but not used.. four, five laid down, six laid down and run of 3 with first 3
                GetBotsHand(Who)
                ' Until the run requirement is met, only run-building checks are tried; after
                ' that, only the TwoSameCheck and OneSameDiscardCheck paths are tried.
                If HasRunsContractCheck(Who) = False Then
                    If WantDCRunCheck(Who) = True Then
                        TakeMayI(Who)
                        Exit Sub
                    End If
                    If WantDiscardRun2Check(Who) = True Then
                        TakeMayI(Who)
                        Exit Sub
                    End If
                    If InBetweenCardCheck() = True Then
                        TakeMayI(Who)
                        Exit Sub
                    End If

                Else
                    ' TwoSameCheck is only asked when ThreeSameCheck fails, while
                    ' OneSameDiscardCheck is tried either way.
                    If ThreeSameCheck(Cards(DCard(NCD)).Value) = False Then
                        If TwoSameCheck(Cards(DCard(NCD)).Value) = True Then
                            TakeMayI(Who)
                            Exit Sub
                        End If
                    End If
                    If OneSameDiscardCheck() = True Then
                        TakeMayI(Who)
                        Exit Sub
                    End If
                End If
            Case 3, 7
                'need a run of 3
                GetBotsHand(Who)
                HasRunsContractCheck(Who)
                ' Rounds 3 and 7 try the three run-building checks on every offer, in the same
                ' order as rounds 2 and 5.
                If WantDCRunCheck(Who) = True Then
                    TakeMayI(Who)
                    Exit Sub
                End If
                If WantDiscardRun2Check(Who) = True Then
                    TakeMayI(Who)
                    Exit Sub
                End If
                If InBetweenCardCheck() = True Then
                    TakeMayI(Who)
                    Exit Sub
                End If

            Case 6
                'need two runs +7 points
                GetBotsHand(Who)
                HasRunsContractCheck(Who)
                If HasRunsContractCheck(Who) = False Then
                    If WantDCRunCheck(Who) = True Then
                        TakeMayI(Who)
                        Exit Sub
                    End If
                    If WantDiscardRun2Check(Who) = True Then
                        TakeMayI(Who)
                        Exit Sub
                    End If
                    If InBetweenCardCheck() = True Then
                        TakeMayI(Who)
                        Exit Sub
                    End If

                Else
                    ' Once round 6 runs are in hand, only the TwoSameCheck path can lead to a
                    ' claim; OneSameDiscardCheck is not used in this round.
                    If ThreeSameCheck(Cards(DCard(NCD)).Value) = False Then
                        If TwoSameCheck(Cards(DCard(NCD)).Value) = True Then
                            TakeMayI(Who)
                            Exit Sub
                        End If
                    End If
                End If
        End Select
NoMayI:
    End Sub
    ''' <summary>
    ''' Puts the MayI choice to the human seat and blocks until it is answered.
    ''' </summary>
    Private Sub MayIRoutineP()
        GenInfoBots(0, " deciding if wants to say MayI?")
        LblP.Text = My.Settings.Sname & "  if you wish to say MayI? and take two cards click 'MayI' else click 'Pass'."
        BtnSortSets.Visible = True
        BtnSortSuits.Visible = True
        CmdPass.Visible = True
        CmdMayI.Visible = True
        ' DoEvents keeps the form handling clicks while this method waits. The loop ends only when
        ' Done becomes True outside this method.
        Do
            Application.DoEvents()
        Loop Until Done = True
        LblP.Text = "Player instructions"
        BtnSortSets.Visible = False
        BtnSortSuits.Visible = False
        ' Resetting Done means the next wait blocks again instead of passing at once.
        Done = False
    End Sub
    ''' <summary>
    ''' Offers the discard to the two seats after Whichbot: 1 asks 2 then 3, 2 asks 3 then 0, 3 asks
    ''' 0 then 1, and 0 asks 1 then 2. Seats whose contract is made are skipped, and MayIDone is
    ''' read after each offer.
    ''' </summary>
    Private Sub MayIfrom(ByVal Whichbot As Integer)
        MayIDone = False
        Select Case Whichbot
            Case 1
                If ContractMade(2) = False Then
                    MayIWho(2)
                    ' MayIWho loads the asked seat's hand into CardsBots, so after a claim the
                    ' drawing seat's hand is reloaded before returning.
                    If MayIDone = True Then GetBotsHand(1) : Exit Sub
                End If
                If ContractMade(3) = False Then
                    MayIWho(3)
                    If MayIDone = True Then GetBotsHand(1) : Exit Sub
                End If
            Case 2
                If ContractMade(3) = False Then
                    MayIWho(3)
                    If MayIDone = True Then GetBotsHand(2) : Exit Sub
                End If
                If ContractMade(0) = False Then
                    MayIRoutineP()
                    If MayIDone = True Then GetBotsHand(2) : Exit Sub
                End If
            Case 3
                If ContractMade(0) = False Then
                    MayIRoutineP()
                    If MayIDone = True Then GetBotsHand(3) : Exit Sub
                End If
                If ContractMade(1) = False Then
                    MayIWho(1)
                    If MayIDone = True Then GetBotsHand(3) : Exit Sub
                End If
            Case 0
                If ContractMade(1) = False Then
                    MayIWho(1)
                    If MayIDone = True Then GetBotsHand(0) : Exit Sub
                End If
                If ContractMade(2) = False Then
                    MayIWho(2)
                    If MayIDone = True Then GetBotsHand(0) : Exit Sub
                End If
        End Select
    End Sub
    Private Sub CmdStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStock.Click
        ' Acts only on seat 0's turn and before a card is taken.
        If Turn(0) = True And CardTaken = False Then

            CmdStock.Visible = False
            CmdDiscard.Visible = False
            GenInfo(My.Settings.Sname & " taking Stock Card. Discard Card offered other players.")
            ' The offer runs before TakeDeckCard, so seats 1 and 2 may claim the discard ahead of
            ' the draw. Setting CardTaken afterwards blocks a second draw.
            MayIfrom(0)
            CardTaken = True
            TakeDeckCard(0)
            If ContractMade(0) = True Then
                GenInfoP(" Lay Off cards if you can and wish or right click to discard a card.")
            Else
                GenInfoP(" make Contract if you can and wish or right click to discard a card.")
            End If
        End If
    End Sub
    Private Sub CmdDiscard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDiscard.Click

        ' Taking the discard goes straight to TakeDiscardCard without MayIfrom, so no other seat
        ' gets an offer.
        GenInfo(My.Settings.Sname & " taking Discard Card - no offer other players.")
        CmdDiscard.Visible = False
        CmdStock.Visible = False
        CardTaken = True
        TakeDiscardCard(0)
        If ContractMade(0) = True Then
            GenInfoP("Lay Off cards if you wish or right click to discard a card.")
        Else
            GenInfoP("Make contract if you can and wish or right click to discard a card.")
        End If
    End Sub

    ''' <summary>
    ''' Clears the four selected-card slots. Cards 105 to 107 that are still at Position 0 are set
    ''' back to Value 14 and IntSuit 11, and then the human hand is laid out again.
    ''' </summary>
    Private Sub DeSelectEm()

        FirstPcard = 0
        SecondPcard = 0
        ThirdPcard = 0
        FourthPcard = 0
        For i As Integer = 105 To 107
            If Cards(i).Position = 0 Then
                Cards(i).Value = 14
                Cards(i).IntSuit = 11
            End If
        Next i
        SortHandPAfter()

    End Sub
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' Deselecting works only during seat 0's turn.
        If Turn(0) = False Then Exit Sub
        DeSelectEm()

    End Sub
    ''' <summary>
    ''' Fills CardsBots from index 1 with the indices of cards 1 to 107 whose Position equals the
    ''' seat; index 0 is unused. The size comes from NCH, and when NCH is 0 the array keeps its
    ''' previous size and contents. The last seat loaded owns CardsBots for every check that
    ''' follows.
    ''' </summary>
    Private Sub GetBotsHand(ByVal Whichbot As Integer)
        Dim s As Integer
        Dim m As Integer
        If NCH(Whichbot) > 0 Then ReDim CardsBots(NCH(Whichbot))
        s = 1
        For m = 1 To 107
            If Cards(m).Position = Whichbot Then
                ' For seat 0, the card controls are also made clickable.
                If Whichbot = 0 Then Cds(m).Enabled = True
                CardsBots(s) = m
                s = s + 1
            End If
        Next m
    End Sub
    ''' <summary>
    ''' Sums Points over the seat's cards into Points(seat, round); for example, cards worth 5 and
    ''' 10 score 15. An empty hand scores 0, and seat 0's score is also shown on the status strip.
    ''' </summary>
    Private Sub GetPoints(ByVal Whichbot As Integer)
        Dim T As Integer
        Dim j As Integer
        GetBotsHand(Whichbot)
        Select Case Whichbot
            Case 0
                If NCH(0) > 0 Then
                    For j = 1 To UBound(CardsBots)
                        T = T + Cards(CardsBots(j)).Points
                    Next j
                    Points(0, My.Settings.RoundNumber) = T
                    TSPointsHand.Text = "Points Hand: " & Points(0, My.Settings.RoundNumber)
                Else
                    Points(0, My.Settings.RoundNumber) = 0
                    TSPointsHand.Text = "Points Hand: " & Points(0, My.Settings.RoundNumber)
                End If
            Case 1
                T = 0
                If NCH(1) > 0 Then
                    For j = 1 To UBound(CardsBots)
                        T = T + Cards(CardsBots(j)).Points
                    Next j
                    Points(1, My.Settings.RoundNumber) = T
                Else
                    Points(1, My.Settings.RoundNumber) = 0
                End If
            Case 2
                T = 0
                If NCH(2) > 0 Then
                    For j = 1 To UBound(CardsBots)
                        T = T + Cards(CardsBots(j)).Points
                    Next j
                    Points(2, My.Settings.RoundNumber) = T
                Else
                    Points(2, My.Settings.RoundNumber) = 0
                End If
            Case 3
                T = 0
                If NCH(3) > 0 Then
                    For j = 1 To UBound(CardsBots)
                        T = T + Cards(CardsBots(j)).Points
                    Next j
                    Points(3, My.Settings.RoundNumber) = T
                Else
                    Points(3, My.Settings.RoundNumber) = 0
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns a random card index whose Position is 8, or 0 when the stock is exhausted and
    ''' AnyWinner(0) has been called.
    ''' </summary>
    Private Function GetSingleCard() As Integer
        Dim NewCard As Integer = 0
        Dim TryCard As Integer
        Dim Got As Boolean
        If NCS = 0 Then
            ' Replenished counts refills. At 0 or 1 the stock is refilled and play goes on. At 2
            ' it is refilled, the count becomes 3, and AnyWinner(0) runs with 0 returned. From
            ' then on, an empty stock returns 0 at once.
            If Replenished < 3 Then
                ReplenishStock()
                Replenished = Replenished + 1
            End If
            If Replenished = 3 Then
                AnyWinner(0)
                GoTo NoMoreCards
            End If
        End If
PickAnotherCard:
        Got = False
        Do Until Got = True
            ' Rnd() gives a value in [0, 1); times 107 and rounded to Integer, that is 0 to 107.
            ' Index 0 is not a card, so it is drawn again.
            TryCard = Rnd() * 107
            If TryCard = 0 Then GoTo PickAnotherCard
            ' The loop ends only when it hits a card at Position 8.
            If Cards(TryCard).Position = 8 Then
                NewCard = TryCard
                Got = True
                Exit Do
            End If
        Loop
NoMoreCards:
        Return NewCard
    End Function
    ''' <summary>
    ''' Animates the DiscardTaken control in three steps toward seat Who's area, with a PauseIt
    ''' between steps, then lays that hand out again. For seat 0 the DCard(NCD) control is moved
    ''' first.
    ''' </summary>
    Private Sub MoveDiscardto(ByVal Who As Integer)
        Select Case Who
            Case 0
                Cds(DCard(NCD)).Location = New Point(570, 440)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(400, 500)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(250, 550)
                Cds(DiscardTaken).BringToFront()
            Case 1
                Cds(DiscardTaken).Location = New Point(515, 250)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(266, 211)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(107, 88)
                Cds(DiscardTaken).BringToFront()
            Case 2
                Cds(DiscardTaken).Location = New Point(520, 250)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(360, 200)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(300, 77)
                Cds(DiscardTaken).BringToFront()
            Case 3
                Cds(DiscardTaken).Location = New Point(640, 230)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(650, 127)
                Cds(DiscardTaken).BringToFront()
                PauseIt()
                Cds(DiscardTaken).Location = New Point(680, 77)
                Cds(DiscardTaken).BringToFront()
        End Select
        ' Bots' hands are laid out through SortHandAll, and seat 0's hand through SortHandPAfter.
        If Who <> 0 Then
            SortHandAll(Who)
        Else
            SortHandPAfter()
        End If

        ' After the move, DelayMS goes back to the Speed setting.
        DelayMS = My.Settings.Speed

    End Sub

End Class
