'Starts the game as a player does (its application framework and the one default Table) and runs
'the tests on its UI thread once the Table is shown. Dialogs are answered by timers, as a player
'would click them. A second run of this program ("reload") checks what a restart keeps.
Public Module TestRunner
    Friend Passed, Failed As Integer
    Friend RegisterShown As Boolean
    Friend Captions As New List(Of String)          'captions of the message boxes answered
    Friend Answers As New Queue(Of DialogResult)    'answers for the next message boxes
    Friend Typed As New Queue(Of String)            'text for the next input boxes
    Friend JokerChoices As New Queue(Of Action)     'what to do in FrmJacks when it shows
    Friend SayMayI As Boolean                       'answer the next May I offer with May I
    Friend MayIGain, Passes As Integer
    Private Phase As String
    Private WithEvents Starter As New Timer With {.Interval = 300}
    Private WithEvents Dialogs As New Timer With {.Interval = 40}
    Private WithEvents Actions As New Timer With {.Interval = 40}
    Private ActionsBusy As Boolean
    Private JacksShown As New Stopwatch
    Private Guard As Threading.Timer

    Friend Function T() As Contract_RummyII.Table
        Return Contract_RummyII.My.MyProject.Forms.Table
    End Function

    Friend Function Settings() As Contract_RummyII.My.MySettings
        Return Contract_RummyII.My.MySettings.Default
    End Function

    Public Sub Main(ByVal Args As String())
        Phase = If(Args.Length > 0, Args(0), "main")
        Guard = New Threading.Timer(Sub(s)
                                        Console.WriteLine("FAIL: " & Phase & " timed out")
                                        Console.Out.Flush()
                                        Environment.Exit(3)
                                    End Sub, Nothing, 600000, Threading.Timeout.Infinite)
        Starter.Start() : Dialogs.Start() : Actions.Start()
        Contract_RummyII.My.MyApplication.Main(Args)
        If Phase <> "main" Then Return
        Dim Child As New Process
        Child.StartInfo = New ProcessStartInfo("mono", """" & Assembly.GetExecutingAssembly().Location & """ reload") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Child.Start()
        Dim Output As String = Child.StandardOutput.ReadToEnd()
        Child.WaitForExit()
        For Each Line As String In Output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Console.WriteLine(Line)
            If Line.StartsWith("PASS") Then Passed += 1
            If Line.StartsWith("FAIL") Then Failed += 1
        Next
        Run("Exit with Yes ends the program and clears the saved totals", AddressOf JobTests.ExitClearsSaved)
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        Environment.Exit(If(Failed = 0 AndAlso Passed > 0, 0, 1))
    End Sub

    Friend Sub Run(ByVal Name As String, ByVal Test As Action)
        Try
            Test()
            Passed += 1
            Console.WriteLine("PASS: " & Name)
        Catch ex As Exception
            Failed += 1
            Console.WriteLine("FAIL: " & Name & ": " & ex.ToString())
        End Try
        Console.Out.Flush()
    End Sub

    Friend Sub Check(ByVal Condition As Boolean, ByVal Message As String)
        If Not Condition Then Throw New Exception(Message)
    End Sub

    Private Sub Starter_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Starter.Tick
        'Mono shows the Table before its Load ends (Register waits inside it): wait for Load's last line.
        If Not T().Visible OrElse T().LblGenInfo.Text = "General Information" Then Return
        Starter.Stop()
        If Phase = "main" Then JobTests.RunMain() Else JobTests.RunReload()
    End Sub

    'Message boxes, the Register dialog and input boxes: none of these handlers blocks.
    Private Sub Dialogs_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Dialogs.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If TypeOf f Is Contract_RummyII.Register Then
                RegisterShown = True
                f.DialogResult = DialogResult.OK
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Captions.Add(f.Text)
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf f.Modal AndAlso Typed.Count > 0 Then
                Dim Box As TextBox = AllControls(f).OfType(Of TextBox).FirstOrDefault()
                If Box Is Nothing Then Continue For
                Box.Text = Typed.Dequeue()
                AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
            End If
        Next
    End Sub

    Private Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    'The joker form and the May I offer: these clicks run on into the game and may wait.
    Private Sub Actions_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Actions.Tick
        If ActionsBusy OrElse Starter.Enabled Then Return
        ActionsBusy = True
        Try
            'The table starts its wait for FrmJacks only after a message pause, so give it time.
            If Not Contract_RummyII.My.MyProject.Forms.FrmJacks.Visible Then JacksShown.Reset()
            If Contract_RummyII.My.MyProject.Forms.FrmJacks.Visible AndAlso JokerChoices.Count > 0 Then
                JacksShown.Start()
                If JacksShown.ElapsedMilliseconds > 500 Then JacksShown.Reset() : JokerChoices.Dequeue()()
            ElseIf T().CmdPass.Visible AndAlso T().CmdMayI.Visible Then
                Dim Before As Integer = Hand().Count
                If SayMayI Then
                    SayMayI = False
                    T().CmdMayI.PerformClick()
                    MayIGain = Hand().Count - Before
                Else
                    T().CmdPass.PerformClick()
                    If Hand().Count = Before Then Passes += 1
                End If
            End If
        Finally
            ActionsBusy = False
        End Try
    End Sub

    '---- helpers that reach the table as the program does ----
    Friend Function Field(ByVal Name As String) As Object
        Return GetType(Contract_RummyII.Table).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(T())
    End Function

    Friend Sub SetField(ByVal Name As String, ByVal Value As Object)
        GetType(Contract_RummyII.Table).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(T(), Value)
    End Sub

    Friend Function CallTable(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return GetType(Contract_RummyII.Table).GetMethod(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(T(), Args)
    End Function

    Friend Sub Click(ByVal c As Control, Optional ByVal Button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(Button, 1, 5, 5, 0)})
    End Sub

    Friend Function MeldLabel(ByVal i As Integer) As Label
        Return CType(Field("MeldLbl"), Label())(i)
    End Function

    Friend Function Hand(Optional ByVal Seat As Integer = 0) As List(Of Integer)
        Return Enumerable.Range(1, 107).Where(Function(i) Cards(i).Position = Seat).ToList()
    End Function

    'Puts the wanted cards (each in a hand or the stock) into the player's hand, swapping hand
    'cards back to where they were, so that every count stays as it was.
    Friend Sub Arrange(ByVal ParamArray Wanted() As Integer)
        For Each c As Integer In Wanted
            Dim From As Integer = Cards(c).Position
            If From = 0 Then Continue For
            Check(From <= 3 OrElse From = 8, "card " & c & " is in no hand or the stock")
            Dim Out As Integer = Hand().First(Function(h) Array.IndexOf(Wanted, h) < 0)
            Cards(Out).Position = From
            Cards(c).Position = 0
            If From <= 3 Then CallTable("SortHandAll", From)
        Next
        T().BtnSortSets.PerformClick()
        CallTable("SortDeck")
    End Sub

    Friend Function Free(ByVal i As Integer) As Boolean
        Return Cards(i).Position <= 3 OrElse Cards(i).Position = 8
    End Function

    'The first n natural cards, in a hand or the stock, that match.
    Friend Function Find(ByVal n As Integer, ByVal Match As Func(Of Integer, Boolean)) As Integer()
        Dim Found = Enumerable.Range(1, 104).Where(Function(i) Free(i) AndAlso Match(i)).Take(n).ToArray()
        Check(Found.Length = n, "not enough free cards to arrange")
        Return Found
    End Function

    'The card number of a value (1 to 13) in a suit (4 Diamonds, 5 Spades, 6 Hearts, 7 Clubs), of
    'the first pack or, with Copy 1, the second.
    Friend Function CardOf(ByVal Value As Integer, ByVal Suit As Integer, Optional ByVal Copy As Integer = 0) As Integer
        Return (Suit - 4) * 26 + (Value - 1) * 2 + 1 + Copy
    End Function

    'Clears the table as a new hand of the round does, with every card in the stock.
    Friend Sub Bench(ByVal Round As Integer)
        CallTable("ClearNextRound")
        Settings.RoundNumber = Round
        CallTable("SetUpLabels")
    End Sub

    'Gives a seat exactly these cards, as the bots' routines read a hand.
    Friend Sub Give(ByVal Seat As Integer, ByVal ParamArray Hand() As Integer)
        For Each c In Hand : Cards(c).Position = Seat : Next
        CType(Field("NCH"), Integer())(Seat) = Hand.Length
        CallTable("GetBotsHand", Seat)
    End Sub

    'On the player's turn, takes a stock card through Take Stock Card.
    Friend Sub TakeStock()
        Check(CBool(CType(Field("Turn"), Boolean())(0)), "not the player's turn; hand won: " & HandWon & ", hands " & String.Join(",", CType(Field("NCH"), Integer())))
        T().CmdStock.PerformClick()
    End Sub
End Module
