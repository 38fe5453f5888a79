' Decides, for a computer player, whether its hand meets one of the first four contracts (two
' sets; one run and one set; two runs; three sets) and, if it does, lays those melds down. Each
' MakeContractNBots loads the bot's hand into the shared CardsBots list with GetBotsHand and sorts
' it. It then tries a fixed series of tiers, from all-natural cards toward joker-assisted ones,
' and calls ClearInSetInRun before each tier. Candidate runs live in the per-bot, per-run
' FCard/SCard/TCard/LCard tables, and candidate sets are held as a face value. A chosen
' combination is re-verified with FinalCheckRuns or FinalCheckSets before MakeContractRun or
' MakeContractSet moves the cards and JustContracted is set.
Partial Public Class Table
    Inherits Form

    ''' <summary>
    ''' Verifies that the four cards recorded for run WhichRun of bot Whichbot are in the hand and
    ''' form a same-suit sequence of consecutive values. For runs 2 and 3 it first rejects any card
    ''' shared with an earlier run. Returns True only when all four positions check out.
    ''' </summary>
    Private Function FinalCheckRuns(ByVal Whichbot As Integer, ByVal WhichRun As Integer) As Boolean
        FinalCheckRuns = False
        ' Once the hand or the game is won, no run is confirmed and False is returned.
        If HandWon = True Or GameWon = True Then Exit Function
        Dim FindVal(4) As Boolean

        InvisibleSortHand()
        ' A second run may not reuse a card of the first: all 16 pairings of the two runs' card
        ' slots are compared, and any match returns False.
        If WhichRun = 2 Then
            If FCard(Whichbot, 1) = FCard(Whichbot, 2) Then Exit Function
            If FCard(Whichbot, 1) = SCard(Whichbot, 2) Then Exit Function
            If FCard(Whichbot, 1) = TCard(Whichbot, 2) Then Exit Function
            If FCard(Whichbot, 1) = LCard(Whichbot, 2) Then Exit Function

            If SCard(Whichbot, 1) = FCard(Whichbot, 2) Then Exit Function
            If SCard(Whichbot, 1) = SCard(Whichbot, 2) Then Exit Function
            If SCard(Whichbot, 1) = TCard(Whichbot, 2) Then Exit Function
            If SCard(Whichbot, 1) = LCard(Whichbot, 2) Then Exit Function

            If TCard(Whichbot, 1) = FCard(Whichbot, 2) Then Exit Function
            If TCard(Whichbot, 1) = SCard(Whichbot, 2) Then Exit Function
            If TCard(Whichbot, 1) = TCard(Whichbot, 2) Then Exit Function
            If TCard(Whichbot, 1) = LCard(Whichbot, 2) Then Exit Function

            If LCard(Whichbot, 1) = FCard(Whichbot, 2) Then Exit Function
            If LCard(Whichbot, 1) = SCard(Whichbot, 2) Then Exit Function
            If LCard(Whichbot, 1) = TCard(Whichbot, 2) Then Exit Function
            If LCard(Whichbot, 1) = LCard(Whichbot, 2) Then Exit Function
        End If

        ' A third run is compared against run 2 and then run 1 (32 pairings in all), so no card
        ' can serve two runs of the contract.
        If WhichRun = 3 Then
            If FCard(Whichbot, 3) = FCard(Whichbot, 2) Then Exit Function
            If FCard(Whichbot, 3) = SCard(Whichbot, 2) Then Exit Function
            If FCard(Whichbot, 3) = TCard(Whichbot, 2) Then Exit Function
            If FCard(Whichbot, 3) = LCard(Whichbot, 2) Then Exit Function

            If SCard(Whichbot, 3) = FCard(Whichbot, 2) Then Exit Function
            If SCard(Whichbot, 3) = SCard(Whichbot, 2) Then Exit Function
            If SCard(Whichbot, 3) = TCard(Whichbot, 2) Then Exit Function
            If SCard(Whichbot, 3) = LCard(Whichbot, 2) Then Exit Function

            If TCard(Whichbot, 3) = FCard(Whichbot, 2) Then Exit Function
            If TCard(Whichbot, 3) = SCard(Whichbot, 2) Then Exit Function
            If TCard(Whichbot, 3) = TCard(Whichbot, 2) Then Exit Function
            If TCard(Whichbot, 3) = LCard(Whichbot, 2) Then Exit Function

            If LCard(Whichbot, 3) = FCard(Whichbot, 2) Then Exit Function
            If LCard(Whichbot, 3) = SCard(Whichbot, 2) Then Exit Function
            If LCard(Whichbot, 3) = TCard(Whichbot, 2) Then Exit Function
            If LCard(Whichbot, 3) = LCard(Whichbot, 2) Then Exit Function

            If FCard(Whichbot, 3) = FCard(Whichbot, 1) Then Exit Function
            If FCard(Whichbot, 3) = SCard(Whichbot, 1) Then Exit Function
            If FCard(Whichbot, 3) = TCard(Whichbot, 1) Then Exit Function
            If FCard(Whichbot, 3) = LCard(Whichbot, 1) Then Exit Function

            If SCard(Whichbot, 3) = FCard(Whichbot, 1) Then
                FinalCheckRuns = False
                Exit Function
            End If
            If SCard(Whichbot, 3) = SCard(Whichbot, 1) Then Exit Function
            If SCard(Whichbot, 3) = TCard(Whichbot, 1) Then Exit Function
            If SCard(Whichbot, 3) = LCard(Whichbot, 1) Then Exit Function

            If TCard(Whichbot, 3) = FCard(Whichbot, 1) Then Exit Function
            If TCard(Whichbot, 3) = SCard(Whichbot, 1) Then Exit Function
            If TCard(Whichbot, 3) = TCard(Whichbot, 1) Then Exit Function
            If TCard(Whichbot, 3) = LCard(Whichbot, 1) Then Exit Function

            If LCard(Whichbot, 3) = FCard(Whichbot, 1) Then Exit Function
            If LCard(Whichbot, 3) = SCard(Whichbot, 1) Then Exit Function
            If LCard(Whichbot, 3) = TCard(Whichbot, 1) Then Exit Function
            If LCard(Whichbot, 3) = LCard(Whichbot, 1) Then Exit Function
        End If

        ' The first card only has to be present in the hand. It sets the suit and the starting
        ' value that the other three are measured against.
        For i = 1 To UBound(CardsBots)
            If Cards(CardsBots(i)).CardNumber = FCard(Whichbot, WhichRun) Then
                FindVal(1) = True
                ' InRun is set as each card is found and is not undone if a later card fails, so a
                ' False result can still leave some cards flagged.
                Cards(CardsBots(i)).InRun = True
                Exit For
            End If
        Next
        ' The second card must be one value above the first and of the first card's suit. For
        ' example, with a 5 of hearts first, only a heart of value 6 qualifies.
        For i = 1 To UBound(CardsBots)
            If Cards(CardsBots(i)).CardNumber = SCard(Whichbot, WhichRun) Then
                If Cards(CardsBots(i)).Value = Cards(FCard(Whichbot, WhichRun)).Value + 1 Then
                    If Cards(CardsBots(i)).IntSuit = Cards(FCard(Whichbot, WhichRun)).IntSuit Then
                        FindVal(2) = True
                        Cards(CardsBots(i)).InRun = True
                        Exit For
                    End If
                End If
            End If
        Next
        ' The value is compared with the second card, but the suit is still compared with the
        ' first card. This keeps the whole run in one suit.
        For i = 1 To UBound(CardsBots)
            If Cards(CardsBots(i)).CardNumber = TCard(Whichbot, WhichRun) Then
                If Cards(CardsBots(i)).Value = Cards(SCard(Whichbot, WhichRun)).Value + 1 Then
                    If Cards(CardsBots(i)).IntSuit = Cards(FCard(Whichbot, WhichRun)).IntSuit Then
                        FindVal(3) = True
                        Cards(CardsBots(i)).InRun = True
                        Exit For
                    End If
                End If
            End If
        Next
        For i = 1 To UBound(CardsBots)
            If Cards(CardsBots(i)).CardNumber = LCard(Whichbot, WhichRun) Then
                If Cards(CardsBots(i)).Value = Cards(TCard(Whichbot, WhichRun)).Value + 1 Then
                    If Cards(CardsBots(i)).IntSuit = Cards(FCard(Whichbot, WhichRun)).IntSuit Then
                        FindVal(4) = True
                        Cards(CardsBots(i)).InRun = True
                        Exit For
                    End If
                End If
            End If
        Next

        ' Any position that went unmatched, whether missing from the hand, out of sequence or
        ' off-suit, makes the run fail.
        If FindVal(1) = True And FindVal(2) = True And FindVal(3) = True And FindVal(4) = True Then
            FinalCheckRuns = True
        Else
            FinalCheckRuns = False
        End If
    End Function
    ''' <summary>
    ''' Lays down run WhichRun of bot Who into meld slot WhichMeld. It moves the four recorded cards
    ''' one by one, removes them from the hand, and marks both the meld and the bot's contract as
    ''' made.
    ''' </summary>
    Private Sub MakeContractRun(ByVal Who As Integer, ByVal WhichMeld As Integer, ByVal WhichRun As Integer)
        GenInfoBots(Who, " is making Run of Contract.")
        ' The meld takes its suit from the run's first card, which FinalCheckRuns has required the
        ' other three cards to share.
        Melds(WhichMeld).IntSuit = Cards(FCard(Who, WhichRun)).IntSuit
        Melds(WhichMeld).Started = True
        Dim WhichCard(4) As Integer

        WhichCard(1) = FCard(Who, WhichRun) : WhichCard(2) = SCard(Who, WhichRun)
        WhichCard(3) = TCard(Who, WhichRun) : WhichCard(4) = LCard(Who, WhichRun)

        ' GotCards points at the next expected card in WhichCard. A hand card matches only if it
        ' is that exact card, so the four cards must appear in CardsBots in first-to-last order,
        ' or the later ones are passed over.
        Dim GotCards As Integer = 1
        ' A second or third run follows a RemoveCard that reloads the hand in card-number order,
        ' where a joker or a high ace comes out of run order; sorting by value puts it back.
        InvisibleSortHand()

        For i = 1 To UBound(CardsBots)
            If CardsBots(i) = WhichCard(GotCards) Then
                ' Each matched card is flagged as belonging to this meld and has its face image
                ' shown before it moves to the meld area.
                Cards(CardsBots(i)).Position = 10
                Cards(CardsBots(i)).InMeld(WhichMeld) = True
                GenInfoBots(Who, "is going to Meld " & Cards(WhichCard(GotCards)).DisplayName)
                Cds(WhichCard(GotCards)).Image = Cards(WhichCard(GotCards)).Img
                Melds(WhichMeld).NumCardsMelded += 1
                MoveToMelds(Who, WhichMeld, WhichCard(GotCards))
                ' The meld is re-sorted after every card, so it stays in run order while it builds
                ' up.
                SortMeldsRun(WhichMeld)
                GotCards += 1
                ' Stops once the fourth card (GotCards reaching 5) has been placed.
                If GotCards = 5 Then Exit For
            End If
        Next
        SortHandAll(Who)
        ' The hand is tidied and RemoveCard runs only after all four cards have moved. As the note
        ' above says, that call reloads the hand, which is why a following run call sorts again.
        RemoveCard(Who, 4)
        Melds(WhichMeld).Made = True
        ContractMade(Who) = True
    End Sub
    ''' <summary>
    ''' Contract 1 (two sets). Tries all-natural triples first, then two pairs each completed by a
    ''' joker, then one triple plus a joker-completed pair. The first tier whose two sets both pass
    ''' FinalCheckSets is laid down.
    ''' </summary>
    Private Sub MakeContract1Bots(ByVal Who As Integer)
        Dim GotCon As Boolean
        Dim NumJ As Integer
        Dim Val(2) As Integer

        ArrangeMeldNumbers(Who)
        GetBotsHand(Who)
        InvisibleSortHand()

        GotCon = False
        ' The joker count is read once and decides which joker tiers are allowed to run.
        NumJ = NumJokers(Who)

        ' Tier 1: two natural three-of-a-kinds. GotCon is always False at this point, so this tier
        ' always runs.
        If GotCon = False Then
            ClearInSetInRun(Who)
            Val(1) = 0
            Val(2) = 0

            ' Aces are checked first, then king down to two. With three aces and three kings,
            ' Val(1) becomes 1; without the aces it becomes 13.
            If ThreeSameCheck(1) = True Then
                Val(1) = 1
            Else
                For n = 13 To 2 Step -1
                    If ThreeSameCheck(n) = True Then
                        Val(1) = n
                        Exit For
                    End If
                Next
            End If

            ' The second set is searched only if a first was found. The same scan is reused, so it
            ' lands on a different value only if ThreeSameCheck no longer counts the cards chosen
            ' for the first.
            If Val(1) > 0 Then
                If ThreeSameCheck(1) = True Then
                    Val(2) = 1
                Else
                    For n = 13 To 2 Step -1
                        If ThreeSameCheck(n) = True Then
                            Val(2) = n
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(1) > 0 And Val(2) > 0 Then
                ' Both sets are checked inside the tier, so a pair that FinalCheckSets rejects
                ' leaves GotCon False and lets the joker tiers try.
                If FinalCheckSets(Val(1), Who) = True And FinalCheckSets(Val(2), Who) = True Then
                    GotCon = True
                End If
            End If
        End If

        ' Tier 2, which needs two jokers: two pairs, each topped up with one joker.
        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who)
            Val(1) = 0
            Val(2) = 0

            If TwoSameCheck(1) = True Then
                Val(1) = 1
                ' The joker is added as soon as the pair is found, before it is known whether a
                ' second pair exists.
                AddJokerToSet(Val(1))
            Else
                For n = 13 To 2 Step -1
                    If TwoSameCheck(n) = True Then
                        Val(1) = n
                        AddJokerToSet(Val(1))
                        Exit For
                    End If
                Next
            End If

            If Val(1) > 0 Then
                If TwoSameCheck(1) = True Then
                    Val(2) = 1
                    AddJokerToSet(Val(2))
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            Val(2) = n
                            AddJokerToSet(Val(2))
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(1) > 0 And Val(2) > 0 Then
                If FinalCheckSets(Val(1), Who) = True And FinalCheckSets(Val(2), Who) = True Then
                    GotCon = True
                End If
            End If
        End If

        ' Tier 3, which needs one joker: one natural triple plus one pair completed by a joker.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who)
            Val(1) = 0
            Val(2) = 0

            If ThreeSameCheck(1) = True Then
                Val(1) = 1
            Else
                For n = 13 To 2 Step -1
                    If ThreeSameCheck(n) = True Then
                        Val(1) = n
                        Exit For
                    End If
                Next
            End If

            If Val(1) > 0 Then
                If TwoSameCheck(1) = True Then
                    Val(2) = 1
                    AddJokerToSet(Val(2))
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            Val(2) = n
                            AddJokerToSet(Val(2))
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(1) > 0 And Val(2) > 0 Then
                If FinalCheckSets(Val(1), Who) = True And FinalCheckSets(Val(2), Who) = True Then
                    GotCon = True
                End If
            End If
        End If

        ' Both sets go into the meld slots WhichMeld1 and WhichMeld2 in search order.
        ' JustContracted records that the contract was laid this turn.
        If GotCon = True Then
            GenInfoBots(Who, " is making Contract number 1 of 2 Sets.")
            MakeContractSet(Who, WhichMeld1, Val(1))
            MakeContractSet(Who, WhichMeld2, Val(2))
            JustContracted(Who) = True
        End If
    End Sub
    ''' <summary>
    ''' Contract 2 (one run and one set). Tries a run and then a set across a series of tiers. These
    ''' tiers range from natural cards, to a three-card run plus a joker, an ace-high run, or a run
    ''' whose gap is filled by a joker, each paired with a natural triple or a joker-completed pair.
    ''' The first tier that succeeds is the only one passed to the final checks.
    ''' </summary>
    Private Sub MakeContract2Bots(ByVal Who As Integer)
        Dim GotCon As Boolean = False
        Dim NumJ As Integer
        Dim SetVal As Integer
        Dim HighCard As Integer

        ArrangeMeldNumbers(Who)
        GetBotsHand(Who)
        InvisibleSortHand()
        GotCon = False
        NumJ = NumJokers(Who)

        ' Tier 1: a natural four-card run from CheckRunOne, followed by a natural triple.
        ClearInSetInRun(Who) : CheckRunOne(Who)
        If HasRun(Who, 1) = True Then
            If ThreeSameCheck(1) = True Then
                SetVal = 1
            Else
                For n = 13 To 2 Step -1
                    If ThreeSameCheck(n) = True Then
                        SetVal = n
                        Exit For
                    End If
                Next
            End If
        End If
        ' A tier succeeds only when both the run flag and a set value are present. The same test
        ' closes every tier below.
        If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True

        ' Tier 2: CheckForRun3 finds a shorter run, a joker completes it, and HasRun is then set
        ' here by hand.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who) : SetVal = 0
            If CheckForRun3(Who, 1) = True Then
                AddJokerToRun(Who, 1) : HasRun(Who, 1) = True
                If ThreeSameCheck(1) = True Then
                    SetVal = 1
                Else
                    For n = 13 To 2 Step -1
                        If ThreeSameCheck(n) = True Then
                            SetVal = n
                            Exit For
                        End If
                    Next
                End If
            End If
            If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
        End If

        ' Tier 3 is not gated on jokers: an ace-high run plus a natural triple.
        If GotCon = False Then
            ClearInSetInRun(Who) : SetVal = 0
            If AceHighRunCheck(Who, 1) = True Then
                If ThreeSameCheck(1) = True Then
                    SetVal = 1
                Else
                    For n = 13 To 2 Step -1
                        If ThreeSameCheck(n) = True Then
                            SetVal = n
                            Exit For
                        End If
                    Next
                End If
                If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
            End If
        End If

        ' Tier 4: InBetweenCardPlusJokerCheck is tried with arguments 4 to 7 and stops at the
        ' first True. HasRun is read afterward, so a successful call must have set it.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who) : SetVal = 0
            For n = 4 To 7
                If InBetweenCardPlusJokerCheck(Who, 1, n) = True Then Exit For
            Next
            If HasRun(Who, 1) = True Then
                If ThreeSameCheck(1) = True Then
                    SetVal = 1
                Else
                    For n = 13 To 2 Step -1
                        If ThreeSameCheck(n) = True Then
                            SetVal = n
                            Exit For
                        End If
                    Next
                End If
            End If
            If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
        End If

        ' Tier 5, which needs two jokers: a gap-filled run plus a pair completed by the second
        ' joker.
        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who) : SetVal = 0
            For n = 4 To 7
                If InBetweenCardPlusJokerCheck(Who, 1, n) = True Then Exit For
            Next
            If HasRun(Who, 1) = True Then
                If TwoSameCheck(1) = True Then
                    SetVal = 1
                    AddJokerToSet(SetVal)
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            SetVal = n
                            AddJokerToSet(SetVal)
                            Exit For
                        End If
                    Next
                End If
            End If
            If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
        End If

        ' Tier 6: a three-card run extended by a joker, plus a pair completed by another joker.
        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who) : SetVal = 0
            If CheckForRun3(Who, 1) = True Then
                AddJokerToRun(Who, 1) : HasRun(Who, 1) = True
                If TwoSameCheck(1) = True Then
                    SetVal = 1
                    AddJokerToSet(SetVal)
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            SetVal = n
                            AddJokerToSet(SetVal)
                            Exit For
                        End If
                    Next
                End If
            End If
            If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
        End If

        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who) : SetVal = 0
            For n = 4 To 7
                If InBetweenCardPlusJokerCheck(Who, 1, n) = True Then Exit For
            Next
            If HasRun(Who, 1) = True Then
                If TwoSameCheck(1) = True Then
                    SetVal = 1
                    AddJokerToSet(SetVal)
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            SetVal = n
                            AddJokerToSet(SetVal)
                            Exit For
                        End If
                    Next
                End If
            End If
            If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
        End If

        ' A natural run plus a joker-completed pair. It needs only one joker because the run uses
        ' none.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who) : SetVal = 0
            CheckRunOne(Who)
            If HasRun(Who, 1) = True Then
                If TwoSameCheck(1) = True Then
                    SetVal = 1
                    AddJokerToSet(SetVal)
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            SetVal = n
                            AddJokerToSet(SetVal)
                            Exit For
                        End If
                    Next
                End If
            End If
            If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
        End If

        ' An ace-high run plus a joker-completed pair.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who) : SetVal = 0
            If AceHighRunCheck(Who, 1) = True Then
                If TwoSameCheck(1) = True Then
                    SetVal = 1
                    AddJokerToSet(SetVal)
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            SetVal = n
                            AddJokerToSet(SetVal)
                            Exit For
                        End If
                    Next
                End If
                If HasRun(Who, 1) = True And SetVal > 0 Then GotCon = True
            End If
        End If

        If GotCon = True Then
            If Cards(FCard(Who, 1)).CardNumber >= 105 Then HighCard = Cards(FCard(Who, 1)).CardNumber
            If Cards(SCard(Who, 1)).CardNumber >= 105 Then HighCard = Cards(SCard(Who, 1)).CardNumber
            If Cards(TCard(Who, 1)).CardNumber >= 105 Then HighCard = Cards(TCard(Who, 1)).CardNumber
            If Cards(LCard(Who, 1)).CardNumber >= 105 Then HighCard = Cards(LCard(Who, 1)).CardNumber
        End If

        ' Unlike contract 1, a tier's success stops the search. If FinalCheckRuns or
        ' FinalCheckSets then rejects it, nothing is laid down on this call.
        If GotCon = True Then
            If FinalCheckRuns(Who, 1) = True Then
                If FinalCheckSets(SetVal, Who) = True Then
                    GenInfoBots(Who, " is going to make Contract number 2 of 1 Run and and 1 set .")
                    ' The run goes to WhichMeld1 and the set to WhichMeld2.
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractSet(Who, WhichMeld2, SetVal)
                    JustContracted(Who) = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Contract 3 (two runs). Tries pairs of runs built from natural, ace-high,
    ''' three-card-plus-joker and gap-filled candidates. The first tier giving both HasRun flags is
    ''' verified with FinalCheckRuns and laid down as two run melds.
    ''' </summary>
    Private Sub MakeContract3Bots(ByVal Who As Integer)
        Dim GotCon As Boolean = False
        Dim NumJ As Integer

        GetBotsHand(Who)
        InvisibleSortHand()
        ArrangeMeldNumbers(Who)
        NumJ = NumJokers(Who)

        ' Tier 1: an ace-high first run, with CheckRunTwo looking for the second.
        If GotCon = False Then
            ClearInSetInRun(Who)
            If AceHighRunCheck(Who, 1) = True Then
                CheckRunTwo(Who)
                If HasRun(Who, 2) = True Then If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
            End If
        End If

        If GotCon = False Then
            ' Tier 2: two natural runs. The second is sought only once the first exists.
            ClearInSetInRun(Who) : CheckRunOne(Who)
            If HasRun(Who, 1) = True Then CheckRunTwo(Who)
            If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
        End If

        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who)
            ' In a single-line If, every statement after Then belongs to it. AddJokerToRun and the
            ' HasRun assignment therefore both run only when CheckForRun3 succeeds, and each of
            ' the two runs uses its own joker.
            If CheckForRun3(Who, 1) = True Then AddJokerToRun(Who, 1) : HasRun(Who, 1) = True
            If CheckForRun3(Who, 2) = True Then AddJokerToRun(Who, 2) : HasRun(Who, 2) = True
            If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
        End If

        ' A joker-extended first run plus a natural second run.
        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who)
            If CheckForRun3(Who, 1) = True Then AddJokerToRun(Who, 1) : HasRun(Who, 1) = True
            If HasRun(Who, 1) = True Then CheckRunTwo(Who)
            If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
        End If

        ' A gap-filled first run (arguments 4 to 7, stopping at the first True) plus a natural
        ' second run. CheckRunTwo is called here whether or not the first run was found.
        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who)
            For n = 4 To 7
                If InBetweenCardPlusJokerCheck(Who, 1, n) = True Then Exit For
            Next
            CheckRunTwo(Who)
            If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
        End If

        ' Both runs gap-filled, one joker each.
        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who)
            For n = 4 To 7
                If InBetweenCardPlusJokerCheck(Who, 1, n) = True Then Exit For
            Next
            For n = 4 To 7
                If InBetweenCardPlusJokerCheck(Who, 2, n) = True Then Exit For
            Next
            If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
        End If

        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who)
            If CheckForRun3(Who, 1) = True Then AddJokerToRun(Who, 1) : HasRun(Who, 1) = True
            If HasRun(Who, 1) = True Then CheckRunTwo(Who)
            If HasRun(Who, 2) = True And HasRun(Who, 1) = True Then GotCon = True
        End If

        ' An ace-high first run plus a three-card second run that a joker completes.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who)
            If AceHighRunCheck(Who, 1) = True Then
                If CheckForRun3(Who, 2) = True Then HasRun(Who, 2) = True
                ' AddJokerToRun and the nested If that sets GotCon both belong to the outer
                ' single-line If, so they run only when the second run was found.
                If HasRun(Who, 2) = True Then AddJokerToRun(Who, 2) : If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
            End If
        End If

        ' A gap-filled first run plus a natural second run. CheckRunTwo is called only once the
        ' first run exists.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who)
            For n = 4 To 7
                If InBetweenCardPlusJokerCheck(Who, 1, n) = True Then Exit For
            Next
            If HasRun(Who, 1) = True Then
                CheckRunTwo(Who)
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotCon = True
            End If
        End If

        If GotCon = True Then
            If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                ' FinalCheckRuns(Who, 2) also rejects a second run that shares any card with the
                ' first, so two overlapping runs are never laid down.
                If FinalCheckRuns(Who, 1) = True And FinalCheckRuns(Who, 2) = True Then
                    GenInfoBots(Who, " is going to make Contract number 3 of two Runs.")
                    ' Run 1 is laid first. The second MakeContractRun call re-sorts the hand after
                    ' the reload done by the first call's RemoveCard.
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractRun(Who, WhichMeld2, 2)
                    JustContracted(Who) = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Contract 4 (three sets). Tries three natural triples, then three joker-completed pairs, then
    ''' one triple plus two pairs, then two triples plus one pair. All three sets must pass
    ''' FinalCheckSets before any is laid down.
    ''' </summary>
    Private Sub MakeContract4Bots(ByVal Who As Integer)
        Dim GotCon As Boolean = False
        Dim NumJ As Integer
        Dim Val(3) As Integer

        GetBotsHand(Who)
        InvisibleSortHand()
        ArrangeMeldNumbers(Who)
        NumJ = NumJokers(Who)
        ArrangeMeldNumbers(Who)

        ' Tier 1: three natural triples. Each search runs only if the previous one found a value,
        ' and the scan order is ace first, then king down to two.
        If GotCon = False Then
            Val(1) = 0 : Val(2) = 0 : Val(3) = 0
            ClearInSetInRun(Who)

            If ThreeSameCheck(1) = True Then
                Val(1) = 1
            Else
                For n = 13 To 2 Step -1
                    If ThreeSameCheck(n) = True Then
                        Val(1) = n
                        Exit For
                    End If
                Next
            End If

            If Val(1) > 0 Then
                If ThreeSameCheck(1) = True Then
                    Val(2) = 1
                Else
                    For n = 13 To 2 Step -1
                        If ThreeSameCheck(n) = True Then
                            Val(2) = n
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(2) > 0 Then
                If ThreeSameCheck(1) = True Then
                    Val(3) = 1
                Else
                    For n = 13 To 2 Step -1
                        If ThreeSameCheck(n) = True Then
                            Val(3) = n
                            Exit For
                        End If
                    Next
                End If
            End If

            ' GotCon needs all three values, but FinalCheckSets is not consulted until the end.
            If Val(1) > 0 And Val(2) > 0 And Val(3) > 0 Then GotCon = True
        End If

        ' Three pairs each completed by a joker. This tier runs only when the bot holds exactly
        ' three jokers, not three or more.
        If NumJ = 3 Then
            If GotCon = False Then
                ClearInSetInRun(Who) : Val(1) = 0 : Val(2) = 0 : Val(3) = 0
                If TwoSameCheck(1) = True Then
                    Val(1) = 1
                    AddJokerToSet(Val(1))
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            Val(1) = n
                            AddJokerToSet(Val(1))
                            Exit For
                        End If
                    Next
                End If

                If Val(1) > 0 Then
                    If TwoSameCheck(1) = True Then
                        Val(2) = 1
                        AddJokerToSet(Val(2))
                    Else
                        For n = 13 To 2 Step -1
                            If TwoSameCheck(n) = True Then
                                Val(2) = n
                                AddJokerToSet(Val(2))
                                Exit For
                            End If
                        Next
                    End If
                End If

                If Val(2) > 0 Then
                    If TwoSameCheck(1) = True Then
                        Val(3) = 1
                        AddJokerToSet(Val(3))
                    Else
                        For n = 13 To 2 Step -1
                            If TwoSameCheck(n) = True Then
                                Val(3) = n
                                AddJokerToSet(Val(3))
                                Exit For
                            End If
                        Next
                    End If
                End If

                If Val(1) > 0 And Val(2) > 0 And Val(3) > 0 Then GotCon = True
            End If
        End If

        ' Needs two jokers: one natural triple plus two pairs, each completed by a joker.
        If GotCon = False And NumJ >= 2 Then
            ClearInSetInRun(Who) : Val(1) = 0 : Val(2) = 0 : Val(3) = 0
            If ThreeSameCheck(1) = True Then
                Val(1) = 1
            Else
                For n = 13 To 2 Step -1
                    If ThreeSameCheck(n) = True Then
                        Val(1) = n
                        Exit For
                    End If
                Next
            End If

            If Val(1) > 0 Then
                If TwoSameCheck(1) = True Then
                    Val(2) = 1
                    AddJokerToSet(Val(2))
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            Val(2) = n
                            AddJokerToSet(Val(2))
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(2) > 0 Then
                If TwoSameCheck(1) = True Then
                    Val(3) = 1
                    AddJokerToSet(Val(3))
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            Val(3) = n
                            AddJokerToSet(Val(3))
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(1) > 0 And Val(2) > 0 And Val(3) > 0 Then GotCon = True
        End If

        ' Needs one joker: two natural triples plus one pair completed by a joker.
        If GotCon = False And NumJ >= 1 Then
            ClearInSetInRun(Who) : Val(1) = 0 : Val(2) = 0 : Val(3) = 0
            If ThreeSameCheck(1) = True Then
                Val(1) = 1
            Else
                For n = 13 To 2 Step -1
                    If ThreeSameCheck(n) = True Then
                        Val(1) = n
                        Exit For
                    End If
                Next
            End If

            If Val(1) > 0 Then
                If ThreeSameCheck(1) = True Then
                    Val(2) = 1
                Else
                    For n = 13 To 2 Step -1
                        If ThreeSameCheck(n) = True Then
                            Val(2) = n
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(2) > 0 Then
                If TwoSameCheck(1) = True Then
                    Val(3) = 1
                    AddJokerToSet(Val(3))
                Else
                    For n = 13 To 2 Step -1
                        If TwoSameCheck(n) = True Then
                            Val(3) = n
                            AddJokerToSet(Val(3))
                            Exit For
                        End If
                    Next
                End If
            End If

            If Val(1) > 0 And Val(2) > 0 And Val(3) > 0 Then GotCon = True
        End If

        ' A tier that fills all three values ends the search. If any set then fails
        ' FinalCheckSets, no contract is made on this call.
        If GotCon = True Then
            If Val(1) > 0 And Val(2) > 0 And Val(3) > 0 Then
                If FinalCheckSets(Val(1), Who) = True And FinalCheckSets(Val(2), Who) = True And FinalCheckSets(Val(3), Who) = True Then
                    GenInfoBots(Who, " is making contract number 4 of 3 Sets.")
                    ' The three sets fill meld slots WhichMeld1 to WhichMeld3 in the order they
                    ' were found.
                    MakeContractSet(Who, WhichMeld1, Val(1))
                    MakeContractSet(Who, WhichMeld2, Val(2))
                    MakeContractSet(Who, WhichMeld3, Val(3))
                    JustContracted(Who) = True
                End If
            End If
        End If
    End Sub
End Class
