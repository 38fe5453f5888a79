' Sets up and deals each round of a contract card game, and handles the form's statistics, help,
' name and speed menus. DealCards drives a round in a fixed order. It resets the table, lays out
' the meld labels for My.Settings.RoundNumber through SetUpLabels, shuffles and returns every card
' to the pack. ActualDeal then hands out cards one at a time through DealCardAll, the hands are
' sorted, the discard is dealt and MainLoop takes over. DealCardAll lowers the shared DelayMS for
' a quick deal and restores it from My.Settings.Speed, which the speed menus write. The name and
' statistics handlers persist their changes with My.Settings.Save and refresh the matching labels.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region " Set up Labels"
    ''' <summary>
    ''' Lays out the twelve meld labels for the current round: which are shown, their text, seat
    ''' colour, tooltips and the MeldType of each matching Melds slot.
    ''' </summary>
    Private Sub SetUpLabels()
        ' Every label is shown first, so labels 9 to 12 that an earlier round of 1 to 3 hid come
        ' back in rounds 4 to 7.
        For n = 1 To 12
            MeldLbl(n).Visible = True
        Next
        ' Rounds 1 to 3 use two labels per seat (1 to 8), so 9 to 12 are hidden. Rounds 4 to 7 use
        ' three per seat. The lay-off tooltip goes on the labels of the three computer seats, and
        ' the player's labels get their own tooltip below. A round outside 1 to 7 changes nothing
        ' here or in the next Select.
        Select Case My.Settings.RoundNumber
            Case 1, 2, 3
                For n = 9 To 12
                    MeldLbl(n).Visible = False
                Next
                For n = 1 To 6
                    ToolTip1.SetToolTip(MeldLbl(n), "Click to lay off card in hand. No need raise cards hand.")
                Next
            Case 4, 5, 6, 7
                For n = 1 To 6
                    ToolTip1.SetToolTip(MeldLbl(n), "Click to lay off card in hand. No need raise cards hand.")
                Next
                For n = 10 To 12
                    ToolTip1.SetToolTip(MeldLbl(n), "Click to lay off card in hand. No need raise cards hand.")
                Next
        End Select
        ' Sets text, colour and MeldType per round. In every case a Run label is paired with
        ' MeldType 12 and a Set label with 13. The colours are Cyan for West, SkyBlue for North,
        ' LightCoral for East and LawnGreen for the player.
        Select Case My.Settings.RoundNumber
            Case 1
                ' Round 1 makes all eight slots type 13. Melds 9 to 12 are not touched in rounds 1
                ' to 3, so they keep their earlier type while their labels are hidden.
                For n = 1 To 8
                    Melds(n).MeldType = 13
                Next
                ' The text for round 1 comes from the SetLabelW, SetLabelN, SetLabelE and
                ' SetLabelP fields rather than from literals.
                MeldLbl(1).Text = SetLabelW
                MeldLbl(2).Text = SetLabelW
                MeldLbl(1).BackColor = Color.Cyan
                MeldLbl(2).BackColor = Color.Cyan
                MeldLbl(3).Text = SetLabelN
                MeldLbl(3).BackColor = Color.SkyBlue
                MeldLbl(4).Text = SetLabelN
                MeldLbl(4).BackColor = Color.SkyBlue
                MeldLbl(5).Text = SetLabelE
                MeldLbl(5).BackColor = Color.LightCoral
                MeldLbl(6).Text = SetLabelE
                MeldLbl(6).BackColor = Color.LightCoral
                MeldLbl(7).Text = SetLabelP
                MeldLbl(7).BackColor = Color.LawnGreen
                ' Only the player's labels get the place-a-meld tooltip; labels 1 to 6 already got
                ' the lay-off tooltip above.
                ToolTip1.SetToolTip(MeldLbl(7), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(8).Text = SetLabelP
                MeldLbl(8).BackColor = Color.LawnGreen
                ToolTip1.SetToolTip(MeldLbl(8), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                TSRndDetails.Text = "Contract: Two Sets."
            ' In round 2 each seat's first label is the run slot and its second the set slot. For
            ' example, East uses label 5 with type 12 and label 6 with type 13.
            Case 2
                MeldLbl(1).Text = "Run-W"
                MeldLbl(2).Text = "Set-W"
                Melds(1).MeldType = 12
                Melds(2).MeldType = 13
                MeldLbl(2).BackColor = Color.Cyan
                MeldLbl(1).BackColor = Color.Cyan
                MeldLbl(3).Text = "Run-N"
                MeldLbl(4).Text = "Set-N"
                Melds(3).MeldType = 12
                Melds(4).MeldType = 13
                MeldLbl(4).BackColor = Color.SkyBlue
                MeldLbl(3).BackColor = Color.SkyBlue
                MeldLbl(5).Text = "Run-E"
                MeldLbl(6).Text = "Set-E"
                Melds(5).MeldType = 12
                Melds(6).MeldType = 13
                MeldLbl(6).BackColor = Color.LightCoral
                MeldLbl(5).BackColor = Color.LightCoral
                MeldLbl(8).BackColor = Color.LawnGreen
                MeldLbl(7).BackColor = Color.LawnGreen
                MeldLbl(7).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(7), "Click to place Run Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(8).Text = "Set-P"
                ToolTip1.SetToolTip(MeldLbl(8), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                Melds(7).MeldType = 12
                Melds(8).MeldType = 13
                TSRndDetails.Text = "Contract: One Run-One Set."

            Case 3
                ' In round 3 all eight slots are run slots, type 12.
                For n = 1 To 8
                    Melds(n).MeldType = 12
                Next
                MeldLbl(1).Text = "Run-W"
                MeldLbl(2).Text = "Run-W"
                MeldLbl(2).BackColor = Color.Cyan
                MeldLbl(1).BackColor = Color.Cyan
                MeldLbl(3).Text = "Run-N"
                MeldLbl(4).Text = "Run-N"
                MeldLbl(4).BackColor = Color.SkyBlue
                MeldLbl(3).BackColor = Color.SkyBlue
                MeldLbl(5).Text = "Run-E"
                MeldLbl(6).Text = "Run-E"
                MeldLbl(6).BackColor = Color.LightCoral
                MeldLbl(5).BackColor = Color.LightCoral
                MeldLbl(8).BackColor = Color.LawnGreen
                MeldLbl(7).BackColor = Color.LawnGreen
                MeldLbl(7).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(7), "Click to place Run Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(8).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(8), "Click to place Run Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                TSRndDetails.Text = "Contract Two Runs."

            Case 4
                ' From round 4 the numbering is West 1 to 3, North 4 to 6, player 7 to 9 and East
                ' 10 to 12, so East moves from 5 and 6 to the last three labels. Here all twelve
                ' slots are type 13.
                For n = 1 To 12
                    Melds(n).MeldType = 13
                Next
                MeldLbl(2).BackColor = Color.Cyan
                MeldLbl(1).BackColor = Color.Cyan
                MeldLbl(3).BackColor = Color.Cyan
                MeldLbl(1).Text = "Set-W"
                MeldLbl(2).Text = "Set-W"
                MeldLbl(3).Text = "Set-W"
                MeldLbl(4).BackColor = Color.SkyBlue
                MeldLbl(5).BackColor = Color.SkyBlue
                MeldLbl(6).BackColor = Color.SkyBlue
                MeldLbl(4).Text = "Set-N"
                MeldLbl(5).Text = "Set-N"
                MeldLbl(6).Text = "Set-N"
                MeldLbl(10).BackColor = Color.LightCoral
                MeldLbl(11).BackColor = Color.LightCoral
                MeldLbl(12).BackColor = Color.LightCoral
                MeldLbl(10).Text = "Set-E"
                MeldLbl(11).Text = "Set-E"
                MeldLbl(12).Text = "Set-E"
                MeldLbl(8).BackColor = Color.LawnGreen
                MeldLbl(7).BackColor = Color.LawnGreen
                MeldLbl(9).BackColor = Color.LawnGreen
                MeldLbl(7).Text = "Set-P"
                ToolTip1.SetToolTip(MeldLbl(7), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(8).Text = "Set-P"
                ToolTip1.SetToolTip(MeldLbl(8), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(9).Text = "Set-P"
                ToolTip1.SetToolTip(MeldLbl(9), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                TSRndDetails.Text = "Contract: Three Sets."

            ' In round 5 each seat's first label is the run and the other two are sets. For
            ' example, East gets label 10 with type 12, and labels 11 and 12 with type 13.
            Case 5
                MeldLbl(2).BackColor = Color.Cyan
                MeldLbl(1).BackColor = Color.Cyan
                MeldLbl(1).Text = "Run-W"
                MeldLbl(2).Text = "Set-W"
                MeldLbl(3).Text = "Set-W"
                Melds(1).MeldType = 12
                Melds(2).MeldType = 13
                Melds(3).MeldType = 13
                MeldLbl(4).BackColor = Color.SkyBlue
                MeldLbl(5).BackColor = Color.SkyBlue
                MeldLbl(6).BackColor = Color.SkyBlue
                MeldLbl(4).Text = "Run-N"
                MeldLbl(5).Text = "Set-N"
                MeldLbl(6).Text = "Set-N"
                Melds(4).MeldType = 12
                Melds(5).MeldType = 13
                Melds(6).MeldType = 13
                MeldLbl(10).BackColor = Color.LightCoral
                MeldLbl(11).BackColor = Color.LightCoral
                MeldLbl(12).BackColor = Color.LightCoral
                MeldLbl(10).Text = "Run-E"
                MeldLbl(11).Text = "Set-E"
                MeldLbl(12).Text = "Set-E"
                Melds(10).MeldType = 12
                Melds(11).MeldType = 13
                Melds(12).MeldType = 13
                MeldLbl(8).BackColor = Color.LawnGreen
                MeldLbl(7).BackColor = Color.LawnGreen
                MeldLbl(9).BackColor = Color.LawnGreen
                MeldLbl(7).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(7), "Click to place Run Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(8).Text = "Set-P"
                ToolTip1.SetToolTip(MeldLbl(8), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(9).Text = "Set-P"
                ToolTip1.SetToolTip(MeldLbl(9), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                Melds(7).MeldType = 12
                Melds(8).MeldType = 13
                Melds(9).MeldType = 13
                TSRndDetails.Text = "Contract One Run-Two Sets."

            ' In round 6 each seat's first two labels are runs and the third is a set. For
            ' example, the player gets 7 and 8 with type 12 and 9 with type 13.
            Case 6
                MeldLbl(2).BackColor = Color.Cyan
                MeldLbl(1).BackColor = Color.Cyan
                MeldLbl(1).Text = "Run-W"
                MeldLbl(2).Text = "Run-W"
                MeldLbl(3).Text = "Set-W"
                Melds(1).MeldType = 12
                Melds(2).MeldType = 12
                Melds(3).MeldType = 13
                MeldLbl(4).BackColor = Color.SkyBlue
                MeldLbl(5).BackColor = Color.SkyBlue
                MeldLbl(6).BackColor = Color.SkyBlue
                MeldLbl(4).Text = "Run-N"
                MeldLbl(5).Text = "Run-N"
                MeldLbl(6).Text = "Set-N"
                Melds(4).MeldType = 12
                Melds(5).MeldType = 12
                Melds(6).MeldType = 13
                MeldLbl(10).BackColor = Color.LightCoral
                MeldLbl(11).BackColor = Color.LightCoral
                MeldLbl(12).BackColor = Color.LightCoral
                MeldLbl(10).Text = "Run-E"
                MeldLbl(11).Text = "Run-E"
                MeldLbl(12).Text = "Set-E"
                Melds(10).MeldType = 12
                Melds(11).MeldType = 12
                Melds(12).MeldType = 13
                MeldLbl(8).BackColor = Color.LawnGreen
                MeldLbl(7).BackColor = Color.LawnGreen
                MeldLbl(9).BackColor = Color.LawnGreen
                MeldLbl(7).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(7), "Click to place Run Meld with cards raised.After contract just click label to lay off. Do not click cardshand.")
                MeldLbl(8).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(8), "Click to place Run Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(9).Text = "Set-P"
                ToolTip1.SetToolTip(MeldLbl(9), "Click to place Set Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                Melds(7).MeldType = 12
                Melds(8).MeldType = 12
                Melds(9).MeldType = 13
                TSRndDetails.Text = "Contract:Two Runs-One Set."

            ' In round 7 all twelve slots are runs, type 12.
            Case 7
                MeldLbl(2).BackColor = Color.Cyan
                MeldLbl(1).BackColor = Color.Cyan
                MeldLbl(1).Text = "Run-W"
                MeldLbl(2).Text = "Run-W"
                MeldLbl(3).Text = "Run-W"
                Melds(1).MeldType = 12
                Melds(2).MeldType = 12
                Melds(3).MeldType = 12
                MeldLbl(4).BackColor = Color.SkyBlue
                MeldLbl(5).BackColor = Color.SkyBlue
                MeldLbl(6).BackColor = Color.SkyBlue
                MeldLbl(4).Text = "Run-N"
                MeldLbl(5).Text = "Run-N"
                MeldLbl(6).Text = "Run-N"
                Melds(4).MeldType = 12
                Melds(5).MeldType = 12
                Melds(6).MeldType = 12
                MeldLbl(10).BackColor = Color.LightCoral
                MeldLbl(11).BackColor = Color.LightCoral
                MeldLbl(12).BackColor = Color.LightCoral
                MeldLbl(10).Text = "Run-E"
                MeldLbl(11).Text = "Run-E"
                MeldLbl(12).Text = "Run-E"
                Melds(10).MeldType = 12
                Melds(11).MeldType = 12
                Melds(12).MeldType = 12
                MeldLbl(8).BackColor = Color.LawnGreen
                MeldLbl(7).BackColor = Color.LawnGreen
                MeldLbl(9).BackColor = Color.LawnGreen
                MeldLbl(7).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(7), "Click to place Run Meld with cards raised.After contract just click label to lay off. Do not click cards hand.")
                MeldLbl(8).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(8), "Click to place Run Meld with cards raised.After contract click label to lay off. Do not click cards hand.")
                MeldLbl(9).Text = "Run-P"
                ToolTip1.SetToolTip(MeldLbl(9), "Click to place Run Meld with cards raised.After contract click label to lay off. Do not click cards hand.")
                Melds(7).MeldType = 12
                Melds(8).MeldType = 12
                Melds(9).MeldType = 12
                TSRndDetails.Text = "Contract:Three Runs."

        End Select
    End Sub
#End Region

#Region " Deal All Cards"
    ''' <summary>
    ''' Deals one card to seat Who (0 player, 1 West, 2 North, 3 East). It takes the index from
    ''' GetSingleCard, records the seat in Cards(X).Position and moves the Cds(X) control in three
    ''' paused hops toward that seat. It then calls PlayCardOther and re-sorts that hand.
    ''' </summary>
    Private Sub DealCardAll(ByVal Who As Integer)
        Dim X As Integer
        ' DelayMS drops to 5 so that every PauseIt during the deal is short whatever speed is
        ' chosen. The last line of this method restores it.
        DelayMS = 5
        X = GetSingleCard()
        Cards(X).Position = Who
        LblCardsW.Visible = True
        LblHandN.Visible = True
        LblHandE.Visible = True
        ' The hand-size labels are refreshed from NCH on every card. NCH uses the same seat
        ' numbering as Who, with index 0 shown in TSCardsHand.
        TSCardsHand.Text = "Cards Hand: " & NCH(0)
        LblCardsW.Text = "Cards Hand: " & NCH(1)
        LblHandN.Text = "Cards Hand: " & NCH(2)
        LblHandE.Text = "Cards Hand: " & NCH(3)
        Cards(X).Position = Who
        Cds(X).Visible = True
        Cds(X).BringToFront()
        ' The player's card ends at (180, 550) and is ordered by SortHandPAfter. The computer
        ' seats below use PlacePackDeal and SortHandAll instead.
        If Who = 0 Then
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(244, 440)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(170, 500)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(180, 550)
            Cds(X).BringToFront()
            PlayCardOther()
            SortHandPAfter()
        End If

        ' A West card ends at (53, 65). A Who outside 0 to 3 matches no branch, so that card only
        ' gets its Position set and is shown where it lies.
        If Who = 1 Then
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(180, 270)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(110, 190)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(53, 65)
            Cds(X).BringToFront()
            PlayCardOther()
            PlacePackDeal()
            SortHandAll(1)
        End If
        If Who = 2 Then
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(255, 220)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(235, 100)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(280, 60)
            Cds(X).BringToFront()
            PlayCardOther()
            PlacePackDeal()
            SortHandAll(2)
        End If
        If Who = 3 Then
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(450, 200)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(570, 125)
            Cds(X).BringToFront()
            PauseIt()
            Cds(X).Location = New Point(620, 60)
            Cds(X).BringToFront()
            PlayCardOther()
            PlacePackDeal()
            SortHandAll(3)
        End If
        ' This restores the chosen speed once the card has arrived.
        DelayMS = My.Settings.Speed
    End Sub
#End Region

#Region " Actual Deal "
    ''' <summary>
    ''' Deals the whole round one card per seat per pass. The seat order is always the cycle West,
    ''' North, East, player, and the Deals flags pick where the cycle starts.
    ''' </summary>
    Private Sub ActualDeal()
        Dim CardsPerSeat As Integer
        ' CardsPerSeat is 10 in rounds 1 to 3 and 12 in rounds 4 to 7. One pass gives each seat one
        ' card, so 40 or 48 cards leave the pack. A round number outside 1 to 7 leaves CardsPerSeat
        ' at 0 and deals nothing.
        Select Case My.Settings.RoundNumber
            Case 1, 2, 3
                CardsPerSeat = 10
            Case 4, 5, 6, 7
                CardsPerSeat = 12
        End Select
        ' The flags are tested in the order 0 to 3 and the first True one wins. Deals(k) sends the
        ' first card to the seat after k. For example, Deals(2) starts at East and ends each pass
        ' at North. If no flag is True, no cards are dealt.
        If Deals(0) = True Then
            For N = 1 To CardsPerSeat
                DealCardAll(1) 'west
                DealCardAll(2) 'north
                DealCardAll(3) 'east
                DealCardAll(0) 'player
            Next
        ElseIf Deals(1) = True Then
            For N = 1 To CardsPerSeat
                DealCardAll(2) 'north
                DealCardAll(3) 'east
                DealCardAll(0) 'player
                DealCardAll(1) 'west
            Next
        ElseIf Deals(2) = True Then
            For N = 1 To CardsPerSeat
                DealCardAll(3) 'east
                DealCardAll(0) 'player
                DealCardAll(1) 'west
                DealCardAll(2) 'north
            Next
        ElseIf Deals(3) = True Then
            For N = 1 To CardsPerSeat
                DealCardAll(0) 'player
                DealCardAll(1) 'west
                DealCardAll(2) 'north
                DealCardAll(3) 'east
            Next
        End If
        Exit Sub
    End Sub
#End Region

#Region "Deal Cards"
    ''' <summary>
    ''' Runs a whole new round from table setup to the start of MainLoop. The order matters: labels
    ''' and MeldTypes must be set and the pack rebuilt before any card is dealt.
    ''' </summary>
    Private Sub DealCards()
        ' The Game menu is disabled while the deal animates and is enabled again only after the
        ' discard is dealt.
        GameToolStripMenuItem.Enabled = False
        SetItUp()
        SetUpLabels()
        PlayShuffle()
        ' Every card from index 1 to 107 gets position 8 before PlacePackDeal, so no card keeps a
        ' seat from the previous round.
        For N = 1 To 107
            Cards(N).Position = 8
        Next
        PlacePackDeal()
        ' The sort buttons are hidden while ActualDeal runs and are shown again once the deal is
        ' done.
        BtnSortSets.Visible = False
        BtnSortSuits.Visible = False
        ActualDeal()
        ' SortSuits is False in rounds 1 and 4, whose labels are all sets, and True otherwise. It
        ' is chosen before SortHandPAfter runs at the end of the deal.
        If My.Settings.RoundNumber = 1 Or My.Settings.RoundNumber = 4 Then
            SortSuits = False

        Else
            SortSuits = True
        End If
        SortHandPAfter()
        BtnSortSets.Visible = True
        BtnSortSuits.Visible = True
        ' The computer hands are sorted once more after SortSuits has been set, even though
        ' DealCardAll sorted them during the deal.
        SortHandAll(1)
        SortHandAll(2)
        SortHandAll(3)

        DealDiscard()

        ' The menu and GameStarted are set before MainLoop, which is called last so that all setup
        ' is finished when play begins.
        GameToolStripMenuItem.Enabled = True
        GameStarted = True
        GenInfo("Below click on your green label to make melds and later to add cards.")
        MainLoop()
    End Sub
    ''' <summary>
    ''' PrintStats fills the statistics frame before it is shown on top of the table.
    ''' </summary>
    Private Sub ViewGamesWonStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewGamesWonStatisticsToolStripMenuItem.Click
        PrintStats()
        FramStats.Visible = True
        FramStats.BringToFront()
    End Sub

    ''' <summary>
    ''' Resets the games-won counters only after the player confirms; No leaves the settings and the
    ''' frame untouched.
    ''' </summary>
    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click
        Dim result As DialogResult
        result = MessageBox.Show(My.Settings.Sname + " this will set all games won and lost statistics back to zero. Is this what you wish to do?.", "Really reset statistics?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            ' The four counters belong to the player, West, North and East. Save writes them to
            ' the user settings at once.
            My.Settings.NGWP = 0
            My.Settings.NGWW = 0
            My.Settings.NGWN = 0
            My.Settings.NGWE = 0
            My.Settings.Save()
            PrintStats()
            ' The percentage labels are set to "0" directly after PrintStats, and the frame
            ' closes.
            LblPercentP.Text = "0"
            LblPercentW.Text = "0"
            LblPercentN.Text = "0"
            LblPercentE.Text = "0"
            FramStats.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This only hides the statistics frame and leaves the counters unchanged.
    ''' </summary>
    Private Sub CmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSet.Click
        FramStats.Visible = False
    End Sub

#End Region

#Region "Submenu Help then About Box"
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    'Mono runs the shortcut keys of drop-down items only, so F1 of the top-level Help item is
    'passed to it here.
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Returning True marks the key as handled, so the base class does not process F1 a second
        ' time.
        If keyData = HelpToolStripMenuItem.ShortcutKeys Then HelpToolStripMenuItem.PerformClick() : Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' BringToFront keeps the help window above the table when it is already open.
        Help1.Show()
        Help1.BringToFront()
    End Sub

    Private Sub EnterYourNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterYourNamePleaseToolStripMenuItem.Click
        Dim Na As String
        ' InputBox returns an empty string on Cancel, and then the stored name is kept. Passing -1
        ' for both positions keeps the default placement.
        Na = InputBox("Please enter your name here", "Your Name", , -1, -1)
        If Na = "" Then Exit Sub
        ' The name is saved at once with My.Settings.Save, and the player label shows the stored
        ' value.
        My.Settings.Sname = Na
        My.Settings.Save()
        LblPname.Text = My.Settings.Sname


    End Sub

    Private Sub EnterWestNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterWestNamePleaseToolStripMenuItem.Click
        Dim Wn As String
        ' This follows the same pattern for West: Cancel or an empty entry exits before anything
        ' is saved.
        Wn = InputBox("Please enter West name here. Female voice.", "West Name", , -1, -1)
        If Wn = "" Then Exit Sub
        My.Settings.Wname = Wn
        My.Settings.Save()
        LblWname.Text = My.Settings.Wname

    End Sub

    Private Sub EnterNorthNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterNorthNamePleaseToolStripMenuItem.Click
        Dim Nn As String
        ' North's name is stored in My.Settings.Nname and shown in LblNname only when the entry is
        ' not empty.
        Nn = InputBox("Please enter North name here. Female voice.", "North Name", , -1, -1)
        If Nn = "" Then Exit Sub
        My.Settings.Nname = Nn
        My.Settings.Save()
        LblNname.Text = My.Settings.Nname

    End Sub

    Private Sub EnterEastNamePleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterEastNamePleaseToolStripMenuItem.Click
        Dim En As String
        ' East's name is stored in My.Settings.Ename and shown in LblEname only when the entry is
        ' not empty.
        En = InputBox("Please enter East name here. Male voice.", "East Name", , -1, -1)
        If En = "" Then Exit Sub
        My.Settings.Ename = En
        My.Settings.Save()
        LblEname.Text = My.Settings.Ename


    End Sub

    ''' <summary>
    ''' The speed values are 100 for fast, 200 for normal and 300 for slow, so a smaller value is
    ''' labelled faster. DealCardAll copies My.Settings.Speed into DelayMS after each card, so the
    ''' change takes effect from the next card dealt.
    ''' </summary>
    Private Sub NormalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalToolStripMenuItem.Click
        MessageBox.Show(My.Settings.Sname + " this will change the speed at which the game plays to Medium and is the normal speed.", "Normal Speed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        My.Settings.Speed = 200
        My.Settings.Save()
    End Sub

    Private Sub FastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FastToolStripMenuItem.Click
        MessageBox.Show(My.Settings.Sname + " this will change the speed at which the game plays to slightly faster than normal speed.", "Fast Speed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Fast stores 100, half the normal value. It is saved at once, like the other speed
        ' choices.
        My.Settings.Speed = 100
        My.Settings.Save()
    End Sub

    Private Sub SlowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlowToolStripMenuItem.Click
        MessageBox.Show(My.Settings.Sname + " this will change the speed at which the game plays to slower than normal speed.", "Slow Speed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Slow stores 300, which is 100 above normal.
        My.Settings.Speed = 300
        My.Settings.Save()
    End Sub
#End Region

End Class
