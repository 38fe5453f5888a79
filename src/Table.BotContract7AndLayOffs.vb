' Drives the computer players' turns: finding three runs for contract number 7, laying off hand
' cards onto melds already made, marking cards the bot should not throw away, and choosing and
' making a discard. All methods share the Cards array (1 to 104 scanned as normal cards, 105 to
' 107 handled as jokers), the hand index list CardsBots, the twelve Melds, and per-bot slots
' FCard, SCard, TCard, LCard and HasRun. The run scans read CardsBots by index, so GetBotsHand and
' InvisibleSortHand must have filled and sorted it first. Found runs are marked on the cards
' through InRun, NoDiscard and NoDiscardPerm.
Partial Public Class Table
    Inherits Form

#Region "The Contract Bots"
    'I have just attempted to rewrite melding code to make it cleaner and faster. It will reduce the run time of each bot but their may be some mistakes...
    Private Sub MakeContract7Bots(ByVal Who As Integer)
        ' GotCon becomes True only when one attempt leaves HasRun set for all three run slots; it
        ' gates every later attempt and the final lay-down.
        Dim GotCon As Boolean = False
        ArrangeMeldNumbers(Who) 'This will organized all the melds into one place. Also; they are now resembled as the real melds were a person with real cards.
        GetBotsHand(Who) 'This organize the hand and cards for the bot to lay down.
        ' Sorting follows GetBotsHand, the same order CheckForRun3 uses, since every run scan
        ' walks CardsBots by index.
        InvisibleSortHand()
        ' The joker count picks which groups below run: 3 runs all three joker groups, 2 skips the
        ' first, 1 runs only the last, and 0 leaves only the two natural attempts.
        Dim Jokers As Integer = NumJokers(Who)

        ' Each attempt below runs only while GotCon is still False, so the first combination
        ' that fills all three runs wins. Each attempt calls ClearInSetInRun first so InSet and
        ' InRun flags from a failed attempt do not carry over.
        If GotCon = False Then 'First Checks for natural runs
            ClearInSetInRun(Who)
            ' Slots are filled in order 1, 2, 3, and each check is tried only once the slot before
            ' it has a run, so a miss in slot 1 ends this attempt.
            CheckRunOne(Who)
            If HasRun(Who, 1) = True Then
                CheckRunTwo(Who)
            End If
            If HasRun(Who, 2) = True Then
                CheckRunThree(Who)
            End If
            ' VB compares before it applies And, so this reads HasRun1 And HasRun2 And (HasRun3 =
            ' True); with Boolean values it is true only when all three slots hold a run. Every
            ' attempt closes with this test.
            If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                GotCon = True
            End If
        End If

        If GotCon = False Then 'Same as last but for Ace high natural run.
            ClearInSetInRun(Who)
            ' AceHighRunCheck takes the place of CheckRunOne for slot 1, and slot 2 is tried only
            ' when it returns True.
            If AceHighRunCheck(Who, 1) = True Then
                CheckRunTwo(Who)
            End If
            If HasRun(Who, 2) = True Then
                CheckRunThree(Who)
            End If
            If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                GotCon = True
            End If
        End If

        If Jokers = 3 Then 'Next wil check the three jokers. There are almost as many possibilities with three jokers as with none so some duplicate code is unavoidable.
            If GotCon = False Then 'First checks the three jokers only one Natural run of two.
                ClearInSetInRun(Who)
                Dim TheSuit As Integer
                ' Each suit 4 to 7 is passed to InBetweenCardPlusJokerCheck. The loop stops at the
                ' first suit that succeeds.
                For TheSuit = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, TheSuit) = True Then
                        Exit For
                    End If
                Next
                For TheSuit = 4 To 7
                    ' Slot 2 gets its own suit search starting again at 4, whatever suit succeeded
                    ' for slot 1.
                    If InBetweenCardPlusJokerCheck(Who, 2, TheSuit) = True Then
                        Exit For
                    End If
                Next
                For TheSuit = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 3, TheSuit) = True Then
                        Exit For
                    End If
                Next
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If

            If GotCon = False Then 'No natural run of three, two Jokers in the first run. Jokers can go anywhere
                ClearInSetInRun(Who)
                ' CheckForRun3 only flags its three cards and returns True; HasRun for the slot is
                ' set here by the caller, after AddJokerToRun.
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                End If
                If HasRun(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                End If
                If HasRun(Who, 2) = True Then
                    If CheckForRun3(Who, 3) = True Then
                        AddJokerToRun(Who, 3)
                        HasRun(Who, 3) = True
                    End If
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If
        End If

        If Jokers >= 2 Then 'Next will check two jokers. +/- One full Natural Run., There are almost as many options with two jokers as with none so some code overlap is unavoidable,
            If GotCon = False Then 'Checks for one run of three and a Joker run with two Jokers.
                ClearInSetInRun(Who)
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                End If
                If HasRun(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                End If
                If HasRun(Who, 2) = True Then
                    ' Slot 3 here comes from CheckRunThree, which needs four natural cards in a
                    ' row and sets HasRun(Who, 3) itself.
                    CheckRunThree(Who)
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If

            If GotCon = False Then 'Checks for much an in between run with just two jokers and a run of 3
                ClearInSetInRun(Who)
                Dim TheSuit As Integer
                For TheSuit = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, TheSuit) = True Then
                        Exit For
                    End If
                Next
                If HasRun(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                End If
                If HasRun(Who, 2) = True Then
                    CheckRunThree(Who)
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If

            If GotCon = False Then 'Checks for a two Jokers with a Ace High run and a run of three.
                ClearInSetInRun(Who)
                If AceHighRunCheck(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        ' In this attempt slots 2 and 3 both come from a three-card run plus
                        ' AddJokerToRun, while slot 1 is the ace high run.
                        HasRun(Who, 2) = True
                        AddJokerToRun(Who, 2)
                    End If
                End If

                If HasRun(Who, 2) = True Then
                    If CheckForRun3(Who, 3) = True Then
                        HasRun(Who, 3) = True
                        AddJokerToRun(Who, 3)
                    End If
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If

            If GotCon = False Then 'Checks for Two Jokers with a Ace High run and a month run
                ClearInSetInRun(Who)
                If AceHighRunCheck(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                End If
                If HasRun(Who, 2) = True Then
                    CheckRunThree(Who)
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If
        End If

        If Jokers >= 1 Then 'Next will check one joker. +/- Two partial natural runs and a run of three.
            If GotCon = False Then 'Checks for a run of three and two partial runs
                ClearInSetInRun(Who)
                ' With one joker only slot 1 goes through CheckForRun3 and AddJokerToRun; slots 2
                ' and 3 must come from CheckRunTwo and CheckRunThree.
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                End If
                If HasRun(Who, 1) = True Then
                    CheckRunTwo(Who)
                End If
                If HasRun(Who, 2) = True Then
                    CheckRunThree(Who)
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If


            If GotCon = False Then 'Checks for a In Between run plus a Partial run
                ClearInSetInRun(Who)
                Dim TheSuit As Integer
                For TheSuit = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, TheSuit) = True Then
                        Exit For
                    End If
                Next
                ' Here slots 2 and 3 and the final test sit inside this If, so a failed slot 1
                ' skips them entirely.
                If HasRun(Who, 1) = True Then
                    CheckRunTwo(Who)
                    If HasRun(Who, 2) = True Then
                        CheckRunThree(Who)
                    End If
                    If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                        GotCon = True
                    End If
                End If
            End If

            If GotCon = False Then 'Checks far a Ace High run plus Partial Run and Natural run of three
                ClearInSetInRun(Who)
                If AceHighRunCheck(Who, 1) = True Then
                    CheckRunTwo(Who)
                End If
                If HasRun(Who, 2) = True Then
                    If CheckForRun3(Who, 3) = True Then
                        HasRun(Who, 3) = True
                        AddJokerToRun(Who, 3)
                    End If
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If

            If GotCon = False Then 'Checks far a Ace High run plus Partial Run and Month Run
                ClearInSetInRun(Who)
                If AceHighRunCheck(Who, 1) = True Then
                    CheckRunTwo(Who)
                End If
                If HasRun(Who, 2) = True Then
                    CheckRunThree(Who)
                End If
                If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                    GotCon = True
                End If
            End If
        End If

        If GotCon = True Then 'If the return value is still true. The bit will works.
            If HasRun(Who, 1) And HasRun(Who, 2) And HasRun(Who, 3) = True Then
                ' FinalCheckRuns is asked about each slot before anything is laid down, read with
                ' the same precedence as the HasRun test.
                If FinalCheckRuns(Who, 1) And FinalCheckRuns(Who, 2) And FinalCheckRuns(Who, 3) = True Then
                    GenInfoBots(Who, " going to make Contract Number 7 of 3 Runs.")
                    ' WhichMeld1 to WhichMeld3 go with slot numbers 1 to 3; JustContracted set
                    ' below is cleared again by DiscardTheCard.
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractRun(Who, WhichMeld2, 2)
                    MakeContractRun(Who, WhichMeld3, 3)
                    JustContracted(Who) = True
                    ' Leaving here skips the flag-marking calls below, which run only when no
                    ' contract is laid down.
                    Exit Sub
                Else
                    ' When the final check fails, the run scans are rerun so the cards of any runs
                    ' they find carry the InRun and NoDiscardPerm flags those scans set.
                    CheckForRun3(Who, 1)
                    CheckForRun3(Who, 2)
                    CheckRunOne(Who)
                    CheckRunTwo(Who)
                    CheckRunThree(Who)
                End If
            End If
        Else
            ' Same calls as after a failed final check, so runs the bot holds are still flagged
            ' even when no attempt filled all three slots.
            CheckForRun3(Who, 1)
            CheckForRun3(Who, 2)
            CheckRunOne(Who)
            CheckRunTwo(Who)
            CheckRunThree(Who)
        End If

    End Sub
#End Region
#Region "Lay Off Cards Bots"
    ''' <summary>
    ''' Lays off cards from the bot's hand pass by pass: MeldType 13 melds take cards of equal
    ''' Value, MeldType 12 melds take a card of their IntSuit just below TCValue or just above
    ''' BCValue, then cards 105 to 107 are laid off. Each lay-off is logged, added with AddOneToMeld
    ''' and followed by AnyWinner.
    ''' </summary>
    Private Sub LayOffCardsBots(ByVal Whichbot As Integer)
        Dim Y As Integer
        Dim x As Integer
        ' Only Melds 1 to 12 and Cards 1 to 104 are scanned here; a card belongs to this bot when
        ' its Position equals Whichbot.
        For x = 1 To 12
            ' For MeldType 13 only Value must match and suit is ignored, e.g. a 9 of any suit goes
            ' on a meld whose Value is 9.
            If Melds(x).Made = True And Melds(x).MeldType = 13 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).Value = Melds(x).Value Then
                            If Cards(Y).CardNumber >= 105 Then
                                Cards(Y).Value = 0
                            End If
                            GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).DisplayName)
                            AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                            AnyWinner(Whichbot)
                            ' Once GameWon or HandWon is set, no later pass lays off another card.
                            If GameWon = True Or HandWon = True Then Exit Sub
                        End If
                    End If
                Next
            End If
        Next
        ' This pass repeats the first one unchanged.
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 13 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).Value = Melds(x).Value Then
                            If Cards(Y).CardNumber >= 105 Then
                                Cards(Y).Value = 0
                            End If
                            GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).DisplayName)
                            AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                            AnyWinner(Whichbot)
                            If GameWon = True Or HandWon = True Then Exit Sub
                        End If
                    End If
                Next
            End If
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        ' TCValue - 1 extends a run at its low end: a run with TCValue 5 and
                        ' BCValue 7 accepts a 4 of its suit here and an 8 in the BCValue + 1 pass
                        ' below.
                        If Cards(Y).Value = Melds(x).TCValue - 1 Then
                            If Cards(Y).IntSuit = Melds(x).IntSuit Then
                                GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).DisplayName)
                                AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                                AnyWinner(Whichbot)
                                If GameWon = True Or HandWon = True Then Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' Repeats the low end pass above.
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).Value = Melds(x).TCValue - 1 Then
                            If Cards(Y).IntSuit = Melds(x).IntSuit Then
                                GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).DisplayName)
                                AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                                AnyWinner(Whichbot)
                                If GameWon = True Or HandWon = True Then Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        ' High end: a card one above BCValue in the run's suit.
                        If Cards(Y).Value = Melds(x).BCValue + 1 Then
                            If Cards(Y).IntSuit = Melds(x).IntSuit Then
                                GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).DisplayName)
                                AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                                AnyWinner(Whichbot)
                                If GameWon = True Or HandWon = True Then Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        ' The low end test runs once more after the high end pass.
                        If Cards(Y).Value = Melds(x).TCValue - 1 Then
                            If Cards(Y).IntSuit = Melds(x).IntSuit Then
                                GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).DisplayName)
                                AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                                AnyWinner(Whichbot)
                                If GameWon = True Or HandWon = True Then Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).IntSuit = Melds(x).IntSuit Then
                            ' Ace on top: when BCValue is 13, an ace (Value 1) of the run's suit
                            ' is laid off after its Value is set to 15.
                            If Melds(x).BCValue = 13 Then
                                If Cards(Y).Value = 1 Then
                                    GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).DisplayName)
                                    Cards(Y).Value = 15
                                    AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                                    AnyWinner(Whichbot)
                                    If GameWon = True Or HandWon = True Then Exit Sub
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 13 Then
                ' Cards 105 to 107 take the meld's Value and IntSuit 11 before AddOneToMeld; Exit
                ' For stops after one, so each set meld gets at most one of them in this pass.
                For Y = 105 To 107
                    If Cards(Y).Position = Whichbot Then
                        Cards(Y).Value = Melds(x).Value
                        Cards(Y).IntSuit = 11
                        ' The log line shows the assigned Value number rather than DisplayName.
                        GenInfoBots(Whichbot, LayingOffMsg & Cards(Y).Value)
                        AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                        AnyWinner(Whichbot)
                        If GameWon = True Or HandWon = True Then Exit Sub
                        Exit For
                    End If
                Next
            End If
        Next

        ' Joker lay-offs onto runs happen only when My.Settings.RoundNumber is 3 or 7.
        If My.Settings.RoundNumber = 3 Or My.Settings.RoundNumber = 7 Then
            For x = 1 To 12
                If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                    For Y = 105 To 107
                        If Cards(Y).Position = Whichbot Then
                            ' TCValue > 1 keeps the assigned value at 1 or more; TCValue 5 makes
                            ' the joker a 4 of the run's suit.
                            If Melds(x).TCValue > 1 Then
                                Cards(Y).Value = Melds(x).TCValue - 1
                                Cards(Y).IntSuit = Melds(x).IntSuit
                                GenInfoBots(Whichbot, "is Laying Off Joker.")
                                AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                                AnyWinner(Whichbot)
                                If GameWon = True Or HandWon = True Then Exit Sub
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
            For x = 1 To 12
                If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                    For Y = 105 To 107
                        If Cards(Y).Position = Whichbot Then
                            ' BCValue < 13 keeps the assigned value at 13 or less; BCValue 12
                            ' makes the joker a 13 of the run's suit.
                            If Melds(x).BCValue < 13 Then
                                Cards(Y).Value = Melds(x).BCValue + 1
                                Cards(Y).IntSuit = Melds(x).IntSuit
                                GenInfoBots(Whichbot, "is Laying Off Joker.")
                                AddOneToMeld(Whichbot, x, Cards(Y).CardNumber)
                                AnyWinner(Whichbot)
                                If GameWon = True Or HandWon = True Then Exit Sub
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        End If
    End Sub
#End Region
#Region "No Discard Check"
    ''' <summary>
    ''' Marks as NoDiscard the cards the bot could lay off, using the same tests as LayOffCardsBots.
    ''' Flags are only ever set to True here, so marks from earlier calls stay.
    ''' </summary>
    Private Sub NoDiscardCheck(ByVal Whichbot As Integer)
        Dim Y As Integer = 105
        Dim x As Integer
        ' Cards 105 to 107 are marked whoever holds them, with no Position check.
        For Y = 105 To 107
            Cards(Y).NoDiscard = True
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 13 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).Value = Melds(x).Value Then
                            Cards(Y).NoDiscard = True
                        End If
                    End If
                Next
            End If
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).Value = Melds(x).TCValue - 1 And Cards(Y).IntSuit = Melds(x).IntSuit Then
                            Cards(Y).NoDiscard = True
                        End If
                    End If
                Next
            End If
        Next
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).Value = Melds(x).BCValue + 1 And Cards(Y).IntSuit = Melds(x).IntSuit Then
                            Cards(Y).NoDiscard = True
                        End If
                    End If
                Next
            End If
        Next
        ' Wider than the ace lay-off test: when a run's BCValue is 13, every card of that suit in
        ' the hand is marked, not only an ace.
        For x = 1 To 12
            If Melds(x).Made = True And Melds(x).MeldType = 12 Then
                For Y = 1 To 104
                    If Cards(Y).Position = Whichbot Then
                        If Cards(Y).IntSuit = Melds(x).IntSuit Then
                            If Melds(x).BCValue = 13 Then
                                Cards(Y).NoDiscard = True
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub
#End Region
#Region "Bot Discard The Card"
    ''' <summary>
    ''' CardToDiscard indexes CardsBots, not Cards; CardsBots(CardToDiscard) gives the card number
    ''' used for the log, the move and the discard pile, all read before RemoveCard runs.
    ''' </summary>
    Private Sub DiscardTheCard(ByVal Whichbot As Integer, ByVal CardToDiscard As Integer)
        GenInfoBots(Whichbot, "is now Discarding " & Cards(CardsBots(CardToDiscard)).DisplayName)
        DiscardTaken = 0
        PBotsDiscarded(Whichbot) = True
        MoveToDiscard(Whichbot, CardsBots(CardToDiscard))
        AddCardDiscard(CardsBots(CardToDiscard))
        RemoveCard(Whichbot, 1)
        AnyWinner(Whichbot)
        ' JustContracted is cleared last, after AnyWinner, ending the state MakeContract7Bots set
        ' when the contract was laid down.
        JustContracted(Whichbot) = False
    End Sub
#End Region
#Region "Discard One In Suit Check"
    ''' <summary>
    ''' The hand is scanned from index 1. The result is the CardsBots index of the only card in
    ''' WhichSuit, or 0 when the hand holds none or more than one.
    ''' </summary>
    Private Function DiscardOneInSuitCheck(ByVal WhichSuit As Integer) As Integer
        Dim x As Integer
        Dim X1 As Integer = 0
        Dim HowMany As Integer = 0

        ' Example: suits 4, 5, 4 with WhichSuit 5 give 2; with WhichSuit 4 the second match
        ' returns 0 at once; with WhichSuit 6 the loop ends with X1 still 0.
        For x = 1 To UBound(CardsBots)
            If Cards(CardsBots(x)).IntSuit = WhichSuit Then
                HowMany = HowMany + 1
                If HowMany = 1 Then
                    X1 = x
                ElseIf HowMany > 1 Then
                    Return (0)
                End If
            End If
        Next
        Return (X1)
    End Function
#End Region
#Region "Discard What Set"
    ''' <summary>
    ''' Finds the CardsBots index of a card held only for a set: after SortHandSame, TwoSameCheck
    ''' and ThreeSameCheck run for x from 1 to 13, then the card is chosen by its inSet and InRun
    ''' flags. A result of 0 means none.
    ''' </summary>
    Private Function DiscardWhatSet() As Integer
        Dim x As Integer
        ' Exit Function returns the Integer default 0, the same result as finding nothing.
        If HandWon = True Or GameWon = True Then Exit Function
        SortHandSame()

        For x = 1 To 13
            TwoSameCheck(x)
            ThreeSameCheck(x)
        Next

        ' Scanning from the end returns the last qualifying card in SortHandSame order; card
        ' numbers 105 and up are never chosen.
        For x = UBound(CardsBots) To 1 Step -1
            If Cards(CardsBots(x)).CardNumber < 105 Then
                If Cards(CardsBots(x)).inSet = True And Cards(CardsBots(x)).InRun = False Then Return (x)
            End If
        Next
        Return 0
    End Function
#End Region
#Region "Check for Run of Three"
    ''' <summary>
    ''' Finds the first chain of exactly three cards in the bot's hand, records them as FCard, SCard
    ''' and TCard for WhichRun, and flags each InRun, NoDiscard and NoDiscardPerm. It rebuilds and
    ''' sorts CardsBots itself and leaves HasRun to the caller. Leaving the loop without a match
    ''' returns the Boolean default False.
    ''' </summary>
    Private Function CheckForRun3(ByVal Who As Integer, ByVal WhichRun As Integer) As Boolean
        Dim TheSuit As Integer
        Dim ThisCard As Integer = 1
        Dim NextCard As Integer
        Dim Run As Integer
        Dim ThisRun As Integer
        GetBotsHand(Who)

        InvisibleSortHand()
        Run = 0
        ThisRun = 0
        ' CheckNextInRun returns the index of the next card in the same run, or 0. ThisRun counts
        ' links, not cards, so ThisRun = 2 means three cards in a row. For example, 5, 6 and 7 of
        ' one suit give two links.
        Do Until ThisCard = UBound(CardsBots) + 1
            TheSuit = Cards(CardsBots(ThisCard)).IntSuit
            NextCard = CheckNextInRun(ThisCard, TheSuit)
            If NextCard > 0 Then
                ' Run keeps the CardsBots index where the chain began, and ThisCard jumps to the
                ' linked card, so the walk follows the chain rather than stepping by one.
                If Run = 0 Then Run = ThisCard
                ThisCard = NextCard
                ThisRun = ThisRun + 1
            Else

                ' Only exactly two links pass. A four-card chain (ThisRun 3) is reset like a short
                ' one and the scan resumes after its last card, so 5, 6, 7, 8 of one suit yields
                ' nothing here, though CheckRunThree would accept it.
                If ThisRun = 2 Then
                    FCard(Who, WhichRun) = Cards(CardsBots(Run)).CardNumber
                    ' The second and third cards are found again by value, Run value + 1 and + 2
                    ' in the same suit, over the whole hand; if two cards match + 1 before the
                    ' loop stops at the first + 2, the later one is kept.
                    For NextCard = 1 To UBound(CardsBots)
                        If CardsBots(NextCard) <> FCard(Who, WhichRun) Then
                            If Cards(CardsBots(NextCard)).Value = Cards(CardsBots(Run)).Value + 1 And Cards(CardsBots(NextCard)).IntSuit = Cards(CardsBots(Run)).IntSuit Then
                                SCard(Who, WhichRun) = Cards(CardsBots(NextCard)).CardNumber
                            ElseIf Cards(CardsBots(NextCard)).Value = Cards(CardsBots(Run)).Value + 2 And Cards(CardsBots(NextCard)).IntSuit = Cards(CardsBots(Run)).IntSuit Then
                                TCard(Who, WhichRun) = Cards(CardsBots(NextCard)).CardNumber
                                Exit For
                            End If
                        End If
                    Next

                    Cards(FCard(Who, WhichRun)).InRun = True
                    Cards(SCard(Who, WhichRun)).InRun = True
                    Cards(TCard(Who, WhichRun)).InRun = True

                    Cards(FCard(Who, WhichRun)).NoDiscard = True
                    Cards(SCard(Who, WhichRun)).NoDiscard = True
                    Cards(TCard(Who, WhichRun)).NoDiscard = True

                    Cards(FCard(Who, WhichRun)).NoDiscardPerm = True
                    Cards(SCard(Who, WhichRun)).NoDiscardPerm = True
                    Cards(TCard(Who, WhichRun)).NoDiscardPerm = True
                    Return (True)
                Else
                    ' The slot's card numbers are zeroed so a failed chain leaves nothing recorded
                    ' for WhichRun.
                    FCard(Who, WhichRun) = 0
                    SCard(Who, WhichRun) = 0
                    TCard(Who, WhichRun) = 0
                    Run = 0
                    ThisRun = 0
                    ThisCard = ThisCard + 1
                End If
            End If
        Loop
    End Function
#End Region
#Region "Check Run Three"
    ''' <summary>
    ''' Fills slot 3 with the first chain of four or more cards. Unlike CheckForRun3 it does not
    ''' call GetBotsHand, so CardsBots must already hold this bot's hand; it sets InRun and
    ''' NoDiscardPerm but not NoDiscard, and sets HasRun(Who, 3) itself.
    ''' </summary>
    Private Sub CheckRunThree(ByVal Who As Integer)
        Dim ThisCard As Integer = 1
        Dim TheSuit As Integer
        Dim Run As Integer
        Dim ThisRun As Integer
        Dim NextCard As Integer
        InvisibleSortHand()
        Run = 0
        ThisRun = 0
        Do Until ThisCard = UBound(CardsBots) + 1
            TheSuit = Cards(CardsBots(ThisCard)).IntSuit
            NextCard = CheckNextInRun(ThisCard, TheSuit)
            If NextCard > 0 Then
                If Run = 0 Then Run = ThisCard
                ThisCard = NextCard
                ThisRun = ThisRun + 1
            Else
                ' ThisRun >= 3 means at least four cards in a row. Only the first four from the
                ' start card are recorded, and LCard takes the fourth.
                If ThisRun >= 3 Then
                    FCard(Who, 3) = Cards(CardsBots(Run)).CardNumber
                    ' Example: 3 to 7 of one suit give ThisRun 4; the 3, 4, 5 and 6 are recorded
                    ' and the 7 is left unflagged.
                    For NextCard = 1 To UBound(CardsBots)
                        If CardsBots(NextCard) <> FCard(Who, 3) Then
                            If Cards(CardsBots(NextCard)).Value = Cards(CardsBots(Run)).Value + 1 And Cards(CardsBots(NextCard)).IntSuit = Cards(CardsBots(Run)).IntSuit Then
                                SCard(Who, 3) = Cards(CardsBots(NextCard)).CardNumber
                            ElseIf Cards(CardsBots(NextCard)).Value = Cards(CardsBots(Run)).Value + 2 And Cards(CardsBots(NextCard)).IntSuit = Cards(CardsBots(Run)).IntSuit Then
                                TCard(Who, 3) = Cards(CardsBots(NextCard)).CardNumber
                            ElseIf Cards(CardsBots(NextCard)).Value = Cards(CardsBots(Run)).Value + 3 And Cards(CardsBots(NextCard)).IntSuit = Cards(CardsBots(Run)).IntSuit Then
                                LCard(Who, 3) = Cards(CardsBots(NextCard)).CardNumber
                                Exit For
                            End If
                        End If
                    Next
                    Cards(FCard(Who, 3)).NoDiscardPerm = True
                    Cards(SCard(Who, 3)).NoDiscardPerm = True
                    Cards(TCard(Who, 3)).NoDiscardPerm = True
                    Cards(LCard(Who, 3)).NoDiscardPerm = True
                    Cards(FCard(Who, 3)).InRun = True
                    Cards(SCard(Who, 3)).InRun = True
                    Cards(TCard(Who, 3)).InRun = True
                    Cards(LCard(Who, 3)).InRun = True
                    HasRun(Who, 3) = True
                    Exit Sub
                Else
                    ' On a chain that is too short, slot 3's four card numbers go back to 0 and
                    ' HasRun(Who, 3) is left as it was.
                    FCard(Who, 3) = 0
                    SCard(Who, 3) = 0
                    TCard(Who, 3) = 0
                    LCard(Who, 3) = 0
                    Run = 0
                    ThisRun = 0
                    ThisCard = ThisCard + 1
                End If
            End If
        Loop
    End Sub

#End Region
End Class
