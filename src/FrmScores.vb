''' <summary>
''' Shows the four players' names above the score table and decides what happens between rounds. The
''' Next Round button either deals the next hand through Table.SetUpNewHand or, once round 7 is
''' reached, wipes every score, the round counter and the game flags for a new game. The
''' save-and-exit button keeps the round counter so the game can resume, or clears everything if the
''' game has just ended, then quits. State is shared through My.Settings and the module-level Points
''' array and flags.
''' </summary>
Public Class FrmScores

    Private Sub NextRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextRound.Click
        HandWon = True
        ' Round 7 is the last, so reaching it here means the game has just finished.
        If My.Settings.RoundNumber = 7 Then
            Table.LblBots.Text = " Other players information"
            Table.LblP.Text = "PLayer instructions"
            NextRound.Text = "New Game"

            HandWon = False
            GameWon = False
            GameStarted = False

            Dim i As Integer
            ' Rows 0 to 3 are the four players and columns 1 to 7 the rounds; column 0 is left
            ' untouched.
            For i = 0 To 3
                Dim k As Integer
                For k = 1 To 7
                    Points(i, k) = 0
                Next k
            Next i

            My.Settings.TotalScoreP = 0
            My.Settings.TotalScoreW = 0
            My.Settings.TotalScoreN = 0
            My.Settings.TotalScoreE = 0
            My.Settings.RoundNumber = 0

            ' Saving now stops a later session from loading the finished game's totals.
            My.Settings.Save()
            Me.Hide()
            Me.Visible = False
            LabelScoresErase()
        Else
            Me.Hide()
            Me.Visible = False
            Table.LblBots.Text = "other players information"
            Table.LblP.Text = "Player instructions"
            Table.SetUpNewHand()
        End If
    End Sub

    Private Sub FrmScores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblPScoring.Text = My.Settings.Sname
        LblWscoring.Text = My.Settings.Wname
        LblNscoring.Text = My.Settings.Nname
        LblEscoring.Text = My.Settings.Ename

        Me.Visible = True
    End Sub

    Sub CmdSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveExit.Click
        Dim i As Byte
        ' For example, with RoundNumber 3 the message reports round 3 saved and resumption from
        ' round 4.
        If My.Settings.RoundNumber < 7 Then
            MessageBox.Show(My.Settings.Sname & " game has been saved to round number " & (My.Settings.RoundNumber) _
            & " and if you choose 'Load Game' next session, you will carry on from round " & (My.Settings.RoundNumber + 1), "Game Saved.", _
            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.GameSaved = True
            My.Settings.Save()
            GameStarted = False
        Else
            MessageBox.Show(My.Settings.Sname & " no game has been saved as you have just finished one and you will now exit the game.", _
              "No ongoing round to save.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            My.Settings.GameSaved = False
            ' This is the same reset as at the end of the game in NextRound_Click, with GameSaved
            ' cleared as well.
            For i = 1 To 7
                Points(0, i) = 0
                Points(1, i) = 0
                Points(2, i) = 0
                Points(3, i) = 0
            Next
            My.Settings.RoundNumber = 0
            My.Settings.TotalScoreP = 0
            My.Settings.TotalScoreW = 0
            My.Settings.TotalScoreN = 0
            My.Settings.TotalScoreE = 0
            My.Settings.Save()
        End If

        Me.Close()
        Table.Close()
        Application.Exit()
    End Sub

End Class
