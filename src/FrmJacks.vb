' A dialog lets the player choose a rank and suit for the joker card, and writes the choice into
' the shared card at JokerIndex. The radio buttons map to codes: 1 to 13 for the ranks, and 4, 7,
' 6, 5 and 11 for Diamonds, Clubs, Hearts, Spades and NoSuit. Cancel or an accepted choice clears
' every button, hides the form and sets Table.Done. The error paths return with the form still
' showing. The form is only hidden, never closed, so the same instance can be shown again.
Option Strict On
Imports System.Environment
Imports System.Timers
Imports System.Media
Public Class FrmJacks
    ''' <summary>
    ''' Cancel leaves the joker unassigned: the card gets value 14 and suit code 11, and the shared
    ''' JokerValue is reset to 0.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click

        Cards(JokerIndex).Value = 14
        Cards(JokerIndex).IntSuit = 11
        JokerValue = 0
        JokerSuit = 11
        'clear all radio buttons
        RBVAce.Checked = False
        RBV2.Checked = False
        RBV3.Checked = False
        RBV4.Checked = False
        RBV5.Checked = False
        RBV6.Checked = False
        RBV7.Checked = False
        RBV8.Checked = False
        RBV9.Checked = False
        RBV10.Checked = False
        RBVJack.Checked = False
        RBVQueen.Checked = False
        RBVKing.Checked = False
        RBDiamonds.Checked = False
        RBClubs.Checked = False
        RBHearts.Checked = False
        RBSpades.Checked = False
        RBNoSuit.Checked = False
        Me.Hide()
        Table.Done = True
    End Sub
    Private Sub CmdJoker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdJoker.Click
        ' These defaults decide the checks below. If no rank button is checked, JokerValue stays
        ' 0; if no suit button is checked, JokerSuit stays 11.
        JokerValue = 0
        JokerSuit = 11
        ' Each If overwrites the one before, so if several were checked, the last match wins. For
        ' example, Queen plus Hearts gives JokerValue 12 and JokerSuit 6.
        If RBVAce.Checked Then JokerValue = 1
        If RBV2.Checked Then JokerValue = 2
        If RBV3.Checked Then JokerValue = 3
        If RBV4.Checked Then JokerValue = 4
        If RBV5.Checked Then JokerValue = 5
        If RBV6.Checked Then JokerValue = 6
        If RBV7.Checked Then JokerValue = 7
        If RBV8.Checked Then JokerValue = 8
        If RBV9.Checked Then JokerValue = 9
        If RBV10.Checked Then JokerValue = 10
        If RBVJack.Checked Then JokerValue = 11
        If RBVQueen.Checked Then JokerValue = 12
        If RBVKing.Checked Then JokerValue = 13
        If RBDiamonds.Checked Then JokerSuit = 4
        If RBNoSuit.Checked Then JokerSuit = 11
        If RBClubs.Checked Then JokerSuit = 7
        If RBHearts.Checked Then JokerSuit = 6
        If RBSpades.Checked Then JokerSuit = 5
        'put THE JOKER card away
        Cards(JokerIndex).Value = JokerValue
        Cards(JokerIndex).IntSuit = JokerSuit

        ' Moves the joker's card image to a fixed vertical position of 550.
        Cds(JokerIndex).Top = 550
        'need to put Joker back to the deck
        If JokerValue = 0 Then
            MessageBox.Show(My.Settings.Sname & " you must give the Joker a value " & " - please try again", _
            "Please click value and suit.", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            JokerValue = 0
            JokerSuit = 11
            Me.RBV2.Checked = False
            Me.RBV3.Checked = False
            Me.RBV4.Checked = False
            Me.RBV5.Checked = False
            Me.RBV6.Checked = False
            Me.RBV7.Checked = False
            Me.RBV8.Checked = False
            Me.RBV9.Checked = False
            Me.RBV10.Checked = False
            Me.RBVJack.Checked = False
            Me.RBVQueen.Checked = False
            Me.RBVKing.Checked = False
            Me.RBDiamonds.Checked = False
            Me.RBClubs.Checked = False
            Me.RBHearts.Checked = False
            Me.RBSpades.Checked = False
            Me.RBNoSuit.Checked = False
            Exit Sub
        End If
        ' The suit is checked on the buttons rather than on JokerSuit, because a missing suit and
        ' NoSuit both give code 11. Only the buttons tell them apart.
        If Not RBClubs.Checked And Not RBDiamonds.Checked And Not RBHearts.Checked _
        And Not RBSpades.Checked And Not RBNoSuit.Checked Then
            MessageBox.Show(My.Settings.Sname & " you must click both value and suit including NoSuit if Joker for a Set" & " - please try again", _
            "Please click value and suit.", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            ' This exit resets the shared JokerValue to 14, while the missing-rank exit resets it
            ' to 0.
            JokerValue = 14
            JokerSuit = 11
            RBVAce.Checked = False
            RBV2.Checked = False
            RBV3.Checked = False
            RBV4.Checked = False
            RBV5.Checked = False
            RBV6.Checked = False
            RBV7.Checked = False
            RBV8.Checked = False
            RBV9.Checked = False
            RBV10.Checked = False
            RBVJack.Checked = False
            RBVQueen.Checked = False
            RBVKing.Checked = False
            RBDiamonds.Checked = False
            RBClubs.Checked = False
            RBHearts.Checked = False
            RBSpades.Checked = False
            RBNoSuit.Checked = False
            Exit Sub
        End If

        ' On success the buttons are cleared so the next time the dialog is shown it opens blank.
        RBVAce.Checked = False
        RBV2.Checked = False
        RBV3.Checked = False
        RBV4.Checked = False
        RBV5.Checked = False
        RBV6.Checked = False
        RBV7.Checked = False
        RBV8.Checked = False
        RBV9.Checked = False
        RBV10.Checked = False
        RBVJack.Checked = False
        RBVQueen.Checked = False
        RBVKing.Checked = False
        RBDiamonds.Checked = False
        RBClubs.Checked = False
        RBHearts.Checked = False
        RBSpades.Checked = False
        RBNoSuit.Checked = False
        Me.Hide()
        Table.Done = True
    End Sub
    Private Sub FrmJacks_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling every close request keeps the form alive. Leaving happens only through the
        ' two buttons, which hide the form.
        e.Cancel = True
    End Sub

End Class
