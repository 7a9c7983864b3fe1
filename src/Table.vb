<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Table
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LblNpoints As System.Windows.Forms.Label
    Friend WithEvents LblWpoints As System.Windows.Forms.Label
    Friend WithEvents LblPpoints As System.Windows.Forms.Label
    Friend WithEvents LblDiscard As System.Windows.Forms.Label
    Friend WithEvents LblWname As System.Windows.Forms.Label
    Friend WithEvents LblNname As System.Windows.Forms.Label
    Friend WithEvents LblEname As System.Windows.Forms.Label
    Friend WithEvents LblHandE As System.Windows.Forms.Label
    Friend WithEvents LblHandN As System.Windows.Forms.Label
    Friend WithEvents LblCardsW As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents SpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnimationSoundOnOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnimationOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnimationOnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoundOnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoundOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The leading space and the two trailing spaces are part of the text, so whatever is joined on
    ''' either side stays separated.
    ''' </summary>
    Const MsgLayingOff = " is Laying Off  "

    ''' <summary>
    ''' Each of these four arrays is 4 by 4, indexes 0 to 3 in both directions; the first index has
    ''' four seat slots though the comments name only E, N and W.
    ''' </summary>
    Dim FCard(3, 3) As Integer          ' First E N W of meld # , card
    Dim SCard(3, 3) As Integer          ' second E N W of meld #, card
    Dim TCard(3, 3) As Integer          ' third E N W of meld #, card
    Dim LCard(3, 3) As Integer          ' last E N W of meld #, card
    Dim FCardP As Integer
    Dim SCardP As Integer
    Dim TCardP As Integer
    Dim LCardP As Integer
    ''' <summary>
    ''' Class-level Dim fields are Private to Table and start as False, 0 or Nothing each time a new
    ''' Table is created.
    ''' </summary>
    Dim AlreadyExited As Boolean
    Dim CardTaken As Boolean            ' stock taken
    ''' <summary>
    ''' These per-seat arrays have upper bound 3, giving four entries, indexes 0 to 3, one for each
    ''' seat at the table.
    ''' </summary>
    Dim ContractMade(3) As Boolean
    ''' <summary>
    ''' Declared with no bounds, so this is Nothing until a ReDim sizes it; indexing it before then
    ''' throws NullReferenceException.
    ''' </summary>
    Dim CardsBots() As Integer
    Dim DisTaken As Integer    'last discarded taken by somebody
    Dim Discarded(3) As Boolean
    Dim Done As Boolean    ' temp making
    ''' <summary>
    ''' VB gives the upper bound, not the size, so this holds 109 entries, indexes 0 to 108.
    ''' </summary>
    Dim DCard(108) As Integer           ' discarded pile
    Dim GameWon As Boolean
    Dim GameStarted As Boolean
    ''' <summary>
    ''' Declared 5 by 5, indexes 0 to 4, one larger in each direction than the 4 by 4 meld card
    ''' arrays above.
    ''' </summary>
    Dim HasRun(4, 4) As Boolean         ' Lays off Joker in a meld
    Dim HandWon As Boolean
    ''' <summary>
    ''' Until assigned, these hold whichever enum member has the value 0.
    ''' </summary>
    Dim JokerVal As Ranks
    Dim JokerSuit As Suits
    Dim JokerIndex As Integer
    ''' <summary>
    ''' Thirteen entries, indexes 0 to 12.
    ''' </summary>
    Dim JokerPlacedMeld(0 To 12) As Boolean
    Dim JustContracted As Boolean
    Dim MayIDone As Boolean
    Dim MayITwice(3) As Integer             ' person choices if took
    Dim NCH(3) As Integer               ' # cards player got if took discard pile
    Dim NCD As Integer
    Dim NCS As Integer
    Dim PBotsDiscarded(3) As Boolean    ' these have dropped are not in game
    Dim PlayingOff As Boolean
    Dim PMelding As Boolean
    ''' <summary>
    ''' Four seats by eight columns, indexes 0 to 7, so rounds 1 to 7 can each use their own index,
    ''' matching the seven score labels shown per seat.
    ''' </summary>
    Dim Points(3, 7) As Integer

    Dim Replenished As Integer          ' discard turned back upside down when stock ran out
    Dim SortSuits As Boolean
    Dim Turn(3) As Boolean
    Dim WhichMeld1 As Integer
    Dim WhichMeld2 As Integer
    Dim WhichMeld3 As Integer

    ''' <summary>
    ''' InitializeComponent must run before anything touches a control; until then every WithEvents
    ''' field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Form release its handle and child controls even when disposing
        ' the component container throws.
        Try
            ' The container is Nothing when the designer created no components that need it, so it
            ' is checked first. When disposing is False the call comes from the finalizer, and
            ' managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
