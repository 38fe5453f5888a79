' Runs the Table form's hand and round flow: setting up each hand, choosing the dealer, laying out
' the stock, discard and four hands, refilling an empty stock, and scoring when a hand or the game
' ends. All of it works on shared form state: Cards(J).Position says where card J is (0 to 3 a
' seat's hand, 8 the stock, 9 the discard pile), Cds(J) is the picture box drawn for it, and NCH,
' NCS and NCD count the cards in hands, stock and discard. SetUpNewHand must run first in each
' hand, since it sets the round number that GetDealer and the card counts depend on. RemoveCard,
' SortDeck, SortDiscard and the hand layout methods redraw after a count changes, and AnyWinner
' ends the hand or game once a seat runs out.
Imports System.Media

Partial Public Class Table
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------
    Private Sub AnyWinner(ByVal Who As Integer)

        ' The seat's name is chosen by seat index (0 South, 1 West, 2 North, 3 East); any other
        ' index keeps the default text.
        Dim P As String = "No Name"
        Select Case Who
            Case 0
                P = My.Settings.Sname
            Case 1
                P = My.Settings.Wname
            Case 2
                P = My.Settings.Nname
            Case 3
                P = My.Settings.Ename
        End Select


        ' A hand ends when the given seat has no cards, or when Replenished has reached 3.
        ' Otherwise this method does nothing, so callers may run it after every move.
        If NCH(Who) = 0 Or Replenished = 3 Then
            ' Rounds 1 to 6 only end the hand; round 7 is the last, so winning it ends the whole
            ' game.
            If My.Settings.RoundNumber <> 7 Then 'hand was won here

                GenInfo("General information")
                LblP.Text = " Player instructions"
                ' HandWon is set before the scores are shown, so RemoveCard and PlayP ignore any
                ' later calls for the rest of this hand.
                HandWon = True
                GetTheScores()
                LblToRnd.Text = "To Rnd No: " & My.Settings.RoundNumber
                PrintStats()
                ' The button on the score form is labelled with the round that comes next; round 7
                ' never reaches this branch.
                If My.Settings.RoundNumber = 1 Then
                    FrmScores.NextRound.Text = "Round 2"
                ElseIf My.Settings.RoundNumber = 2 Then
                    FrmScores.NextRound.Text = "Round 3"
                ElseIf My.Settings.RoundNumber = 3 Then
                    FrmScores.NextRound.Text = "Round 4"
                ElseIf My.Settings.RoundNumber = 4 Then
                    FrmScores.NextRound.Text = "Round 5"
                ElseIf My.Settings.RoundNumber = 5 Then
                    FrmScores.NextRound.Text = "Round 6"
                ElseIf My.Settings.RoundNumber = 6 Then
                    FrmScores.NextRound.Text = "Round 7"
                End If

                ShowCardsEndGame()
                FrmScores.Show()
                FrmScores.Visible = True
                FrmScores.NextRound.Focus()
                FrmScores.TopMost = True
                FrmScores.LblWhoWon.Text = "See scores for this round above."

            Else 'the game as well was won
                ShowCardsEndGame()
                GenInfoBots(Who, "General Information")
                LblP.Text = " Player instructions"
                GameWon = True
                HandWon = True
                GameStarted = False
                GetTheScores()
                FrmScores.NextRound.Text = "New Game"

                'game ties first
                If My.Settings.TotalScoreP = My.Settings.TotalScoreW Or My.Settings.TotalScoreP = My.Settings.TotalScoreN Or My.Settings.TotalScoreP = My.Settings.TotalScoreE Then
                    FrmScores.LblWhoWon.Text = "Points tied on this game. See above. No statistics kept."
                End If
                If My.Settings.TotalScoreW = My.Settings.TotalScoreN Or My.Settings.TotalScoreW = My.Settings.TotalScoreE Then
                    FrmScores.LblWhoWon.Text = "Points tied on this game. See above. No statistics kept."
                End If
                If My.Settings.TotalScoreN = My.Settings.TotalScoreE Then
                    FrmScores.LblWhoWon.Text = "Points tied on this game. See above. No statistics kept."
                End If
                'no ties
                If My.Settings.TotalScoreP < My.Settings.TotalScoreW And My.Settings.TotalScoreP < My.Settings.TotalScoreN And My.Settings.TotalScoreP < My.Settings.TotalScoreE Then
                    ' The game-win count is saved at once, so it persists even if the program
                    ' closes before the next game.
                    My.Settings.NGWP += 1
                    My.Settings.Save()
                    PlayWin()
                    Playapplause()

                    FrmScores.LblWhoWon.Text = "You are the winner of the game. Congratulations"
                End If
                ' The other three seats are tested the same way. A strict minimum can belong to
                ' only one seat, so at most one count goes up in each game.
                If My.Settings.TotalScoreW < My.Settings.TotalScoreN And My.Settings.TotalScoreW < My.Settings.TotalScoreE And My.Settings.TotalScoreW < My.Settings.TotalScoreP Then
                    My.Settings.NGWW += 1
                    My.Settings.Save()
                    PlayUh()
                    FrmScores.LblWhoWon.Text = My.Settings.Wname & " is the winner of the game."
                End If
                If My.Settings.TotalScoreE < My.Settings.TotalScoreP And My.Settings.TotalScoreE < My.Settings.TotalScoreW And My.Settings.TotalScoreE < My.Settings.TotalScoreN Then
                    My.Settings.NGWE += 1
                    My.Settings.Save()
                    PlayUh()
                    FrmScores.LblWhoWon.Text = My.Settings.Ename & " is the winner of the game."
                End If
                If My.Settings.TotalScoreN < My.Settings.TotalScoreE And My.Settings.TotalScoreN < My.Settings.TotalScoreP And My.Settings.TotalScoreN < My.Settings.TotalScoreW Then
                    My.Settings.NGWN += 1
                    My.Settings.Save()
                    PlayUh()
                    FrmScores.LblWhoWon.Text = My.Settings.Nname & " is the winner of the game."
                End If
                ' PrintStats runs after the win counts are updated, so the shown statistics
                ' include this game.
                PrintStats()
                GenInfo("")
                FrmScores.Show()
                FrmScores.Visible = True

            End If

        End If

    End Sub
    '----------------------------------------------------------------
    Private Sub RemoveCard(ByVal Whichbot As Integer, ByVal HowMany As Integer)

        ' Nothing changes once the hand is won, and a seat that is already empty is left alone.
        If HandWon Then Exit Sub
        If NCH(Whichbot) = 0 Then Exit Sub
        ' HowMany lets one call remove several cards, for example when a set is laid down.
        NCH(Whichbot) -= HowMany
        If Whichbot = 0 Then TSCardsHand.Text = "Cards Hand: " & NCH(0)
        ' When the count reaches exactly zero the hand is not redrawn; the empty seat is left for
        ' AnyWinner to find.
        If NCH(Whichbot) = 0 Then Exit Sub
        ' GetBotsHand runs for every seat, South included, before the seat's cards are drawn
        ' again. South's hand goes through GetPoints and the other seats through SortHandAll.
        GetBotsHand(Whichbot)
        If Whichbot = 0 Then
            GetPoints(0)
        Else
            SortHandAll(Whichbot)

        End If

    End Sub
    '----------------------------------------------------------------
    Private Sub GetDealer()
        ' Randomize seeds Rnd from the system timer, so the first dealer of each game differs from
        ' run to run.
        Randomize()
        If My.Settings.RoundNumber = 1 Then
            ' Int(3 * Rnd()) yields only 0, 1 or 2; the next line then moves the deal on one seat.
            ' The last game's dealer mark is cleared first.
            Dim h As Integer = Int(3 * Rnd())
            ' ReDim without Preserve clears all four marks before the random seat is marked.
            ReDim Deals(3)
            Deals(h) = True
        End If
        ' The marked seat passes its mark to the next seat, wrapping 3 to 0, so the deal moves on
        ' one seat each hand; with no seat marked, seat 1 is marked.
        If Deals(0) Then Deals(0) = False : Deals(1) = True Else If Deals(1) Then Deals(1) = False : Deals(2) = True Else If Deals(2) Then Deals(2) = False : Deals(3) = True Else If Deals(3) Then Deals(3) = False : Deals(0) = True Else Deals(1) = True

        ' The marked seat is the dealer, and the next seat, wrapping 3 to 0, gets the first turn.
        If Deals(0) Then
            ' Turn is only set True here and never cleared.
            Turn(1) = True
            GenInfo(My.Settings.Sname & " is Dealing and " & My.Settings.Wname & " will play first.")
        ElseIf Deals(1) Then
            Turn(2) = True
            GenInfo(My.Settings.Wname & " is Dealing and " & My.Settings.Nname & " will play first")
        ElseIf Deals(2) Then
            GenInfo(My.Settings.Nname & " is Dealing and " & My.Settings.Ename & " will play first")
            Turn(3) = True
        ElseIf Deals(3) Then
            GenInfo(My.Settings.Ename & " is Dealing and " & My.Settings.Sname & " will play first")
            Turn(0) = True
        End If

    End Sub
    '----------------------------------------------------------------
    Private Sub SortDeck()

        ' The stock is drawn as a slightly slanted pile starting at (0, 450).
        Dim l As Integer = 0
        Dim t As Integer = 450
        ' NCS is counted again from zero on each call, so it always equals the number of cards at
        ' position 8 after this method.
        NCS = 0

        ' The first pass hides every stock card. The second shows them again in index order, so
        ' the card with the highest index ends up on top.
        For J As Integer = 1 To 107
            If Cards(J).Position = 8 Then Cds(J).Visible = False

        Next

        For J As Integer = 1 To 107
            If Cards(J).Position = 8 Then
                Cds(J).Image = My.Resources.Back
                Cds(J).Location = New Point(l, t)
                Cds(J).BringToFront()
                Cds(J).Visible = True
                NCS += 1
                ' l and t are Integer, so each sum is rounded back to a whole number. 0 + 0.51
                ' gives 1 and 450 - 0.51 gives 449, so each card sits one pixel right of and one
                ' pixel above the last.
                l += 0.51
                t -= 0.51
            End If
        Next


        LblStock.Text = "In Stock: " & NCS

    End Sub
    '----------------------------------------------------------------
    Private Sub ReplenishStock()
        ' Only an empty stock is refilled. Replenished is read here but never changed.
        If NCS = 0 Then

            ' While Replenished is 3 or less, the discard pile is turned into a new stock;
            ' otherwise only a message is shown and the cards stay where they are.
            If Replenished <= 3 Then
                MessageBox.Show(My.Settings.Sname & " Stock card pile is empty and has been replaced " & Replenished & " times. Discard cards, except the top card, will now be placed in Stock pile.", "Stock empty.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                For J As Integer = 1 To 107
                    If Cards(J).Position = 9 Then
                        ' Every discard whose CardNumber matches the top discard's stays at
                        ' position 9, not just the top card itself.
                        If Cards(J).CardNumber <> Cards(DCard(NCD)).CardNumber Then
                            Cards(J).Position = 8
                            ' The stock's running count is only a display value; SortDeck counts
                            ' the stock again below.
                            Cds(J).Visible = True
                            NCS += 1
                            LblStock.Text = "In Stock: " & NCS
                        End If


                    End If
                Next
                ' The top discard becomes the only entry in DCard, so the pile is rebuilt with
                ' just that card before it is drawn.
                DCard(1) = DCard(NCD)
                NCD = 1
                SortDiscard()
                LblDiscard.Text = "In Discard: " & NCD
                ' SortDeck redraws the moved cards face down and sets NCS to the real stock count.
                SortDeck()

            Else
                MessageBox.Show(My.Settings.Sname & " Stock card pile is empty and has been replaced " & Replenished & " times. Game will now finish and penalty points given as currently in hands.", "Stock empty.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

            End If

        End If

    End Sub
    '----------------------------------------------------------------
    Private Sub SortHandAll(ByVal Who As Integer)
        ' The three computer seats are drawn face down in rows at y 44, starting at x 0 (West),
        ' 269 (North) and 620 (East), with each card 5 pixels right of the one before.
        Dim t As Integer = 44
        Dim nm As Integer = 269
        Dim wm As Integer = 0
        Dim em As Integer = 620

        ' Seat 0 is not handled here; South's hand is laid out by SortHandPAfter, face up.
        Select Case Who

            Case 1
                For J As Integer = 1 To 107

                    If Cards(J).Position = 1 Then
                        Cds(J).Image = My.Resources.Back
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(wm, t)
                        Cds(J).BringToFront()
                        wm += 5
                    End If
                Next

            Case 2
                For J As Integer = 1 To 107
                    If Cards(J).Position = 2 Then
                        Cds(J).Image = My.Resources.Back
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(nm, t)
                        Cds(J).BringToFront()
                        nm += 5
                    End If
                Next

            Case 3
                For J As Integer = 1 To 107
                    If Cards(J).Position = 3 Then
                        Cds(J).Image = My.Resources.Back
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(em, t)
                        Cds(J).BringToFront()
                        em += 5
                    End If
                Next

        End Select

    End Sub
    '----------------------------------------------------------------
    Private Sub SortHandPAfter()

        ' South's hand is laid out face up in one row at y 560, starting at x 95.
        Dim r As Integer = 95
        For J As Integer = 1 To 107
            ' Only South's cards are enabled, so only they can be clicked.
            If Cards(J).Position = 0 Then Cds(J).Enabled = True
        Next


        ' When SortSuits is True, cards are placed in array index order. Otherwise fourteen passes
        ' place them by Value, 1 through 14.
        If SortSuits Then
            For J As Integer = 1 To 107

                If Cards(J).Position = 0 Then

                    Cds(J).Visible = True
                    Cds(J).Image = Cards(J).Img
                    Cds(J).Location = New Point(r, 560)
                    Cds(J).BringToFront()

                    ' The gap shrinks for large hands to keep the row on the form. With 10 cards
                    ' the last is at 95 + 9×30 = 365; with 21 cards it is at 95 + 20×25 = 595.
                    If NCH(0) <= 20 Then
                        r += 30
                    Else
                        r += 25
                    End If

                End If

            Next
        Else

            ' Each pass runs over the whole deck for one Value, so cards with the same Value keep
            ' their index order. A card whose Value is not 1 to 14 is not drawn in this branch.
            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 1 Then
                        Cds(J).Image = Cards(J).Img

                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then
                            r += 30

                        Else
                            r += 25
                        End If

                    End If
                End If
            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 2 Then
                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25
                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 3 Then
                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 4 Then
                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25
                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 5 Then
                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()

                        If NCH(0) <= 20 Then r += 30 Else r += 25
                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 6 Then
                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()

                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 7 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If
            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 8 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 9 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 10 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 11 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 12 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 13 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()
                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

            For J As Integer = 1 To 107
                If Cards(J).Position = 0 Then
                    If Cards(J).Value = 14 Then

                        Cds(J).Image = Cards(J).Img
                        Cds(J).Visible = True
                        Cds(J).Location = New Point(r, 560)
                        Cds(J).BringToFront()

                        If NCH(0) <= 20 Then r += 30 Else r += 25

                    End If
                End If

            Next

        End If

    End Sub
    '----------------------------------------------------------------
    Sub SortDiscard()

        ' Discards are drawn from DCard(1) up to DCard(NCD), one pixel further right each time and
        ' brought to the front, so DCard(NCD) is on top. When NCD is 0 nothing is drawn.
        Dim l As Integer = 675
        For J As Integer = 1 To NCD
            Cds(DCard(J)).Location = New Point(l, 450)
            Cds(DCard(J)).Image = Cards(DCard(J)).Img
            Cds(DCard(J)).Visible = True
            Cds(DCard(J)).BringToFront()
            l += 1
        Next

    End Sub
    '----------------------------------------------------------------
    Sub SetUpNewHand()
        ' The order matters: the table is cleared and set up, then the round number is moved on,
        ' then the card counts and the dealer are set from that round, and only then are cards
        ' dealt.
        ClearNextRound()
        SetItUp()
        Randomize()


        GetTheRoundNumber()

        ' Rounds 1 to 3 deal 10 cards to each seat and rounds 4 to 7 deal 12. Any other round
        ' number leaves NCH unchanged.
        If My.Settings.RoundNumber = 1 Or My.Settings.RoundNumber = 2 Or My.Settings.RoundNumber = 3 Then
            For K As Byte = 0 To 3
                NCH(K) = 10 'S,S+N,W+E
            Next
        ElseIf My.Settings.RoundNumber = 4 Or My.Settings.RoundNumber = 5 Or My.Settings.RoundNumber = 6 Or My.Settings.RoundNumber = 7 Then
            For K As Byte = 0 To 3
                NCH(K) = 12 'S,S+N,W+E
            Next
        End If

        TSRoundNo.Text = "Round :-  " & My.Settings.RoundNumber
        TSCardsHand.Text = "Cards in Hand:-  " & NCH(0)
        LblCardsW.Text = "Cards Hand: " & NCH(1)
        LblHandN.Text = "Cards Hand: " & NCH(2)
        LblHandE.Text = "Cards Hand: " & NCH(3)
        ' GameSaved is cleared and saved before dealing, so a new hand never counts as a saved
        ' game.
        My.Settings.GameSaved = False

        My.Settings.Save()
        ' GetDealer must follow GetTheRoundNumber, because in round 1 it picks a new random
        ' dealer.
        GetDealer()

        DealCards()


    End Sub
    '----------------------------------------------------------------
    Public Sub GetTheRoundNumber()
        ' A deal with no game in progress and no saved game always starts at round 1. Otherwise
        ' the round goes up by one and wraps from 7 back to 1, and each change is saved at once.
        If GameStarted = False And My.Settings.GameSaved = False Then
            My.Settings.RoundNumber = 1
            My.Settings.Save()
        Else
            If My.Settings.RoundNumber = 7 Then
                My.Settings.RoundNumber = 1
                My.Settings.Save()
            Else
                My.Settings.RoundNumber += 1
                My.Settings.Save()
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    Private Sub PlacePackDeal()

        ' Stock cards are stacked near (330, 350) for the deal. Adding 0.75 to an Integer rounds
        ' up, so each card moves one pixel right and one pixel up: 330.75 becomes 331.
        Dim l As Integer = 330
        Dim t As Integer = 350
        For J As Integer = 1 To 107
            If Cards(J).Position = 8 Then

                Cds(J).Image = My.Resources.Back
                Cds(J).Visible = True

                Cds(J).Location = New Point(l, t)
                Cds(J).Left = l
                l += 0.75
                t -= 0.75
                Cds(J).BringToFront()

            End If
        Next

    End Sub
    '----------------------------------------------------------------
    Private Sub PlayP()
        ' PlayP does nothing once the hand or game is won, so it can be called after a winning
        ' move.
        If HandWon Or GameWon Then Exit Sub

        GenInfo(My.Settings.Sname & " turn to play.")
        CmdStock.Visible = True
        CmdDiscard.Visible = True
        BtnSortSets.Visible = True
        BtnSortSuits.Visible = True

        ' The prompt to draw appears only while CardTaken is False, so it is not shown again after
        ' South has drawn this turn.
        If CardTaken = False Then GenInfoP(" click below on either Take Discard button or Take Stock button.")

    End Sub
    '----------------------------------------------------------------
End Class
