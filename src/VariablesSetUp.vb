''' <summary>
''' Holds the game's shared state as module fields: card records indexed 1 to 107 with a PictureBox
''' at each index, thirteen meld records, a score grid by seat and round, and flags and joker
''' details that other code reads and writes directly. SetItUp fills each card's value, suit,
''' points, name and face, and sizes its InMeld flags to match Melds, so code reading those flags
''' needs it to have run. PauseIt paces play by DelayMS, and the Play subs start sounds while play
''' goes on.
''' </summary>
Module VariablesSetUp
    'One record per card: 1 to 104 are two packs, 105 to 107 the jokers.
    Public Structure CardDetails
        Public CardNumber As Integer
        Public Value As Integer          '1-13; 14 an unassigned joker; 15 an ace high in a run
        Public IntSuit As Integer        '4 Diamonds, 5 Spades, 6 Hearts, 7 Clubs, 11 joker / no suit
        Public strsuit As String
        Public Points As Integer
        Public DisplayName As String
        Public Img As Image
        Public Position As Integer       '0-3 a seat, 8 stock, 9 discard, 10 on a meld
        ''' <summary>
        ''' SetItUp sizes this 0 to 12, so InMeld(m) pairs with Melds(m).
        ''' </summary>
        Public InMeld() As Boolean
        Public inSet As Boolean
        Public InRun As Boolean
        Public NoDiscard As Boolean
        Public NoDiscardPerm As Boolean
    End Structure

    Public Structure MeldDetails
        Public MeldType As Integer       '12 run, 13 set
        Public Made As Boolean
        Public Started As Boolean
        Public IntSuit As Integer
        Public Value As Integer
        Public NumCardsMelded As Integer
        Public BCValue As Integer
        Public TCValue As Integer
    End Structure

    Public Cards(107) As CardDetails
    Public Cds(107) As PictureBox
    Public Melds(12) As MeldDetails
    Public CardsBots() As Integer
    Public Points(3, 7) As Integer       'seat, round
    Public GameStarted, HandWon, GameWon As Boolean
    Public JokerValue, JokerSuit, JokerIndex As Integer
    Public DelayMS As Integer

    'Waits DelayMS milliseconds while the window keeps painting and taking clicks.
    Public Sub PauseIt()
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        ' A DelayMS of zero or less returns at once. DoEvents lets the form repaint and run click
        ' handlers during the wait, so state may have changed by the time PauseIt returns;
        ' Sleep(1) keeps the loop from spinning the processor.
        Do While Watch.ElapsedMilliseconds < DelayMS
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    'Gives every card its number, value, suit, points, name and face. Each suit holds both packs'
    'cards side by side (A A 2 2 ... K K), so card-number order is suit order.
    Public Sub SetItUp()
        Dim SuitNames() As String = {"Diamonds", "Spades", "Hearts", "Clubs"}
        Dim ValueNames() As String = {"", "Ace", "2", "3", "4", "5", "6", "7", "8", "9", "10", "Jack", "Queen", "King"}
        Dim ShortNames() As String = {"", "A", "2", "3", "4", "5", "6", "7", "8", "9", "10", "J", "Q", "K"}
        For i As Integer = 1 To 107
            Cards(i).CardNumber = i
            If i <= 104 Then
                ' Each value gets two neighbouring numbers: i = 28 gives (27 Mod 26) \ 2 + 1 = 1,
                ' an ace, and i = 26 gives 25 \ 2 + 1 = 13, a king.
                Cards(i).Value = ((i - 1) Mod 26) \ 2 + 1
                ' Every 26 numbers start a new suit: i = 28 gives 27 \ 26 + 4 = 5, Spades.
                Cards(i).IntSuit = (i - 1) \ 26 + 4
                Cards(i).strsuit = SuitNames(Cards(i).IntSuit - 4)
                Cards(i).DisplayName = ValueNames(Cards(i).Value) & " of " & Cards(i).strsuit
                If Cards(i).Value = 1 Then
                    Cards(i).Points = 15
                ElseIf Cards(i).Value >= 10 Then
                    Cards(i).Points = 10
                Else
                    Cards(i).Points = 5
                End If
                ' Loads only when no image is set, so later calls keep the faces already read. The
                ' resource name is the short value plus the suit's first letter, A then S for card
                ' 28.
                If Cards(i).Img Is Nothing Then Cards(i).Img = CType(My.Resources.ResourceManager.GetObject(ShortNames(Cards(i).Value) & Cards(i).strsuit.Substring(0, 1)), Image)
            Else
                Cards(i).Value = 14
                Cards(i).IntSuit = 11
                Cards(i).strsuit = ""
                Cards(i).DisplayName = "Joker"
                Cards(i).Points = 15
                If Cards(i).Img Is Nothing Then Cards(i).Img = CType(My.Resources.ResourceManager.GetObject("JK"), Image)
            End If
            ' ReDim without Preserve leaves 13 False flags, clearing meld membership each time
            ' SetItUp runs.
            ReDim Cards(i).InMeld(12)
        Next
    End Sub

    Public Sub PlayCardOther()
        ' Background mode returns at once, so play carries on while the sound is heard.
        My.Computer.Audio.Play(My.Resources.CardOther, AudioPlayMode.Background)
    End Sub

    Public Sub PlayShuffle()
        My.Computer.Audio.Play(My.Resources.Shuffle, AudioPlayMode.Background)
    End Sub

    Public Sub PlayWin()
        My.Computer.Audio.Play(My.Resources.Win, AudioPlayMode.Background)
    End Sub

    Public Sub Playapplause()
        My.Computer.Audio.Play(My.Resources.Applause, AudioPlayMode.Background)
    End Sub

    Public Sub PlayUh()
        My.Computer.Audio.Play(My.Resources.Uh, AudioPlayMode.Background)
    End Sub

    Public Sub PlayFirstFemale()
        My.Computer.Audio.Play(My.Resources.FirstFemale, AudioPlayMode.Background)
    End Sub

    Public Sub PlaySecondFemale()
        My.Computer.Audio.Play(My.Resources.SecondFemale, AudioPlayMode.Background)
    End Sub

    Public Sub PlayMale()
        My.Computer.Audio.Play(My.Resources.Male, AudioPlayMode.Background)
    End Sub
End Module
