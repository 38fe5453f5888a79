' Picks and makes a bot's discard, then passes play on. DiscardBotsNoContract loads the bot's hand
' into CardsBots and gives card numbers 105 and up value 14 and suit 11. Then, by
' My.Settings.RoundNumber, it asks DiscardWhatSet, DiscardTwoSameCheck, DiscardMoreFiveSuitCheck
' or DiscardWhatRun for a position in CardsBots, and rejects the card taken from the discard pile
' (DiscardTaken) and cards held by NoDiscard and NoDiscardPerm. FailSafeDiscard is the shared
' fallback; it scans ranks 1, 13, 12 down to 2 for a card outside any run or set. WhoPlaysNext
' updates the hand-count labels, clears PBotsDiscarded for the seat and moves the Turn flags round
' seats 0 to 3 before calling MainLoop.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fallback discard, used when a more specific rule gives nothing usable. The hand is scanned
    ''' rank by rank in the order 1, 13, 12, 11 down to 2. The first card that is in no run or set,
    ''' is not the card just taken from the discard pile and is not marked NoDiscardPerm is thrown.
    ''' For example, a hand with a free 1 and a free 13 loses the 1, since that scan runs first.
    ''' </summary>
    Private Sub FailSafeDiscard(ByVal Whichbot As Integer)
        Dim J As Integer
        Dim I As Integer
        ' The round's set or run checks run before the scans below read InRun and inSet; a round
        ' number outside 1 to 7 skips them and goes straight to the scans.
        Select Case My.Settings.RoundNumber
            Case = 1, 4
                For J = 1 To 13
                    TwoSameCheck(J)
                    ThreeSameCheck(J)
                Next
            Case = 2, 5, 6
                ' When HasRunsContractCheck is False the run checks are used; otherwise the same
                ' rank checks as rounds 1 and 4 run.
                If HasRunsContractCheck(Whichbot) = False Then
                    For J = 1 To 3
                        CheckRunOne(Whichbot)
                        CheckForRun3(Whichbot, J)
                    Next
                Else
                    For J = 1 To 13
                        TwoSameCheck(J)
                        ThreeSameCheck(J)
                    Next
                End If
            Case = 3, 7
                For J = 1 To 3
                    CheckRunOne(Whichbot)
                    CheckRunTwo(Whichbot)
                    CheckRunThree(Whichbot)
                    CheckForRun3(Whichbot, J)
                Next
            Case Else
        End Select
        ' Each scan walks positions 1 to UBound(CardsBots) and hands DiscardTheCard a position,
        ' not a card number. With an empty hand no loop body runs and nothing is discarded.
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 1 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            ' The same five conditions repeat for 13, then each lower rank down to 2; the first
            ' hit ends the method.
            If Cards(CardsBots(I)).Value = 13 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 12 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 11 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 10 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 9 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 8 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 7 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 6 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 5 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 4 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 3 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).Value = 2 Then
                If Cards(CardsBots(I)).InRun = False Then
                    If Cards(CardsBots(I)).inSet = False Then
                        If Cards(CardsBots(I)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, I)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Next
        ' Reached when every card of rank 1 to 13 is in a run or set, is protected or is the taken
        ' card. Card numbers 105 to 107, which DiscardBotsNoContract gives value 14, are passed
        ' over here, so any other card goes first even if it is protected or was just taken.
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).CardNumber < 105 Then
                DiscardTheCard(Whichbot, I)
                Exit Sub
            End If
        Next
        ' Last resort: the card at position 1 is discarded whatever its flags; the loop only keeps
        ' an empty hand from being touched.
        For I = 1 To UBound(CardsBots)
            DiscardTheCard(Whichbot, I)
            Exit Sub
        Next
    End Sub

    ''' <summary>
    ''' Looks for two cards of the same rank and the same suit and returns the CardsBots position of
    ''' the second one found, or 0 when there is no such pair. Suits are tried in the fixed order 4,
    ''' 7, 6, 5, with ranks 1 to 13 within each. The first pair in that order wins, even if a later
    ''' suit holds more duplicates.
    ''' </summary>
    Private Function DiscardTwoSameCheck() As Integer
        Dim I As Integer
        Dim HowMany As Integer
        Dim X As Integer
        DiscardTwoSameCheck = 0

        For I = 1 To 13
            HowMany = 0

            For X = 1 To UBound(CardsBots)
                ' HowMany restarts at 0 for each rank, so only two cards of this exact rank and suit
                ' count. For example, two 8s of suit 4 return the position of the second 8.
                If Cards(CardsBots(X)).Value = I And Cards(CardsBots(X)).IntSuit = 4 Then

                    HowMany += 1

                    If HowMany = 2 Then
                        Return X
                    End If
                End If
            Next

        Next
        ' Same search for suit 7, reached only when suit 4 held no duplicate.
        For I = 1 To 13
            HowMany = 0

            For X = 1 To UBound(CardsBots)
                If Cards(CardsBots(X)).Value = I And Cards(CardsBots(X)).IntSuit = 7 Then

                    HowMany += 1

                    If HowMany = 2 Then
                        Return X
                    End If
                End If
            Next

        Next
        For I = 1 To 13
            HowMany = 0

            For X = 1 To UBound(CardsBots)
                If Cards(CardsBots(X)).Value = I And Cards(CardsBots(X)).IntSuit = 6 Then

                    HowMany += 1

                    If HowMany = 2 Then
                        Return X
                    End If
                End If
            Next

        Next
        For I = 1 To 13
            HowMany = 0

            For X = 1 To UBound(CardsBots)
                If Cards(CardsBots(X)).Value = I And Cards(CardsBots(X)).IntSuit = 5 Then

                    HowMany += 1

                    If HowMany = 2 Then
                        Return X
                    End If
                End If
            Next

        Next
    End Function
    ''' <summary>
    ''' Returns True once the hand holds six or more cards of WhichSuit. Five cards of the suit give
    ''' False, and a sixth gives True. Cards given suit 11 are never counted when this is called
    ''' with suits 4 to 7.
    ''' </summary>
    Private Function DiscardMoreFiveSuitCheck(ByVal WhichSuit As Integer) As Boolean
        Dim I As Integer
        Dim HowMany As Integer
        DiscardMoreFiveSuitCheck = False
        HowMany = 0

        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).IntSuit = WhichSuit Then
                HowMany += 1
                If HowMany >= 6 Then
                    Return True
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the CardsBots position of a card that shares a recorded run's suit but whose value
    ''' matches none of that run's first, second, third and last cards; it returns 0 when there is
    ''' none. FCard, SCard, TCard and LCard hold card numbers by player and run, and all four must
    ''' be nonzero before they index Cards. Example: run 1 in suit 5 is recorded as 3, 4, 5, 6; a 9
    ''' of suit 5 at position 7 gives 7, while a second 4 of suit 5 is skipped.
    ''' </summary>
    Private Function DiscardWhatRun(ByVal Who As Integer) As Integer
        Dim I As Integer
        DiscardWhatRun = 0

        ' No search is made once the hand or game is won, so the result stays 0.
        If HandWon = True Or GameWon = True Then
            'do nowt
        Else
            ' InvisibleSortHand runs before any position is read, so the returned index is taken
            ' after that call.
            InvisibleSortHand()
            Select Case My.Settings.RoundNumber
                Case = 2, 5
                    ' Rounds 2 and 5 test run 1 only, and a card is returned only if it is not
                    ' permanently protected.
                    If HasRun(Who, 1) = True Then
                        If FCard(Who, 1) > 0 And SCard(Who, 1) > 0 And TCard(Who, 1) > 0 And LCard(Who, 1) > 0 Then
                            For I = 1 To UBound(CardsBots)
                                If Cards(CardsBots(I)).IntSuit = Cards(FCard(Who, 1)).IntSuit Then
                                    If Cards(CardsBots(I)).Value <> Cards(FCard(Who, 1)).Value Then
                                        If Cards(CardsBots(I)).Value <> Cards(SCard(Who, 1)).Value Then
                                            If Cards(CardsBots(I)).Value <> Cards(TCard(Who, 1)).Value Then
                                                If Cards(CardsBots(I)).Value <> Cards(LCard(Who, 1)).Value Then
                                                    If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                        Return I
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                ' Rounds 3, 6 and 7 test runs 1, 2 and 3 in that order. A match in an earlier run
                ' is returned before later runs are examined. Here NoDiscardPerm is tested at each
                ' level; the outcome is the same as testing it once.
                Case 3, 6, 7
                    If HasRun(Who, 1) = True Then
                        If FCard(Who, 1) > 0 And SCard(Who, 1) > 0 And TCard(Who, 1) > 0 And LCard(Who, 1) > 0 Then
                            For I = 1 To UBound(CardsBots)
                                If Cards(CardsBots(I)).IntSuit = Cards(FCard(Who, 1)).IntSuit Then
                                    If Cards(CardsBots(I)).Value <> Cards(FCard(Who, 1)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                        If Cards(CardsBots(I)).Value <> Cards(SCard(Who, 1)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                            If Cards(CardsBots(I)).Value <> Cards(TCard(Who, 1)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                If Cards(CardsBots(I)).Value <> Cards(LCard(Who, 1)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                    If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                        Return I
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If

                    If HasRun(Who, 2) = True Then
                        If FCard(Who, 2) > 0 And SCard(Who, 2) > 0 And TCard(Who, 2) > 0 And LCard(Who, 2) > 0 Then
                            For I = 1 To UBound(CardsBots)
                                If Cards(CardsBots(I)).IntSuit = Cards(FCard(Who, 2)).IntSuit Then
                                    If Cards(CardsBots(I)).Value <> Cards(FCard(Who, 2)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                        If Cards(CardsBots(I)).Value <> Cards(SCard(Who, 2)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                            If Cards(CardsBots(I)).Value <> Cards(TCard(Who, 2)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                If Cards(CardsBots(I)).Value <> Cards(LCard(Who, 2)).Value And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                    If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                        Return I
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If

                    If HasRun(Who, 3) = True Then
                        If FCard(Who, 3) > 0 And SCard(Who, 3) > 0 And TCard(Who, 3) > 0 And LCard(Who, 3) > 0 Then
                            For I = 1 To UBound(CardsBots)
                                If Cards(CardsBots(I)).IntSuit = Cards(FCard(Who, 3)).IntSuit And Cards(CardsBots(I)).NoDiscardPerm = False Then
                                    If Cards(CardsBots(I)).Value <> Cards(FCard(Who, 3)).Value Then
                                        If Cards(CardsBots(I)).Value <> Cards(SCard(Who, 3)).Value Then
                                            If Cards(CardsBots(I)).Value <> Cards(TCard(Who, 3)).Value Then
                                                If Cards(CardsBots(I)).Value <> Cards(LCard(Who, 3)).Value Then
                                                    If Cards(CardsBots(I)).NoDiscardPerm = False Then
                                                        Return I
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                ' Any other round returns 0.
                Case Else

            End Select
        End If
    End Function

    ''' <summary>
    ''' Chooses and makes one discard for a bot. Each branch asks a rule helper for a position and
    ''' checks it against the card just taken and the protection flags. If it passes, DiscardTheCard
    ''' runs and the method exits. When a rule yields nothing or is rejected, the branch ends in
    ''' FailSafeDiscard or falls through to the checks after the Select.
    ''' </summary>
    Private Sub DiscardBotsNoContract(ByVal Whichbot As Integer)
        Dim I As Integer
        Dim X As Integer
        Dim DiscardIndex As Integer

        DiscardIndex = 0
        'exit if bot already discarded
        If PBotsDiscarded(Whichbot) = True Then
            Exit Sub
        End If

        ' A bot with no cards has nothing to discard. Otherwise GetBotsHand fills CardsBots, which
        ' the helpers in this class read.
        If NCH(Whichbot) = 0 Then
            Exit Sub
        Else
            GetBotsHand(Whichbot)
        End If

        ' NoDiscard is cleared on all 107 cards so this turn's rules can set it afresh;
        ' NoDiscardPerm is left as it is.
        For I = 1 To 107
            Cards(I).NoDiscard = False
        Next

        SwapJokerCheck(Whichbot)

        ' Card numbers 105 and up get value 14 and suit 11 and leave any run or set. The rank
        ' scans for 1 to 13 and the suit searches over 4 to 7 therefore never pick them, and in
        ' FailSafeDiscard such a card can only go in the final step.
        For I = 1 To UBound(CardsBots)
            If Cards(CardsBots(I)).CardNumber >= 105 Then
                Cards(CardsBots(I)).Value = 14
                Cards(CardsBots(I)).IntSuit = 11
                Cards(CardsBots(I)).InRun = False
                Cards(CardsBots(I)).inSet = False
            End If
        Next

        Select Case My.Settings.RoundNumber
            Case = 1, 4
                DiscardIndex = DiscardWhatSet()
                ' In rounds 1 and 4, DiscardWhatSet gives a position. When a card was also taken
                ' from the discard pile, the chosen card is thrown only if its value differs from
                ' the taken card's value; otherwise FailSafeDiscard decides.
                If DiscardIndex > 0 And DiscardTaken > 0 Then

                    ' The Or lets the card through unless both NoDiscard and NoDiscardPerm are
                    ' True. In that case no discard is made here, and execution continues after
                    ' the Select.
                    If Cards(CardsBots(DiscardIndex)).NoDiscard = False Or Cards(CardsBots(DiscardIndex)).NoDiscardPerm = False Then
                        If Cards(CardsBots(DiscardIndex)).Value <> Cards(DiscardTaken).Value Then
                            DiscardTheCard(Whichbot, DiscardIndex)
                            DiscardIndex = 0
                            Exit Sub
                        Else
                            FailSafeDiscard(Whichbot)
                            Exit Sub
                        End If
                    End If
                Else
                    'be fair he got it wrong, the discard couldn't discard it because it was in the pickup list
                    'so we'll let him have his original discard.... offloading cards for free!
                    If DiscardIndex > 0 Then
                        If Cards(CardsBots(DiscardIndex)).NoDiscard = False Or Cards(CardsBots(DiscardIndex)).NoDiscardPerm = False Then
                            DiscardTheCard(Whichbot, DiscardIndex)
                            DiscardIndex = 0
                            Exit Sub
                        End If
                    Else
                        'dunno what to pick
                        FailSafeDiscard(Whichbot)
                        DiscardIndex = 0
                        Exit Sub
                    End If
                End If
            Case = 3, 7
                ' Rounds 3 and 7 first throw a duplicate of the same rank and suit, unless that
                ' duplicate is the card just taken.
                DiscardIndex = DiscardTwoSameCheck()
                If DiscardIndex > 0 Then
                    If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                        DiscardTheCard(Whichbot, DiscardIndex)
                        Exit Sub
                    End If
                End If

                ' Next, for each suit 4 to 7 holding six or more cards, the scan runs from the
                ' last position backward. It throws the first card of that suit that is not the
                ' taken card and is not both in a run and permanently protected.
                For I = 4 To 7
                    If DiscardMoreFiveSuitCheck(I) = True Then
                        For X = UBound(CardsBots) To 1 Step -1
                            If Cards(CardsBots(X)).IntSuit = I Then
                                If Cards(CardsBots(X)).CardNumber <> DiscardTaken Then
                                    If Cards(CardsBots(X)).InRun = False Or Cards(CardsBots(X)).NoDiscardPerm = False Then
                                        DiscardTheCard(Whichbot, X)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next

                ' Then a card outside the recorded runs is tried. A pick equal to the taken card,
                ' or no pick at all, goes to FailSafeDiscard; a pick blocked by both flags falls
                ' through past the Select.
                DiscardIndex = DiscardWhatRun(Whichbot)
                If DiscardIndex > 0 Then
                    If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                        If Cards(CardsBots(DiscardIndex)).NoDiscard = False Or Cards(CardsBots(DiscardIndex)).NoDiscardPerm = False Then
                            DiscardTheCard(Whichbot, DiscardIndex)
                            DiscardIndex = 0
                            Exit Sub
                        End If
                    Else
                        FailSafeDiscard(Whichbot)
                        DiscardIndex = 0
                        Exit Sub
                    End If
                Else
                    FailSafeDiscard(Whichbot)
                    Exit Sub
                End If
            Case = 2, 5, 6
                ' Rounds 2, 5 and 6: when HasRunsContractCheck is False, the duplicate and run
                ' rules are tried as in rounds 3 and 7 but without the long-suit step; otherwise
                ' DiscardWhatSet is used.
                If HasRunsContractCheck(Whichbot) = False Then
                    DiscardIndex = DiscardTwoSameCheck()
                    If DiscardIndex > 0 Then
                        If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                            DiscardTheCard(Whichbot, DiscardIndex)
                            Exit Sub
                        End If
                    End If

                    DiscardIndex = DiscardWhatRun(Whichbot)
                    If DiscardIndex > 0 Then
                        If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                            If Cards(CardsBots(DiscardIndex)).NoDiscard = False Or Cards(CardsBots(DiscardIndex)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, DiscardIndex)
                                DiscardIndex = 0
                                Exit Sub
                            End If
                        Else
                            FailSafeDiscard(Whichbot)
                            DiscardIndex = 0
                            Exit Sub
                        End If
                    Else
                        FailSafeDiscard(Whichbot)
                        Exit Sub
                    End If
                Else
                    ' A set pick equal to the taken card, or no pick, goes to FailSafeDiscard; a
                    ' pick blocked by both flags falls through past the Select.
                    DiscardIndex = DiscardWhatSet()
                    If DiscardIndex > 0 Then
                        If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then

                            If Cards(CardsBots(DiscardIndex)).NoDiscard = False Or Cards(CardsBots(DiscardIndex)).NoDiscardPerm = False Then
                                DiscardTheCard(Whichbot, DiscardIndex)
                                DiscardIndex = 0
                                Exit Sub
                            End If
                        Else
                            FailSafeDiscard(Whichbot)
                            DiscardIndex = 0
                            Exit Sub
                        End If
                    Else
                        FailSafeDiscard(Whichbot)
                        Exit Sub
                    End If
                End If
        End Select

        ' Reached only when a pick above was blocked by both flags or the round is outside 1 to 7.
        ' The seat after this bot is checked, in the pairs 1 to 2, 2 to 3 and 3 to 0 that match
        ' WhoPlaysNext. If that seat has made its contract and holds one card, NoDiscardCheck runs
        ' and the first card it leaves unmarked is thrown.
        If Whichbot = 1 And ContractMade(2) = True And NCH(2) = 1 Then
            NoDiscardCheck(Whichbot)
            For I = 1 To NCH(Whichbot)
                If Cards(CardsBots(I)).NoDiscard = False Then
                    DiscardTheCard(Whichbot, I)
                    Exit Sub
                End If
            Next
        End If
        If Whichbot = 2 And ContractMade(3) = True And NCH(3) = 1 Then
            NoDiscardCheck(Whichbot)
            For I = 1 To NCH(Whichbot)
                If Cards(CardsBots(I)).NoDiscard = False Then
                    DiscardTheCard(Whichbot, I)
                    Exit Sub
                End If
            Next
        End If
        If Whichbot = 3 And ContractMade(0) = True And NCH(0) = 1 Then
            NoDiscardCheck(Whichbot)
            For I = 1 To NCH(Whichbot)
                If Cards(CardsBots(I)).NoDiscard = False Then
                    DiscardTheCard(Whichbot, I)
                    Exit Sub
                End If
            Next
        End If

        ' DiscardOneInSuitCheck is then tried for suits 4, 7, 6, 5, the same order as
        ' DiscardTwoSameCheck, and a result that is the taken card is skipped.
        DiscardIndex = DiscardOneInSuitCheck(4)
        If DiscardIndex > 0 Then
            If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                DiscardTheCard(Whichbot, DiscardIndex)
                Exit Sub
            End If
        End If
        DiscardIndex = DiscardOneInSuitCheck(7)
        If DiscardIndex > 0 Then
            If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                DiscardTheCard(Whichbot, DiscardIndex)
                Exit Sub
            End If
        End If
        DiscardIndex = DiscardOneInSuitCheck(6)
        If DiscardIndex > 0 Then
            If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                DiscardTheCard(Whichbot, DiscardIndex)
                Exit Sub
            End If
        End If
        DiscardIndex = DiscardOneInSuitCheck(5)
        If DiscardIndex > 0 Then
            If Cards(CardsBots(DiscardIndex)).CardNumber <> DiscardTaken Then
                DiscardTheCard(Whichbot, DiscardIndex)
                Exit Sub
            End If
        End If

        ' If every step above finds nothing usable, FailSafeDiscard makes the discard.
        FailSafeDiscard(Whichbot)
    End Sub

    ''' <summary>
    ''' Ends a seat's turn. It refreshes the four hand-count labels and clears that seat's discard
    ''' flag. Unless the hand or game is over, it hands the turn to the next seat in the order 0, 1,
    ''' 2, 3, 0 and then re-enters MainLoop.
    ''' </summary>
    Private Sub WhoPlaysNext(ByVal Whichbot As Integer)
        Dim X As Integer
        Dim I As Integer

        ' Seat 0 maps to TSCardsHand, 1 to LblCardsW, 2 to LblHandN and 3 to LblHandE, matching
        ' the Sname, Wname, Nname and Ename used for the same seats below.
        TSCardsHand.Text = "Cards Hand: " & NCH(0)
        LblCardsW.Text = "Cards Hand: " & NCH(1)
        LblHandN.Text = "Cards Hand: " & NCH(2)
        LblHandE.Text = "Cards Hand: " & NCH(3)

        ' DiscardBotsNoContract exits early while this flag is True, so clearing it lets this seat
        ' discard again on a later turn.
        PBotsDiscarded(Whichbot) = False
        For X = 1 To 12
            If Melds(X).MeldType = 12 Then
                For I = 105 To 107
                    If Cards(I).InMeld(X) = True Then

                    End If
                Next
            End If
        Next

        ' After a win the Turn flags are left as they are and MainLoop is not called.
        If GameWon = True Or HandWon = True Then
            Exit Sub
        Else
            ' The next seat's Turn flag is set before the current one is cleared. Seat 3 hands
            ' over to seat 0, which gets the "your turn" messages. Seat 0's hand is sorted by
            ' SortHandPAfter before seat 1 plays.
            If Whichbot = 1 Then
                Turn(2) = True
                GenInfo(My.Settings.Nname & " will now take turn.")
                Turn(1) = False
            ElseIf Whichbot = 2 Then
                Turn(3) = True
                GenInfo(My.Settings.Ename & " will now take turn.")
                Turn(2) = False
            ElseIf Whichbot = 3 Then
                Turn(0) = True
                GenInfo(My.Settings.Sname & " it's now your turn.")
                GenInfoP("it's now your turn to play")
                Turn(3) = False
            ElseIf Whichbot = 0 Then
                SortHandPAfter()
                Turn(1) = True
                GenInfo(My.Settings.Wname & " will now take  turn.")
                Turn(0) = False
            End If

            ' MainLoop is called only after the Turn flags change, so it runs with the next seat
            ' marked as playing.
            MainLoop()
        End If
    End Sub

End Class
