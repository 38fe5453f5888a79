Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO
Imports System.Media
Imports System.IO.Path
Imports System.IO.File

Partial Public Class Table
    Inherits System.Windows.Forms.Form

    'Clears funtion so new hand or new game.
    Public Sub ClearNextRound()
        SetItUp()
        LblDisCardName.Text = "Name Discard Card"
        DiscardTaken = 0
        ' InMeld is resized to 0 to 12 so meld slots 1 to 12 can be cleared further down. Index 0
        ' of Cards is not touched.
        For i = 1 To 107
            ReDim Preserve Cards(i).InMeld(12)
        Next
        CmdPass.Visible = False
        CmdMayI.Visible = False
        CmdDiscard.Visible = False
        CmdStock.Visible = False
        BtnSortSets.Visible = False
        BtnSortSuits.Visible = False
        For i = 1 To 3
            ClearInSetInRun(i)
        Next
        TSCardsHand.Text = "No. Cards Hand"
        LblCardsW.Text = "Cards Hand: "
        LblHandN.Text = "Cards Hand: "
        LblHandE.Text = "Cards Hand: "
        TSPointsHand.Text = "Points Hand: "
        TSRndDetails.Text = " Round details"
        TSRoundNo.Text = " Round Number: "
        LblP.Text = "Your instructions."
        LblBots.Text = " Other players information."
        Dim Player, HandNumber As Byte
        ' This must run before GameWon is cleared below. It zeroes the saved totals and the round
        ' score grid, which covers players 0 to 3 and rounds 1 to 7.
        If GameWon = True Then 'Take points out of level boxes if game won (Zeros them).
            GameStarted = False
            My.Settings.TotalScoreP = 0
            My.Settings.TotalScoreW = 0
            My.Settings.TotalScoreN = 0
            My.Settings.TotalScoreE = 0
            My.Settings.Save()
            For Player = 0 To 3
                For HandNumber = 1 To 7
                    Points(Player, HandNumber) = 0
                Next
            Next
            With FrmScores
                .LblPscore1.Text = 0
                .LblPscore2.Text = 0
                .LblPscore3.Text = 0
                .LblPscore4.Text = 0
                .LblPscore5.Text = 0
                .LblPscore6.Text = 0
                .LblPscore7.Text = 0
                .LblWscore1.Text = 0
                .LblWscore2.Text = 0
                .LblWscore3.Text = 0
                .LblWscore4.Text = 0
                .LblWscore5.Text = 0
                .LblWscore6.Text = 0
                .LblWscore7.Text = 0
                .LblNscore1.Text = 0
                .LblNscore2.Text = 0
                .LblNscore3.Text = 0
                .LblNscore4.Text = 0
                .LblNscore5.Text = 0
                .LblNscore6.Text = 0
                .LblNscore7.Text = 0
                .LblEscore1.Text = 0
                .LblEscore2.Text = 0
                .LblEscore3.Text = 0
                .LblEscore4.Text = 0
                .LblEscore5.Text = 0
                .LblEscore6.Text = 0
                .LblEscore7.Text = 0
            End With
            LblPpoints.Text = My.Settings.Sname & 0
            LblWpoints.Text = My.Settings.Wname & 0
            LblNpoints.Text = My.Settings.Nname & 0
            LblEpoints.Text = My.Settings.Ename & 0
            LblToRnd.Text = "To Round No: "
        End If
        HandWon = False
        GameWon = False
        LblStock.Text = "Stock: "
        LblDiscard.Text = "No. Discard: "
        Replenished = 0
        'Sets up the melds.
        For a = 1 To 12
            Melds(a).TCValue = 0
            Melds(a).BCValue = 0
            Melds(a).Made = False
            Melds(a).NumCardsMelded = 0
            Melds(a).IntSuit = 11
            Melds(a).Value = 0
            Melds(a).MeldType = 0
            Melds(a).Started = False
        Next
        'Sets up the cards.
        For a = 1 To 107
            ' 8 is outside the player indices 0 to 3 used as Position, so after the reset no card
            ' counts as held by any player.
            Cards(a).Position = 8
            Cards(a).InRun = False
            Cards(a).inSet = False
            Cds(a).Enabled = True
            Cards(a).NoDiscard = False
            Cds(a).Visible = False
            Cards(a).NoDiscardPerm = False
        Next
        NCS = 107
        For a = 1 To 12
            For c = 1 To 107
                Cards(c).InMeld(a) = False
            Next
        Next
        FirstPcard = 0
        SecondPcard = 0
        ThirdPcard = 0
        FourthPcard = 0
        CardTaken = False
        For a = 0 To 3
            NCH(a) = 0
            FCard(a, a) = 0
            SCard(a, a) = 0
            TCard(a, a) = 0
            LCard(a, a) = 0
            ContractMade(a) = False
            PBotsDiscarded(a) = False
            Turn(a) = False
        Next
        For b = 1 To 107
            DCard(b) = 0
        Next
        Done = False
        NCD = 0
    End Sub
    'Card-click for player cards.
    Private Sub card_click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Parses as (GameStarted = False) = True, so clicks are ignored until a game has started.
        If GameStarted = False = True Then Exit Sub
        If Turn(0) = False Then Exit Sub
        Dim CardClicked As Int16 = 0
        ' Tag carries the card's index into Cards and Cds.
        CardClicked = sender.Tag
        If ContractMade(0) = False Then
            PMelding = True
            PlayingOff = False
        Else
            PlayingOff = True
            PMelding = False
        End If
        ' Right-click discards only a card in the player's hand (Position 0) after a card has been
        ' taken this turn. The Exit Sub stops the left-click handling from acting on it too.
        If Cards(CardClicked).Position = 0 And CardTaken = True = True AndAlso e.Button = Windows.Forms.MouseButtons.Right Then
            DiscardingP(CardClicked)
            Exit Sub 'Don't want any more done to card when Running click so get out.
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Once the contract is made, a left-click tries to lay the card off. On success,
            ' AnyWinner(0) runs and the click ends there.
            If Cards(CardClicked).Position = 0 And PlayingOff = True AndAlso CheckLayingOffJoker(CardClicked) = True Then
                AnyWinner(0)
                Exit Sub
            End If
            If Cards(CardClicked).Position = 0 And CardTaken = True And PMelding = True Then
                MeldingJoker(CardClicked)
            End If
            Cds(CardClicked).Top = 550
        End If
    End Sub

    'For starting game - load images, load sounds, write screen details on form.
    Private Sub Table_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Settings.Registered = False Then
            Dim Reg As New Register
            Reg.ShowDialog(Me)
        End If
        MakingCards() ' Loads card pictures and gives card properties.
        MakingLabels() ' Makes labels for meld sets and runs.
        SetItUp()
        If My.Settings.Registered = True Then
            Me.Text = "Contract RummyII - Registered copy."
        Else
            Me.Text = "Contract RummyII Unregistered copy."
        End If
        Me.Show()
        ' DelayMS takes the user's speed setting. MoveDeckCardTo overrides it and then restores
        ' it.
        DelayMS = My.Settings.Speed
        'Set name and their points level box labels.
        LblNname.Text = My.Settings.Nname
        LblPname.Text = My.Settings.Sname
        LblWname.Text = My.Settings.Wname
        LblEname.Text = My.Settings.Ename
        LblPpoints.Text = My.Settings.Sname & " Points "
        LblWpoints.Text = My.Settings.Wname & " Points "
        LblNpoints.Text = My.Settings.Nname & " Points "
        LblEpoints.Text = My.Settings.Ename & " Points "
        ' Totals and round number survive only when the last session used Save Game. Otherwise
        ' they start from zero.
        If My.Settings.GameSaved = False Then ' Game saved set if last time use Save Game save from Game menu.
            My.Settings.TotalScoreE = 0
            My.Settings.TotalScoreP = 0
            My.Settings.TotalScoreW = 0
            My.Settings.TotalScoreN = 0
            My.Settings.RoundNumber = 0
            My.Settings.Save()
        End If
        GenInfo(My.Settings.Sname & " Press F2 quick Deal, use Game/Load menu to load game and Options to change other settings.")
    End Sub
    'If declined opening then pass.
    Private Sub CmdPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPass.Click
        CmdMayI.Visible = False
        CmdPass.Visible = False
        Done = True
    End Sub
    'Moving cards for bots from deck to players in organised way on screen.
    Public Sub MoveDeckCardTo(ByVal Whichbot As Int32, ByVal WhichCard As Int32)
        ' DelayMS is held at 10 while the card moves, whatever speed was chosen. It is restored
        ' from settings at the end, and there is no exit in between.
        DelayMS = 10
        Select Case Whichbot
            Case Is = 0
                ' Only seat 0 has the card's face image set here.
                Cds(WhichCard).Image = Cards(WhichCard).Img
                Cds(WhichCard).Location = New Point(130, 480)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(250, 530)
                Cds(WhichCard).BringToFront()
            Case Is = 1
                Cds(WhichCard).Location = New Point(60, 330)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(60, 200)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(60, 86)
                Cds(WhichCard).BringToFront()
            Case Is = 2
                Cds(WhichCard).Location = New Point(130, 360)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(233, 196)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(316, 59)
                Cds(WhichCard).BringToFront()
            Case Is = 3
                Cds(WhichCard).Location = New Point(250, 390)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(460, 300)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(600, 200)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(695, 77)
                Cds(WhichCard).BringToFront()
        End Select
        SortHandAll(Whichbot)
        PlayCardOther()
        DelayMS = My.Settings.Speed
    End Sub
    'All about bots taking goal from stock and placing in hand at correct place.
    Private Sub TakeDeckCard(ByVal Whichbot As Int32)
        GenInfoBots(Whichbot, "is taking Stock Card.")
        Dim StockCard As Int32 = GetSingleCard()
        ' GetSingleCard returns 0 when there is no card to take. In that case nothing is moved or
        ' added.
        If StockCard = 0 Then Exit Sub ' if NCD No Cards in Deck.
        MoveDeckCardTo(Whichbot, StockCard)
        AddCardHand(Whichbot, StockCard)
        SortDeck()
    End Sub
    'All about bots taking from discard and placing in hand correctly.
    Private Sub TakeDiscardCard(ByVal Whichbot As Int32)
        If NCD = 0 Then
            LblDiscard.Text = "In Discard: " & NCD : Exit Sub
        End If
        GenInfoBots(Whichbot, " taking Discard " & Cards(DCard(NCD)).DisplayName _
                    & " card so not on offer other players.")
        ' DCard(NCD) is the top discard. It must be moved and added to the hand before NCD is
        ' decremented, because both calls read that same top entry.
        DiscardTaken = Cards(DCard(NCD)).CardNumber
        MoveDiscardto(Whichbot)
        AddCardHand(Whichbot, Cards(DCard(NCD)).CardNumber)
        NCD = NCD - 1
        SortDiscard()
        LblDiscard.Text = "In Discard: " & NCD
    End Sub
    'When May I is clicked or May I buttons clicked for take stock and discard card.
    Private Sub CmdMayI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMayI.Click
        GenInfo(My.Settings.Sname & " said 'May I?' and is taking Stock and Discard card.")
        CmdPass.Visible = False
        CmdMayI.Visible = False
        TakeDiscardCard(0)
        TakeDeckCard(0)
        MayIDone = True
        Done = True
    End Sub
    'May I sounds when May I said.
    Private Sub MayISnd(ByVal Who As Int32)
        Select Case Who
            Case Is = 1
                VariablesSetUp.PlayFirstFemale() : PauseIt()
            Case Is = 2
                VariablesSetUp.PlaySecondFemale() : PauseIt()
            Case Is = 3
                VariablesSetUp.PlayMale() : PauseIt()
        End Select
    End Sub
    'Take May I for bots.
    Private Sub TakeMayI(ByVal Whichbot As Int32)
        Select Case Whichbot
            Case Is = 1
                GenInfo(My.Settings.Wname & " says May I? and takes the Discard and Stock card.")
            Case Is = 2
                GenInfo(My.Settings.Nname & " says May I? and takes the Discard and Stock card.")
            Case Is = 3
                GenInfo(My.Settings.Ename & " says May I? and takes the Discard and Stock card.")
        End Select
        MayISnd(Whichbot) : PauseIt()
        TakeDiscardCard(Whichbot) : TakeDeckCard(Whichbot)
        MayIDone = True
    End Sub
    'Checks for three card meld.
    Private Function ThreeSameCheck(ByVal TheValue As Int32) As Boolean
        If HandWon = True Or GameWon = True Then Exit Function
        Dim CMeld(3) As Int32
        Dim ICount, SetC As Int32
        For ICount = 1 To UBound(CardsBots)
            ' Cards are marked inSet only once three matches are found, so a failed check leaves
            ' the hand unchanged. CMeld holds CardsBots indices, not card numbers. Returns False
            ' when fewer than three match or the hand or game is already won.
            If Cards(CardsBots(ICount)).inSet = False And Cards(CardsBots(ICount)).InRun = False _
                AndAlso Cards(CardsBots(ICount)).Value = TheValue Then
                SetC = SetC + 1 : CMeld(SetC) = ICount
                If SetC = 3 Then
                    For c = 1 To 3
                        Cards(CardsBots(CMeld(c))).inSet = True
                    Next
                    Return True
                End If
            End If
        Next
    End Function
    'Checks for two card meld.
    Private Function TwoSameCheck(ByVal TheValue As Int32) As Boolean
        'If TheValue are the same value and have not already been melded return true if not return false.
        If HandWon = True Or GameWon = True Then Exit Function
        Dim CMeld(2) As Int32
        Dim ICount, SetC As Int32
        For ICount = 1 To UBound(CardsBots)
            ' Same rule as ThreeSameCheck, for two cards: nothing is marked unless both are found.
            If Cards(CardsBots(ICount)).inSet = False And Cards(CardsBots(ICount)).InRun = False _
                AndAlso Cards(CardsBots(ICount)).Value = TheValue Then
                SetC = SetC + 1 : CMeld(SetC) = ICount
                If SetC = 2 Then
                    For c = 1 To 2
                        Cards(CardsBots(CMeld(c))).inSet = True
                    Next
                    Return True
                End If
            End If
        Next
    End Function
    'Used to check for a one card meld. then can add discard and any jokers in hand automatically to this card in sorting.
    Private Function OneSameDiscardCheck() As Boolean
        For ICount = 1 To UBound(CardsBots)
            ' Unlike the checks above, this ignores inSet and InRun, so a card already used still
            ' counts as matching the top discard.
            If Cards(CardsBots(ICount)).Value = Cards(DCard(NCD)).Value Then Return True
        Next
    End Function
    Private Function CheckNextInRun(ByVal i As Int32, ByVal TheSuit As Int32) As Int32
        If HandWon = True Or GameWon = True Then Exit Function
        For iCount = 1 To UBound(CardsBots)
            ' Returns the first match in hand order. Only InRun is tested here, not inSet. Falls
            ' through to 0 when nothing matches or the hand or game is already won.
            If Cards(CardsBots(iCount)).InRun = False _
                   AndAlso Cards(CardsBots(iCount)).Value = Cards(CardsBots(i)).Value + 1 _
                   AndAlso Cards(CardsBots(iCount)).IntSuit = TheSuit Then Return iCount
        Next
    End Function
    Private Sub CheckRunOne(ByVal Who As Int32)
        InvisibleSortHand()
        Dim StartCardRun, Lastcard, CardJump, CardsInRun, IntSuit As Int32
        StartCardRun = 0 'First card in possible Run and at left.
        IntSuit = 0 'Suit in number so easier to test.
        Lastcard = 1 'next card which could be in Run.
        CardsInRun = 0 'Cards found in possible Run.
        Do Until Lastcard = UBound(CardsBots) + 1
            ' CheckNextInRun returns the CardsBots index of the next card up in the same suit. It
            ' returns 0 when there is none, and that ends the chain.
            CardJump = CheckNextInRun(Lastcard, Cards(CardsBots(Lastcard)).IntSuit)
            If CardJump > 0 Then
                If StartCardRun = 0 Then StartCardRun = Lastcard
                Lastcard = CardJump : CardsInRun = CardsInRun + 1
            Else
                ' CardsInRun counts links, not cards. For example, 5, 6, 7, 8 of one suit gives
                ' three links, so a run needs at least four cards. Only the start card and the
                ' next three values are recorded, and always in slot 1.
                If CardsInRun >= 3 Then 'if possible Run has at least 3 cards.then fill the Run boxes.
                    FCard(Who, 1) = Cards(CardsBots(StartCardRun)).CardNumber
                    For jcount = 1 To UBound(CardsBots)
                        If CardsBots(jcount) <> FCard(Who, 1) Then
                            If Cards(CardsBots(jcount)).Value = Cards(CardsBots(StartCardRun)).Value + 1 _
                                    And Cards(CardsBots(jcount)).IntSuit = Cards(CardsBots(StartCardRun)).IntSuit Then
                                SCard(Who, 1) = Cards(CardsBots(jcount)).CardNumber
                            ElseIf Cards(CardsBots(jcount)).Value = Cards(CardsBots(StartCardRun)).Value + 2 _
                                    And Cards(CardsBots(jcount)).IntSuit = Cards(CardsBots(StartCardRun)).IntSuit Then
                                TCard(Who, 1) = Cards(CardsBots(jcount)).CardNumber
                            ElseIf Cards(CardsBots(jcount)).Value = Cards(CardsBots(StartCardRun)).Value + 3 _
                                    And Cards(CardsBots(jcount)).IntSuit = Cards(CardsBots(StartCardRun)).IntSuit Then
                                LCard(Who, 1) = Cards(CardsBots(jcount)).CardNumber : Exit For
                            End If
                        End If
                    Next
                    'Set cards in Run as not to be discarded if possible card in set/run still to be made.
                    Cards(FCard(Who, 1)).NoDiscardPerm = True
                    Cards(SCard(Who, 1)).NoDiscardPerm = True
                    Cards(TCard(Who, 1)).NoDiscardPerm = True
                    Cards(LCard(Who, 1)).NoDiscardPerm = True
                    'The cards in this Run are marked as in a Run and therefore will not be used if possible fillers
                    'needed in a set or another Run.
                    Cards(FCard(Who, 1)).InRun = True
                    Cards(SCard(Who, 1)).InRun = True
                    Cards(TCard(Who, 1)).InRun = True
                    Cards(LCard(Who, 1)).InRun = True
                    HasRun(Who, 1) = True
                    Exit Sub
                Else
                    FCard(Who, 1) = 0 : SCard(Who, 1) = 0 : TCard(Who, 1) = 0
                    ' Lastcard has already jumped to the end of the broken chain, so the search
                    ' resumes one past that card, not one past StartCardRun.
                    LCard(Who, 1) = 0 : StartCardRun = 0 : CardsInRun = 0 : Lastcard = Lastcard + 1
                End If
            End If
        Loop
    End Sub
    'Returns number of Joker's in hand.
    Private Function NumJokers(ByVal Who As Int32) As Int32
        Dim CountJk As Int32
        ' Counts only free jokers, meaning those held by Who (Position 0 to 3) and not yet in a
        ' set or run.
        For x = 105 To 107 ' 105 to 107 are the joker's.
            If Cards(x).InRun = False AndAlso Cards(x).inSet = False _
                    AndAlso Cards(x).Position = Who Then CountJk = CountJk + 1
        Next
        Return CountJk
    End Function
    'Checks for a possible Run where a joker can be in between usually this is done later as suite is a Run which must be made exactly so uses all the
    'useful cards at the moment.
    Private Function InBetweenCardPlusJokerCheck(ByVal Who As Int32, ByVal WhichRun As Int32, ByVal TheSuit As Int32) As Boolean
        If HandWon = True Or GameWon = True Then Exit Function
        InvisibleSortHand()
        Dim Inrun(2), NumCard As Int32
        'Looks for two cards of the same suit next to each other in the hand where the second is one higher than the first.
        For Ccount = 1 To UBound(CardsBots) - 1
            If Cards(CardsBots(Ccount)).IntSuit = TheSuit And Cards(CardsBots(Ccount + 1)).IntSuit = TheSuit _
            AndAlso Cards(CardsBots(Ccount)).Value = Cards(CardsBots(Ccount + 1)).Value - 1 Then
                Inrun(1) = Cards(CardsBots(Ccount)).CardNumber
                Inrun(2) = Cards(CardsBots(Ccount + 1)).CardNumber : Exit For
            End If
        Next
        ' Only the first adjacent same-suit pair in sorted hand order is tried. NumJokers counts
        ' only jokers not yet in a set or run, and the loops below take the first such joker.
        If Inrun(1) > 0 And Inrun(2) > 0 And NumJokers(Who) >= 1 Then
            'If there is a card of the suit two below the pair then a joker fills the gap in between.
            For Ccount = 1 To UBound(CardsBots)
                ' Value >= 3 keeps the card two below the pair at 1 or more. The run is recorded
                ' low to high as that card, the joker, then the pair.
                If Cards(CardsBots(Ccount)).IntSuit = TheSuit _
                        AndAlso Cards(Inrun(1)).Value >= 3 _
                    AndAlso Cards(CardsBots(Ccount)).Value = Cards(Inrun(1)).Value - 2 Then
                    FCard(Who, WhichRun) = Cards(CardsBots(Ccount)).CardNumber 'ace
                    For x = 105 To 107
                        If Cards(x).Position = Who AndAlso Cards(x).InRun = False AndAlso Cards(x).inSet = False Then 'joker is a Bot
                            SCard(Who, WhichRun) = Cards(x).CardNumber 'joker instead of two.
                            ' Only the first free joker held by Who is used. It gets the value one
                            ' below the pair's low card and that card's suit. Example: a pair 5
                            ' and 6 with a 3 in hand makes the joker a 4, giving 3, joker, 5, 6.
                            Cards(x).Value = Cards(Inrun(1)).Value - 1 'so that joker is two
                            Cards(x).IntSuit = Cards(Inrun(1)).IntSuit
                            Exit For
                        End If
                    Next
                    TCard(Who, WhichRun) = Inrun(1) '(three) king
                    LCard(Who, WhichRun) = Inrun(2) '(four) queen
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
            Next
        End If
        ' Reached only when no card sits two below the pair. It uses the same pair and the same
        ' joker test, on the high side.
        If Inrun(1) > 0 And Inrun(2) > 0 And NumJokers(Who) >= 1 Then
            For Ccount = 1 To UBound(CardsBots)
                ' Value <= 10 keeps the card two above the pair at 13 or less (10, 11, then 13).
                If Cards(CardsBots(Ccount)).IntSuit = TheSuit _
                    AndAlso Cards(Inrun(1)).Value <= 10 _
                    AndAlso Cards(CardsBots(Ccount)).Value = Cards(Inrun(2)).Value + 2 Then
                    FCard(Who, WhichRun) = Cards(Inrun(1)).CardNumber 'king
                    SCard(Who, WhichRun) = Cards(Inrun(2)).CardNumber 'queen
                    For x = 105 To 107
                        If Cards(x).Position = Who AndAlso Cards(x).InRun = False AndAlso Cards(x).inSet = False Then
                            TCard(Who, WhichRun) = Cards(x).CardNumber 'joker (instead of jack)
                            ' As above, only the first free joker is used. Example: a pair 9 and
                            ' 10 with a 12 in hand makes the joker an 11, giving 9, 10, joker, 12.
                            Cards(x).Value = Cards(Inrun(2)).Value + 1
                            Cards(x).IntSuit = Cards(Inrun(1)).IntSuit
                            Exit For
                        End If
                    Next
                    LCard(Who, WhichRun) = Cards(CardsBots(Ccount)).CardNumber 'ace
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
            Next
        End If
    End Function
End Class
