' Card animation, meld layout and scoring for the game table. The Move routines walk one card
' control in Cds through a few fixed screen points for the seat given by Who, pausing between
' steps, then play a sound and restore DelayMS from My.Settings.Speed. The SortMelds routines find
' every card marked for a meld and stack it in that meld's column. GetTheScores must run after a
' round's cards are settled: it calls GetPoints for each seat before reading Points, adds the
' round into the totals kept in My.Settings and shows the score form. ShowCardsEndGame then shows
' those totals and turns up the other seats' hands.
Option Strict On
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    Private Sub MoveJokerHand(ByVal Who As Integer, ByVal TheIndex As Integer)
        ' A longer pause than the other moves, so the joker's trip across the table stays visible;
        ' the user's speed setting is put back at the end.
        DelayMS = 350
        ' Seats 0 to 3 each get their own path; seat 2 has only two steps. Any other value moves
        ' nothing, but the sound still plays and the delay is still reset.
        Select Case Who
            Case 0
                Cds(TheIndex).Location = New Point(200, 265)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(300, 300)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(350, 340)
                Cds(TheIndex).BringToFront()
            Case 1
                Cds(TheIndex).Location = New Point(88, 265)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(60, 135)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(46, 77)
                Cds(TheIndex).BringToFront()
            Case 2
                Cds(TheIndex).Location = New Point(200, 300)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(280, 68)
                Cds(TheIndex).BringToFront()
            Case 3
                Cds(TheIndex).Location = New Point(500, 200)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(600, 120)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(660, 50)
                Cds(TheIndex).BringToFront()
        End Select
        PlayCardOther()
        DelayMS = My.Settings.Speed
    End Sub
    Private Sub MoveToMelds(ByVal Who As Integer, ByVal MeldsIndex As Byte, ByVal TheIndex As Integer)
        DelayMS = 50
        ' The face image is set before the card moves, so it travels face up.
        Cds(TheIndex).Image = Cards(TheIndex).Img
        ' Each path ends near the middle row (Y 169 or 170), not in a meld column; SortMeldsRun or
        ' SortMeldsSet gives the final position.
        Select Case Who
            Case 0
                Cds(TheIndex).Location = New Point(313, 350)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(315, 250)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(315, 169)
                Cds(TheIndex).BringToFront()
            Case 1
                Cds(TheIndex).Location = New Point(131, 89)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(215, 169)
                Cds(TheIndex).BringToFront()
            Case 2
                Cds(TheIndex).Location = New Point(300, 70)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(350, 170)
                Cds(TheIndex).BringToFront()
            Case 3
                Cds(TheIndex).Location = New Point(600, 80)
                Cds(TheIndex).BringToFront()
                PauseIt()
                Cds(TheIndex).Location = New Point(495, 170)
                Cds(TheIndex).BringToFront()
        End Select
        PlayCardOther()
        DelayMS = My.Settings.Speed
    End Sub
    Private Sub SortMeldsRun(ByVal MeldsIndex As Byte)
        Dim WhereToStartX As Integer, WhereToStartY As Integer, Counter As Integer
        Dim tempcards, Ctr As Integer, TheCards() As Integer, temp As Integer
        ' Meld cards cascade downward from Y 196, and each column sits about 57 pixels right of
        ' the one before.
        WhereToStartY = 196
        WhereToStartX = 0
        ' Only meld numbers 1 to 12 have a column; any other number leaves X at 0.
        Select Case MeldsIndex
            Case 1
                WhereToStartX = 1
            Case 2
                WhereToStartX = 60
            Case 3
                WhereToStartX = 117
            Case 4
                WhereToStartX = 173
            Case 5
                WhereToStartX = 230
            Case 6
                WhereToStartX = 287
            Case 7
                WhereToStartX = 344
            Case 8
                WhereToStartX = 401
            Case 9
                WhereToStartX = 458
            Case 10
                WhereToStartX = 515
            Case 11
                WhereToStartX = 572
            Case 12
                WhereToStartX = 629
        End Select
        tempcards = 0
        ' Slot 0 is never used, so the array has exactly NumCardsMelded usable slots, numbered
        ' from 1.
        ReDim TheCards(Melds(MeldsIndex).NumCardsMelded)
        'find all the cards in the run.
        For Ctr = 1 To 107
            ' Cards are found by scanning deck indexes 1 to 107 in order, and the scan stops once
            ' as many cards as the meld records have been found.
            If Cards(Ctr).InMeld(MeldsIndex) = True Then
                tempcards += 1
                TheCards(tempcards) = Ctr
                If tempcards = Melds(MeldsIndex).NumCardsMelded Then Exit For
            End If
        Next Ctr
        'now I have cards in TheCards(). Sort them
        For Counter = 1 To UBound(TheCards) - 1
            For Ctr = 1 To UBound(TheCards) - 1
                If Cards(TheCards(Ctr)).Value > Cards(TheCards(Ctr + 1)).Value Then
                    temp = TheCards(Ctr)
                    TheCards(Ctr) = TheCards(Ctr + 1)
                    TheCards(Ctr + 1) = temp
                End If
            Next Ctr
        Next Counter
        For Counter = 1 To UBound(TheCards)
            ' The first card after sorting holds the lowest value and the last the highest.
            ' TCValue and BCValue keep those two ends of the run; with 5, 6, 7 they are 5 and 7.
            If Counter = 1 Then Melds(MeldsIndex).TCValue = Cards(TheCards(Counter)).Value
            Cds(TheCards(Counter)).Top = WhereToStartY
            Cds(TheCards(Counter)).Left = WhereToStartX
            Cds(TheCards(Counter)).Image = Cards(TheCards(Counter)).Img
            Cds(TheCards(Counter)).BringToFront()
            ' Disabled so a card already melded can no longer be clicked.
            Cds(TheCards(Counter)).Enabled = False
            ' Each card lies 15 pixels below the one before, so three cards sit at Y 196, 211 and
            ' 226 and their edges stay readable.
            WhereToStartY += 15
            If Counter = UBound(TheCards) Then Melds(MeldsIndex).BCValue = Cards(TheCards(Counter)).Value
        Next Counter
    End Sub
    Private Sub SortMeldsSet(ByVal MeldsIndex As Integer)
        Dim WhereToStartX As Integer, WhereToStartY As Integer, Counter As Integer
        Dim tempcards As Short, Ctr As Integer, TheCards() As Short
        WhereToStartY = 196
        WhereToStartX = 0
        tempcards = 0
        Select Case MeldsIndex
            Case 1
                WhereToStartX = 1
            Case 2
                WhereToStartX = 60
            Case 3
                WhereToStartX = 117
            Case 4
                WhereToStartX = 173
            Case 5
                WhereToStartX = 230
            Case 6
                WhereToStartX = 287
            Case 7
                WhereToStartX = 344
            Case 8
                WhereToStartX = 401
            Case 9
                WhereToStartX = 458
            Case 10
                WhereToStartX = 515
            Case 11
                WhereToStartX = 572
            Case 12
                WhereToStartX = 629
        End Select
        ' Same collection as for a run, but the cards are not sorted. In a set they are stacked in
        ' deck-index order.
        ReDim TheCards(Melds(MeldsIndex).NumCardsMelded)
        'find all the cards in the set.
        For Ctr = 1 To 107
            If Cards(Ctr).InMeld(MeldsIndex) = True Then
                ' Short counters and a Short array here, where the run version uses Integer; the
                ' 1s literal and CShort are needed because Option Strict forbids the implicit
                ' narrowing.
                tempcards += 1s
                TheCards(tempcards) = CShort(Ctr)
                If tempcards = Melds(MeldsIndex).NumCardsMelded Then Exit For
            End If
        Next Ctr

        For Counter = 1 To UBound(TheCards)
            Cds(TheCards(Counter)).Enabled = False
            Cds(TheCards(Counter)).Left = WhereToStartX
            Cds(TheCards(Counter)).Image = Cards(TheCards(Counter)).Img
            Cds(TheCards(Counter)).BringToFront()
            Cds(TheCards(Counter)).Top = WhereToStartY
            WhereToStartY += 15
        Next Counter
    End Sub
    Private Sub MoveToDiscard(ByVal Who As Integer, ByVal WhichCard As Integer)
        ' A very short delay, so a discard snaps almost straight to the pile.
        DelayMS = 10
        ClearInSetInRun(Who)
        Cds(WhichCard).Image = Cards(WhichCard).Img
        ' The label always shows the name of the newest discard, whoever made it.
        LblDisCardName.Text = Cards(WhichCard).DisplayName
        ' Only seats 1 to 3 are animated here. For seat 0 the image and label change but the card
        ' is not moved, and all three paths end near (610 to 627, 430 to 450).
        Select Case Who
            Case 1
                Cds(WhichCard).Location = New Point(195, 113)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(455, 233)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(565, 316)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(610, 450)
                Cds(WhichCard).BringToFront()
            Case 2
                Cds(WhichCard).Location = New Point(408, 137)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(545, 257)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(615, 430)
                Cds(WhichCard).BringToFront()
            Case 3
                Cds(WhichCard).Location = New Point(629, 141)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(590, 272)
                Cds(WhichCard).BringToFront()
                PauseIt()
                Cds(WhichCard).Location = New Point(627, 430)
                Cds(WhichCard).BringToFront()
        End Select
        PlayCardOther()
        DelayMS = My.Settings.Speed
    End Sub
    Private Sub SortHandSame()
        Dim index As Integer, tempCards As Integer, Ctr As Integer
        'Always sort bottom hand, for royals you will need the joker from the
        'bottom hand anyway.
        For index = 1 To UBound(CardsBots) - 1
            For Ctr = 1 To UBound(CardsBots) - 1
                If Cards(CardsBots(Ctr)).Value > Cards(CardsBots(Ctr + 1)).Value Then
                    tempCards = CardsBots(Ctr)
                    CardsBots(Ctr) = CardsBots(Ctr + 1)
                    CardsBots(Ctr + 1) = tempCards
                End If
            Next Ctr
        Next index
    End Sub
    Private Sub GetTheScores()
        ' Each seat's points must be worked out before Points is read below.
        GetPoints(0)
        GetPoints(1)
        GetPoints(2)
        GetPoints(3)
        ' Points is indexed by seat and round: seat 0 goes to the P labels and total, 1 to W, 2 to
        ' N and 3 to E. Each round from 1 to 7 fills its own column and adds to the saved totals.
        ' Calling this twice in the same round would add that round twice.
        Select Case My.Settings.RoundNumber
            Case 1 : FrmScores.LblPscore1.Text = CStr(Points(0, 1)) : FrmScores.LblWscore1.Text = CStr(Points(1, 1)) : FrmScores.LblNscore1.Text = CStr(Points(2, 1)) : FrmScores.LblEscore1.Text = CStr(Points(3, 1))
                ' Saving here keeps the running totals across a restart of the program.
                My.Settings.TotalScoreP += Points(0, 1) : My.Settings.TotalScoreW += Points(1, 1) : My.Settings.TotalScoreN += Points(2, 1) : My.Settings.TotalScoreE += Points(3, 1) : My.Settings.Save()
            Case 2 : FrmScores.LblPscore2.Text = CStr(Points(0, 2)) : FrmScores.LblWscore2.Text = CStr(Points(1, 2)) : FrmScores.LblNscore2.Text = CStr(Points(2, 2)) : FrmScores.LblEscore2.Text = CStr(Points(3, 2))
                My.Settings.TotalScoreP += Points(0, 2) : My.Settings.TotalScoreW += Points(1, 2) : My.Settings.TotalScoreN += Points(2, 2) : My.Settings.TotalScoreE += Points(3, 2) : My.Settings.Save()
            Case 3 : FrmScores.LblPscore3.Text = CStr(Points(0, 3)) : FrmScores.LblWscore3.Text = CStr(Points(1, 3)) : FrmScores.LblNscore3.Text = CStr(Points(2, 3)) : FrmScores.LblEscore3.Text = CStr(Points(3, 3))
                My.Settings.TotalScoreP += Points(0, 3) : My.Settings.TotalScoreW += Points(1, 3) : My.Settings.TotalScoreN += Points(2, 3) : My.Settings.TotalScoreE += Points(3, 3) : My.Settings.Save()
            Case 4 : FrmScores.LblPscore4.Text = CStr(Points(0, 4)) : FrmScores.LblWscore4.Text = CStr(Points(1, 4)) : FrmScores.LblNscore4.Text = CStr(Points(2, 4)) : FrmScores.LblEscore4.Text = CStr(Points(3, 4))
                My.Settings.TotalScoreP += Points(0, 4) : My.Settings.TotalScoreW += Points(1, 4) : My.Settings.TotalScoreN += Points(2, 4) : My.Settings.TotalScoreE += Points(3, 4) : My.Settings.Save()
            Case 5 : FrmScores.LblPscore5.Text = CStr(Points(0, 5)) : FrmScores.LblWscore5.Text = CStr(Points(1, 5)) : FrmScores.LblNscore5.Text = CStr(Points(2, 5)) : FrmScores.LblEscore5.Text = CStr(Points(3, 5))
                My.Settings.TotalScoreP += Points(0, 5) : My.Settings.TotalScoreW += Points(1, 5) : My.Settings.TotalScoreN += Points(2, 5) : My.Settings.TotalScoreE += Points(3, 5) : My.Settings.Save()
            Case 6 : FrmScores.LblPscore6.Text = CStr(Points(0, 6)) : FrmScores.LblWscore6.Text = CStr(Points(1, 6)) : FrmScores.LblNscore6.Text = CStr(Points(2, 6)) : FrmScores.LblEscore6.Text = CStr(Points(3, 6))
                My.Settings.TotalScoreP += Points(0, 6) : My.Settings.TotalScoreW += Points(1, 6) : My.Settings.TotalScoreN += Points(2, 6) : My.Settings.TotalScoreE += Points(3, 6) : My.Settings.Save()
            Case 7 : FrmScores.LblPscore7.Text = CStr(Points(0, 7)) : FrmScores.LblWscore7.Text = CStr(Points(1, 7)) : FrmScores.LblNscore7.Text = CStr(Points(2, 7)) : FrmScores.LblEscore7.Text = CStr(Points(3, 7))
                My.Settings.TotalScoreP += Points(0, 7) : My.Settings.TotalScoreW += Points(1, 7) : My.Settings.TotalScoreN += Points(2, 7) : My.Settings.TotalScoreE += Points(3, 7) : My.Settings.Save()
        End Select
        ' Totals are shown even when the round number is outside 1 to 7, in which case no round
        ' column changes and the totals stay as they were.
        FrmScores.LblPscoreTotal.Text = CStr(My.Settings.TotalScoreP)
        FrmScores.LblWscoreTotal.Text = CStr(My.Settings.TotalScoreW)
        FrmScores.LblNscoreTotal.Text = CStr(My.Settings.TotalScoreN)
        FrmScores.LblEscoreTotal.Text = CStr(My.Settings.TotalScoreE)
        FrmScores.Show()
        FrmScores.Visible = True
    End Sub
    Private Sub ShowCardsEndGame()
        Dim em As Short, nm As Short, wm As Short, ystart As Short
        ' One row at Y 44 for the three other seats: Position 1 starts at X 0, 2 at 269 and 3 at
        ' 620.
        ystart = 44 : nm = 269 : wm = 0 : em = 620
        ' Each seat's saved name is paired with the total of its letter, so Sname goes with
        ' TotalScoreP.
        LblPpoints.Text = My.Settings.Sname & " " & CStr(My.Settings.TotalScoreP)
        LblWpoints.Text = My.Settings.Wname & " " & CStr(My.Settings.TotalScoreW)
        LblNpoints.Text = My.Settings.Nname & " " & CStr(My.Settings.TotalScoreN)
        LblEpoints.Text = My.Settings.Ename & " " & CStr(My.Settings.TotalScoreE)
        My.Settings.Save()

        LblToRnd.Text = "To Rnd No. " & CStr(My.Settings.RoundNumber)

        ' Three separate passes, one for each seat, so each hand keeps deck-index order and its
        ' own X counter. Cards with Position 0 are not placed here.
        For Ctr = 1 To 107
            If Cards(Ctr).Position = 1 Then
                Cds(Ctr).Image = Cards(Ctr).Img
                Cds(Ctr).Location = New Point(wm, ystart)
                Cds(Ctr).BringToFront()
                ' Each card shifts 15 pixels right of the last, so the third card for Position 2
                ' lands at X 299.
                wm += 15s
            End If
        Next Ctr
        For Ctr = 1 To 107
            If Cards(Ctr).Position = 2 Then
                Cds(Ctr).Image = Cards(Ctr).Img
                Cds(Ctr).Location = New Point(nm, ystart)
                Cds(Ctr).BringToFront()
                nm += 15s
            End If
        Next Ctr
        For Ctr = 1 To 107
            If Cards(Ctr).Position = 3 Then
                Cds(Ctr).Image = Cards(Ctr).Img
                Cds(Ctr).Location = New Point(em, ystart)
                Cds(Ctr).BringToFront()
                em += 15s
            End If
        Next Ctr
    End Sub
End Class
