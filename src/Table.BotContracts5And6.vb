' Decides whether a computer player can lay down the round-five contract (two sets and a run) or
' the round-six contract (two runs and a set), and lays it down if it can. Each method loads and
' sorts the bot's hand, counts its jokers, and then tries a fixed series of layouts. Every attempt
' first calls ClearInSetInRun, then looks for runs with one of several run checks and picks set
' values. The first attempt that succeeds sets GotMeld, and every later attempt is then skipped.
' Layouts that lean on jokers are only tried when NumJokers reports enough of them, and a found
' layout must still pass FinalCheckRuns and FinalCheckSets before the runs, then the sets, are
' made into WhichMeld1 to WhichMeld3.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "Make Contracts"
    ''' <summary>
    ''' Tries up to twelve layouts of one run plus two sets, from joker-free ones to joker-heavy
    ''' ones, and stops at the first that fills HasRun(Who, 1), Contract(1) and Contract(2). A hand
    ''' with no jokers only gets the first two attempts. A hand with exactly one joker gets those
    ''' two, the NumJ = 1 attempt and the three NumJ &gt;= 1 attempts. A hand with two jokers skips
    ''' both the NumJ = 3 and NumJ = 1 blocks.
    ''' </summary>
    Private Sub MakeContract5Bots(ByVal Who As Integer)
        'Two sets and a run
        Dim Contract(2) As Integer 'slot 0 is ignored
        ' Set by the first attempt that finds a full layout; every later block tests it, so once
        ' True nothing else is tried.
        Dim GotMeld As Boolean
        Dim NumJ As Integer
        ' Runs before the hand is loaded; WhichMeld1 to WhichMeld3 are read only at the end when
        ' the contract is laid down.
        ArrangeMeldNumbers(Who)
        GotMeld = False

        ' InvisibleSortHand takes no player argument, so it works on whatever GetBotsHand just
        ' loaded; the two calls must stay in this order.
        GetBotsHand(Who)
        InvisibleSortHand()
        ' The count is read after the hand is loaded and sorted.
        NumJ = NumJokers(Who)

        ' GotMeld was set False just above, so this first attempt always runs: a plain run from
        ' CheckRunOne plus two natural three-card sets.
        If GotMeld = False Then
            Contract(1) = 0
            Contract(2) = 0

            ' Resets the shared set and run marks so cards claimed by an earlier check are free
            ' again for this attempt.
            ClearInSetInRun(Who)
            CheckRunOne(Who)
            If HasRun(Who, 1) = True Then
                ' Set values are searched as 1 first, then 13 down to 2, and the first match wins;
                ' with threes of 5 and 9 but not of 1, the loop reaches 9 before 5, so Contract(1)
                ' = 9.
                If ThreeSameCheck(1) = True Then
                    Contract(1) = 1
                Else
                    For K = 13 To 2 Step -1
                        If ThreeSameCheck(K) = True Then
                            Contract(1) = K
                            Exit For
                        End If
                    Next K
                End If
                ' The second set is only searched once a first set was found; a Contract value of
                ' 0 means no set value was chosen.
                If Contract(1) > 0 Then
                    If ThreeSameCheck(1) = True Then
                        Contract(2) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(2) = K
                                Exit For
                            End If
                        Next K
                    End If
                End If
            End If
            ' VB's And evaluates every operand, so all three tests are read; a layout counts only
            ' when the run and both set values are present.
            If Contract(1) > 0 And Contract(2) > 0 And HasRun(Who, 1) = True Then GotMeld = True
        End If

        ' Second joker-free attempt: the run comes from AceHighRunCheck, the first set must be
        ' three of a kind, and the second may be a two-card match topped up by AddJokerToSet.
        If GotMeld = False Then
            ClearInSetInRun(Who)
            Contract(1) = 0
            Contract(2) = 0
            ' If this check fails, Contract stays 0 and the GotMeld test below is never reached
            ' for this attempt.
            If AceHighRunCheck(Who, 1) = True Then
                If ThreeSameCheck(1) = True Then
                    Contract(1) = 1
                Else
                    For K = 13 To 2 Step -1
                        If ThreeSameCheck(K) = True Then
                            Contract(1) = K
                            Exit For
                        End If
                    Next K
                End If
                If Contract(1) > 0 Then
                    ' AddJokerToSet is called as soon as the value is picked, before the attempt
                    ' is known to succeed; the next attempt starts again with ClearInSetInRun.
                    If TwoSameCheck(1) = True Then
                        Contract(2) = 1
                        AddJokerToSet(Contract(2))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(2) = K
                                AddJokerToSet(Contract(2))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If HasRun(Who, 1) = True And Contract(1) > 0 And Contract(2) > 0 Then GotMeld = True
            End If
        End If

        If NumJ = 3 Then 'technically 3 or more
            ' Three-joker attempt: a run from CheckForRun3 completed by AddJokerToRun, then two
            ' two-card sets each topped up with a joker.
            If GotMeld = False Then
                Contract(1) = 0
                Contract(2) = 0
                ClearInSetInRun(Who)
                ' A True result is written into HasRun(Who, 1) by hand so that the set search
                ' below and the final test see the run.
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                End If
                If HasRun(Who, 1) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                ' Not nested under the run test, but Contract(1) can only be non-zero here when
                ' the run was found, so the second set still depends on the run.
                If Contract(1) > 0 Then
                    If TwoSameCheck(1) = True Then
                        Contract(2) = 1
                        AddJokerToSet(Contract(2))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(2) = K
                                AddJokerToSet(Contract(2))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If Contract(1) > 0 And Contract(2) > 0 And HasRun(Who, 1) = True Then GotMeld = True
            End If
            ' Three-joker attempt using InBetweenCardPlusJokerCheck for the run, followed by the
            ' same two joker-topped sets.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                Contract(2) = 0
                ' Tries the values 4 to 7 in turn and stops at the first call that returns True;
                ' whether a run resulted is read from HasRun(Who, 1) below.
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                If HasRun(Who, 1) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If Contract(1) > 0 Then
                    If TwoSameCheck(1) = True Then
                        Contract(2) = 1
                        AddJokerToSet(Contract(2))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(2) = K
                                AddJokerToSet(Contract(2))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If HasRun(Who, 1) = True And Contract(1) > 0 And Contract(2) > 0 Then GotMeld = True
            End If
        End If

        If NumJ >= 2 Then
            ' Two-joker attempts start here: a plain CheckRunOne run, with both sets being
            ' two-card matches topped up by AddJokerToSet.
            If GotMeld = False Then
                Contract(1) = 0
                Contract(2) = 0
                ClearInSetInRun(Who)
                CheckRunOne(Who)
                If HasRun(Who, 1) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                    ' Nested inside the run test, so when no run is found neither set is searched
                    ' and the layout fails at the GotMeld test.
                    If Contract(1) > 0 Then
                        If TwoSameCheck(1) = True Then
                            Contract(2) = 1
                            AddJokerToSet(Contract(2))
                        Else
                            For K = 13 To 2 Step -1
                                If TwoSameCheck(K) = True Then
                                    Contract(2) = K
                                    AddJokerToSet(Contract(2))
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                End If
                If Contract(1) > 0 And Contract(2) > 0 And HasRun(Who, 1) = True Then GotMeld = True
            End If
            ' Joker-completed run from CheckForRun3, a natural three-card first set and a
            ' joker-topped second set, so two jokers at most.
            If GotMeld = False Then
                Contract(1) = 0
                Contract(2) = 0
                ClearInSetInRun(Who)
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                    ' The set search only runs when CheckForRun3 succeeded; otherwise both
                    ' Contract values stay 0.
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                    If Contract(1) > 0 Then
                        If TwoSameCheck(1) = True Then
                            Contract(2) = 1
                            AddJokerToSet(Contract(2))
                        Else
                            For K = 13 To 2 Step -1
                                If TwoSameCheck(K) = True Then
                                    Contract(2) = K
                                    AddJokerToSet(Contract(2))
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                End If
                If Contract(1) > 0 And Contract(2) > 0 And HasRun(Who, 1) = True Then GotMeld = True
            End If

            ' Ace-high run with two joker-topped sets.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                Contract(2) = 0
                If AceHighRunCheck(Who, 1) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                    If Contract(1) > 0 Then
                        If TwoSameCheck(1) = True Then
                            Contract(2) = 1
                            AddJokerToSet(Contract(2))
                        Else
                            For K = 13 To 2 Step -1
                                If TwoSameCheck(K) = True Then
                                    Contract(2) = K
                                    AddJokerToSet(Contract(2))
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                    If HasRun(Who, 1) = True And Contract(1) > 0 And Contract(2) > 0 Then GotMeld = True
                End If
            End If

            ' InBetweenCardPlusJokerCheck run, a joker-topped first set and a natural three-card
            ' second set.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                Contract(2) = 0
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                If HasRun(Who, 1) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                    If Contract(1) > 0 Then
                        ' The second set here needs three of a kind, so the jokers left over from
                        ' the run and the first set are not called on again.
                        If ThreeSameCheck(1) = True Then
                            Contract(2) = 1
                        Else
                            For K = 13 To 2 Step -1
                                If ThreeSameCheck(K) = True Then
                                    Contract(2) = K
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                End If
                If HasRun(Who, 1) = True And Contract(1) > 0 And Contract(2) > 0 Then GotMeld = True
            End If
        End If

        If NumJ = 1 Then
            ' Only for exactly one joker: a plain run, the single joker spent on a two-card first
            ' set, and a natural second set.
            If GotMeld = False Then
                Contract(1) = 0
                Contract(2) = 0
                ClearInSetInRun(Who)
                CheckRunOne(Who)
                If HasRun(Who, 1) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                    If Contract(1) > 0 Then
                        If ThreeSameCheck(1) = True Then
                            Contract(2) = 1
                        Else
                            For K = 13 To 2 Step -1
                                If ThreeSameCheck(K) = True Then
                                    Contract(2) = K
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                End If
                If Contract(1) > 0 And Contract(2) > 0 And HasRun(Who, 1) = True Then GotMeld = True
            End If
        End If

        If NumJ >= 1 Then
            ' Attempts open to any hand with a joker begin here; in this one the joker completes
            ' the run through AddJokerToRun, and both sets must be natural threes.
            If GotMeld = False Then
                Contract(1) = 0
                Contract(2) = 0
                ClearInSetInRun(Who)
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                    If Contract(1) > 0 Then
                        If ThreeSameCheck(1) = True Then
                            Contract(2) = 1
                        Else
                            For K = 13 To 2 Step -1
                                If ThreeSameCheck(K) = True Then
                                    Contract(2) = K
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                End If
                If Contract(1) > 0 And Contract(2) > 0 And HasRun(Who, 1) = True Then GotMeld = True
            End If
        End If

        If NumJ >= 1 Then
            ' Plain run and a natural first set, with the joker going to a two-card second set.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                Contract(2) = 0
                CheckRunOne(Who)
                If HasRun(Who, 1) = True Then
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                    If Contract(1) > 0 Then
                        If TwoSameCheck(1) = True Then
                            Contract(2) = 1
                            AddJokerToSet(Contract(2))
                        Else
                            For K = 13 To 2 Step -1
                                If TwoSameCheck(K) = True Then
                                    Contract(2) = K
                                    AddJokerToSet(Contract(2))
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                End If
                If Contract(1) > 0 And Contract(2) > 0 And HasRun(Who, 1) = True Then GotMeld = True
            End If
        End If

        If NumJ >= 1 Then
            ' Last attempt: the joker goes into the run through InBetweenCardPlusJokerCheck, and
            ' both sets are natural.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                Contract(2) = 0
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                If HasRun(Who, 1) = True Then
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                    If Contract(1) > 0 Then
                        If ThreeSameCheck(1) = True Then
                            Contract(2) = 1
                        Else
                            For K = 13 To 2 Step -1
                                If ThreeSameCheck(K) = True Then
                                    Contract(2) = K
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                    If HasRun(Who, 1) = True And Contract(1) > 0 And Contract(2) > 0 Then GotMeld = True
                End If
            End If
        End If

        ' A found layout is re-tested before anything is laid down; if any final check fails,
        ' control falls through to the scan at the end.
        If GotMeld = True Then
            If HasRun(Who, 1) = True And Contract(1) > 0 And Contract(2) > 0 Then
                ' And does not short-circuit, so all three final checks are called even when an
                ' earlier one returns False.
                If FinalCheckRuns(Who, 1) = True And FinalCheckSets(Contract(1), Who) = True And FinalCheckSets(Contract(2), Who) = True Then
                    GenInfoBots(Who, " going to make Contract number 5 of 2 Sets and 1 Run")
                    ' The run goes into WhichMeld1 and the two sets into WhichMeld2 and
                    ' WhichMeld3, in the order they were chosen.
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractSet(Who, WhichMeld2, Contract(1))
                    MakeContractSet(Who, WhichMeld3, Contract(2))
                    Me.JustContracted(Who) = True
                    ' Leaving here skips the trailing scan, so a successful contract leaves the
                    ' marks from the winning attempt and the Make calls.
                    Exit Sub
                End If
            End If
        End If

        ' Reached only when no layout passed; CheckRunOne and ThreeSameCheck for values 1 to 13
        ' are called again without a ClearInSetInRun first, and their return values are discarded.
        CheckRunOne(Who)
        For J = 1 To 13
            ThreeSameCheck(J)
        Next J

    End Sub

    ''' <summary>
    ''' Tries up to fourteen layouts of two runs plus one set, only ever using Contract(1), and
    ''' stops at the first that fills HasRun(Who, 1), HasRun(Who, 2) and Contract(1). The attempts
    ''' run in this order: joker-free ones, the NumJ = 3 group, the NumJ &gt;= 2 group and the NumJ
    ''' &gt;= 1 group. A three-joker hand can therefore reach every attempt.
    ''' </summary>
    Private Sub MakeContract6Bots(ByVal Who As Integer)
        ' 2 Runs and 1 set
        Dim Contract(2) As Integer
        Dim GotMeld As Boolean
        Dim NumJ As Integer

        ' Same set-up order as round five: meld numbers, then load the hand, sort it, and count
        ' jokers from the sorted hand.
        ArrangeMeldNumbers(Who)
        GotMeld = False

        GetBotsHand(Who)
        InvisibleSortHand()
        NumJ = NumJokers(Who)

        ' Joker-free attempt: CheckRunOne, then CheckRunTwo only if the first run exists, then a
        ' natural three-card set.
        If GotMeld = False Then
            Contract(1) = 0
            ClearInSetInRun(Who)
            CheckRunOne(Who)
            If HasRun(Who, 1) = True Then
                CheckRunTwo(Who)
            End If
            ' Only the second run is tested before searching the set, but GotMeld below also
            ' demands the first run.
            If HasRun(Who, 2) = True Then
                If ThreeSameCheck(1) = True Then
                    Contract(1) = 1
                Else
                    For K = 13 To 2 Step -1
                        If ThreeSameCheck(K) = True Then
                            Contract(1) = K
                            Exit For
                        End If
                    Next K
                End If
            End If
            If Contract(1) > 0 And HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotMeld = True
        End If

        ' Second joker-free attempt, with the first run taken from AceHighRunCheck.
        If GotMeld = False Then
            ClearInSetInRun(Who)
            Contract(1) = 0
            If AceHighRunCheck(Who, 1) = True Then
                CheckRunTwo(Who)
                If HasRun(Who, 2) = True Then
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                    If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
                End If
            End If
        End If

        If NumJ = 3 Then 'technically 3 or more
            ' Three-joker attempt: both runs come from InBetweenCardPlusJokerCheck, each trying
            ' the values 4 to 7 and stopping at the first True.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 2, K) = True Then Exit For
                Next K
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    ' Value 1 is tested with TwoSameCheck while values 13 down to 2 use
                    ' ThreeSameCheck; either way, AddJokerToSet is called on the value chosen.
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
            End If

            ' Both runs are completed by CheckForRun3 plus AddJokerToRun, and the second is only
            ' tried once the first exists; the set is a joker-topped pair.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    ' Recording the run by hand lets the nested test and the final check see it.
                    HasRun(Who, 1) = True
                End If
                If HasRun(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
            End If

            ' First run from InBetweenCardPlusJokerCheck, the second from CheckForRun3 plus a
            ' joker, and a joker-topped pair as the set.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                ' Everything in this attempt, including the GotMeld test, sits inside the
                ' first-run test, so without that run GotMeld stays False.
                If HasRun(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                    If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                        If TwoSameCheck(1) = True Then
                            Contract(1) = 1
                            AddJokerToSet(Contract(1))
                        Else
                            For K = 13 To 2 Step -1
                                If TwoSameCheck(K) = True Then
                                    Contract(1) = K
                                    AddJokerToSet(Contract(1))
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                    If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
                End If
            End If
        End If

        ' Entered for any count of two or more, as in round five.
        If NumJ >= 2 Then
            ' Two-joker attempt: a joker-assisted InBetweenCardPlusJokerCheck for each run and a
            ' natural set.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 2, K) = True Then Exit For
                Next K
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
            End If

            ' A plain first run from CheckRunOne, a joker-completed second run, and a joker-topped
            ' pair as the set.
            If GotMeld = False Then
                Contract(1) = 0
                ClearInSetInRun(Who)
                CheckRunOne(Who)
                If HasRun(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If Contract(1) > 0 And HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotMeld = True
            End If

            ' Unlike the attempt at the NumJ = 3 block, the second CheckForRun3 is tried even when
            ' the first failed; the set search still needs both runs.
            If GotMeld = False Then
                Contract(1) = 0
                ClearInSetInRun(Who)
                If CheckForRun3(Who, 1) = True Then
                    AddJokerToRun(Who, 1)
                    HasRun(Who, 1) = True
                End If
                If CheckForRun3(Who, 2) = True Then
                    AddJokerToRun(Who, 2)
                    HasRun(Who, 2) = True
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If Contract(1) > 0 And HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotMeld = True
            End If

            ' InBetweenCardPlusJokerCheck run, a plain second run from CheckRunTwo, and a
            ' joker-topped pair.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                If HasRun(Who, 1) = True Then
                    CheckRunTwo(Who)
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
            End If

            ' Ace-high first run, a joker-completed second run and a joker-topped set.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                If AceHighRunCheck(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                    ' The set is searched whether or not the second run was found, so
                    ' AddJokerToSet can be called even when the attempt then fails.
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(1)
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                    If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
                End If
            End If
        End If

        If NumJ >= 1 Then
            ' Attempts open to any hand with a joker: two plain runs, with the one joker going to
            ' a two-card set.
            If GotMeld = False Then
                Contract(1) = 0
                ClearInSetInRun(Who)
                CheckRunOne(Who)
                If HasRun(Who, 1) = True Then
                    CheckRunTwo(Who)
                End If
                If HasRun(Who, 2) = True Then
                    If TwoSameCheck(1) = True Then
                        Contract(1) = 1
                        AddJokerToSet(Contract(1))
                    Else
                        For K = 13 To 2 Step -1
                            If TwoSameCheck(K) = True Then
                                Contract(1) = K
                                AddJokerToSet(Contract(1))
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If Contract(1) > 0 And HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotMeld = True
            End If

            ' Plain first run, the joker completing the second run, and a natural set.
            If GotMeld = False Then
                Contract(1) = 0
                ClearInSetInRun(Who)
                CheckRunOne(Who)
                If HasRun(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                    If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                        If ThreeSameCheck(1) = True Then
                            Contract(1) = 1
                        Else
                            For K = 13 To 2 Step -1
                                If ThreeSameCheck(K) = True Then
                                    Contract(1) = K
                                    Exit For
                                End If
                            Next K
                        End If
                    End If
                End If
                If Contract(1) > 0 And HasRun(Who, 1) = True And HasRun(Who, 2) = True Then GotMeld = True
            End If

            ' Joker-assisted first run through InBetweenCardPlusJokerCheck, a plain second run,
            ' and a natural set.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                For K = 4 To 7
                    If InBetweenCardPlusJokerCheck(Who, 1, K) = True Then Exit For
                Next K
                If HasRun(Who, 1) = True Then
                    CheckRunTwo(Who)
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True Then
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                End If
                If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
            End If

            ' Last attempt: ace-high first run, a joker-completed second run, and a natural set.
            If GotMeld = False Then
                ClearInSetInRun(Who)
                Contract(1) = 0
                If AceHighRunCheck(Who, 1) = True Then
                    If CheckForRun3(Who, 2) = True Then
                        AddJokerToRun(Who, 2)
                        HasRun(Who, 2) = True
                    End If
                    If ThreeSameCheck(1) = True Then
                        Contract(1) = 1
                    Else
                        For K = 13 To 2 Step -1
                            If ThreeSameCheck(K) = True Then
                                Contract(1) = K
                                Exit For
                            End If
                        Next K
                    End If
                    If HasRun(Who, 1) = True And HasRun(Who, 2) = True And Contract(1) > 0 Then GotMeld = True
                End If
            End If
        End If


        ' As in round five, a found layout must still pass the final checks before it is laid
        ' down.
        If GotMeld = True Then
            If HasRun(Who, 1) = True And Contract(1) > 0 And HasRun(Who, 2) = True Then
                ' The second run is checked before the first; And calls all three checks whatever
                ' their results.
                If FinalCheckRuns(Who, 2) = True And FinalCheckRuns(Who, 1) = True And FinalCheckSets(Contract(1), Who) = True Then
                    GenInfoBots(Who, " going to make Contract Number 6 of 2 Run and 1 Set")
                    ' Runs fill WhichMeld1 and WhichMeld2 and the set fills WhichMeld3;
                    ' JustContracted is then flagged and the trailing scan skipped.
                    MakeContractRun(Who, WhichMeld1, 1)
                    MakeContractRun(Who, WhichMeld2, 2)
                    MakeContractSet(Who, WhichMeld3, Contract(1))
                    Me.JustContracted(Who) = True
                    Exit Sub
                End If
            End If
        End If

        ' Reached only when nothing was laid down; the run checks, including CheckRunThree, and
        ' ThreeSameCheck for every value 1 to 13 are run again with no ClearInSetInRun before
        ' them, and all results are discarded.
        CheckForRun3(Who, 1)
        CheckRunOne(Who)
        CheckRunTwo(Who)
        CheckRunThree(Who)
        For J = 1 To 13
            ThreeSameCheck(J)
        Next J

    End Sub
#End Region

End Class
