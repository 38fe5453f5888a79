Module StartingNewGameDealing
    Public Sub StartNewGame()
        ' Only a running game needs confirming; with none started the reset runs at once without a
        ' prompt.
        If GameStarted = True Then
            If MessageBox.Show(My.Settings.Sname + " you are in the middle of a game, are you sure you really wish to start a new game?.", _
                               "Really start new game?", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes _
                               Then
                ' These flags are cleared only on this path; when no game is running they are left
                ' as they are.
                GameStarted = False 'restarting a new game
                HandWon = False
                LabelScoresErase()

            Else
                ' Answering No leaves every score, label and the saved round number as it was.
                Exit Sub
            End If
        Else
            LabelScoresErase()
            'proceed to new game
        End If
    End Sub
    Public Sub LabelScoresErase()

        '***************************************************************
        'This clears the hand scores
        'It erases all the stuff in the Frmscores labels
        'It erases the round number
        'We reset all scores to points zero.
        'And it resets the 4 score labels for SPWS
        'then sets the labels ready for dealing
        '****************************************************************


        Table.CmdPass.Visible = False
        Table.CmdMayI.Visible = False
        Table.CmdDiscard.Visible = False
        Table.CmdStock.Visible = False
        For Player As Integer = 0 To 3 'all four SPWSS  
            ' Clears indexes 0 through 7, eight slots per player, while the score form shows hands
            ' 1 to 7.
            For handNumber As Integer = 0 To 7 'all the hands ie 0-7 handnumber, not round number
                Points(Player, handNumber) = 0
            Next
        Next
        Table.LblPpoints.Text = My.Settings.Sname + " Points"
        Table.LblWpoints.Text = My.Settings.Wname + " Points"
        Table.LblNpoints.Text = My.Settings.Nname + " Points"
        Table.LblEpoints.Text = My.Settings.Ename + " Points"

        Table.LblToRnd.Text = " To Rnd. No: 0"
        Table.LblP.Text = " Player instructions"
        Table.LblBots.Text = " General information"

        FrmScores.LblWhoWon.Text = " who won"
        FrmScores.LblEscore1.Text = "0"
        FrmScores.LblEscore2.Text = "0"
        FrmScores.LblEscore3.Text = "0"
        FrmScores.LblEscore4.Text = "0"
        FrmScores.LblEscore5.Text = "0"
        FrmScores.LblEscore6.Text = "0"
        FrmScores.LblEscore7.Text = "0"
        FrmScores.LblPscore1.Text = "0" 'scores for player for the 7 hands.
        FrmScores.LblPscore2.Text = "0"
        FrmScores.LblPscore3.Text = "0"
        FrmScores.LblPscore4.Text = "0"
        FrmScores.LblPscore5.Text = "0"
        FrmScores.LblPscore6.Text = "0"
        FrmScores.LblPscore7.Text = "0"
        FrmScores.LblWscore1.Text = "0" 'scores for wes for the 7 hands.
        FrmScores.LblWscore2.Text = "0"
        FrmScores.LblWscore3.Text = "0"
        FrmScores.LblWscore4.Text = "0"
        FrmScores.LblWscore5.Text = "0"
        FrmScores.LblWscore6.Text = "0"
        FrmScores.LblWscore7.Text = "0"
        FrmScores.LblNscore1.Text = "0" 'scores for north for the 7 hands.
        FrmScores.LblNscore2.Text = "0" 'scores for north for the 7 hands.
        FrmScores.LblNscore3.Text = "0" 'scores for north for the 7 hands.
        FrmScores.LblNscore4.Text = "0" 'scores for north for the 7 hands.
        FrmScores.LblNscore5.Text = "0" 'scores for north for the 7 hands.
        FrmScores.LblNscore6.Text = "0" 'scores for north for the 7 hands.
        FrmScores.LblNscore7.Text = "0" 'scores for north for the 7 hands.

        FrmScores.LblPscoreTotal.Text = "0" 'scores for all
        FrmScores.LblWscoreTotal.Text = "0" 'scores for all
        FrmScores.LblNscoreTotal.Text = "0" 'scores for all
        FrmScores.LblEscoreTotal.Text = "0" 'scores for all

        ' These replace the texts set above, so the form keeps the version ending in a colon.
        Table.LblPpoints.Text = My.Settings.Sname + " Points:"
        Table.LblWpoints.Text = My.Settings.Wname + " Points:"
        Table.LblEpoints.Text = My.Settings.Ename + " Points:"
        Table.LblNpoints.Text = My.Settings.Nname + " Points:"
        ' This replaces the " To Rnd. No: 0" text set above, so no number is shown.
        Table.LblToRnd.Text = " To Rnd. No:"


        SetItUp()
        Table.BtnSortSets.Visible = False
        Table.BtnSortSuits.Visible = False

        ' The round number and the totals are zeroed and saved before the new hand is dealt, so
        ' they stay at zero if the program is closed.
        My.Settings.RoundNumber = 0 ''setting  it to zero
        My.Settings.TotalScoreP = 0 : My.Settings.TotalScoreW = 0 : My.Settings.TotalScoreN = 0 : My.Settings.TotalScoreE = 0
        my.settings.save() ''so it persist when closed
        Table.SetUpNewHand()

    End Sub
End Module
