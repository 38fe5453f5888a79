'How to play, as this program plays it.
Public Class Help1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtHelp As New TextBox
    Friend WithEvents CmdClose As New Button

    ''' <summary>
    ''' Only the client size is set here. The border stays resizable, and the docking below lets the
    ''' text follow the window.
    ''' </summary>
    Public Sub New()
        Text = "Contract RummyII Help"
        ClientSize = New Size(520, 440)
        ' Multiline must be on for the text box to show the line breaks below. ReadOnly stops the
        ' player editing the help but still allows selecting and scrolling.
        TxtHelp.Multiline = True
        TxtHelp.ReadOnly = True
        TxtHelp.ScrollBars = ScrollBars.Vertical
        TxtHelp.Dock = DockStyle.Fill
        ' Lines are joined with vbCrLf, the break a Windows text box expects, and each empty
        ' string makes a blank line between sections.
        TxtHelp.Text = String.Join(vbCrLf, New String() {
            "You play against West, North and East over seven rounds, two packs and three jokers.",
            "Each round has a contract to lay down before you can go out:",
            "  1 Two Sets   2 One Run-One Set   3 Two Runs   4 Three Sets",
            "  5 One Run-Two Sets   6 Two Runs-One Set   7 Three Runs",
            "A set is three cards of one value; a run is four cards in sequence in one suit.",
            "Rounds 1 to 3 deal 10 cards to each seat, rounds 4 to 7 deal 12.",
            "",
            "Your turn: click Take Stock Card or Take Discard Card. When another player takes from",
            "the stock, you may be offered the discard: May I takes it with a stock card, Pass declines.",
            "To meld: left-click cards to raise them, then click one of your green labels (Set-P or",
            "Run-P). A wrong selection is refused and the cards drop back. Take Back undoes your melds.",
            "After your contract, click a meld label to lay off a matching card from your hand.",
            "Jokers: click a joker while melding or laying off and choose its value and suit.",
            "Discard: right-click a card in your hand. The turn then passes to West.",
            "Sort Suits / Sort Sets lay out your hand; 'De-Select cards' drops raised cards back.",
            "",
            "When a player goes out, or the stock has run out three times, the cards left in each hand",
            "count as penalty points: 2 to 9 are 5, 10 to King 10, Ace and Joker 15.",
            "After round 7 the lowest total wins. Save and Exit on the scores keeps the game for Load.",
            "Keys: F2 new game, F1 help, Ctrl+X exit."})
        CmdClose.Text = "Close"
        CmdClose.Dock = DockStyle.Bottom
        ' Add order matters. Docking is laid out from the last added control backwards, so the
        ' Close button takes the bottom strip first and the text box fills what is left. In the
        ' reverse order the text box would cover the button.
        Controls.Add(TxtHelp)
        Controls.Add(CmdClose)
    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
End Class
