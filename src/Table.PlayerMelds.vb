Partial Public Class Table
    Inherits System.Windows.Forms.Form

    'PlayingOff=True when player has made his contract
    'and is now trying to play all cards in hand

    Private Sub MakeTheMeldRunP(ByVal WhichMeld As Integer, ByVal Fcard As Integer, ByVal Scard As Integer,
                                ByVal Tcard As Integer, ByVal Fourthcard As Integer)
        ' Melding is slowed down so each card can be seen moving. The usual speed is restored from
        ' settings at the end.
        DelayMS = 150 '50 3 Runs bots, 150 Player
        Melds(WhichMeld).IntSuit = Cards(Fcard).IntSuit
        Melds(WhichMeld).Started = True
        'Is bot(0) the Player making this Run?
        GenInfoBots(0, " is making Run of Contract")

        ' Position codes: 0 is the player's hand, 1 to 3 are bot hands, 8 is the deck, 9 is the
        ' discard pile and 10 is a meld.
        Cards(Fcard).Position = 10 'Position 10 Cards taken from Hands and Discards and
        Cards(Fcard).InRun = True
        Cards(Fcard).InMeld(WhichMeld) = True
        'are placed into one of the 3 Meld Points
        GenInfoBots(0, "is going to Meld " & Cards(Fcard).DisplayName)
        Melds(WhichMeld).NumCardsMelded += 1
        MoveToMelds(0, CByte(WhichMeld), Fcard)
        SortMeldsRun(CByte(WhichMeld))
        ' Each card is taken out of the hand count as soon as it is melded, so NCH stays in step
        ' card by card.
        RemoveCard(0, 1)


        Cards(Scard).Position = 10
        Cards(Scard).InMeld(WhichMeld) = True
        Cards(Scard).InRun = True
        GenInfoBots(0, "is going to Meld " & Cards(Scard).DisplayName)
        PauseIt()
        Melds(WhichMeld).NumCardsMelded += 1
        MoveToMelds(0, CByte(WhichMeld), Scard)
        SortMeldsRun(CByte(WhichMeld))
        RemoveCard(0, 1)

        Cards(Tcard).Position = 10
        Cards(Tcard).InMeld(WhichMeld) = True
        Cards(Tcard).InRun = True
        GenInfoBots(0, "is going to Meld " & Cards(Tcard).DisplayName)
        PauseIt()
        Melds(WhichMeld).NumCardsMelded += 1
        MoveToMelds(0, CByte(WhichMeld), Tcard)
        SortMeldsRun(CByte(WhichMeld))
        RemoveCard(0, 1)

        Cards(Fourthcard).Position = 10
        Cards(Fourthcard).InMeld(WhichMeld) = True
        Cards(Fourthcard).InRun = True
        GenInfoBots(0, "is going to Meld " & Cards(Fourthcard).DisplayName)
        PauseIt()
        Melds(WhichMeld).NumCardsMelded += 1
        MoveToMelds(0, CByte(WhichMeld), Fourthcard)
        SortMeldsRun(CByte(WhichMeld))
        RemoveCard(0, 1)

        'Check if this is last feet of round and make contract and
        'set Just Contracted to True so Player cannot go out this
        'go round. Else set up Player has made run so he can discard
        Melds(WhichMeld).Made = True

        ' Rounds 1 to 3 need melds 7 and 8, while round 4 on needs 7, 8 and 9. JustContracted is
        ' set together with ContractMade so the player cannot lay off on the same turn.
        If My.Settings.RoundNumber <= 3 Then
            If Melds(7).Made = True And Melds(8).Made = True Then
                ContractMade(0) = True
                JustContracted(0) = True
            End If
        End If
        If My.Settings.RoundNumber >= 4 Then
            If Melds(7).Made = True And Melds(8).Made = True And Melds(9).Made = True Then
                ContractMade(0) = True
                JustContracted(0) = True
            End If
        End If

        'The run has been made and added to so we need
        'to show all cards in hand when asked to so
        'we fix that here and enable the player to discard
        FirstPcard = 0
        SecondPcard = 0
        ThirdPcard = 0
        FourthPcard = 0

        SortHandPAfter()
        DelayMS = My.Settings.Speed
    End Sub

    Private Sub AddOneToMeld(ByVal Whichbot As Integer, ByVal MeldsIndex As Integer, ByVal TheIndex As Integer)
        Cards(TheIndex).Position = 10
        Cards(TheIndex).InMeld(MeldsIndex) = True
        Melds(MeldsIndex).NumCardsMelded += 1
        If Whichbot <> 0 Then MoveToMelds(Whichbot, CByte(MeldsIndex), TheIndex)
        ' MeldType 12 is a run and any other type is sorted as a set.
        If Melds(MeldsIndex).MeldType = 12 Then
            SortMeldsRun(CByte(MeldsIndex))
        Else : SortMeldsSet(MeldsIndex)
        End If
        RemoveCard(Whichbot, 1)
        PlayCardOther()
    End Sub

    Private Sub LayEmOffSetP(ByVal WhichMeld As Integer)
        ' Lays off the first hand card whose value equals the meld's value, then stops, so one
        ' card goes per click.
        For i As Integer = 1 To 107
            If Cards(i).Position = 0 Then
                If Cards(i).Value = Melds(WhichMeld).Value Then
                    AddOneToMeld(0, WhichMeld, i)
                    AnyWinner(0)
                    Exit Sub
                End If
            End If

        Next
    End Sub

    Private Sub LayEmOffRunP(ByVal WhichMeld As Integer)
        'Match Cardclicked to the Card we have in other part
        'of the player hand, then copy over some of the
        'Melds details from that one to the Cardclicked
        'then process as i this is a bot

        For i As Integer = 1 To 107
            If Cards(i).Position = 0 Then
                If Cards(i).IntSuit = Melds(WhichMeld).IntSuit Then
                    ' The card must be the same suit and one above BCValue or one below TCValue.
                    ' For example, with BCValue 8 and TCValue 5, only a 9 or a 4 fits. The first
                    ' matching card in the hand is laid and the search stops, so each click lays
                    ' at most one card.
                    If Cards(i).Value = Melds(WhichMeld).BCValue + 1 Then
                        AddOneToMeld(0, WhichMeld, i)
                        AnyWinner(0)
                        Exit Sub
                    ElseIf Melds(WhichMeld).BCValue = 13 AndAlso Cards(i).Value = 1 Then 'Big cruncher
                        ' An ace laid above a King is stored as 15, one above the King's 13.
                        ' RemoveCardsMeldedP and the joker swap in label_click turn 15 back into
                        ' 1, so any other code that reads a melded ace must allow for both values.
                        Cards(i).Value = 15
                        AddOneToMeld(0, WhichMeld, i)
                        AnyWinner(0)
                        Exit Sub
                    ElseIf Cards(i).Value = Melds(WhichMeld).TCValue - 1 Then
                        AddOneToMeld(0, WhichMeld, i)
                        AnyWinner(0)
                        Exit Sub
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub label_click(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Turn(0) = False Then Exit Sub 'Is is not player's turn yet
        Dim WhichMeld As Short = 0
        ' The clicked label's Tag holds the meld index.
        WhichMeld = CShort(sender.Tag)
        'Check Here if player has made his contract required for
        'this round so he can now get rid of his remaining Cards
        'in hand or, if play went to a go round then to do checks
        'to see if anyone has in hand all cards required to go out.
        'Also checks what Cards bots still have so, if one or more
        'of them has managed to go out this go round due to him
        'putting Cards down to lay off the player for the contract
        'then sets that up here.
        If My.Settings.RoundNumber < 4 Then
            If Melds(7).Made = True And Melds(8).Made = True Then
                PlayingOff = True
                ContractMade(0) = True
            Else
                PlayingOff = False
                ContractMade(0) = False
            End If
        End If
        If My.Settings.RoundNumber >= 4 Then
            If Melds(7).Made = True And Melds(8).Made = True And Melds(9).Made = True Then
                PlayingOff = True
                ContractMade(0) = True
            Else
                PlayingOff = False
                ContractMade(0) = False
            End If
        End If
        'Need to check all Melds for special Joker cards that
        'player can move in Run Melds - Player does not need
        'Just Contracted checks for this logic so it is placed
        'before logic that prevents him from doing Melds again
        If Turn(0) = True Then
            Dim Val As Integer = 0
            Dim Su As Integer = 0
            Dim JokerIs As Integer = 0
            If Melds(WhichMeld).MeldType = 12 And Melds(WhichMeld).Made = True Then
                ' Cards 105 to 107 are the jokers and 1 to 104 are the natural cards. If a run
                ' holds more than one joker, only the last one found here is considered for the
                ' swap.
                For j As Integer = 105 To 107
                    If Cards(j).InMeld(WhichMeld) = True Then
                        Val = Cards(j).Value
                        ' A joker standing for an ace at the top of a run holds 15, but the
                        ' natural ace in the hand holds 1. Mapping 15 back to 1 lets the hand card
                        ' match.
                        If Val = 15 Then Val = 1
                        Su = Melds(WhichMeld).IntSuit
                        JokerIs = j
                    End If
                Next
                If JokerIs > 0 Then
                    For p As Integer = 1 To 104
                        If Cards(p).Position = 0 Then
                            If Cards(p).Value = Val Then
                                If Cards(p).IntSuit = Su Then
                                    'Add Card to Meld
                                    'and remove joker card from Meld
                                    'to hand
                                    Cards(JokerIs).Position = 0
                                    Cards(JokerIs).InMeld(WhichMeld) = False
                                    ' 11 and 14 are the unassigned joker suit and value, the same
                                    ' pair ClearInSetInRun and RemoveCardsMeldedP use. The joker
                                    ' must be reset before it goes back to the hand, or it keeps
                                    ' the identity it had in the run.
                                    Cards(JokerIs).IntSuit = 11
                                    Cards(JokerIs).Value = 14
                                    MoveJokerHand(0, JokerIs)
                                    SortHandPAfter()
                                    Cards(p).InMeld(WhichMeld) = True
                                    Cards(p).Position = 10
                                    Cards(p).InRun = True
                                    MoveToMelds(0, CByte(WhichMeld), p)
                                    SortMeldsRun(CByte(WhichMeld))
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If
            'Can the player make the Selected Meld?
            If PlayingOff = False And ContractMade(0) = False Then
                If Melds(WhichMeld).MeldType = 13 Then
                    If (My.Settings.RoundNumber < 4) And ((WhichMeld = 7 Or WhichMeld = 8) _
                       And (Melds(WhichMeld).Made = False) _
                       And (CheckValiditySet() = True)) Then
                        MakeTheMeldSetP(WhichMeld, FirstPcard, SecondPcard, ThirdPcard)
                        CmdTakeBack.Visible = True
                        Exit Sub
                    ElseIf ((My.Settings.RoundNumber >= 4) And ((WhichMeld = 7 Or WhichMeld = 8 Or WhichMeld = 9) _
                            And (Melds(WhichMeld).Made = False) _
                            And (CheckValiditySet() = True))) Then
                        MakeTheMeldSetP(WhichMeld, FirstPcard, SecondPcard, ThirdPcard)
                        CmdTakeBack.Visible = True
                        Exit Sub
                    End If
                End If

                If Melds(WhichMeld).MeldType = 12 Then 'Is a run
                    If (My.Settings.RoundNumber < 4) And ((WhichMeld = 7 Or WhichMeld = 8) _
                    And (Melds(WhichMeld).Made = False) _
                    And (CheckValidityRun() = True)) Then
                        MakeTheMeldRunP(WhichMeld, FirstPcard, SecondPcard, ThirdPcard, FourthPcard)
                        Exit Sub
                    ElseIf ((My.Settings.RoundNumber >= 4) And ((WhichMeld = 7 Or WhichMeld = 8 Or WhichMeld = 9) _
                    And (Melds(WhichMeld).Made = False) _
                    And (CheckValidityRun() = True))) Then
                        MakeTheMeldRunP(WhichMeld, FirstPcard, SecondPcard, ThirdPcard, FourthPcard)
                        Exit Sub
                    End If
                End If
            End If '1st and 3rd
            'Is player just about to play off or is playing off
            If JustContracted(0) = True Then
                MessageBox.Show(My.Settings.Sname & " you must wait for your next turn to lay as you have just made contract.",
                                "Cannot Lay Off this turn.",
                                MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If ContractMade(0) = True And CardTaken = True Then
                'Trying to layoff
                If Melds(WhichMeld).MeldType = 13 Then
                    If PlayingOff Then LayEmOffSetP(WhichMeld)
                End If
                If Melds(WhichMeld).MeldType = 12 Then
                    If CardTaken = True Then
                        If PlayingOff Then LayEmOffRunP(WhichMeld)
                    End If
                End If
            End If
    End Sub

#Region "Sort Hands"
    ''' <summary>
    ''' Bubble sort of CardsBots from index 1 upwards by Value. Index 0 is never moved. Unassigned
    ''' jokers hold 14, above every natural card, so they end up last.
    ''' </summary>
    Private Sub InvisibleSortHand()
        'Sub is an invisible sort of the bots' cards by value,
        'so the jokers end up at the far right hand side
        '==================================================================
        Dim FirstValue As Integer
        Dim SecondValue As Integer
        Dim TempIndex As Integer
        For i2 As Integer = 1 To UBound(CardsBots) - 1
            For j As Integer = 1 To UBound(CardsBots) - 1
                FirstValue = Cards(CardsBots(j)).Value
                SecondValue = Cards(CardsBots(j + 1)).Value
                If FirstValue > SecondValue Then
                    TempIndex = CardsBots(j)
                    CardsBots(j) = CardsBots(j + 1)
                    CardsBots(j + 1) = TempIndex
                End If
            Next
        Next
    End Sub
#End Region

    Private Sub AddCardHand(ByVal Whichbot As Integer, ByVal WhichCard As Integer)
        NCH(Whichbot) += 1
        ' The status bar always shows the player's count, even when a bot receives the card.
        TSCardsHand.Text = "Cards Hand: " & NCH(0)
        Cards(WhichCard).Position = Whichbot
        If Whichbot <> 0 Then
            SortHandAll(Whichbot)
        Else
            ' Points are only recomputed for the player's hand.
            GetPoints(0)
            TSPointsHand.Text = "Points Hand: " & Points(0, My.Settings.RoundNumber)
            SortHandPAfter()
        End If

        GetBotsHand(Whichbot)
        InvisibleSortHand()
    End Sub

    Private Sub AddCardDiscard(ByVal WhichCard As Integer)
        Cds(WhichCard).Image = Cards(WhichCard).Img
        LblDisCardName.Text = Cards(WhichCard).DisplayName
        NCD += 1
        LblDiscard.Text = "In Discard:" & NCD
        Cards(WhichCard).Position = 9
        ' DCard is 1-based and DCard(NCD) is the top of the pile. For example, with an empty pile
        ' (NCD 0), the first discard goes into DCard(1).
        DCard(NCD) = WhichCard
        SortDiscard()
        PlayCardOther()
    End Sub

    Private Sub DiscardCardP(ByVal Index As Integer)
        AddCardDiscard(Index)
        RemoveCard(0, 1)
        ' The joker-placed flags for melds 4 to 12 only last one turn, so they are cleared on
        ' every discard.
        For i As Integer = 4 To 12
            JokerPlacedMeld(i) = False
        Next
        ' Clearing this lets the player lay off on the next turn after making the contract.
        JustContracted(0) = False
        Cards(Index).Position = 9
        PBotsDiscarded(0) = False 'Player is not making a discard that assists bot 1 or 2 to win
        AnyWinner(0)
        ' The turn is not passed on once someone has won. Going on would start the next player's
        ' turn after the hand is over.
        If HandWon = True Or GameWon = True Then
            Exit Sub 'Have to come out here as someone has won
        End If
        'Also If Cardclicked is on a Meld Point button already made, thenno need
        'to tell the player that here - logic anyway will prevent that happening
        Select Case My.Settings.RoundNumber
            Case 1, 2, 3
                If Melds(7).Made = True And Melds(8).Made = True Then
                    ContractMade(0) = True
                    CmdTakeBack.Visible = False
                End If
            Case 4, 5, 6, 7
                If Melds(7).Made = True And Melds(8).Made = True And Melds(9).Made = True Then
                    ContractMade(0) = True
                    CmdTakeBack.Visible = False
                End If
        End Select
        Turn(0) = False
        If (GameWon = True Or HandWon = True) Then
            Exit Sub
        Else 'Carry on as normal
            ' Play always passes from the player to bot 1.
            Turn(1) = True
            CardTaken = False
            LblP.Text = " "
            SortHandPAfter()
            MainLoop()
        End If
    End Sub

    ''' <summary>
    ''' Returns every card on this meld to the player's hand and resets the meld to empty: suit 11
    ''' and all values 0.
    ''' </summary>
    Private Sub RemoveCardsMeldedP(ByVal WhichMeld As Byte)
        'This is for when player
        'takes back the contract he has made because an opponent has
        'Contracted and made his Contract to win the Hand
        '==================================================================
        For i As Integer = 1 To 107
            If Cards(i).InMeld(WhichMeld) Then
                Cards(i).InMeld(WhichMeld) = False
                Cards(i).Position = 0
                Cds(i).Visible = True
                Cds(i).Enabled = True
                'this section returns joker cards
                'to proper image in player hand
                If Cards(i).CardNumber >= 105 Then
                    Cards(i).Value = 14
                    Cards(i).IntSuit = 11
                End If
                'Deal with BC value issues here
                If Cards(i).Value = 15 Then Cards(i).Value = 1
                AddCardHand(0, i)
            End If
        Next i
        Melds(WhichMeld).Made = False
        Melds(WhichMeld).BCValue = 0
        Melds(WhichMeld).TCValue = 0
        Melds(WhichMeld).Value = 0
        Melds(WhichMeld).NumCardsMelded = 0
        Melds(WhichMeld).IntSuit = 11
    End Sub

    ''' <summary>
    ''' Only contract melds 7 to 9 that were started are undone. Both contract flags are cleared so
    ''' the player can meld again this turn.
    ''' </summary>
    Private Sub ScrubMeldsMadeP()
        For i As Byte = 7 To 9
            If Melds(i).Started Then RemoveCardsMeldedP(i)
        Next
        ContractMade(0) = False
        JustContracted(0) = False
    End Sub

    Private Sub CmdTakeBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdTakeBack.Click
        ScrubMeldsMadeP()
    End Sub

#Region "Clicking on Card from Hands"

    Private Sub DiscardingP(ByVal TheCard As Integer)
        ' A contract that is partly laid blocks the discard. The player must take it back with
        ' CmdTakeBack or make the missing melds. If no contract meld is made at all, the discard
        ' goes ahead.
        If My.Settings.RoundNumber < 4 Then
            If Melds(7).Made = True And Melds(8).Made = True Then
                ContractMade(0) = True
                CmdTakeBack.Visible = True
            End If
            If ((Melds(7).Made = True And Melds(8).Made = False) _
                Or (Melds(8).Made = True And Melds(7).Made = False)) Then
                ContractMade(0) = False
                MessageBox.Show(My.Settings.Sname & " you have an unfinished contract. " _
                                & "Please click Red button at top and try again, or just right click to Discard.",
                                "Contract incomplete.", MessageBoxButtons.OK, MessageBoxIcon.Error,
                                MessageBoxDefaultButton.Button1)
                CmdTakeBack.Visible = True
                CmdTakeBack.BringToFront()
                Exit Sub
            End If
        End If
        If My.Settings.RoundNumber >= 4 Then
            If Melds(7).Made = True And Melds(8).Made = True And Melds(9).Made = True Then
                ContractMade(0) = True
                CmdTakeBack.Visible = True
            End If
            ' These three checks together catch any made meld while at least one of the other two
            ' is missing.
            If Melds(7).Made = True And (Melds(8).Made = False Or Melds(9).Made = False) Then
                ContractMade(0) = False
                MessageBox.Show(My.Settings.Sname & " you have an unfinished contract. " _
                                & "Please click Red button at top and try again, or just right click to Discard.",
                                "Contract incomplete.", MessageBoxButtons.OK, MessageBoxIcon.Error,
                                MessageBoxDefaultButton.Button1)
                CmdTakeBack.Visible = True
                CmdTakeBack.BringToFront()
                Exit Sub
            End If
            If Melds(8).Made = True And (Melds(7).Made = False Or Melds(9).Made = False) Then
                ContractMade(0) = False
                MessageBox.Show(My.Settings.Sname & " you have an unfinished contract. " _
                                & "Please click Red button at top and try again, or just right click to Discard.",
                                "Contract incomplete.", MessageBoxButtons.OK, MessageBoxIcon.Error,
                                MessageBoxDefaultButton.Button1)
                CmdTakeBack.Visible = True
                CmdTakeBack.BringToFront()
                Exit Sub
            End If
            If Melds(9).Made = True And (Melds(7).Made = False Or Melds(8).Made = False) Then
                ContractMade(0) = False
                MessageBox.Show(My.Settings.Sname & " you have an unfinished contract. " _
                                & "Please click Red button at top and try again, or just right click to Discard.",
                                "Contract incomplete.", MessageBoxButtons.OK, MessageBoxIcon.Error,
                                MessageBoxDefaultButton.Button1)
                CmdTakeBack.Visible = True
                CmdTakeBack.BringToFront()
                Exit Sub
            End If
        End If
        ' Melding state is reset before the discard, because DiscardCardP ends the player's turn.
        PMelding = False
        PlayingOff = False
        JustContracted(0) = False
        DiscardCardP(TheCard)
    End Sub

    Private Sub CheckCanClick(ByVal CardClicked As Integer)
        If Cards(CardClicked).Position = 1 Or Cards(CardClicked).Position = 2 Or Cards(CardClicked).Position = 3 Then
            Exit Sub
        End If
        If Cards(CardClicked).Position = 9 Then
            Exit Sub 'This card already in Discard pile
        End If
        If Cards(CardClicked).Position = 8 Then
            Exit Sub 'This card already in Deck
        End If
    End Sub

    ''' <summary>
    ''' Returns True only once a joker not on a meld has been given a value and suit through
    ''' FrmJacks.
    ''' </summary>
    Private Function CheckLayingOffJoker(ByVal Cardclicked As Integer) As Boolean
        'True means that the Cardclicked was a joker and it was used from a Meld
        'Jokers no card images are held as jokers - when the card is clicked it
        'becomes either a 14,11 (null card) or gets it's correct value and suit
        CheckLayingOffJoker = False
        ' A joker already on a meld (Position 10) falls through and returns False without a
        ' message. Only a non-joker gets the message.
        If Cards(Cardclicked).CardNumber >= 105 Then
            If Cards(Cardclicked).Position <> 10 Then
                JokerIndex = Cardclicked

                FrmJacks.Show()
                FrmJacks.TopMost = True
                Cards(Cardclicked).Value = 14
                Cards(Cardclicked).strsuit = CStr(JokerSuit)
                GenInfoP(" Click label above the Value and Suit you wish the Joker to become.")
                Done = False
                ' Blocks here, pumping messages, until Done becomes True. The loop has no other
                ' exit. Other click handlers can run inside DoEvents while this waits.
                Do
                    Application.DoEvents()
                Loop Until Done = True
                ' Done is cleared again so the next wait starts from False.
                Done = False
                Return True
            End If
        Else
            GenInfoP(" you do not seem to have clicked a joker in a Meld.")
            Return False
        End If
    End Function

    Public Sub ClearInSetInRun(ByVal Who As Integer)
        'Sub basically get card ready for action of some kind
        '(lay off/Meld/ make contract/discard for player etc.)
        For i As Integer = 1 To 107
            Cards(i).InRun = False
            Cards(i).inSet = False
        Next
        ' HasRun is cleared for slots 1 to 3 of this hand only.
        For j As Byte = 1 To 3
            HasRun(Who, j) = False
        Next
        'If the suit has changed (joker going to a run)
        'set back to Jokerhand
        For j As Integer = 105 To 107
            If Cards(j).Position = Who Then
                Cards(j).IntSuit = 11
                Cards(j).Value = 14
            End If
        Next j
    End Sub

    Private Sub LoadGame()
        ' A saved game can only be loaded before a game starts, because loading overwrites the
        ' score labels and round setup.
        If GameStarted = True Then
            MessageBox.Show(My.Settings.Sname & " you are in the middle of a game and cannot load one. " _
                            & "Finish the round you are on then save and exit and come back here.",
                            "Cannot load in middle of another game.", MessageBoxButtons.OK,
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If My.Settings.GameSaved = False Then
            MessageBox.Show(My.Settings.Sname & " you do not have a saved game to load. " _
                            & "Please go to menu and start a new game",
                            "No game saved", MessageBoxButtons.OK, MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If My.Settings.GameSaved = True Then
            FrmScores.LblPscoreTotal.Text = CStr(My.Settings.TotalScoreP)
            FrmScores.LblWscoreTotal.Text = CStr(My.Settings.TotalScoreW)
            FrmScores.LblNscoreTotal.Text = CStr(My.Settings.TotalScoreN)
            FrmScores.LblEscoreTotal.Text = CStr(My.Settings.TotalScoreE)
            LblPpoints.Text = My.Settings.Sname & " Points " & CStr(My.Settings.TotalScoreP)
            LblWpoints.Text = My.Settings.Wname & " Points " & CStr(My.Settings.TotalScoreW)
            LblNpoints.Text = My.Settings.Nname & " Points " & CStr(My.Settings.TotalScoreN)
            LblEpoints.Text = My.Settings.Ename & " Points " & CStr(My.Settings.TotalScoreE)
            LblToRnd.Text = "To Rnd. No: " & CStr(My.Settings.RoundNumber)

            ' The saved RoundNumber is the last round finished, so play resumes at RoundNumber +
            ' 1.
            MessageBox.Show(My.Settings.Sname & " you are now loading a saved game which was to Roundnumber " _
                            & CStr(My.Settings.RoundNumber) & ".You will now play Roundnumber " _
                            & CStr(My.Settings.RoundNumber + 1) & ".",
                            "Loading Saved Game", MessageBoxButtons.OK,
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            SetItUp()
            SetUpNewHand()
        Else
            MessageBox.Show(My.Settings.Sname & " you do not have a saved game to load. " _
                            & "Please go to 'New Game' on the menu to start a new game.",
                            "No game saved.", MessageBoxButtons.OK, MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
    End Sub
#End Region

    Private Sub MeldingJoker(ByVal Cardclicked As Integer)
        ' Only an unassigned joker (value 14) is given a suit and value here. A joker that already
        ' has one is left as it is.
        If Cards(Cardclicked).Value = 14 Then
            'Set up info we will need to get Joker Card suit and Value
            JokerIndex = Cardclicked

            FrmJacks.Show()
            FrmJacks.TopMost = True
            GenInfoP(" choose suit and value of card you wish the joker to be.")
            Cards(Cardclicked).Value = JokerValue
            Cards(Cardclicked).strsuit = CStr(JokerSuit)
            Done = False
            ' Same wait as in CheckLayingOffJoker: it only returns once Done is set True.
            Do
                Application.DoEvents()
            Loop Until Done = True
            Done = False
            Cds(Cardclicked).Top = 550
        End If
    End Sub

End Class
