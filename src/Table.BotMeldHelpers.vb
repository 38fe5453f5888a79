' Helper routines for the computer players of a rummy-style contract game. They check and build
' sets of one value, give free jokers to sets and runs, find Jack-Queen-King-Ace runs, trade a
' melded joker for the matching natural card, and map each player to its meld slots. They share
' the class arrays: Cards holds every card, CardsBots lists the current bot's hand as indices into
' Cards, Melds holds the table melds, and FCard, SCard, TCard and LCard hold the four slot cards
' of each player's run. Most methods read CardsBots rather than a hand chosen by Who or Whichbot,
' so it has to hold that bot's hand when they run. FinalCheckSets only counts and checks;
' MakeContractSet moves the cards.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the same find-and-swap pass four times, so one call can trade up to four melded jokers.
    ''' Each pass looks for a joker card 105 to 107 lying in a type 12 meld (Position 10). If the
    ''' bot's hand holds the natural card for it, that card goes into the meld and the joker comes
    ''' back to the hand. A swapped joker gets Position = Whichbot, so the next pass no longer finds
    ''' it and moves on to the next melded joker.
    ''' </summary>
    Private Sub SwapJokerCheck(ByVal Whichbot As Integer)
        ' TheValue doubles as the found flag: it stays 0 unless a melded joker is located, so this
        ' relies on a melded joker carrying a nonzero Value.
        Dim TheValue As Integer = 0
        Dim TheSuit As Integer = 0
        Dim TheCard As Integer = 0
        Dim TheMeld As Integer = 0
        For M As Integer = 1 To 12
            ' The replacement must match Melds(M).IntSuit, so the meld's suit, not the joker's,
            ' decides which natural card can take its place. Example: a joker standing for 7 in a
            ' meld of suit 6 needs a hand card with suit 6 and value 7.
            If Melds(M).MeldType = 12 Then
                For I As Integer = 105 To 107
                    If Cards(I).Position = 10 And Cards(I).InMeld(M) = True Then
                        TheValue = Cards(I).Value
                        TheSuit = Melds(M).IntSuit
                        TheCard = I
                        TheMeld = M
                        ' Exit For only leaves the card loop; the TheValue check below then leaves
                        ' the meld loop, so the first joker met in meld order is the one taken.
                        Exit For
                    End If
                Next

            End If
            If TheValue > 0 Then
                Exit For
            End If

        Next

        If TheValue > 0 Then

            ' CardsBots is not rebuilt between passes; only GetBotsHand at the end refreshes it.
            For I As Integer = 1 To UBound(CardsBots)
                If Cards(CardsBots(I)).IntSuit = TheSuit And Cards(CardsBots(I)).Value = TheValue Then
                    ' The joker is reset to Value 14 and suit 11, the marks AddJokerToSet and
                    ' AddJokerToRun look for when picking a free joker, so it can be played again.
                    Cards(TheCard).InMeld(TheMeld) = False
                    Cards(TheCard).Position = Whichbot
                    Cards(TheCard).Value = 14
                    Cards(TheCard).IntSuit = 11
                    GenInfoBots(Whichbot, " is exchanging card in hand with Joker melded same value.")
                    MoveJokerHand(Whichbot, TheCard)
                    Cards(CardsBots(I)).InMeld(TheMeld) = True
                    Cards(CardsBots(I)).Position = 10
                    MoveToMelds(Whichbot, TheMeld, Cards(CardsBots(I)).CardNumber)
                    ' The natural card takes the joker's place by value, so the run meld is
                    ' re-sorted after it joins.
                    SortMeldsRun(TheMeld)
                    Exit For
                End If

            Next
        End If

        ' TheValue is cleared before each later pass; otherwise the found test would pass on the
        ' old value and act on the previous pass's card and meld numbers.
        TheValue = 0
        For M As Integer = 1 To 12
            If Melds(M).MeldType = 12 Then
                For I As Integer = 105 To 107
                    If Cards(I).Position = 10 And Cards(I).InMeld(M) = True Then
                        TheValue = Cards(I).Value
                        TheSuit = Melds(M).IntSuit
                        TheCard = I
                        TheMeld = M
                        Exit For
                    End If
                Next

            End If
            If TheValue > 0 Then
                Exit For
            End If

        Next

        If TheValue > 0 Then

            For I As Integer = 1 To UBound(CardsBots)
                If Cards(CardsBots(I)).IntSuit = TheSuit And Cards(CardsBots(I)).Value = TheValue Then
                    Cards(TheCard).InMeld(TheMeld) = False
                    Cards(TheCard).Position = Whichbot
                    Cards(TheCard).Value = 14
                    Cards(TheCard).IntSuit = 11
                    GenInfoBots(Whichbot, " is exchanging card in hand with Joker melded same value.")
                    ' Only this second pass calls PauseIt between the message and moving the
                    ' joker.
                    PauseIt()
                    MoveJokerHand(Whichbot, TheCard)
                    Cards(CardsBots(I)).InMeld(TheMeld) = True
                    Cards(CardsBots(I)).Position = 10
                    MoveToMelds(Whichbot, TheMeld, Cards(CardsBots(I)).CardNumber)
                    SortMeldsRun(TheMeld)
                    Exit For
                End If

            Next
        End If

        TheValue = 0
        For M As Integer = 1 To 12
            If Melds(M).MeldType = 12 Then
                For I As Integer = 105 To 107
                    If Cards(I).Position = 10 And Cards(I).InMeld(M) = True Then
                        TheValue = Cards(I).Value
                        TheSuit = Melds(M).IntSuit
                        TheCard = I
                        TheMeld = M
                        Exit For
                    End If
                Next

            End If
            If TheValue > 0 Then
                Exit For
            End If

        Next

        If TheValue > 0 Then

            For I As Integer = 1 To UBound(CardsBots)
                If Cards(CardsBots(I)).IntSuit = TheSuit And Cards(CardsBots(I)).Value = TheValue Then
                    Cards(TheCard).InMeld(TheMeld) = False
                    Cards(TheCard).Position = Whichbot
                    Cards(TheCard).Value = 14
                    Cards(TheCard).IntSuit = 11
                    GenInfoBots(Whichbot, " is exchanging card in hand with Joker melded same value.")
                    MoveJokerHand(Whichbot, TheCard)
                    Cards(CardsBots(I)).InMeld(TheMeld) = True
                    Cards(CardsBots(I)).Position = 10
                    MoveToMelds(Whichbot, TheMeld, Cards(CardsBots(I)).CardNumber)
                    SortMeldsRun(TheMeld)
                    Exit For
                End If

            Next
        End If
        TheValue = 0
        For M As Integer = 1 To 12
            If Melds(M).MeldType = 12 Then
                For I As Integer = 105 To 107
                    If Cards(I).Position = 10 And Cards(I).InMeld(M) = True Then
                        TheValue = Cards(I).Value
                        TheSuit = Melds(M).IntSuit
                        TheCard = I
                        TheMeld = M
                        Exit For
                    End If
                Next

            End If
            If TheValue > 0 Then
                Exit For
            End If

        Next

        If TheValue > 0 Then

            For I As Integer = 1 To UBound(CardsBots)
                If Cards(CardsBots(I)).IntSuit = TheSuit And Cards(CardsBots(I)).Value = TheValue Then
                    Cards(TheCard).InMeld(TheMeld) = False
                    Cards(TheCard).Position = Whichbot
                    Cards(TheCard).Value = 14
                    Cards(TheCard).IntSuit = 11
                    GenInfoBots(Whichbot, " is exchanging card in hand with Joker melded same value.")
                    MoveJokerHand(Whichbot, TheCard)
                    Cards(CardsBots(I)).InMeld(TheMeld) = True
                    Cards(CardsBots(I)).Position = 10
                    MoveToMelds(Whichbot, TheMeld, Cards(CardsBots(I)).CardNumber)
                    SortMeldsRun(TheMeld)
                    Exit For
                End If

            Next
        End If
        ' The hand has changed if any swap happened, so CardsBots is rebuilt for Whichbot and
        ' sorted; this also runs when nothing was swapped.
        GetBotsHand(Whichbot)
        SortHandAll(Whichbot)

    End Sub
    ''' <summary>
    ''' Sets the meld slots a player fills. From round 4 on, each player gets three slots (1 gives
    ''' 1,2,3; 2 gives 4,5,6; 3 gives 10,11,12). In earlier rounds each gets two (1 gives 1,2; 2
    ''' gives 3,4; 3 gives 5,6), and WhichMeld3 is left as it was. Any other Who changes nothing.
    ''' </summary>
    Private Sub ArrangeMeldNumbers(Who As Integer)
        If My.Settings.RoundNumber >= 4 Then
            Select Case Who
                Case 1
                    WhichMeld1 = 1
                    WhichMeld2 = 2
                    WhichMeld3 = 3
                Case 2
                    WhichMeld1 = 4
                    WhichMeld2 = 5
                    WhichMeld3 = 6
                Case 3
                    WhichMeld1 = 10
                    WhichMeld2 = 11
                    WhichMeld3 = 12
                Case Else

            End Select
        Else

            Select Case Who
                Case 1
                    WhichMeld1 = 1
                    WhichMeld2 = 2
                Case 2
                    WhichMeld1 = 3
                    WhichMeld2 = 4
                Case 3
                    WhichMeld1 = 5
                    WhichMeld2 = 6
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Tells whether the hand holds three cards of WhatValue that are not in a run. In rounds 2 and
    ''' 5 those three must also be none of run 1's slot cards, and in round 6 none of the slot cards
    ''' of runs 1 and 2. Other rounds only count. If the hand or game is already won, it leaves at
    ''' once with the default False.
    ''' </summary>
    Private Function FinalCheckSets(ByVal WhatValue As Integer, ByVal Who As Integer) As Boolean
        ' Holds positions in CardsBots, not card numbers, in slots 1 to 3; slots 0 and 4 are
        ' unused.
        Dim TheArray(4) As Integer
        If HandWon = True Or GameWon = True Then
            Exit Function
        End If

        Dim NumMade As Integer = 0
        FinalCheckSets = False
        ' The loops keep the first three matches in hand order, so sorting first fixes which three
        ' are checked.
        InvisibleSortHand()
        If My.Settings.RoundNumber = 2 Or My.Settings.RoundNumber = 5 Then
            For I As Integer = 1 To UBound(CardsBots)
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).Value = WhatValue Then
                        NumMade = NumMade + 1
                        TheArray(NumMade) = I
                        If NumMade = 3 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Example: with only two cards of WhatValue outside runs, NumMade is 2 and the result
            ' is False; a third match stops the loop.
            If NumMade < 3 Then Return False
            ' And binds tighter than Or, so this reads FCard <= 0 Or (SCard, TCard and LCard all
            ' <= 0): run 1 needs its first slot and at least one other slot filled.
            If FCard(Who, 1) <= 0 Or SCard(Who, 1) <= 0 And TCard(Who, 1) <= 0 And LCard(Who, 1) <= 0 Then
                Return False

            End If
            ' Each of the three set cards is compared against all four slot numbers of run 1; any
            ' match means the set would take a card that the run holds.
            If Cards(CardsBots(TheArray(1))).CardNumber = FCard(Who, 1) Or Cards(CardsBots(TheArray(1))).CardNumber = SCard(Who, 1) Or Cards(CardsBots(TheArray(1))).CardNumber = TCard(Who, 1) Or Cards(CardsBots(TheArray(1))).CardNumber = LCard(Who, 1) Then
                Return False
            End If
            If Cards(CardsBots(TheArray(2))).CardNumber = FCard(Who, 1) Or Cards(CardsBots(TheArray(2))).CardNumber = SCard(Who, 1) Or Cards(CardsBots(TheArray(2))).CardNumber = TCard(Who, 1) Or Cards(CardsBots(TheArray(2))).CardNumber = LCard(Who, 1) Then
                Return False
            End If
            If Cards(CardsBots(TheArray(3))).CardNumber = FCard(Who, 1) Or Cards(CardsBots(TheArray(3))).CardNumber = SCard(Who, 1) Or Cards(CardsBots(TheArray(3))).CardNumber = TCard(Who, 1) Or Cards(CardsBots(TheArray(3))).CardNumber = LCard(Who, 1) Then
                Return False
            End If
            Return True
        ElseIf My.Settings.RoundNumber = 6 Then
            For I As Integer = 1 To UBound(CardsBots)
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).Value = WhatValue Then
                        NumMade = NumMade + 1
                        TheArray(NumMade) = I
                        If NumMade = 3 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            If NumMade < 3 Then Return False
            If FCard(Who, 1) <= 0 Or SCard(Who, 1) <= 0 And TCard(Who, 1) <= 0 And LCard(Who, 1) <= 0 Then
                Return False

            End If
            If FCard(Who, 2) <= 0 Or SCard(Who, 2) <= 0 And TCard(Who, 2) <= 0 And LCard(Who, 2) <= 0 Then
                Return False

            End If
            If Cards(CardsBots(TheArray(1))).CardNumber = FCard(Who, 1) Or Cards(CardsBots(TheArray(1))).CardNumber = SCard(Who, 1) Or Cards(CardsBots(TheArray(1))).CardNumber = TCard(Who, 1) Or Cards(CardsBots(TheArray(1))).CardNumber = LCard(Who, 1) Then
                Return False
            End If
            If Cards(CardsBots(TheArray(2))).CardNumber = FCard(Who, 1) Or Cards(CardsBots(TheArray(2))).CardNumber = SCard(Who, 1) Or Cards(CardsBots(TheArray(2))).CardNumber = TCard(Who, 1) Or Cards(CardsBots(TheArray(2))).CardNumber = LCard(Who, 1) Then
                Return False
            End If
            If Cards(CardsBots(TheArray(3))).CardNumber = FCard(Who, 1) Or Cards(CardsBots(TheArray(3))).CardNumber = SCard(Who, 1) Or Cards(CardsBots(TheArray(3))).CardNumber = TCard(Who, 1) Or Cards(CardsBots(TheArray(3))).CardNumber = LCard(Who, 1) Then
                Return False
            End If
            If Cards(CardsBots(TheArray(1))).CardNumber = FCard(Who, 2) Or Cards(CardsBots(TheArray(1))).CardNumber = SCard(Who, 2) Or Cards(CardsBots(TheArray(1))).CardNumber = TCard(Who, 2) Or Cards(CardsBots(TheArray(1))).CardNumber = LCard(Who, 2) Then
                Return False
            End If
            If Cards(CardsBots(TheArray(2))).CardNumber = FCard(Who, 2) Or Cards(CardsBots(TheArray(2))).CardNumber = SCard(Who, 2) Or Cards(CardsBots(TheArray(2))).CardNumber = TCard(Who, 2) Or Cards(CardsBots(TheArray(2))).CardNumber = LCard(Who, 2) Then
                Return False
            End If
            If Cards(CardsBots(TheArray(3))).CardNumber = FCard(Who, 2) Or Cards(CardsBots(TheArray(3))).CardNumber = SCard(Who, 2) Or Cards(CardsBots(TheArray(3))).CardNumber = TCard(Who, 2) Or Cards(CardsBots(TheArray(3))).CardNumber = LCard(Who, 2) Then
                Return False
            End If
            Return True


        Else
            ' No run check here: the third match returns True at once, and fewer matches fall
            ' through to False.
            For I As Integer = 1 To UBound(CardsBots)
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).Value = WhatValue Then
                        NumMade = NumMade + 1
                        If NumMade = 3 Then
                            Return True
                        End If
                    End If

                End If

            Next

        End If
        Return False
    End Function
    ''' <summary>
    ''' Turns the first free joker in the hand (card number 105 or above with Value 14) into a card
    ''' of TheValue with suit 11 and inSet set, and disables its control in Cds. The first such
    ''' joker ends the search even if it is in a run, and then nothing changes. InRun stays False,
    ''' so MakeContractSet will count this joker as a card of TheValue.
    ''' </summary>
    Private Sub AddJokerToSet(ByVal TheValue As Integer)

        For I As Integer = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).CardNumber >= 105 Then
                If Cards(CardsBots(I)).Value = 14 Then
                    If Cards(CardsBots(I)).InRun = False Then
                        Cards(CardsBots(I)).Value = TheValue
                        Cards(CardsBots(I)).IntSuit = 11
                        Cards(CardsBots(I)).inSet = True
                        Cds(CardsBots(I)).Enabled = False
                        Exit For
                    Else
                        Exit For
                    End If


                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Moves the first three cards of WhatValue outside runs into meld WhichMeld, one at a time:
    ''' each card is marked on the table, logged, shown face up, counted in the meld and moved. It
    ''' then marks the meld made and the player's contract done. If fewer than three cards match,
    ''' the loop just runs out and the closing steps still run the same way.
    ''' </summary>
    Private Sub MakeContractSet(ByVal Who As Integer, ByVal WhichMeld As Integer, ByVal WhatValue As Integer)
        Dim ThreeCards(3) As Integer
        Dim NumMade As Integer = 0
        Melds(WhichMeld).Started = True
        Melds(WhichMeld).Value = WhatValue
        GenInfoBots(Who, " is making Set of Contract")
        For I As Integer = 1 To UBound(CardsBots)

            ' Matching is on Value alone, so a joker given this value by AddJokerToSet counts as
            ' one of the three.
            If Cards(CardsBots(I)).Value = WhatValue And Cards(CardsBots(I)).InRun = False Then
                NumMade = NumMade + 1
                Cards(CardsBots(I)).Position = 10
                Cards(CardsBots(I)).InMeld(WhichMeld) = True
                ThreeCards(NumMade) = CardsBots(I)
                GenInfoBots(Who, "is going to Meld " & Cards(ThreeCards(NumMade)).DisplayName)
                ' Once the card is melded, its control shows the card face from Img.
                Cds(ThreeCards(NumMade)).Image = Cards(ThreeCards(NumMade)).Img
                Melds(WhichMeld).NumCardsMelded += 1
                MoveToMelds(Who, WhichMeld, ThreeCards(NumMade))
                ' The meld is sorted after each card, so it is in order at every step, not only at
                ' the end.
                SortMeldsSet(WhichMeld)
                If NumMade = 3 Then
                    Exit For
                End If

            End If

        Next

        SortHandAll(Who)
        ' RemoveCard is given 3, the number of cards the loop aims to move, whatever NumMade
        ' reached.
        RemoveCard(Who, 3)
        Melds(WhichMeld).Made = True
        ContractMade(Who) = True


    End Sub

    ''' <summary>
    ''' Gives a free joker to run WhichRun of player Who, placing it above or below the run. FCard,
    ''' SCard and TCard are expected to hold the run's cards in rising order, with the joker filling
    ''' the last slot or shifting the others. HasRun is set either way; with no free joker, nothing
    ''' changes.
    ''' </summary>
    Private Sub AddJokerToRun(ByVal Who As Integer, ByVal WhichRun As Integer)
        For I As Integer = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).CardNumber >= 105 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).Value = 14 Then
                        ' Example: a run 5-6-7 of suit 6 makes the joker an 8 of suit 6 in LCard.
                        If Cards(TCard(Who, WhichRun)).Value <> 13 Then

                            Cards(CardsBots(I)).InRun = True
                            Cards(CardsBots(I)).Value = Cards(TCard(Who, WhichRun)).Value + 1
                            Cards(CardsBots(I)).IntSuit = Cards(TCard(Who, WhichRun)).IntSuit
                            LCard(Who, WhichRun) = Cards(CardsBots(I)).CardNumber
                            HasRun(Who, WhichRun) = True
                            Exit For
                        End If
                        ' A King on top leaves no room above, so every card moves up one slot
                        ' (King to LCard, Queen to TCard, Jack to SCard). The joker takes FCard
                        ' with one less than the old first value; J-Q-K gives the joker 10.
                        If Cards(TCard(Who, WhichRun)).Value = 13 Then
                            Cards(CardsBots(I)).InRun = True
                            Cards(CardsBots(I)).Value = Cards(FCard(Who, WhichRun)).Value - 1
                            LCard(Who, WhichRun) = TCard(Who, WhichRun)
                            TCard(Who, WhichRun) = SCard(Who, WhichRun)
                            SCard(Who, WhichRun) = FCard(Who, WhichRun)
                            FCard(Who, WhichRun) = Cards(CardsBots(I)).CardNumber
                            ' This line runs after the shift, when SCard holds the old first card,
                            ' so the joker takes the run's suit.
                            Cards(CardsBots(I)).IntSuit = Cards(SCard(Who, WhichRun)).IntSuit
                            HasRun(Who, WhichRun) = True
                            Exit For
                        End If
                    End If

                End If

            End If
        Next


    End Sub

    ''' <summary>
    ''' Looks for a Jack-Queen-King of one suit plus that suit's Ace in hand, and records them as
    ''' run WhichRun for Who with the Ace on top. Suits are tried in the order 4, 7, 6, 5, and the
    ''' first that fits wins. With no fit it returns False and changes nothing.
    ''' </summary>
    Private Function AceHighRunCheck(ByVal Who As Integer, WhichRun As Integer) As Boolean
        AceHighRunCheck = False
        ' Each of C, D, H and S holds the card number of the Ace of one suit in the hand, taken
        ' from suits 4 to 7.
        Dim C, D, H, S As Integer

        ' With two Aces of one suit in hand, the later one in hand order is kept.
        For I As Integer = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 1 Then
                If Cards(CardsBots(I)).IntSuit = 4 Then
                    D = Cards(CardsBots(I)).CardNumber
                End If
                If Cards(CardsBots(I)).IntSuit = 5 Then
                    S = Cards(CardsBots(I)).CardNumber
                End If
                If Cards(CardsBots(I)).IntSuit = 6 Then
                    H = Cards(CardsBots(I)).CardNumber
                End If
                If Cards(CardsBots(I)).IntSuit = 7 Then
                    C = Cards(CardsBots(I)).CardNumber
                End If
            End If
        Next

        If D > 0 Then
            ' The loop stops two short of the end so that I + 2 stays inside the hand. The three
            ' cards must sit next to each other, which depends on the hand being sorted by suit
            ' and rank.
            For I As Integer = 1 To UBound(CardsBots) - 2
                If Cards(CardsBots(I)).IntSuit = 4 And Cards(CardsBots(I)).Value = 11 Then

                    If Cards(CardsBots(I + 1)).IntSuit = 4 And Cards(CardsBots(I + 1)).Value = 12 Then
                        If Cards(CardsBots(I + 2)).IntSuit = 4 And Cards(CardsBots(I + 2)).Value = 13 Then
                            AceHighRunCheck = True
                            FCard(Who, WhichRun) = Cards(CardsBots(I)).CardNumber
                            SCard(Who, WhichRun) = Cards(CardsBots(I + 1)).CardNumber
                            TCard(Who, WhichRun) = Cards(CardsBots(I + 2)).CardNumber
                            LCard(Who, WhichRun) = D
                            ' Value 14 ranks the Ace above the King, so the run reads 11-12-13-14.
                            ' The joker helpers also test CardNumber >= 105, so they don't rely on
                            ' Value 14 alone.
                            Cards(D).Value = 14
                            Cards(FCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(SCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(TCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(LCard(Who, WhichRun)).NoDiscardPerm = True
                            ' InRun keeps these four out of FinalCheckSets and MakeContractSet,
                            ' which skip run cards.
                            Cards(FCard(Who, WhichRun)).InRun = True
                            Cards(SCard(Who, WhichRun)).InRun = True
                            Cards(TCard(Who, WhichRun)).InRun = True
                            Cards(LCard(Who, WhichRun)).InRun = True
                            HasRun(Who, WhichRun) = True
                            Return True
                        End If
                    End If
                End If
            Next
        End If

        ' Suit 7 is tried only when suit 4 gave no run, because a found run returns at once.
        If C > 0 Then
            For I As Integer = 1 To UBound(CardsBots) - 2
                If Cards(CardsBots(I)).IntSuit = 7 And Cards(CardsBots(I)).Value = 11 Then

                    If Cards(CardsBots(I + 1)).IntSuit = 7 And Cards(CardsBots(I + 1)).Value = 12 Then
                        If Cards(CardsBots(I + 2)).IntSuit = 7 And Cards(CardsBots(I + 2)).Value = 13 Then
                            AceHighRunCheck = True
                            FCard(Who, WhichRun) = Cards(CardsBots(I)).CardNumber
                            SCard(Who, WhichRun) = Cards(CardsBots(I + 1)).CardNumber
                            TCard(Who, WhichRun) = Cards(CardsBots(I + 2)).CardNumber
                            LCard(Who, WhichRun) = C
                            Cards(C).Value = 14
                            Cards(FCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(SCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(TCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(LCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(FCard(Who, WhichRun)).InRun = True
                            Cards(SCard(Who, WhichRun)).InRun = True
                            Cards(TCard(Who, WhichRun)).InRun = True
                            Cards(LCard(Who, WhichRun)).InRun = True
                            HasRun(Who, WhichRun) = True
                            Return True
                        End If
                    End If
                End If
            Next

        End If

        ' Suit 6 follows, reached only when suits 4 and 7 gave no run.
        If H > 0 Then
            For I As Integer = 1 To UBound(CardsBots) - 2
                If Cards(CardsBots(I)).IntSuit = 6 And Cards(CardsBots(I)).Value = 11 Then

                    If Cards(CardsBots(I + 1)).IntSuit = 6 And Cards(CardsBots(I + 1)).Value = 12 Then
                        If Cards(CardsBots(I + 2)).IntSuit = 6 And Cards(CardsBots(I + 2)).Value = 13 Then
                            AceHighRunCheck = True
                            FCard(Who, WhichRun) = Cards(CardsBots(I)).CardNumber
                            SCard(Who, WhichRun) = Cards(CardsBots(I + 1)).CardNumber
                            TCard(Who, WhichRun) = Cards(CardsBots(I + 2)).CardNumber
                            LCard(Who, WhichRun) = H
                            Cards(H).Value = 14
                            Cards(FCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(SCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(TCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(LCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(FCard(Who, WhichRun)).InRun = True
                            Cards(SCard(Who, WhichRun)).InRun = True
                            Cards(TCard(Who, WhichRun)).InRun = True
                            Cards(LCard(Who, WhichRun)).InRun = True
                            HasRun(Who, WhichRun) = True
                            Return True
                        End If
                    End If
                End If
            Next

        End If

        ' Suit 5 is tried last; if it also fails, the function ends with the False set at its
        ' start.
        If S > 0 Then
            For I As Integer = 1 To UBound(CardsBots) - 2
                If Cards(CardsBots(I)).IntSuit = 5 And Cards(CardsBots(I)).Value = 11 Then

                    If Cards(CardsBots(I + 1)).IntSuit = 5 And Cards(CardsBots(I + 1)).Value = 12 Then
                        If Cards(CardsBots(I + 2)).IntSuit = 5 And Cards(CardsBots(I + 2)).Value = 13 Then
                            AceHighRunCheck = True
                            FCard(Who, WhichRun) = Cards(CardsBots(I)).CardNumber
                            SCard(Who, WhichRun) = Cards(CardsBots(I + 1)).CardNumber
                            TCard(Who, WhichRun) = Cards(CardsBots(I + 2)).CardNumber
                            LCard(Who, WhichRun) = S
                            Cards(S).Value = 14
                            Cards(FCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(SCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(TCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(LCard(Who, WhichRun)).NoDiscardPerm = True
                            Cards(FCard(Who, WhichRun)).InRun = True
                            Cards(SCard(Who, WhichRun)).InRun = True
                            Cards(TCard(Who, WhichRun)).InRun = True
                            Cards(LCard(Who, WhichRun)).InRun = True
                            HasRun(Who, WhichRun) = True
                            Return True
                        End If
                    End If
                End If
            Next

        End If

    End Function
End Class
