'One test a job of shared/JOBS.md, then the rules those jobs rest on, run through the game's own
'menus, buttons and clicks on the one default Table; the bots' rules run through the table's own
'routines on hands that a test deals.
Public Module JobTests

    ''' <summary>
    ''' Tests run in this order on one table, each starting from the state the last one left.
    ''' NewGame deals the hand that later tests meld from, MeldContract's sets are what LayOff lays
    ''' off onto, and LayOff's going out opens the score sheet that EndOfHand reads.
    ''' </summary>
    Sub RunMain()
        Run("1 Start: Register first, unregistered title, names on the seats", AddressOf Start)
        Run("10 Load is refused with nothing saved", AddressOf LoadNothingSaved)
        Run("13 Names and speed are saved and shown at once", AddressOf NamesAndSpeed)
        ' Puts Speed back from the 100 that Fast stored, so the tests after this one run with
        ' Speed 1.
        Settings.Speed = 1
        Run("14 About shows name, version and copyright", AddressOf About)
        Run("15 F1 shows Help: the contracts and the controls", AddressOf HelpShows)
        Run("12 Statistics show games won and percentages; Reset zeroes them", AddressOf Statistics)
        Run("2 New game deals round 1 and play starts", AddressOf NewGame)
        Run("2 New game mid-game asks first; No keeps the game", AddressOf NewGameDeclined)
        Run("4 May I takes the discard and a stock card; Pass declines", AddressOf MayIAndPass)
        Run("4 Take Stock Card puts one stock card in the hand", AddressOf TakeStockCard)
        Run("6 Jokers: a choice or Cancel ends the wait; a value alone is refused", AddressOf Jokers)
        Run("5 Sets: a wrong count is refused, three of a value meld, Take Back undoes", AddressOf MeldSet)
        Run("5 Set of unlike values is refused", AddressOf SetOfUnlikeValues)
        Run("5 Runs: four in a suit, ace low or high; mixed suits refused", AddressOf RunValidity)
        Run("8 Sort Suits, Sort Sets and De-Select cards", AddressOf SortAndDeselect)
        Run("5 Two sets make the contract; no lay-off in the same turn", AddressOf MeldContract)
        Run("7 and 3 Right-click discards; West, North and East play and pass the turn", AddressOf DiscardAndBots)
        Run("4 Take Discard Card takes the top discard", AddressOf TakeDiscardCard)
        Run("5 After the contract a meld label lays off; the last card laid off goes out", AddressOf LayOff)
        Run("9 End of hand: scores, totals, Next Round deals round 2", AddressOf EndOfHand)
        Run("5 Round 2: four in a suit lay the run, its low and high ends kept", AddressOf MeldRun)
        Run("3 Bots lay contracts with jokers and ace-high runs; a pair is no set", AddressOf BotContracts)
        Run("3 Bots discard, keep run cards, swap jokers, want a discard and play on by the rules", AddressOf BotDiscards)
        Run("5 A joker taken back from a run swaps with one of two like cards", AddressOf JokerSwapP)
        Run("2 New game mid-game: Yes clears the totals and deals round 1", AddressOf NewGameMidGame)
        Run("9 After round 7 the lowest total wins a game", AddressOf EndOfGame)
        Run("10 Save and Exit keeps the totals and the round", AddressOf SaveAndExit)
    End Sub

    ''' <summary>
    ''' Runs after a restart and rests on what RunMain saved: the name Ann from NamesAndSpeed, and
    ''' the game that SaveAndExit stored at round 1.
    ''' </summary>
    Sub RunReload()
        Run("13 Names are kept after a restart", Sub() Check(T().LblPname.Text = "Ann" AndAlso Settings.Sname = "Ann", "name lost: " & T().LblPname.Text))
        Run("10 Load resumes at the next round with the saved totals", AddressOf LoadResumes)
        Run("10 Load is refused mid-game", AddressOf LoadMidGame)
        Run("11 Exit asks while a game runs; No leaves it running", AddressOf ExitDeclined)
        ' Yes is queued before the click that asks the question; if the click returns with the
        ' program still running, the next line reports the failure.
        Answers.Enqueue(DialogResult.Yes)
        T().ExitToolStripMenuItem.PerformClick()
        Console.WriteLine("FAIL: Exit with Yes left the program running")
    End Sub

    Sub Start()
        Check(RegisterShown, "the Register dialog was not shown")
        ' Single() throws unless exactly one Table form is open, so a second table fails here as
        ' well.
        Check(Application.OpenForms.OfType(Of Contract_RummyII.Table).Single() Is T(), "the table on screen is not the default Table")
        Check(T().Text = "Contract RummyII Unregistered copy.", "title: " & T().Text)
        Check(Not Settings.Registered, "the copy became registered")
        Check(T().LblWname.Text = "West" AndAlso T().LblNname.Text = "North" AndAlso T().LblEname.Text = "East" AndAlso T().LblPname.Text = "Player", "seat names")
    End Sub

    Sub LoadNothingSaved()
        T().LoadToolStripMenuItem.PerformClick()
        Check(Captions.Last() = "No game saved", "no refusal")
        Check(Not GameStarted, "a game started")
    End Sub

    Sub NamesAndSpeed()
        Typed.Enqueue("Ann")
        T().EnterYourNamePleaseToolStripMenuItem.PerformClick()
        Check(T().LblPname.Text = "Ann", "label: " & T().LblPname.Text)
        T().FastToolStripMenuItem.PerformClick()
        ' Reload drops the in-memory values and rereads the stored ones, so the check proves that
        ' the menu clicks saved the name and the speed.
        Settings.Reload()
        Check(Settings.Sname = "Ann" AndAlso Settings.Speed = 100, "not saved: " & Settings.Sname & " " & Settings.Speed)
    End Sub

    Sub About()
        T().AboutToolStripMenuItem.PerformClick()
        Dim Box = Contract_RummyII.My.MyProject.Forms.AboutBox1
        Check(Box.Visible, "About not shown")
        Dim Info = Contract_RummyII.My.MyProject.Application.Info
        ' Each of the four strings must be non-empty and must appear in the label; p <> "" keeps a
        ' blank field from passing the Contains test.
        Check({Info.ProductName, "Version " & Info.Version.ToString(), Info.Copyright, Info.Description}.All(Function(p) p <> "" AndAlso Box.LblAbout.Text.Contains(p)), Box.LblAbout.Text)
        Box.OKButton.PerformClick()
    End Sub

    Sub HelpShows()
        ' F1 goes through Form's protected ProcessCmdKey, called by reflection with an empty
        ' Message in place of a real key press.
        GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(T(), {New Message(), Keys.F1})
        Dim Help = Contract_RummyII.My.MyProject.Forms.Help1
        Check(Help.Visible, "Help not shown")
        For Each Part In {"Two Sets", "One Run-One Set", "Three Runs", "May I", "right-click", "Take Back", "De-Select"}
            Check(Help.TxtHelp.Text.Contains(Part), "Help lacks " & Part)
        Next
        Help.CmdClose.PerformClick()
        Check(Not Help.Visible, "Help not closed")
    End Sub

    Sub Statistics()
        ' Worked counts: 1 + 3 + 0 + 0 = 4 games played, so the player's 1 of 4 shows 25% and
        ' West's 3 of 4 shows 75%.
        Settings.NGWP = 1 : Settings.NGWW = 3 : Settings.NGWN = 0 : Settings.NGWE = 0
        T().ViewGamesWonStatisticsToolStripMenuItem.PerformClick()
        Check(T().FramStats.Visible AndAlso T().LblNumPlayed.Text = "4" AndAlso T().LblNumWonW.Text = "3", "counts")
        Check(T().LblPercentP.Text = "25%" AndAlso T().LblPercentW.Text = "75%", "percent " & T().LblPercentP.Text)
        ' No is answered first and must leave West's 3; the Yes after it must zero the counts and
        ' hide the frame.
        Answers.Enqueue(DialogResult.No)
        T().CmdReset.PerformClick()
        Check(Settings.NGWW = 3, "No reset the statistics")
        Answers.Enqueue(DialogResult.Yes)
        T().CmdReset.PerformClick()
        Check(Settings.NGWP = 0 AndAlso Settings.NGWW = 0 AndAlso T().LblNumWonW.Text = "0" AndAlso Not T().FramStats.Visible, "not reset")
    End Sub

    Sub NewGame()
        T().NewToolStripMenuItem.PerformClick()
        Check(Settings.RoundNumber = 1 AndAlso GameStarted, "round " & Settings.RoundNumber)
        ' Round 1's contract is two sets, so meld labels 7 and 8 show and label 9 stays hidden.
        Check(T().TSRndDetails.Text = "Contract: Two Sets." AndAlso MeldLabel(7).Text = "Set-P" AndAlso MeldLabel(8).Visible AndAlso Not MeldLabel(9).Visible, "labels")
        Check(CType(Field("Turn"), Boolean())(0) AndAlso T().CmdStock.Visible, "not the player's turn")
        Check(Hand().Count = 10, "player holds " & Hand().Count)
        ' Each seat's stored count must agree with the cards found at that seat.
        Dim NCH = CType(Field("NCH"), Integer())
        For Seat As Integer = 0 To 3
            Check(NCH(Seat) = Hand(Seat).Count, "count of seat " & Seat)
        Next
        ' After the deal, every card, jokers included, must sit at a seat, in the stock, on the
        ' discard pile or on a meld.
        Check(Enumerable.Range(1, 107).All(Function(i) {0, 1, 2, 3, 8, 9, 10}.Contains(Cards(i).Position)), "a card is nowhere")
        ' Grouping the 104 pack cards by name must give each name exactly twice, once per pack.
        Check(Enumerable.Range(1, 104).GroupBy(Function(i) Cards(i).DisplayName).All(Function(g) g.Count() = 2), "not two packs")
        Check(CInt(Field("NCD")) >= 1 AndAlso FrmScores.LblPscore1.Text = "0", "no discard turned up")
    End Sub

    Sub NewGameDeclined()
        Dim Before = Hand()
        Answers.Enqueue(DialogResult.No)
        T().NewToolStripMenuItem.PerformClick()
        Check(Captions.Last() = "Really start new game?", "no question")
        ' SequenceEqual compares card numbers in order, so even a reordered hand counts as a
        ' change.
        Check(Hand().SequenceEqual(Before) AndAlso GameStarted, "the game changed")
    End Sub

    Sub TakeStockCard()
        Dim Before = Hand()
        TakeStock()
        ' Except leaves only the card not held before; the count check also catches a card lost
        ' while another was added.
        Dim Added = Hand().Except(Before).ToList()
        Check(Added.Count = 1 AndAlso Hand().Count = Before.Count + 1, "hand " & Hand().Count)
        Check(T().TSCardsHand.Text = "Cards Hand: " & Hand().Count, T().TSCardsHand.Text)
        Check(T().TSPointsHand.Text = "Points Hand: " & Hand().Sum(Function(i) Cards(i).Points), T().TSPointsHand.Text)
    End Sub

    Sub MeldSet()
        Dim Three = Find(3, Function(i) Cards(i).Value = 5)
        Arrange(Three)
        Dim Held = Hand().Count
        ' Two selected cards are no set: the meld stays unmade and the first card drops back to
        ' 560, the unraised height that SortAndDeselect checks.
        Click(Cds(Three(0))) : Click(Cds(Three(1)))
        Click(MeldLabel(8))
        Check(Not Melds(8).Made AndAlso Cds(Three(0)).Top = 560, "two cards made a set")
        ' The refusal left both cards unraised, so all three are clicked afresh.
        For Each c In Three : Click(Cds(c)) : Next
        Click(MeldLabel(7))
        Check(Melds(7).Made AndAlso Three.All(Function(c) Cards(c).Position = 10) AndAlso Hand().Count = Held - 3, "no set melded")
        ' Take Back must return all three cards to seat 0 and restore the hand count.
        T().CmdTakeBack.PerformClick()
        Check(Not Melds(7).Made AndAlso Three.All(Function(c) Cards(c).Position = 0) AndAlso Hand().Count = Held, "not taken back")
    End Sub

    Sub SetOfUnlikeValues()
        ' A 2, a 3 and a 4, of any suits: values that cannot make a set.
        Dim Unlike = {Find(1, Function(i) Cards(i).Value = 2)(0), Find(1, Function(i) Cards(i).Value = 3)(0), Find(1, Function(i) Cards(i).Value = 4)(0)}
        Arrange(Unlike)
        For Each c In Unlike : Click(Cds(c)) : Next
        Click(MeldLabel(7))
        Check(Captions.Last() = "Cards do not make Set." AndAlso Not Melds(7).Made AndAlso Cds(Unlike(0)).Top = 560, "unlike set accepted")
    End Sub

    Sub RunValidity()
        ' Arranges and selects the cards, asks CheckValidityRun directly, then clicks the status
        ' label, which de-selects as SortAndDeselect shows, so each case starts with nothing
        ' raised.
        Dim Run As Func(Of Integer(), Boolean) = Function(Four)
                                                     Arrange(Four)
                                                     For Each c In Four : Click(Cds(c)) : Next
                                                     Dim Valid = T().CheckValidityRun()
                                                     T().ToolStripStatusLabel1.PerformClick()
                                                     Return Valid
                                                 End Function
        ' FirstOrDefault gives 0 when no free card of that suit and value exists, and the suit
        ' search below treats 0 as missing.
        Dim Card = Function(s As Integer, v As Integer) Enumerable.Range(1, 104).FirstOrDefault(Function(i) Cards(i).IntSuit = s AndAlso Cards(i).Value = v AndAlso Free(i))
        ' Takes the first suit with A to 7 and J, Q, K all free, so every run below can draw its
        ' cards; First throws if no suit has them all.
        Dim Suit = Enumerable.Range(4, 4).First(Function(s) {1, 2, 3, 4, 5, 6, 7, 11, 12, 13}.All(Function(v) Card(s, v) > 0))
        Dim InSuit = Function(v As Integer) Card(Suit, v)
        Check(Run({InSuit(1), InSuit(2), InSuit(3), InSuit(4)}), "A-2-3-4 refused")
        Dim Ace = InSuit(1)
        ' J-Q-K-A must pass with the ace turned high, to Value 15.
        Check(Run({InSuit(11), InSuit(12), InSuit(13), Ace}) AndAlso Cards(Ace).Value = 15, "J-Q-K-A refused or ace not high")
        ' Puts the ace back to 1 so that later tests meet an ordinary ace.
        Cards(Ace).Value = 1
        ' An 8 of another suit: 5-6-7-8 would be a run apart from the suit, so only the mixed suit
        ' can cause the refusal.
        Dim Other = Find(1, Function(i) Cards(i).IntSuit <> Suit AndAlso Cards(i).Value = 8)(0)
        Check(Not Run({InSuit(5), InSuit(6), InSuit(7), Other}), "mixed suits accepted")
        ' Three cards in a suit are one short of the four that a run needs.
        Check(Not Run({InSuit(5), InSuit(6), InSuit(7)}), "three cards made a run")
    End Sub

    Sub Jokers()
        Dim Joker = Enumerable.Range(105, 3).First(Function(i) Free(i))
        Arrange(Joker)
        Dim Jacks = Contract_RummyII.My.MyProject.Forms.FrmJacks
        ' The choice is queued before the click that opens the joker form; IntSuit 6 is Hearts, so
        ' the joker must become the 7 of hearts.
        JokerChoices.Enqueue(Sub()
                                 Jacks.RBV7.Checked = True : Jacks.RBHearts.Checked = True
                                 Jacks.CmdJoker.PerformClick()
                             End Sub)
        Click(Cds(Joker))
        Check(Cards(Joker).Value = 7 AndAlso Cards(Joker).IntSuit = 6 AndAlso Not Jacks.Visible, "joker is " & Cards(Joker).Value & "/" & Cards(Joker).IntSuit)
        ' De-selects the joker before the next case.
        T().ToolStripStatusLabel1.PerformClick()
        Dim StillOpen As Boolean
        ' A value with no suit must keep the form open with a prompt. The Cancel queued next
        ' closes the form and must leave the joker unassigned, at 14 and 11.
        JokerChoices.Enqueue(Sub()
                                 Jacks.RBV7.Checked = True
                                 Jacks.CmdJoker.PerformClick()
                                 StillOpen = Jacks.Visible
                             End Sub)
        JokerChoices.Enqueue(Sub() Jacks.CmdCancel.PerformClick())
        Click(Cds(Joker))
        Check(StillOpen AndAlso Captions.Last() = "Please click value and suit.", "a value without a suit was taken")
        Check(Cards(Joker).Value = 14 AndAlso Cards(Joker).IntSuit = 11 AndAlso Not Jacks.Visible, "Cancel left " & Cards(Joker).Value)
        T().ToolStripStatusLabel1.PerformClick()
    End Sub

    Sub SortAndDeselect()
        T().BtnSortSuits.PerformClick()
        ' After Sort Suits, reading the hand by screen position from left to right must give the
        ' same order that Hand() lists.
        Dim ByPlace = Hand().OrderBy(Function(i) Cds(i).Left).ToList()
        Check(ByPlace.SequenceEqual(Hand()), "Sort Suits order")
        T().BtnSortSets.PerformClick()
        ByPlace = Hand().OrderBy(Function(i) Cds(i).Left).ToList()
        ' After Sort Sets, values must rise or stay level from left to right.
        Check(ByPlace.Select(Function(i) Cards(i).Value).SequenceEqual(ByPlace.Select(Function(i) Cards(i).Value).OrderBy(Function(v) v)), "Sort Sets order")
        Click(Cds(ByPlace(0)))
        ' A clicked card rises from 560 to 550, and the status label click lowers it again.
        Check(Cds(ByPlace(0)).Top = 550, "not raised")
        T().ToolStripStatusLabel1.PerformClick()
        Check(Cds(ByPlace(0)).Top = 560, "not de-selected")
    End Sub

    Sub DiscardAndBots()
        Dim Said As New List(Of String)
        ' Records every text that LblBots shows while the bots play, so the order of their turns
        ' can be checked afterwards.
        Dim Note As EventHandler = Sub(s, e) Said.Add(T().LblBots.Text)
        AddHandler T().LblBots.TextChanged, Note
        Dim Held = Hand().Count
        ' Chooses a pack card, not a joker, whose value differs from meld 7's, so that the fourth
        ' card of that value stays for LayOff.
        Dim Gone = Hand().First(Function(i) i <= 104 AndAlso Cards(i).Value <> Melds(7).Value)
        Click(Cds(Gone), MouseButtons.Right)
        RemoveHandler T().LblBots.TextChanged, Note
        Check(Cards(Gone).Position <> 0 AndAlso Hand().Count = Held - 1, "card not discarded")
        Dim West = Said.FindIndex(Function(m) m.StartsWith("West will now take"))
        ' The first word of each discard message is the seat's name; West, North and East must
        ' discard in that order.
        Dim Discards = Said.Where(Function(m) m.Contains("is now Discarding")).Select(Function(m) m.Split(" "c)(0)).ToList()
        Check(West >= 0 AndAlso Said.FindIndex(Function(m) m.Contains("is now Discarding")) > West, "West did not play next: " & String.Join(" | ", Said))
        Check(Discards.SequenceEqual({"West", "North", "East"}), "discards: " & String.Join(",", Discards))
        ' Play must come round to the player again, with the stock button showing.
        Check(CType(Field("Turn"), Boolean())(0) AndAlso T().CmdStock.Visible, "the turn did not come back")
    End Sub

    Sub TakeDiscardCard()
        Dim DCard = CType(Field("DCard"), Integer())
        ' The top discard is read before the click, because taking it changes the pile.
        Dim Top = DCard(CInt(Field("NCD")))
        Dim Held = Hand().Count
        T().CmdDiscard.PerformClick()
        Check(Cards(Top).Position = 0 AndAlso Hand().Count = Held + 1, "discard not taken")
    End Sub

    Sub MayIAndPass()
        Dim Before = Hand()
        Dim DCard = CType(Field("DCard"), Integer())
        ' Top is read before either offer, because taking it changes the pile.
        Dim Top = DCard(CInt(Field("NCD")))
        Dim Passed = Passes
        ' This first offer must be passed: Passes rises by one, the hand is unchanged and the Pass
        ' button is gone.
        CallTable("MayIRoutineP")
        Check(Passes = Passed + 1 AndAlso Hand().SequenceEqual(Before) AndAlso Not T().CmdPass.Visible, "Pass took a card")
        SayMayI = True
        CallTable("MayIRoutineP")
        Check(MayIGain = 2 AndAlso Cards(Top).Position = 0 AndAlso Hand().Count = Before.Count + 2, "May I gave " & MayIGain)
        CallTable("PlayP") 'the offer came in the player's turn here; the turn goes on as it would
    End Sub

    Sub MeldContract()
        Dim Count = Function(v As Integer) Enumerable.Range(1, 104).Count(Function(i) Free(i) AndAlso Cards(i).Value = v)
        ' Values run 2 to 13, leaving out aces. A needs four free cards, three for the set and one
        ' held back to lay off later, while B needs three.
        Dim A = Enumerable.Range(2, 12).First(Function(v) Count(v) >= 4)
        Dim B = Enumerable.Range(2, 12).First(Function(v) v <> A AndAlso Count(v) >= 3)
        Dim SetA = Find(4, Function(i) Cards(i).Value = A), SetB = Find(3, Function(i) Cards(i).Value = B)
        Arrange(SetA.Concat(SetB).ToArray())
        For Each c In SetA.Take(3) : Click(Cds(c)) : Next
        Click(MeldLabel(7))
        For Each c In SetB : Click(Cds(c)) : Next
        Click(MeldLabel(8))
        Check(Melds(7).Made AndAlso Melds(8).Made AndAlso CType(Field("ContractMade"), Boolean())(0), "no contract")
        ' A second click on label 7 in the turn the contract was made is refused: the set stays at
        ' three and SetA's fourth card stays in hand.
        Click(MeldLabel(7))
        Check(Captions.Last() = "Cannot Lay Off this turn." AndAlso Melds(7).NumCardsMelded = 3 AndAlso Cards(SetA(3)).Position = 0, "laid off in the contract's turn")
    End Sub

    Sub LayOff()
        Dim Held = Hand().Count, Melded = Melds(7).NumCardsMelded
        ' Now in a later turn, this click lays SetA's fourth card onto meld 7, which grows by one
        ' as the hand shrinks by one.
        Click(MeldLabel(7))
        Check(Melds(7).NumCardsMelded = Melded + 1 AndAlso Hand().Count = Held - 1, "no lay-off")
        ' Uses meld 7 if a free card of its value is still out, otherwise meld 8, so that Find can
        ' draw a card of the chosen meld's value.
        Dim M = If(Enumerable.Range(1, 104).Any(Function(i) Free(i) AndAlso Cards(i).Value = Melds(7).Value), 7, 8)
        Dim Last = Find(1, Function(i) Cards(i).Value = Melds(M).Value)(0)
        Arrange(Last)
        ' Every other hand card goes to the stock and the stored count drops to 1, so laying off
        ' Last empties the hand and must end it.
        For Each c In Hand().Where(Function(i) i <> Last) : Cards(c).Position = 8 : Next
        CType(Field("NCH"), Integer())(0) = 1
        Click(MeldLabel(M))
        Check(Hand().Count = 0 AndAlso HandWon AndAlso FrmScores.Visible, "going out did not end the hand")
    End Sub

    Sub EndOfHand()
        ' The player went out, so scores 0 for round 1, and the button offers round 2.
        Check(FrmScores.NextRound.Text = "Round 2" AndAlso FrmScores.LblPscore1.Text = "0", "no score sheet")
        ' West's round score is the points of the cards West still holds; the label, Points(1, 1)
        ' and West's total must all show it.
        Dim West = Hand(1).Sum(Function(i) Cards(i).Points)
        Check(FrmScores.LblWscore1.Text = CStr(West) AndAlso Points(1, 1) = West, "round column")
        Check(Settings.TotalScoreW = West AndAlso FrmScores.LblWscoreTotal.Text = CStr(West) AndAlso Settings.TotalScoreP = 0, "totals")
        ' The seat dealing round 1 is the one with the single True Deals flag.
        Dim Dealer = Array.IndexOf(CType(Field("Deals"), Boolean()), True)
        Dim Said As New List(Of String)
        Dim Note As EventHandler = Sub(o, e) Said.Add(CType(o, Label).Text)
        AddHandler T().LblGenInfo.TextChanged, Note : AddHandler T().LblBots.TextChanged, Note
        FrmScores.NextRound.PerformClick()
        RemoveHandler T().LblGenInfo.TextChanged, Note : RemoveHandler T().LblBots.TextChanged, Note
        ' Takes the fourth word from the end of the first "will play first" message, which is the
        ' name before those words: "North will play first." gives North.
        Dim First = Said.First(Function(m) m.Contains(" will play first")).TrimEnd("."c).Split(" "c).Reverse().Skip(3).First()
        Dim Played = Said.FirstOrDefault(Function(m) m.Contains("will now take Discard or Stock card"))
        ' If the player plays first, no bot takes a card during the deal, so no take message may
        ' appear; otherwise the first take message must come from that seat.
        Check(If(First = "Ann", Played Is Nothing, Played IsNot Nothing AndAlso Played.StartsWith(First)), "the dealer's next, " & First & ", did not play first")
        Dim Deals = CType(Field("Deals"), Boolean())
        ' There must be exactly one dealer, and it must be the next seat round the table: after
        ' seat 3 comes (3 + 1) Mod 4 = 0.
        Check(Deals.Count(Function(d) d) = 1 AndAlso Deals((Dealer + 1) Mod 4), "the deal did not move on from seat " & Dealer)
        Check(Settings.RoundNumber = 2 AndAlso T().TSRndDetails.Text = "Contract: One Run-One Set." AndAlso MeldLabel(7).Text = "Run-P", "round 2 not dealt")
        Check(Settings.TotalScoreW = West AndAlso Not FrmScores.Visible, "totals not carried")
    End Sub

    Sub MeldRun()
        ' Draws first, as a turn begins, before laying the run.
        TakeStock()
        Dim Suit = Enumerable.Range(4, 4).First(Function(st) Enumerable.Range(5, 4).All(Function(v) Enumerable.Range(1, 104).Any(Function(i) Free(i) AndAlso Cards(i).IntSuit = st AndAlso Cards(i).Value = v)))
        Dim Four = Enumerable.Range(5, 4).Select(Function(v) Find(1, Function(i) Cards(i).IntSuit = Suit AndAlso Cards(i).Value = v)(0)).ToArray()
        Arrange(Four)
        Dim Held = Hand().Count
        ' The cards are clicked high to low, 8 down to 5, yet TCValue must still hold the low end
        ' 5 and BCValue the high end 8.
        For Each c In Four.Reverse() : Click(Cds(c)) : Next
        Click(MeldLabel(7))
        Check(Melds(7).Made AndAlso Melds(7).TCValue = 5 AndAlso Melds(7).BCValue = 8 AndAlso Melds(7).IntSuit = Suit, "no run melded")
        Check(Four.All(Function(c) Cards(c).Position = 10) AndAlso Hand().Count = Held - 4, "cards not on the meld")
    End Sub

    Sub BotContracts()
        ' Seat 1 is West. The routine's name is built from the round, such as MakeContract2Bots,
        ' and the card names are returned for the failure message.
        Dim Deal = Function(Round As Integer, Held As Integer()) As String
                       Bench(Round)
                       Give(1, Held)
                       CallTable("MakeContract" & Round & "Bots", 1)
                       Return String.Join(",", Held.Select(Function(c) Cards(c).DisplayName))
                   End Function
        ' Melds from 1 upward must be made with the given sizes, and West must be left one card,
        ' both counted and held. Round 2's eight cards, for example, go 4 + 3 and leave 1.
        Dim Laid = Function(Sizes As Integer()) Enumerable.Range(0, Sizes.Length).All(Function(i) Melds(i + 1).Made AndAlso Melds(i + 1).NumCardsMelded = Sizes(i)) AndAlso Hand(1).Count = 1 AndAlso CType(Field("NCH"), Integer())(1) = 1
        'Round 2: an ace-high run; J-Q-K with a joker below; a gap filled low or high by one joker
        'while a second joker makes up a pair.
        For Each Held In {New Integer() {CardOf(1, 4), CardOf(11, 4), CardOf(12, 4), CardOf(13, 4), CardOf(5, 5), CardOf(5, 6), CardOf(5, 7), CardOf(2, 7)},
                          New Integer() {CardOf(11, 6), CardOf(12, 6), CardOf(13, 6), 105, CardOf(5, 5), CardOf(5, 6), CardOf(5, 7), CardOf(2, 7)},
                          New Integer() {CardOf(3, 4), CardOf(5, 4), CardOf(6, 4), CardOf(9, 5), CardOf(9, 7), 105, 106, CardOf(13, 6)},
                          New Integer() {CardOf(5, 4), CardOf(6, 4), CardOf(8, 4), CardOf(10, 5), CardOf(10, 7), 105, 106, CardOf(13, 6)}}
            Dim Named = Deal(2, Held)
            Check(Laid({4, 3}), "no contract from " & Named)
        Next
        'Round 5 with three jokers: a gap run and two pairs, each pair made up by a joker.
        Dim Five = Deal(5, {CardOf(3, 4), CardOf(5, 4), CardOf(6, 4), CardOf(9, 5), CardOf(9, 7), CardOf(13, 5), CardOf(13, 7), 105, 106, 107, CardOf(2, 6)})
        Check(Laid({4, 3, 3}), "no contract from " & Five)
        'Round 6 with exactly two jokers: a natural run, three in a suit and a pair; with one
        'joker: a natural run, J-Q-K with the joker below as the second run, and a set.
        Dim Six = Deal(6, {CardOf(5, 5), CardOf(6, 5), CardOf(7, 5), CardOf(8, 5), CardOf(9, 6), CardOf(10, 6), CardOf(11, 6), CardOf(12, 4), CardOf(12, 7), 105, 106, CardOf(2, 7)})
        ' Twelve cards go 4 + 4 + 3, leaving 1.
        Check(Laid({4, 4, 3}), "no contract from " & Six)
        Six = Deal(6, {CardOf(5, 5), CardOf(6, 5), CardOf(7, 5), CardOf(8, 5), CardOf(11, 6), CardOf(12, 6), CardOf(13, 6), 105, CardOf(9, 4), CardOf(9, 7), CardOf(9, 5), CardOf(2, 7)})
        Check(Laid({4, 4, 3}), "no contract from " & Six)
        'A pair beside the runs is no set.
        For Each Round In {2, 6}
            Bench(Round)
            Give(1, CardOf(5, 6), CardOf(6, 6), CardOf(7, 6), CardOf(8, 6), CardOf(10, 5), CardOf(11, 5), CardOf(12, 5), CardOf(13, 5), CardOf(9, 4), CardOf(9, 7))
            ' Both run checks run before the set check. The 5 to 8 of hearts and the 10 to K of
            ' spades are runs, which leaves the two 9s, a pair that must not pass as a set.
            CallTable("CheckRunOne", 1) : CallTable("CheckRunTwo", 1)
            Check(Not CBool(CallTable("FinalCheckSets", 9, 1)), "a pair passed as a set in round " & Round)
        Next
    End Sub

    Sub BotDiscards()
        'The fail-safe passes over a 9 kept for good and discards the next free card.
        Bench(1)
        ' With the 9 of spades kept for good, the 5 of clubs must go to the discard pile, leaving
        ' West two cards.
        Give(1, CardOf(9, 5), CardOf(5, 7), CardOf(3, 6))
        Cards(CardOf(9, 5)).NoDiscardPerm = True
        CallTable("FailSafeDiscard", 1)
        Check(Hand(1).Count = 2 AndAlso Cards(CardOf(9, 5)).Position = 1 AndAlso Cards(CardOf(5, 7)).Position = 9, "fail-safe: " & Hand(1).Count & " cards")
        'Round 3, six diamonds: the last one, in a run and kept for good, stays.
        Bench(3)
        ' The 2 to Q of diamonds in steps of two; the Q is both in a run and kept for good, so the
        ' 10 must be discarded instead.
        Give(1, CardOf(2, 4), CardOf(4, 4), CardOf(6, 4), CardOf(8, 4), CardOf(10, 4), CardOf(12, 4), CardOf(3, 7), CardOf(5, 5))
        Cards(CardOf(12, 4)).InRun = True : Cards(CardOf(12, 4)).NoDiscardPerm = True
        CallTable("DiscardBotsNoContract", 1)
        Check(Cards(CardOf(12, 4)).Position = 1 AndAlso Cards(CardOf(10, 4)).Position = 9, "a kept run card was discarded")
        'Three jokers in a run are swapped for the three cards in hand, once each.
        Bench(3)
        Melds(1).Made = True : Melds(1).IntSuit = 6 : Melds(1).NumCardsMelded = 5
        For Each c In {CardOf(4, 6), 105, 106, 107, CardOf(8, 6)}
            Cards(c).Position = 10 : Cards(c).InMeld(1) = True
        Next
        ' Jokers 105, 106 and 107 take values j - 100, so they stand as the 5, 6 and 7 of hearts,
        ' filling the run between the real 4 and 8.
        For j = 105 To 107 : Cards(j).Value = j - 100 : Cards(j).IntSuit = 6 : Next
        Give(1, CardOf(5, 6), CardOf(6, 6), CardOf(7, 6), CardOf(2, 7), CardOf(3, 7))
        Dim Swaps As Integer 'a joker's move back to West passes this point once
        Dim Note As EventHandler = Sub(o, e) If CType(o, PictureBox).Location = New Point(88, 265) Then Swaps += 1
        For j = 105 To 107 : AddHandler Cds(j).LocationChanged, Note : Next
        CallTable("SwapJokerCheck", 1)
        For j = 105 To 107 : RemoveHandler Cds(j).LocationChanged, Note : Next
        ' There must be three moves back to West, every joker held by West, and the 5, 6 and 7 of
        ' hearts now on the meld.
        Check(Swaps = 3 AndAlso Enumerable.Range(105, 3).All(Function(j) Cards(j).Position = 1) AndAlso Enumerable.Range(5, 3).All(Function(v) Cards(CardOf(v, 6)).Position = 10), "swaps: " & Swaps)
        'Round 2: 5, 7 and 8 of hearts with a 6 of clubs between want the 6 of hearts.
        Bench(2)
        Give(1, CardOf(5, 6), CardOf(6, 7), CardOf(7, 6), CardOf(8, 6))
        ' Makes the 6 of hearts the only discard: pile slot 1, count 1, position 9.
        CType(Field("DCard"), Integer())(1) = CardOf(6, 6) : SetField("NCD", 1) : Cards(CardOf(6, 6)).Position = 9
        Check(CBool(CallTable("WantDiscardRun2Check", 1)), "the 6 of hearts was not wanted")
        'Round 7, East's own turn with 20 cards: the wanted discard is taken and play goes on.
        Bench(7)
        ' Five values in three suits give 15 fillers, and five more cards make East's 20.
        Dim Fillers = From v In {1, 3, 9, 11, 13} From st In {4, 5, 7} Select CardOf(v, st)
        Give(3, Fillers.Concat({CardOf(10, 6), CardOf(5, 6), CardOf(6, 7), CardOf(7, 6), CardOf(8, 6)}).ToArray())
        CType(Field("DCard"), Integer())(1) = CardOf(6, 6) : SetField("NCD", 1) : Cards(CardOf(6, 6)).Position = 9
        ' MainLoop starts from East's turn; afterwards the turn must be the player's and the 6 of
        ' hearts must be off the pile.
        CType(Field("Turn"), Boolean())(3) = True
        CallTable("MainLoop")
        Check(CType(Field("Turn"), Boolean())(0) AndAlso Not CType(Field("Turn"), Boolean())(3) AndAlso Cards(CardOf(6, 6)).Position <> 9, "East's turn did not pass on")
    End Sub

    Sub JokerSwapP()
        Bench(2)
        ' The player's run on meld 7: the 5 of hearts, a joker standing as the 6, then the 7 and
        ' 8.
        Melds(7).Made = True : Melds(7).IntSuit = 6 : Melds(7).NumCardsMelded = 4
        For Each c In {CardOf(5, 6), 105, CardOf(7, 6), CardOf(8, 6)}
            Cards(c).Position = 10 : Cards(c).InMeld(7) = True
        Next
        Cards(105).Value = 6 : Cards(105).IntSuit = 6
        ' Gives the player a 6 of hearts, the other 6 of hearts, and a spare card.
        Give(0, CardOf(6, 6), CardOf(6, 6, 1), CardOf(2, 7))
        CType(Field("Turn"), Boolean())(0) = True
        Click(MeldLabel(7))
        ' The joker must come back to the hand unassigned, at 14, and exactly one six must take
        ' its place.
        Check(Cards(105).Position = 0 AndAlso Cards(105).Value = 14 AndAlso {CardOf(6, 6), CardOf(6, 6, 1)}.Count(Function(c) Cards(c).Position = 10) = 1, "both sixes went to the run")
    End Sub

    Sub NewGameMidGame()
        ' Rests on EndOfHand having left West a total above 0.
        Check(GameStarted AndAlso Settings.TotalScoreW > 0, "no game with totals")
        Answers.Enqueue(DialogResult.Yes)
        T().NewToolStripMenuItem.PerformClick()
        Check(Captions.Last() = "Really start new game?" AndAlso Settings.RoundNumber = 1 AndAlso GameStarted, "round " & Settings.RoundNumber)
        Check(Settings.TotalScoreP = 0 AndAlso Settings.TotalScoreW = 0 AndAlso Settings.TotalScoreN = 0 AndAlso Settings.TotalScoreE = 0, "totals kept: " & Settings.TotalScoreW)
    End Sub

    Sub EndOfGame()
        Dim Won = Settings.NGWW
        Settings.RoundNumber = 7
        ' Round 7 with West far lowest at -1000, so AnyWinner must name West and count the game.
        Settings.TotalScoreW = -1000
        SetField("Replenished", 3)
        CallTable("AnyWinner", 0)
        Check(Settings.NGWW = Won + 1 AndAlso FrmScores.LblWhoWon.Text = "West is the winner of the game.", FrmScores.LblWhoWon.Text)
        Check(FrmScores.NextRound.Text = "New Game" AndAlso Not GameStarted, "game not over")
        ' New Game must deal round 1 with West's total cleared.
        FrmScores.NextRound.PerformClick()
        Check(Settings.RoundNumber = 1 AndAlso Settings.TotalScoreW = 0 AndAlso GameStarted, "no new game")
    End Sub

    Sub SaveAndExit()
        ' Draws only if no card has been taken yet this turn.
        If Not CBool(Field("CardTaken")) Then TakeStock()
        SetField("Replenished", 3)
        ' Ends round 1; the player's total must then be above 0, so the reload has a kept total to
        ' show.
        CallTable("AnyWinner", 0)
        Dim Total = Settings.TotalScoreP
        FrmScores.CmdSaveExit.PerformClick()
        Check(Captions.Last() = "Game Saved.", "no message")
        Settings.Reload()
        ' Saved at round 1, and LoadResumes expects the load to deal round 2.
        Check(Settings.GameSaved AndAlso Settings.RoundNumber = 1 AndAlso Settings.TotalScoreP = Total AndAlso Total > 0, "not saved")
    End Sub

    Sub LoadResumes()
        Dim Total = Settings.TotalScoreP
        T().LoadToolStripMenuItem.PerformClick()
        Check(Captions.Last() = "Loading Saved Game", "no message")
        Check(Settings.RoundNumber = 2 AndAlso T().TSRndDetails.Text = "Contract: One Run-One Set.", "round " & Settings.RoundNumber)
        ' The totals label must show the player's saved total.
        Check(FrmScores.LblPscoreTotal.Text = CStr(Total) AndAlso Total > 0, "totals " & FrmScores.LblPscoreTotal.Text)
    End Sub

    Sub LoadMidGame()
        Dim Before = Hand()
        T().LoadToolStripMenuItem.PerformClick()
        ' The load is refused while a game runs, and the hand must not change.
        Check(Captions.Last() = "Cannot load in middle of another game." AndAlso Hand().SequenceEqual(Before), "loaded mid-game")
    End Sub

    Sub ExitDeclined()
        Answers.Enqueue(DialogResult.No)
        T().ExitToolStripMenuItem.PerformClick()
        Check(Captions.Last() = "Really Exit Contract Rummy?" AndAlso T().Visible AndAlso GameStarted, "not asked, or closed")
    End Sub

    Sub ExitClearsSaved()
        Settings.Reload()
        Check(Not Settings.GameSaved AndAlso Settings.TotalScoreP = 0 AndAlso Settings.RoundNumber = 0, "saved game kept after Exit")
    End Sub

    Private ReadOnly Property FrmScores As Contract_RummyII.FrmScores
        Get
            ' Returns the project's default FrmScores instance from My.Forms.
            Return Contract_RummyII.My.MyProject.Forms.FrmScores
        End Get
    End Property
End Module
