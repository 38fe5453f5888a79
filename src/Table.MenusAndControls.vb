' Partial form class that drives the rummy table's menus, buttons, status labels and background
' painting, and builds the 12 meld labels and 107 card picture boxes at run time. Selected cards
' are found by scanning the shared Cards and Cds arrays for Position 0 with the picture box at Top
' 550. The two validity checks record their picks in the shared FirstPcard to FourthPcard fields.
' MakeTheMeldSetP consumes those indexes, moves the cards into a meld, updates ContractMade and
' then clears the fields. Win counters, scores and player names live in My.Settings and are saved
' there.
Partial Public Class Table
    Inherits System.Windows.Forms.Form

#Region "Playing Stats"

    Private Sub PrintStats()
        ' Sums the four per-seat win counters, so the total counts games that ended with a winner.
        ' Example: wins of 3, 2, 1 and 1 give 7.
        Dim TotalPlayed%
        TotalPlayed = My.Settings.NGWP + My.Settings.NGWW + My.Settings.NGWN + My.Settings.NGWE
        LblNumPlayed.Text = CStr(TotalPlayed)

        LblGamesP.Text = ("Games Won " & My.Settings.Sname)
        LblGamesW.Text = ("Games Won " & My.Settings.Wname)
        LblGamesN.Text = ("Games Won " & My.Settings.Nname)
        LblGamesE.Text = ("Games Won " & My.Settings.Ename)

        LblNumWonP.Text = CStr(My.Settings.NGWP)
        LblNumWonW.Text = CStr(My.Settings.NGWW)
        LblNumWonN.Text = CStr(My.Settings.NGWN)
        LblNumWonE.Text = CStr(My.Settings.NGWE)

        ' Guarding on a positive total avoids division by zero before any game has been won.
        If TotalPlayed > 0 Then
            ' Uses integer division, so percentages round down. Example: 3 wins out of 7 gives 300
            ' \ 7 = 42%, and the four shares can sum to less than 100.
            If My.Settings.NGWP > 0 Then
                LblPercentP.Text = CStr(((My.Settings.NGWP * 100) \ TotalPlayed)) & "%"
            End If
            If My.Settings.NGWW > 0 Then
                LblPercentW.Text = CStr(((My.Settings.NGWW * 100) \ TotalPlayed)) & "%"
            End If
            If My.Settings.NGWN > 0 Then
                LblPercentN.Text = CStr(((My.Settings.NGWN * 100) \ TotalPlayed)) & "%"
            End If
            If My.Settings.NGWE > 0 Then
                LblPercentE.Text = CStr(((My.Settings.NGWE * 100) \ TotalPlayed)) & "%"
            End If
            ' Settings are saved only when at least one game has been recorded.
            My.Settings.Save()
        End If
    End Sub

#End Region

#Region "Load Game Dealing code"

    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        LoadGame()
    End Sub

#End Region

#Region "Labels"

    Public Sub GenInfo(ByVal TheMsg As String)
        ' Every status update calls PauseIt, so each message stays on screen before the next step
        ' of play runs.
        LblGenInfo.Text = TheMsg
        PauseIt()
    End Sub
    Public Sub GenInfoBots(ByVal Whichbot As Integer, ByVal TheMsg As String)
        ' Seat numbers map to names: 0 is the player named Sname, 1 is W, 2 is N and 3 is E. Any
        ' other number leaves the name empty, so the label starts with a space.
        Dim WhichBotName As String = ""
        If Whichbot = 1 Then
            WhichBotName = My.Settings.Wname
        ElseIf Whichbot = 2 Then
            WhichBotName = My.Settings.Nname
        ElseIf Whichbot = 3 Then
            WhichBotName = My.Settings.Ename
        ElseIf Whichbot = 0 Then
            WhichBotName = My.Settings.Sname
        End If
        LblBots.Text = WhichBotName & " " & TheMsg
        PauseIt()
    End Sub
    Public Sub GenInfoP(ByVal TheMsg As String)
        LblP.Text = My.Settings.Sname & " " & TheMsg
        PauseIt()
    End Sub

    Private Sub BtnSortSuits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSortSuits.Click
        ' SortSuits is set first because SortHandPAfter is then called to redraw the hand in the
        ' chosen order. True sorts by suit and False by sets.
        SortSuits = True
        SortHandPAfter()
    End Sub

    Private Sub BtnSortSets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSortSets.Click
        SortSuits = False
        SortHandPAfter()
    End Sub
#End Region

#Region "New Game"
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' Starting a new game is handed to StartingNewGameDealing.
        StartingNewGameDealing.StartNewGame()

    End Sub
#End Region

#Region "Exit"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Both branches reset the running totals, round number and GameSaved flag before closing,
        ' so the next launch starts fresh. If a game is in progress and the user answers No, the
        ' handler does nothing.
        If GameStarted = True Then
            Dim resu As DialogResult
            resu = MessageBox.Show("" & My.Settings.Sname & " are you sure you want to Exit Contract Rummy, there is a game being played.", "Really Exit Contract Rummy?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If resu = Windows.Forms.DialogResult.Yes Then
                My.Settings.TotalScoreP = 0
                My.Settings.TotalScoreW = 0
                My.Settings.TotalScoreN = 0
                My.Settings.TotalScoreE = 0
                My.Settings.RoundNumber = 0
                My.Settings.GameSaved = False
                ' The reset values must be saved before End, because End stops the process at once
                ' and nothing after it runs.
                My.Settings.Save()
                Me.Close()
                Application.Exit()
                End
            End If
        Else
            My.Settings.RoundNumber = 0
            My.Settings.TotalScoreP = 0
            My.Settings.TotalScoreW = 0
            My.Settings.TotalScoreN = 0
            My.Settings.TotalScoreE = 0
            My.Settings.GameSaved = False
            My.Settings.Save()
            Me.Close()
            Application.Exit()
            End
        End If
    End Sub
#End Region

#Region "Background Color"

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim lgBrush As Drawing2D.LinearGradientBrush
        ' Draws a gradient between points (0,0) and (Width,5), so the colour changes mainly from
        ' left to right across the form. The brush is disposed right after filling because one is
        ' created on every repaint.
        lgBrush = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(Me.Width, 5), Color.SaddleBrown, Color.DarkGoldenrod)
        g.FillRectangle(lgBrush, Me.ClientRectangle)
        lgBrush.Dispose()
    End Sub

#End Region

#Region "Create Controls"
    Public Sub MakingLabels()
        ' Labels are numbered 1 to 12 to match MeldLbl's indexes. Tag holds that number so one
        ' shared label_click handler can tell which label was clicked.
        Dim counter2 As Byte
        Dim MeldLblLeft As Short = 0
        For counter2 = 1 To 12
            LblMeld = New Label()
            LblMeld.AutoSize = False
            LblMeld.Size = New Size(59, 25)
            LblMeld.Tag = counter2
            LblMeld.Parent = Me
            AddHandler LblMeld.Click, AddressOf label_click
            MeldLbl(counter2) = LblMeld
            MeldLbl(counter2).Cursor = Cursors.Hand
            MeldLbl(counter2).Visible = False
            MeldLbl(counter2).BorderStyle = BorderStyle.FixedSingle
            MeldLbl(counter2).TextAlign = ContentAlignment.MiddleCenter
            MeldLbl(counter2).Top = 172
            ' Labels are 59 wide but placed 57 apart, so neighbours overlap by 2 pixels. Label 1
            ' sits at Left 0, label 2 at 57 and label 12 at 627, all on row Top 172.
            MeldLbl(counter2).Left = MeldLblLeft
            MeldLblLeft += 57
        Next counter2
    End Sub

    Public Sub MakingCards()

        Dim counter2 As Int16

        ' Creates picture boxes 1 to 107, matching the Cards array's indexes. Each one starts
        ' hidden, showing the Back image, and its Tag holds its index for card_click.
        For counter2 = 1 To 107

            ' Card is reused as a scratch reference on each pass. The lasting handle for each box
            ' is its Cds entry.
            Card = New PictureBox()
            Card.Image = My.Resources.Back
            Card.BorderStyle = BorderStyle.None
            Card.Padding = New Padding(1, 1, 1, 1)
            Card.BackColor = Color.SeaGreen
            Card.SizeMode = PictureBoxSizeMode.AutoSize
            Card.Size = New Size(59, 82)
            Card.Tag = counter2
            Card.Parent = Me
            AddHandler Card.Click, AddressOf card_click

            Cds(counter2) = Card
            Cds(counter2).Visible = False

            ' Every card's Position starts at 8 when the boxes are made.
            Cards(counter2).Position = 8

        Next counter2
    End Sub
#End Region

    ''' <summary>
    ''' Checks selected cards if they are valid(make a Run Meld or not)
    ''' </summary>
    Public Function CheckValidityRun() As Boolean
        ' A card counts as selected only when its Position is 0 and its picture box has been
        ' raised to Top 550. Both conditions are needed.
        Dim NumSel As Integer = 0
        Dim counterSel As Int16
        For counterSel = 1 To 107
            If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 Then
                NumSel += 1
            End If
        Next
        ' If the count is not four, the selection is cleared with DeSelectEm and the check fails
        ' before any indexes are chosen.
        If NumSel <> 4 Then 'Numsel should be 4 for a Run. 
            LblP.Text = My.Settings.Sname & " wrong number cards for Run, try again."
            DeSelectEm()
            LblP.Text = "Try again."
            Return False
        Else
            ' Three scans pick the first, second and third selected indexes in ascending order,
            ' each skipping those already chosen.
            For counterSel = 1 To 107
                If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 Then
                    FirstPcard = counterSel
                    Exit For
                End If
            Next
            For counterSel = 1 To 107
                If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 AndAlso counterSel <> FirstPcard Then
                    SecondPcard = counterSel
                    Exit For
                End If
            Next
            For counterSel = 1 To 107
                If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 AndAlso counterSel <> FirstPcard And counterSel <> SecondPcard Then
                    ThirdPcard = counterSel
                    Exit For
                End If
            Next
            ' This scan has no Exit For, so FourthPcard ends as the last remaining selected index.
            ' With exactly four selected, that is the only one left.
            For counterSel = 1 To 107
                If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 AndAlso counterSel <> FirstPcard And counterSel <> SecondPcard And counterSel <> ThirdPcard Then
                    FourthPcard = counterSel
                End If
            Next
            'Check for matching suits
            If Not (Cards(FirstPcard).IntSuit = Cards(SecondPcard).IntSuit) Or Not (Cards(SecondPcard).IntSuit = Cards(ThirdPcard).IntSuit) Or Not (Cards(ThirdPcard).IntSuit = Cards(FourthPcard).IntSuit) Then
                Return False
            End If
            ' Each branch asks whether every one of four consecutive values occurs among the four
            ' cards. With exactly four cards, this means they are exactly those values in any
            ' order. Example: values 7,5,4,6 match the 4-to-7 branch.
            If (Cards(FirstPcard).Value = 1 Or Cards(SecondPcard).Value = 1 Or Cards(ThirdPcard).Value = 1 Or Cards(FourthPcard).Value = 1) AndAlso (Cards(FirstPcard).Value = 2 Or Cards(SecondPcard).Value = 2 Or Cards(ThirdPcard).Value = 2 Or Cards(FourthPcard).Value = 2) AndAlso (Cards(FirstPcard).Value = 3 Or Cards(SecondPcard).Value = 3 Or Cards(ThirdPcard).Value = 3 Or Cards(FourthPcard).Value = 3) AndAlso (Cards(FirstPcard).Value = 4 Or Cards(SecondPcard).Value = 4 Or Cards(ThirdPcard).Value = 4 Or Cards(FourthPcard).Value = 4) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 1 Or Cards(SecondPcard).Value = 1 Or Cards(ThirdPcard).Value = 1 Or Cards(FourthPcard).Value = 1) AndAlso (Cards(FirstPcard).Value = 13 Or Cards(SecondPcard).Value = 13 Or Cards(ThirdPcard).Value = 13 Or Cards(FourthPcard).Value = 13) AndAlso (Cards(FirstPcard).Value = 12 Or Cards(SecondPcard).Value = 12 Or Cards(ThirdPcard).Value = 12 Or Cards(FourthPcard).Value = 12) AndAlso (Cards(FirstPcard).Value = 11 Or Cards(SecondPcard).Value = 11 Or Cards(ThirdPcard).Value = 11 Or Cards(FourthPcard).Value = 11) Then
                If Cards(FirstPcard).Value = 1 Then : Cards(FirstPcard).Value = 15 : End If
                If Cards(SecondPcard).Value = 1 Then : Cards(SecondPcard).Value = 15 : End If
                If Cards(ThirdPcard).Value = 1 Then : Cards(ThirdPcard).Value = 15 : End If
                If Cards(FourthPcard).Value = 1 Then : Cards(FourthPcard).Value = 15 : End If
                Return True
            ElseIf (Cards(FirstPcard).Value = 2 Or Cards(SecondPcard).Value = 2 Or Cards(ThirdPcard).Value = 2 Or Cards(FourthPcard).Value = 2) AndAlso (Cards(SecondPcard).Value = 3 Or Cards(ThirdPcard).Value = 3 Or Cards(FourthPcard).Value = 3 Or Cards(FirstPcard).Value = 3) AndAlso (Cards(SecondPcard).Value = 4 Or Cards(ThirdPcard).Value = 4 Or Cards(FourthPcard).Value = 4 Or Cards(FirstPcard).Value = 4) AndAlso (Cards(SecondPcard).Value = 5 Or Cards(ThirdPcard).Value = 5 Or Cards(FourthPcard).Value = 5 Or Cards(FirstPcard).Value = 5) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 3 Or Cards(SecondPcard).Value = 3 Or Cards(ThirdPcard).Value = 3 Or Cards(FourthPcard).Value = 3) AndAlso (Cards(SecondPcard).Value = 4 Or Cards(ThirdPcard).Value = 4 Or Cards(FourthPcard).Value = 4 Or Cards(FirstPcard).Value = 4) AndAlso (Cards(SecondPcard).Value = 5 Or Cards(ThirdPcard).Value = 5 Or Cards(FourthPcard).Value = 5 Or Cards(FirstPcard).Value = 5) AndAlso (Cards(SecondPcard).Value = 6 Or Cards(ThirdPcard).Value = 6 Or Cards(FourthPcard).Value = 6 Or Cards(FirstPcard).Value = 6) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 4 Or Cards(SecondPcard).Value = 4 Or Cards(ThirdPcard).Value = 4 Or Cards(FourthPcard).Value = 4) AndAlso (Cards(SecondPcard).Value = 5 Or Cards(ThirdPcard).Value = 5 Or Cards(FourthPcard).Value = 5 Or Cards(FirstPcard).Value = 5) AndAlso (Cards(SecondPcard).Value = 6 Or Cards(ThirdPcard).Value = 6 Or Cards(FourthPcard).Value = 6 Or Cards(FirstPcard).Value = 6) AndAlso (Cards(SecondPcard).Value = 7 Or Cards(ThirdPcard).Value = 7 Or Cards(FourthPcard).Value = 7 Or Cards(FirstPcard).Value = 7) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 5 Or Cards(SecondPcard).Value = 5 Or Cards(ThirdPcard).Value = 5 Or Cards(FourthPcard).Value = 5) AndAlso (Cards(SecondPcard).Value = 6 Or Cards(ThirdPcard).Value = 6 Or Cards(FourthPcard).Value = 6 Or Cards(FirstPcard).Value = 6) AndAlso (Cards(SecondPcard).Value = 7 Or Cards(ThirdPcard).Value = 7 Or Cards(FourthPcard).Value = 7 Or Cards(FirstPcard).Value = 7) AndAlso (Cards(SecondPcard).Value = 8 Or Cards(ThirdPcard).Value = 8 Or Cards(FourthPcard).Value = 8 Or Cards(FirstPcard).Value = 8) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 6 Or Cards(SecondPcard).Value = 6 Or Cards(ThirdPcard).Value = 6 Or Cards(FourthPcard).Value = 6) AndAlso (Cards(SecondPcard).Value = 7 Or Cards(ThirdPcard).Value = 7 Or Cards(FourthPcard).Value = 7 Or Cards(FirstPcard).Value = 7) AndAlso (Cards(SecondPcard).Value = 8 Or Cards(ThirdPcard).Value = 8 Or Cards(FourthPcard).Value = 8 Or Cards(FirstPcard).Value = 8) AndAlso (Cards(SecondPcard).Value = 9 Or Cards(ThirdPcard).Value = 9 Or Cards(FourthPcard).Value = 9 Or Cards(FirstPcard).Value = 9) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 7 Or Cards(SecondPcard).Value = 7 Or Cards(ThirdPcard).Value = 7 Or Cards(FourthPcard).Value = 7) AndAlso (Cards(SecondPcard).Value = 8 Or Cards(ThirdPcard).Value = 8 Or Cards(FourthPcard).Value = 8 Or Cards(FirstPcard).Value = 8) AndAlso (Cards(SecondPcard).Value = 9 Or Cards(ThirdPcard).Value = 9 Or Cards(FourthPcard).Value = 9 Or Cards(FirstPcard).Value = 9) AndAlso (Cards(SecondPcard).Value = 10 Or Cards(ThirdPcard).Value = 10 Or Cards(FourthPcard).Value = 10 Or Cards(FirstPcard).Value = 10) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 8 Or Cards(SecondPcard).Value = 8 Or Cards(ThirdPcard).Value = 8 Or Cards(FourthPcard).Value = 8) AndAlso (Cards(SecondPcard).Value = 9 Or Cards(ThirdPcard).Value = 9 Or Cards(FourthPcard).Value = 9 Or Cards(FirstPcard).Value = 9) AndAlso (Cards(SecondPcard).Value = 10 Or Cards(ThirdPcard).Value = 10 Or Cards(FourthPcard).Value = 10 Or Cards(FirstPcard).Value = 10) AndAlso (Cards(SecondPcard).Value = 11 Or Cards(ThirdPcard).Value = 11 Or Cards(FourthPcard).Value = 11 Or Cards(FirstPcard).Value = 11) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 9 Or Cards(SecondPcard).Value = 9 Or Cards(ThirdPcard).Value = 9 Or Cards(FourthPcard).Value = 9) AndAlso (Cards(SecondPcard).Value = 10 Or Cards(ThirdPcard).Value = 10 Or Cards(FourthPcard).Value = 10 Or Cards(FirstPcard).Value = 10) AndAlso (Cards(SecondPcard).Value = 11 Or Cards(ThirdPcard).Value = 11 Or Cards(FourthPcard).Value = 11 Or Cards(FirstPcard).Value = 11) AndAlso (Cards(SecondPcard).Value = 12 Or Cards(ThirdPcard).Value = 12 Or Cards(FourthPcard).Value = 12 Or Cards(FirstPcard).Value = 12) Then
                Return True
            ElseIf (Cards(FirstPcard).Value = 10 Or Cards(SecondPcard).Value = 10 Or Cards(ThirdPcard).Value = 10 Or Cards(FourthPcard).Value = 10) AndAlso (Cards(SecondPcard).Value = 11 Or Cards(ThirdPcard).Value = 11 Or Cards(FourthPcard).Value = 11 Or Cards(FirstPcard).Value = 11) AndAlso (Cards(SecondPcard).Value = 12 Or Cards(ThirdPcard).Value = 12 Or Cards(FourthPcard).Value = 12 Or Cards(FirstPcard).Value = 12) AndAlso (Cards(SecondPcard).Value = 13 Or Cards(ThirdPcard).Value = 13 Or Cards(FourthPcard).Value = 13 Or Cards(FirstPcard).Value = 13) Then
                Return True
            End If
        End If

        Return False
    End Function
    ''' <summary>
    ''' Checks selected cards if they are valid (make a Set Meld or not)
    ''' </summary>
    Public Function CheckValiditySet() As Boolean
        ' Uses the same selection test as CheckValidityRun, but a set needs exactly three cards.
        Dim NumSel As Integer = 0
        Dim counterSel As Int16
        For counterSel = 1 To 107
            If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 Then
                NumSel += 1
            End If
        Next
        If NumSel <> 3 Then 'Numsel should be 3 for a set.
            LblP.Text = My.Settings.Sname & " wrong number cards for Set, try again."
            DeSelectEm()
            LblP.Text = "Try again."
            Return False
        Else
            ' Picks the three selected indexes in ascending order into the shared FirstPcard to
            ' ThirdPcard fields.
            For counterSel = 1 To 107
                If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 Then
                    FirstPcard = counterSel
                    Exit For
                End If
            Next
            For counterSel = 1 To 107
                If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 AndAlso counterSel <> FirstPcard Then
                    SecondPcard = counterSel
                    Exit For
                End If
            Next
            For counterSel = 1 To 107
                If Cards(counterSel).Position = 0 AndAlso Cds(counterSel).Top = 550 AndAlso counterSel <> FirstPcard And counterSel <> SecondPcard Then
                    ThirdPcard = counterSel
                    Exit For
                End If
            Next
            'Check for matching numbers
            If FirstPcard > 0 And SecondPcard > 0 And ThirdPcard > 0 Then

                If Cards(FirstPcard).Value = Cards(SecondPcard).Value And Cards(SecondPcard).Value = Cards(ThirdPcard).Value Then
                    Return True
                Else
                    MessageBox.Show("" & My.Settings.Sname & " cards do not make set.Try again or Right click to discard.", "Cards do not make Set.", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
                    DeSelectEm()
                    Return False
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Makes a Set Meld on behalf of the human Player(s).
    ''' Fcard, Scard, Tcard are the First, Second and Third card for the Set.
    ''' </summary>
    Private Sub MakeTheMeldSetP(ByVal WhichMeld As Integer, ByVal Fcard As Integer, ByVal Scard As Integer, ByVal Tcard As Integer)
        ' The meld takes the value of the first card. Started is set before any card moves.
        Melds(WhichMeld).Value = Cards(Fcard).Value
        Melds(WhichMeld).Started = True
        GenInfoBots(0, " is making Set of Contract")
        PauseIt()
        ' Each of the three cards goes through the same steps in the same order. Its Position
        ' becomes 10 and it is flagged as in this meld and in a set. The meld count goes up before
        ' MoveToMelds, then the meld is re-sorted and RemoveCard(0, 1) runs for seat 0.
        Cards(Fcard).Position = 10
        Cards(Fcard).inSet = True
        Cards(Fcard).InMeld(WhichMeld) = True
        GenInfoBots(0, "is going to Meld " & Cards(Fcard).DisplayName)
        PauseIt()
        Melds(WhichMeld).NumCardsMelded += 1
        MoveToMelds(0, CByte(WhichMeld), Fcard)
        SortMeldsSet(WhichMeld)
        RemoveCard(0, 1)
        Cards(Scard).Position = 10
        Cards(Scard).InMeld(WhichMeld) = True
        Cards(Scard).inSet = True
        GenInfoBots(0, "is going to Meld " & Cards(Scard).DisplayName)
        PauseIt()
        Melds(WhichMeld).NumCardsMelded += 1
        MoveToMelds(0, CByte(WhichMeld), Scard)
        SortMeldsSet(WhichMeld)
        RemoveCard(0, 1)
        Cards(Tcard).Position = 10
        Cards(Tcard).InMeld(WhichMeld) = True
        Cards(Tcard).inSet = True
        GenInfoBots(0, "is going to Meld " & Cards(Tcard).DisplayName)
        PauseIt()
        Melds(WhichMeld).NumCardsMelded += 1
        MoveToMelds(0, CByte(WhichMeld), Tcard)
        SortMeldsSet(WhichMeld)
        RemoveCard(0, 1)
        ' Made is set only after all three cards have moved, so the contract checks below see the
        ' finished meld.
        Melds(WhichMeld).Made = True

        ' In rounds up to 3, the contract needs melds 7 and 8. From round 4 on, meld 9 is needed
        ' as well. Both ContractMade and JustContracted are set for seat 0.
        If My.Settings.RoundNumber <= 3 AndAlso Melds(7).Made = True And Melds(8).Made = True Then
            ContractMade(0) = True : JustContracted(0) = True

        End If
        If My.Settings.RoundNumber >= 4 AndAlso Melds(7).Made = True And Melds(8).Made = True And Melds(9).Made = True Then
            ContractMade(0) = True : JustContracted(0) = True

        End If

        ' Clearing the shared card indexes stops a later check or meld from reusing this
        ' selection. The hand is then re-sorted to close the gaps left by the melded cards.
        FirstPcard = 0
        SecondPcard = 0
        ThirdPcard = 0
        FourthPcard = 0
        SortHandPAfter()
    End Sub
End Class
