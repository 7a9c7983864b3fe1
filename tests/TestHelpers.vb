Imports System.Reflection

''' <summary>
''' Starts the program's main form as the program does, answers its dialogs as a person would, and
''' puts My.Settings back as each test found them.
''' </summary>
Public Class TableFixture
    Implements IDisposable

    Public Table As Table
    Private ReadOnly Saved As New Dictionary(Of String, Object)
    Private ReadOnly Answers As New Queue(Of String())
    Private ReadOnly Clicker As New Timer With {.Interval = 50}
    ''' <summary>
    ''' What the player answers when a discard is offered: "Pass", or "May I" (and Pass once May I is
    ''' refused).
    ''' </summary>
    Public OnOffer As String = "Pass"
    Private Offering As Boolean

    Public Sub New()
        For Each P As Configuration.SettingsProperty In My.MySettings.Default.Properties
            Saved(P.Name) = My.MySettings.Default(P.Name)
        Next
        My.MySettings.Default.Speed = 50
        My.MySettings.Default.Animation = False
        My.MySettings.Default.Sound = False
        My.MySettings.Default.Gamesaved = False
        AddHandler Clicker.Tick, AddressOf ClickAnswer
        Clicker.Start()
        Start()
    End Sub

    ''' <summary>The program's own start: its main form, shown behind the registration dialog.</summary>
    Private Sub Start()
        Dim App As New My.MyApplication
        GetType(My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
        Table = CType(GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(App), Table)
        Answer("Close")
        Table.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Closes the program and starts it again with the settings it saved.</summary>
    Public Sub Restart()
        Close()
        My.MySettings.Default.Reload()
        Start()
    End Sub

    ''' <summary>Loads a saved game that goes on at the given round, as the Game menu does.</summary>
    Public Sub LoadRound(ByVal Round As Integer)
        My.MySettings.Default.Gamesaved = True
        My.MySettings.Default.Roundnumber = Round - 1
        Table.LoadToolStripMenuItem.PerformClick()
        Assert.Equal(Round, My.MySettings.Default.Roundnumber)
    End Sub

    ''' <summary>Moves every stock card onto the discard pile through the table's own code.</summary>
    Public Sub EmptyTheStock()
        For Each C As Integer In Hand(WH.InStock)
            Run("AddCardDiscard", C)
        Next
        Run("SortDeck")
    End Sub

    ''' <summary>Ends the round as an empty stock does the second time.</summary>
    Public Sub RunOutOfStockTwice()
        For Refill As Integer = 1 To 2
            EmptyTheStock()
            Answer("OK")
            Run("GetSingleCard")
        Next
    End Sub
    ''' <summary>Queues the button text of the next dialog to answer, and text to type first.</summary>
    Public Sub Answer(ByVal ButtonText As String, Optional ByVal Typed As String = Nothing)
        Answers.Enqueue(New String() {ButtonText, Typed})
    End Sub

    Public ReadOnly Property Unanswered As Integer
        Get
            Return Answers.Count
        End Get
    End Property

    Private Sub ClickAnswer(ByVal sender As Object, ByVal e As EventArgs)
        ' A click is posted rather than made here, so a dialog that it opens does not hold up this
        ' timer, which has to answer that dialog too.
        If Not Offering AndAlso Table.CmdPass.Visible AndAlso OnOffer IsNot Nothing Then
            Dim Choice As Button = If(OnOffer = "May I" AndAlso Table.CmdMayI.Visible, Table.CmdMayI, Table.CmdPass)
            Offering = True
            Table.BeginInvoke(Sub()
                                  Choice.PerformClick()
                                  Offering = False
                              End Sub)
        End If
        If Answers.Count = 0 Then Return
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Dialog Is Table OrElse Not Dialog.Visible Then Continue For
            For Each C As Control In AllControls(Dialog)
                If TypeOf C Is Button AndAlso C.Visible AndAlso C.Text.Replace("&", "") = Answers.Peek()(0) Then
                    Dim Typed As String = Answers.Dequeue()(1)
                    If Typed IsNot Nothing Then AllControls(Dialog).OfType(Of TextBox)().First().Text = Typed
                    Dialog.BeginInvoke(Sub() CType(C, Button).PerformClick())
                    Return
                End If
            Next
        Next
    End Sub

    Private Shared Function AllControls(ByVal Parent As Control) As List(Of Control)
        Dim Found As New List(Of Control)
        For Each C As Control In Parent.Controls
            Found.Add(C)
            Found.AddRange(AllControls(C))
        Next
        Return Found
    End Function

    ''' <summary>Clicks a card or meld label as the mouse does, with the left or right button.</summary>
    Public Shared Sub ClickOn(ByVal Target As Control, Optional ByVal Button As MouseButtons = MouseButtons.Left)
        Mouse(Target, "OnClick", Button, 5, 5)
    End Sub

    ''' <summary>Raises the cards with clicks, then clicks the meld label.</summary>
    Public Shared Sub Meld(ByVal Label As Integer, ParamArray Raised() As Integer)
        For Each C As Integer In Raised
            ClickOn(Cds(C))
        Next
        ClickOn(MeldLbl(Label))
    End Sub

    ''' <summary>
    ''' Round 1, the player's turn: gives the player the Sevens 6, 19, 32 and 58 and the Tens 9, 22,
    ''' 35, takes the discard and melds the two sets of the contract.
    ''' </summary>
    Public Sub MeldTwoSets()
        GiveTo(WH.WHP, 6, 19, 32, 9, 22, 35, 58)
        Table.CmdDiscard.PerformClick()
        Meld(7, 6, 19, 32)
        Meld(8, 9, 22, 35)
    End Sub

    ''' <summary>Raises a mouse event of a control, as the mouse does at X, Y inside it.</summary>
    Public Shared Sub Mouse(ByVal Target As Control, ByVal Handler As String, ByVal Button As MouseButtons, ByVal X As Integer, ByVal Y As Integer)
        GetType(Control).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {New MouseEventArgs(Button, 1, X, Y, 0)})
    End Sub

    ''' <summary>
    ''' Deals a new game with F2; the seats play until it is the player's turn. A deal in which a
    ''' seat has already melded is dealt again, so the tests arrange cards that are still in hand.
    ''' </summary>
    Public Sub DealToPlayer()
        Table.NewToolStripMenuItem.PerformClick()
        Do While Hand(WH.InMeld).Any()
            Answer("Yes")
            Table.NewToolStripMenuItem.PerformClick()
        Loop
        Assert.True(Turn(0))
    End Sub

    ''' <summary>The cards of a seat's hand, by index.</summary>
    Public Shared Function Hand(Optional ByVal Seat As WH = WH.WHP) As List(Of Integer)
        Return Enumerable.Range(1, 108).Where(Function(I) Cards(I).Pos = Seat).ToList()
    End Function

    ''' <summary>
    ''' Arranges the dealt cards: each card named goes into the seat's hand and a card of that hand
    ''' not named takes its place, so every count stays as dealt.
    ''' </summary>
    Public Sub GiveTo(ByVal Seat As WH, ParamArray Wanted() As Integer)
        For Each W As Integer In Wanted
            If Cards(W).Pos = Seat Then Continue For
            Swap(Seat, W, Hand(Seat).First(Function(I) Not Wanted.Contains(I)))
        Next
        Run("SortDeck")
        Run("SortDiscard")
        Run("SortHandAll", Seat)
    End Sub

    ''' <summary>
    ''' Arranges a seat's hand to be exactly the cards named: the rest of its hand goes to the
    ''' stock, and a stock card takes the place of each named card taken from elsewhere.
    ''' </summary>
    Public Sub Holds(ByVal Seat As WH, ParamArray Wanted() As Integer)
        For Each C As Integer In Hand(Seat).Except(Wanted)
            Cards(C).Pos = WH.InStock
        Next
        For Each W As Integer In Wanted.Where(Function(C) Cards(C).Pos <> Seat)
            Swap(Seat, W, Hand(WH.InStock).First(Function(I) Not Wanted.Contains(I)))
        Next
        Run("SortDeck")
        Run("SortDiscard")
        Run("SortHandAll", Seat)
        Run("GetAndDisplayNCH")
    End Sub

    ''' <summary>Card W goes to the seat and card Out takes W's place.</summary>
    Private Sub Swap(ByVal Seat As WH, ByVal W As Integer, ByVal Out As Integer)
        Cards(Out).Pos = Cards(W).Pos
        If Cards(W).Pos = WH.InDiscard Then DCard(Array.IndexOf(DCard, W)) = Out
        Cards(W).Pos = Seat
    End Sub

    Public ReadOnly Property DCard As Integer()
        Get
            Return CType(Field("DCard"), Integer())
        End Get
    End Property

    Public ReadOnly Property Turn As Boolean()
        Get
            Return CType(Field("Turn"), Boolean())
        End Get
    End Property

    ''' <summary>Calls one of Table's own methods by name.</summary>
    Public Function Run(ByVal Name As String, ParamArray Args() As Object) As Object
        Return GetType(Table).GetMethod(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Table, Args)
    End Function

    ''' <summary>Reads or sets one of Table's own fields.</summary>
    Public Property Field(ByVal Name As String) As Object
        Get
            Return GetType(Table).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Table)
        End Get
        Set(ByVal Value As Object)
            GetType(Table).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Table, Value)
        End Set
    End Property

    ''' <summary>
    ''' Closes the table. Where the program has closed itself, its Application.Exit left a quit message
    ''' for this thread, which a message loop takes here, as the end of the process would.
    ''' </summary>
    Private Sub Close()
        If Table.IsDisposed Then Application.Run(New ApplicationContext)
        Field("AlreadyExited") = True
        Table.Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clicker.Stop()
        Close()
        For Each Pair In Saved
            My.MySettings.Default(Pair.Key) = Pair.Value
        Next
        My.MySettings.Default.Save()
    End Sub

End Class
