Partial Public Class Table
    Inherits System.Windows.Forms.Form

    Private Sub DiscardBotsWithContract(ByVal Whichbot As Integer)

        'Discarding a card when had made contract

        Dim j As Integer = 0
        Dim K As Integer = 0

        ' An empty hand has nothing to discard, and a single card is thrown directly without the
        ' value passes.
        If NCH(Whichbot) = 0 Then    'Hand is Empty
            Exit Sub
        End If

        GetBotsHand(Whichbot)

        If NCH(Whichbot) = 1 Then

            DiscardTheCard(Whichbot, 1)

            Exit Sub
        End If

        ' Clears every card's NoDiscard flag, numbered 1 to 107, so protection left from an
        ' earlier turn cannot shield a card now; flags are set again only in the turn the contract
        ' was just made.
        For K = 1 To 107
            Cards(K).NoDiscard = False
        Next K

        If JustContracted(Whichbot) Then

            NoDiscardCheck(Whichbot)

        End If

        For j = 1 To UBound(CardsBots)

            ' Discard order after the contract is aces first, then kings down to twos, each pass
            ' taking the first unprotected card of that value in hand order.
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 1) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub

            End If

        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 13) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 12) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 11) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 10) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 9) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 8) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 7) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 6) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 5) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 4) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 3) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) AndAlso (Cards(CardsBots(j)).Value = 2) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        'NO Discard to New Run wanted or max one card to a run.

        For j = 1 To UBound(CardsBots)
            If (Cards(CardsBots(j)).NoDiscard = False) Then
                DiscardTheCard(Whichbot, j)

                Exit Sub
            End If
        Next

        'All Remaining cards have NOT made runs or have more than one card to a run 

        For j = 1 To UBound(CardsBots)
            ' Every remaining card is protected, so any non-joker is thrown, the value 14 meaning
            ' joker as in PlayBots.
            If Cards(CardsBots(j)).Value <> 14 Then
                DiscardTheCard(Whichbot, j)
                Exit Sub
            End If
        Next

        'HAND ONLY HAS JIKERS 

        j = 1
        ' Runs at most once, so a hand of only jokers throws its first card.
        Do While j <= UBound(CardsBots)
            DiscardTheCard(Whichbot, j)
            Exit Sub
        Loop

    End Sub

    Private Sub CardTakenAction(ByVal Whichbot As Integer)

        ' A won game or hand ends the turn before any prompt or play.
        If GameWon Or HandWon Then Exit Sub

        If Whichbot = 0 Then

            If ContractMade(0) Then
                GenInfoP(" you may now lay off cards if you can and then discard a card.")
            Else
                GenInfoP(" make Contract if you can and wish to and then discard a card.")
            End If
        End If

        GetBotsHand(Whichbot)

        'Swap a Joker with a cards from a meld
        If My.Settings.RoundNumber <> 7 And My.Settings.RoundNumber <> 6 Then 'Dont swap jokers as play over all melds to form new run.

            SwapJokerCheck(Whichbot)

            SwapJokerCheck(Whichbot)

        End If

        ' Round 7 always swaps; round 6 swaps only once the contract is made.
        If My.Settings.RoundNumber = 7 Or (My.Settings.RoundNumber = 6 And ContractMade(Whichbot)) Then
            SwapJokerCheck(Whichbot)

            SwapJokerCheck(Whichbot)

        End If

        'Make Contract if you can and wish to
        If ContractMade(Whichbot) = False Then

            Select Case My.Settings.RoundNumber

                Case 1 'Two Sets of Two
                    MakeContract1Bots(Whichbot)
                Case 2 'Two Runs of Four
                    MakeContract2Bots(Whichbot)
                Case 3 'Two Runs of Seven
                    MakeContract3Bots(Whichbot)
                Case 4 'One Set of Three and One Run of Four
                    MakeContract4Bots(Whichbot)
                Case 5 'Two Runs of Five and Four
                    MakeContract5Bots(Whichbot)
                Case 6 'Two Runs of Four With Joker
                    MakeContract6Bots(Whichbot)
                Case 7 'Two Runs of Six
                    MakeContract7Bots(Whichbot)
            End Select

        Else

            'Already made contract for those left in hand for 2a and 2c Round only,
            'No contract needed in 2b round
            'Lay Off Cards if you can and wish to

            LayOffCardsBots(Whichbot)
        End If

        ' Laying off can empty the hand, and then no discard follows.
        If HandWon Then Exit Sub

        GenInfoBots(Whichbot, "will now discard a card.")

        ' Without a contract the discard aims to keep the hand in shape for the contract, and the
        ' turn passes on with no won check.
        If ContractMade(Whichbot) = False Then
            'Discard a card intelligently

            'Do not make Contract so only discard so that hand split into three melds
            DiscardBotsNoContract(Whichbot)

            ' Display the What is next button to move it to the next Hand (player or bot) . If OptionQueer is true then
            'can reorder the hand before pressing button.
            WhoPlaysNext(Whichbot)

        Else
            'Discard a card intelligently 
            DiscardBotsWithContract(Whichbot)

            ' Checked only on this path, because discarding after the contract can end the hand or
            ' game before the turn is passed on.
            If GameWon Or HandWon Then Exit Sub

            WhoPlaysNext(Whichbot)

        End If
    End Sub

    Private Sub TakingDiscard(ByVal Whichbot As Integer)

        GenInfoBots(Whichbot, " is taking the Discard card so not on offer to other players.")

        'Move Card from the Discard Pile

        TakeDiscardCard(Whichbot)

        'Play on
        CardTakenAction(Whichbot)
    End Sub

    Private Sub TakingDeck(ByVal Whichbot As Integer)

        GenInfoBots(Whichbot, "wants Stock card so Discard card on offer to others.")

        'Need to look at all other players to ask if anyone what to take it for this Rummy Round.
        MayIfrom(Whichbot)

        GetBotsHand(Whichbot)

        ' Resets the instruction label before the bot draws from the stock.
        LblP.Text = "Player instructions "

        'Take card
        TakeDeckCard(Whichbot)

        'Play on
        CardTakenAction(Whichbot)

    End Sub


    Private Sub PlayBots(ByVal Who As Integer)

        'Play the Bots
        Dim j As Integer = 0

        If NCH(Who) = 0 Then  'Hand Won
            Exit Sub
        End If

        ' The bot's hand is loaded before any check reads CardsBots.
        GetBotsHand(Who)

        GenInfoBots(Who, "will now take Discard or Stock card. If Stock then Discard will be offered.")

        ' Need to look at the discarded card to see if useful for a meld

        'Always Take a joker
        'Else Take card if helps make contract if not already contract unless the last card

        If Cards(DCard(NCD)).Value = 14 Then
            '14 means joker

            'Take the joker
            TakingDiscard(Who)

            Exit Sub
        End If

        ' Every round branch below ends with Exit Sub, so the contract-made section only runs for
        ' a bot that already has its contract.
        If ContractMade(Who) = False Then

            Select Case My.Settings.RoundNumber

                ' In these rounds the discard is taken when it pairs a value without completing
                ' three; otherwise, if the bot holds a joker, it is taken when its value matches
                ' any card in hand.
                Case 1, 4
                    '2 Sets of Two/One Set of Three 

                    If ThreeSameCheck(Cards(DCard(NCD)).Value) = False Then
                        'Not adding to a set of three 

                        If TwoSameCheck(Cards(DCard(NCD)).Value) Then
                            'Card will make another run

                            'Take the card
                            TakingDiscard(Who)

                            Exit Sub
                        End If

                        ' Requires at least one joker before taking a discard that only matches a
                        ' card already held.
                        If NumJokers(Who) >= 1 Then
                            'No same in hand so take a joker

                            For j = 1 To UBound(CardsBots)

                                If Cards(DCard(NCD)).Value = Cards(CardsBots(j)).Value Then

                                    'Take the card
                                    TakingDiscard(Who)

                                    Exit Sub
                                End If

                            Next
                        End If
                    End If

                    TakingDeck(Who)

                    Exit Sub

                Case 2, 5
                    '2 runs of Four/2 Runs of Five

                    If HasRunsContractCheck(Who) = False Then

                        'Card in Hand does not help and I have not a run needed 

                        If CardinHandCheck(Cards(DCard(NCD)).Value, Cards(DCard(NCD)).IntSuit) Then

                            '2 of the same card 

                            'Take the deck card
                            TakingDeck(Who)

                            Exit Sub
                        End If

                        ' The discard joins two partial runs into one.
                        If WantDCRunCheck(Who) = True Then
                            '2 Piles to 1 Pile

                            'Take the discard card
                            TakingDiscard(Who)

                            Exit Sub
                        End If

                        ' The discard starts a partial run whose gaps jokers can fill to reach
                        ' this contract.
                        If WantDiscardRun2Check(Who) Then

                            'Discard Card would make an incomplete run that after covering any gaps using jokers could use to complete this Contract

                            'Take the Discard
                            TakingDiscard(Who)

                            Exit Sub
                        End If

                        'Look for a card that could be in an unknown suit completing a run(e.g. an ace & 4 to make a 2 3 4 run).

                        If InBetweenCardCheck() Then
                            TakingDiscard(Who)

                            Exit Sub

                        End If

                        TakingDeck(Who)

                        Exit Sub

                    End If

                    'Has Runs contract

                    If ThreeSameCheck(Cards(DCard(NCD)).Value) = False Then
                        'Not adding to a set of three 
                        If TwoSameCheck(Cards(DCard(NCD)).Value) Then

                            TakingDiscard(Who)

                            Exit Sub

                        End If

                    End If

                    TakingDeck(Who)

                    Exit Sub

                Case 3, 7
                    ' 2 Runs of Seven/2 runs of six

                    If CardinHandCheck(Cards(DCard(NCD)).Value, Cards(DCard(NCD)).IntSuit) Then

                        '2 of the same card 

                        'Take the deck card
                        TakingDeck(Who)

                        Exit Sub
                    End If

                    If WantDCRunCheck(Who) = True Then
                        '2 Piles to 1 Pile

                        'Take the discard card
                        TakingDiscard(Who)

                        Exit Sub
                    End If

                    If WantDiscardRun2Check(Who) Then
                        'Discard Card would make an incomplete run that after covering any gaps using jokers could use to complete this Contract

                        'Take the Discard card that helps a lot 
                        TakingDiscard(Who)

                        Exit Sub
                    End If

                    'Take the Deck Card hoping it is a Jocker - (a Joker is known to be in the pack ? 
                    TakingDeck(Who)

                    Exit Sub

                Case 6
                    '2 Runs of four with one joker

                    If HasRunsContractCheck(Who) = False Then

                        'Card in Hand does not help and I have not a run needed 

                        If CardinHandCheck(Cards(DCard(NCD)).Value, Cards(DCard(NCD)).IntSuit) Then

                            '2 of the same card 

                            'Take the deck card
                            TakingDeck(Who)

                            Exit Sub
                        End If

                        If WantDCRunCheck(Who) = True Then
                            '2 Piles to 1 Pile

                            'Take the discard card
                            TakingDiscard(Who)

                            Exit Sub
                        End If

                        If WantDiscardRun2Check(Who) Then
                            'Discard Card would make an incomplete run that after covering any gaps using jokers could use to complete this Contract

                            'Take the Discard card as PLAY ON AT ONCE to MAKE QUEER
                            'TAKE THE JOKER IN DECK CARD(as none but Queer takes the deck card)
                            TakingDiscard(Who)

                            Exit Sub
                        End If

                        TakingDeck(Who)

                        Exit Sub

                    End If

                    ' After both runs are held in round 6, only a pairing discard is taken.
                    If ThreeSameCheck(Cards(DCard(NCD)).Value) = False Then
                        'Not adding to a set of three 
                        If TwoSameCheck(Cards(DCard(NCD)).Value) Then

                            TakingDiscard(Who)

                            Exit Sub

                        End If

                    End If

                    TakingDeck(Who)

                    Exit Sub

            End Select

        End If  'Contract Made = false

        If ContractMade(Who) Then

            '1)Make a New Run(3 or more) to Add to an existing meld.
            For j = 1 To 12

                If Melds(j).Made Then

                    If Melds(j).MeldType = 12 Then  'Run Meld

                        If Cards(DCard(NCD)).IntSuit = Melds(j).IntSuit Then

                            ' Takes a card that extends a made run by one at either end in its
                            ' suit, e.g. a 5 or a 10 of the suit for a run from 6 up to 9.
                            If Cards(DCard(NCD)).Value = Melds(j).TCValue - 1 Then

                                TakingDiscard(Who)

                                Exit Sub

                            End If

                            If Cards(DCard(NCD)).Value = Melds(j).BCValue + 1 Then

                                TakingDiscard(Who)

                                Exit Sub

                            End If
                        End If
                    End If

                End If
            Next

            '2)Make a Set of Four with a Third of the cards

            'Check if in a set of three and if discard card is one of them

            For j = 1 To 12

                If Melds(j).Made Then

                    If Melds(j).MeldType = 13 Then  'Same cards meld

                        ' Takes a card matching a made same-value meld.
                        If Cards(DCard(NCD)).Value = Melds(j).Value Then

                            'Take the card to make 4 same.
                            TakingDiscard(Who)

                            Exit Sub

                        End If
                    End If

                End If
            Next

            'Most Popular
            TakingDeck(Who)

        End If 'Contract made

    End Sub

    Public Sub MainLoop()

        ' Only the first Turn flag that is set acts, checked from 0 upward, so exactly one player
        ' moves per call even if several flags are set.
        If Turn(0) Then 'human player
            TSPlayingNow.Text = My.Settings.Sname + " playing now."
            PlayP()
            Exit Sub
        End If

        If Turn(1) Then 'Player left of Human
            TSPlayingNow.Text = My.Settings.Wname + " playing now."
            PlayBots(1)
            Exit Sub
        End If

        If Turn(2) Then
            TSPlayingNow.Text = My.Settings.Nname + " playing now."
            PlayBots(2)
            Exit Sub
        End If

        If Turn(3) Then
            TSPlayingNow.Text = My.Settings.Ename + " playing now."
            PlayBots(3)
        End If

    End Sub

    Public Sub DealDiscard()

        Dim TopCard As Integer = 0

        'Get The Top card of the deck
        TopCard = GetSingleCard()

        'Put in DISCARD

        AddCardDiscard(TopCard)

        GenInfo("Top card turned over as Discard Card which is " + Cards(TopCard).DisplayName)

        ' Sorted after the first discard is removed from the deck.
        SortDeck()

        LblStock.Visible = True
        LblDiscard.Visible = True
        LblDiscard.Text = "In Discard: " & CStr(NCD)

        'initialise Window
        GetPoints(0)
        TSPointsHand.Text = "Points Hand: " & CStr(Points(0, My.Settings.RoundNumber))

        ' The bot delay is set from the speed setting once the deal is finished.
        DelayMS = My.Settings.Speed

    End Sub

End Class
