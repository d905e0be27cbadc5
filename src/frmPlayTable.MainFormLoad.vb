' Prepares the play table when the form loads. It sets the title and starting state, makes sure a
' local folder and three option files exist, draws a random hand rotation, and loads ten fixed
' card deals into shared arrays for evaluation play. An option file is written only when it is
' missing, with a default value and matching toolbar colors; existing files are not read here. The
' first five deals use a 52-card deck with a four-card kitty, and the last five add two jokers and
' a six-card kitty. At the end, ShowButtons decides which of the hidden command buttons reappear.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Scripting
Imports Microsoft.Office.Interop
Imports Microsoft.Office

Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every load, so each array assignment below overwrites whatever was there before. The
    ''' deal data is fixed; only HandRotation comes from a random call. Shared values set here are
    ''' read later by other parts of the form: Jokers, GameOptions, PlayHalfBid, MaxKittySize, the
    ''' dealer codes and the hand arrays.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' TrademarkSymbol is the registered sign (®). TextBox5 shows the same character.
        Me.Text = "Bid 2 Go" & TrademarkSymbol & " Bidwhist - EVALUATION SYSTEM"
        ' -1 lies outside the dealer codes 0, 2 and 3 that the preset deals below use, so no seat
        ' counts as dealer until play assigns one.
        CurrentDealer = -1
        ' Puts the same symbol used in the title into TextBox5 before any other setup, so both
        ' show it as soon as the form repaints.
        TextBox5.Text = TrademarkSymbol
        ' Called with the whole ToolStrip1 before the option blocks below change the colors of its
        ' text boxes.
        PassOnTextBoxClicks(ToolStrip1)

        'Folder used for any files that are loaded or saved locally.
        CheckDirectory = "C:\BidwhistEvaluation"
        ' The folder is checked and created through MyDirectory, but every option file path below
        ' is built from CheckDirectory. Both must name the same folder, or the FileOpen calls
        ' would target a folder this method never created.
        MyDirectory = "C:\BidwhistEvaluation"
        ' Repaints the form so the new title and symbol show before the file checks and the long
        ' run of array assignments.
        Me.Refresh()

        ' Jokers is cleared here and set again only when the joker option file is missing. If that
        ' file already exists, Jokers is still empty when this method returns, because nothing
        ' here reads the file back.
        Jokers = ""
        ' From4 and From6 are cleared on each load; nothing in this method gives them a value
        ' again.
        From4 = ""
        From6 = ""
        ' Button12 starts disabled, and nothing in this method enables it.
        Button12.Enabled = False

        'Make sure that all the game option files exist.
        'If not, create them with default values.

        If (System.IO.Directory.Exists(MyDirectory)) Then

            ' Reloading gets "S" only when the folder already existed and Reloading was empty. A
            ' non-empty Reloading is kept. When the folder has to be created, Reloading is left as
            ' it was.
            If Reloading = "" Then Reloading = "S"

        Else

            ' The folder must exist before the option files are written, because FileOpen in
            ' Output mode creates the file but not a missing folder.
            System.IO.Directory.CreateDirectory(MyDirectory)

        End If
        '' Game Option

        Path = CheckDirectory & "\" & "BidwhistGameOption.txt"
        ' If the file exists, nothing happens: GameOptions keeps its current value and the two
        ' toolbar boxes keep their designer colors. Only a missing file leads to a default being
        ' written and the colors being set.
        If My.Computer.FileSystem.FileExists(Path) Then

        Else
            ' "B" is both written into the new file and kept in GameOptions for the rest of the
            ' session.
            GameOptions = "B"
            Fo = New FileSystemObject
            ' File number 1 is reused for every option file, so each block must call FileClose(1)
            ' before the next FileOpen(1); opening number 1 while it is still open raises an
            ' error. OpenMode.Output creates the file, or empties it if it exists.
            FileOpen(1, Path, OpenMode.Output)
            ' PrintLine writes the value and a line break, so each option file ends up holding a
            ' single line with a one-letter code.
            PrintLine(1, GameOptions)
            FileClose(1)
            ' Boxes 7 and 8 get opposite schemes, black on tan against tan on black, so the pair
            ' shows which of its two states is the default just written.
            ToolStripTextBox7.BackColor = Color.Black
            ToolStripTextBox7.ForeColor = Color.Tan
            ToolStripTextBox8.BackColor = Color.Tan
            ToolStripTextBox8.ForeColor = Color.Black
            Fo = Nothing
        End If

        ''Half bid
        Path = CheckDirectory & "\" & "BidwhistHalfBidOption.txt"
        ' Follows the same pattern as the game option file. Only a missing file is written, with
        ' PlayHalfBid set to "N"; an existing file leaves PlayHalfBid and the colors untouched.
        If My.Computer.FileSystem.FileExists(Path) Then

        Else
            PlayHalfBid = "N"
            Fo = New FileSystemObject
            FileOpen(1, Path, OpenMode.Output)
            PrintLine(1, PlayHalfBid)
            FileClose(1)
            Fo = Nothing
            ' Here box 10 takes the black background and box 9 the tan one, mirroring the game
            ' option pair so the default state is shown the same way.
            ToolStripTextBox10.BackColor = Color.Black
            ToolStripTextBox10.ForeColor = Color.Tan
            ToolStripTextBox9.BackColor = Color.Tan
            ToolStripTextBox9.ForeColor = Color.Black
        End If

        ''Jokers
        Path = CheckDirectory & "\" & "BidwhistJokerOption.txt"
        ' Unlike the other two option files, a missing joker file also sets MaxKittySize. When the
        ' file exists, MaxKittySize is not assigned anywhere in this method.
        If My.Computer.FileSystem.FileExists(Path) Then

        Else
            Jokers = "N"
            ' 4 matches the kitty arrays of the first five deals below, which use indices 0 to 3;
            ' the joker deals fill six kitty slots.
            MaxKittySize = 4
            Fo = New FileSystemObject
            FileOpen(1, Path, OpenMode.Output)
            PrintLine(1, Jokers)
            FileClose(1)
            Fo = Nothing
            ' Only box 11 changes for the joker option, and only when its file is created; with an
            ' existing file it keeps its designer colors.
            ToolStripTextBox11.ForeColor = Color.Tan
            ToolStripTextBox11.BackColor = Color.Black
        End If


        '--------------------------------------------------

        'Hand rotation = 0 = North/South, 1 = East/South, 2 = East/West, 3 = North/West
        HandRotation = 0
        ' Low and High are assigned just before the call because both are passed to Get_Random.
        ' Their values, 0 and 3, span the four rotation codes listed in the comment above.
        High = 3 : Low = 0
        ' HandRotation is set to 0 just before the call and passed as the third argument. If the
        ' call leaves it unchanged, rotation 0 is what the rest of the form sees.
        Get_Random(Low, High, HandRotation)

        ' 1st hand
        ' cards in south player's hand
        Hand1Dealer = 0
        ' Each deal is stored as parallel arrays. Suit holds a one-letter code (C, D, H or S) and
        ' Value holds the rank at the same index, so SouthHand1Suit(0) and SouthHand1Value(0)
        ' together give the 10 of clubs. Every seat fills indices 0 to 11, which is twelve cards.
        SouthHand1Suit(0) = "C" : SouthHand1Value(0) = 10 : '10 of clubs
        SouthHand1Suit(1) = "C" : SouthHand1Value(1) = 5 : '5 of clubs
        SouthHand1Suit(2) = "D" : SouthHand1Value(2) = 6 : '6 of diamonds
        SouthHand1Suit(3) = "S" : SouthHand1Value(3) = 4 : '4 of spades
        SouthHand1Suit(4) = "H" : SouthHand1Value(4) = 7 : '7 of hearts
        SouthHand1Suit(5) = "S" : SouthHand1Value(5) = 11
        SouthHand1Suit(6) = "S" : SouthHand1Value(6) = 12
        SouthHand1Suit(7) = "S" : SouthHand1Value(7) = 2
        SouthHand1Suit(8) = "S" : SouthHand1Value(8) = 5
        ' In the first deal, the clubs run 1 through 13 exactly once across all five arrays: South
        ' 10, 5, 9; North 7, 8, 4; East 13, 6, 2; West 3, 11, 1; kitty 12. An edit must keep suit
        ' and value in step and must not copy a card already held elsewhere.
        SouthHand1Suit(9) = "C" : SouthHand1Value(9) = 9
        SouthHand1Suit(10) = "D" : SouthHand1Value(10) = 8 : '8 of diamonds
        SouthHand1Suit(11) = "H" : SouthHand1Value(11) = 6 : '6 of hearts

        ' cards in north player's hand
        NorthHand1Suit(0) = "H" : NorthHand1Value(0) = 9 : '9 of hearts
        ' North's cards follow the same index layout as South's, so any loop over 0 to 11 covers a
        ' full seat in every deal.
        NorthHand1Suit(1) = "S" : NorthHand1Value(1) = 6 : '6 of spades
        NorthHand1Suit(2) = "C" : NorthHand1Value(2) = 7 : '7 of clubs
        NorthHand1Suit(3) = "C" : NorthHand1Value(3) = 8 : '8 of clubs
        NorthHand1Suit(4) = "D" : NorthHand1Value(4) = 10 : '10 of diamonds
        NorthHand1Suit(5) = "H" : NorthHand1Value(5) = 8
        NorthHand1Suit(6) = "H" : NorthHand1Value(6) = 2
        NorthHand1Suit(7) = "S" : NorthHand1Value(7) = 8
        NorthHand1Suit(8) = "D" : NorthHand1Value(8) = 1
        NorthHand1Suit(9) = "D" : NorthHand1Value(9) = 9
        NorthHand1Suit(10) = "C" : NorthHand1Value(10) = 4
        NorthHand1Suit(11) = "S" : NorthHand1Value(11) = 7

        ' cards in east player's hand
        EastHand1Suit(0) = "H" : EastHand1Value(0) = 12
        ' Ranks run from 1 to 13. The joker deals further down mark rank 1 as the ace in their
        ' inline comments, and East here holds both 13 and 1 in spades.
        EastHand1Suit(1) = "D" : EastHand1Value(1) = 2
        EastHand1Suit(2) = "C" : EastHand1Value(2) = 13
        EastHand1Suit(3) = "S" : EastHand1Value(3) = 10
        EastHand1Suit(4) = "D" : EastHand1Value(4) = 4
        EastHand1Suit(5) = "S" : EastHand1Value(5) = 9
        EastHand1Suit(6) = "S" : EastHand1Value(6) = 13
        EastHand1Suit(7) = "D" : EastHand1Value(7) = 3
        EastHand1Suit(8) = "C" : EastHand1Value(8) = 6
        EastHand1Suit(9) = "C" : EastHand1Value(9) = 2
        EastHand1Suit(10) = "H" : EastHand1Value(10) = 11
        EastHand1Suit(11) = "S" : EastHand1Value(11) = 1

        ' cards in west player's hand
        WestHand1Suit(0) = "H" : WestHand1Value(0) = 1
        ' West completes the fourth seat. With twelve cards per seat, the four hands hold 48 of
        ' the deal's cards.
        WestHand1Suit(1) = "D" : WestHand1Value(1) = 11
        WestHand1Suit(2) = "H" : WestHand1Value(2) = 3
        WestHand1Suit(3) = "D" : WestHand1Value(3) = 5 : '5 of diamonds
        WestHand1Suit(4) = "D" : WestHand1Value(4) = 12 : '12 of diamonds
        WestHand1Suit(5) = "H" : WestHand1Value(5) = 5
        WestHand1Suit(6) = "H" : WestHand1Value(6) = 4
        WestHand1Suit(7) = "S" : WestHand1Value(7) = 3
        WestHand1Suit(8) = "C" : WestHand1Value(8) = 3
        WestHand1Suit(9) = "C" : WestHand1Value(9) = 11
        WestHand1Suit(10) = "H" : WestHand1Value(10) = 13
        WestHand1Suit(11) = "C" : WestHand1Value(11) = 1
        ' kitty with four cards put aside for the second round of bidding, before you
        ' know what is in your partner's hand.
        KittyHand1Suit(0) = "C" : KittyHand1Value(0) = 12 : '12 of clubs
        ' The kitty uses indices 0 to 3, so 4 × 12 seat cards plus 4 kitty cards give 52 for a
        ' deal without jokers.
        KittyHand1Suit(1) = "D" : KittyHand1Value(1) = 13 : '13 of diamonds
        KittyHand1Suit(2) = "D" : KittyHand1Value(2) = 7 : '7 of diamonds
        KittyHand1Suit(3) = "H" : KittyHand1Value(3) = 10 : '10 of hearts

        '2nd hand
        Hand2Dealer = 3 : 'West
        ' The dealer code for this deal is 3 (West). The other regular deals use 0 (South) and 2
        ' (East), and Hand1Dealer's 0 is the same South code as deal 3's.
        SouthHand2Suit(0) = "H" : SouthHand2Value(0) = 4 : '4 of hearts
        SouthHand2Suit(1) = "H" : SouthHand2Value(1) = 7 : '7 of hearts
        SouthHand2Suit(2) = "D" : SouthHand2Value(2) = 8 : '8 of diamonds
        SouthHand2Suit(3) = "D" : SouthHand2Value(3) = 10 : '10 of diamonds
        SouthHand2Suit(4) = "C" : SouthHand2Value(4) = 5 : '5 of clubs
        SouthHand2Suit(5) = "S" : SouthHand2Value(5) = 12
        SouthHand2Suit(6) = "H" : SouthHand2Value(6) = 3
        SouthHand2Suit(7) = "D" : SouthHand2Value(7) = 1
        SouthHand2Suit(8) = "D" : SouthHand2Value(8) = 3
        ' The hearts in the second deal are each present once: South 4, 7, 3, 10, 6; North 13, 2;
        ' East 11, 1, 12; West 8, 5; kitty 9.
        SouthHand2Suit(9) = "H" : SouthHand2Value(9) = 10
        SouthHand2Suit(10) = "H" : SouthHand2Value(10) = 6
        SouthHand2Suit(11) = "S" : SouthHand2Value(11) = 3

        ' North's second-deal hand has no hearts beyond 13 and 2; it is mostly spades and
        ' diamonds, with five of each.
        NorthHand2Suit(0) = "S" : NorthHand2Value(0) = 8
        NorthHand2Suit(1) = "H" : NorthHand2Value(1) = 13
        NorthHand2Suit(2) = "C" : NorthHand2Value(2) = 10
        NorthHand2Suit(3) = "S" : NorthHand2Value(3) = 1
        NorthHand2Suit(4) = "H" : NorthHand2Value(4) = 2
        NorthHand2Suit(5) = "C" : NorthHand2Value(5) = 7
        NorthHand2Suit(6) = "S" : NorthHand2Value(6) = 9
        NorthHand2Suit(7) = "D" : NorthHand2Value(7) = 11
        NorthHand2Suit(8) = "D" : NorthHand2Value(8) = 2
        NorthHand2Suit(9) = "D" : NorthHand2Value(9) = 6
        NorthHand2Suit(10) = "S" : NorthHand2Value(10) = 10
        NorthHand2Suit(11) = "D" : NorthHand2Value(11) = 5

        ' East's second-deal hand holds the ace of hearts (rank 1) and the 12 of hearts alongside
        ' five clubs.
        EastHand2Suit(0) = "D" : EastHand2Value(0) = 7
        EastHand2Suit(1) = "D" : EastHand2Value(1) = 9
        EastHand2Suit(2) = "H" : EastHand2Value(2) = 11
        EastHand2Suit(3) = "S" : EastHand2Value(3) = 13
        EastHand2Suit(4) = "S" : EastHand2Value(4) = 7
        EastHand2Suit(5) = "S" : EastHand2Value(5) = 6
        EastHand2Suit(6) = "C" : EastHand2Value(6) = 11
        EastHand2Suit(7) = "C" : EastHand2Value(7) = 9
        EastHand2Suit(8) = "H" : EastHand2Value(8) = 1
        EastHand2Suit(9) = "C" : EastHand2Value(9) = 4
        EastHand2Suit(10) = "C" : EastHand2Value(10) = 6
        EastHand2Suit(11) = "H" : EastHand2Value(11) = 12

        ' West's second-deal hand has six clubs: 12, 3, 8, 1 and 2 at indices 0, 5, 6, 7 and 11,
        ' plus none elsewhere, so index order is not suit order.
        WestHand2Suit(0) = "C" : WestHand2Value(0) = 12
        WestHand2Suit(1) = "S" : WestHand2Value(1) = 4
        WestHand2Suit(2) = "D" : WestHand2Value(2) = 13
        WestHand2Suit(3) = "D" : WestHand2Value(3) = 12
        WestHand2Suit(4) = "H" : WestHand2Value(4) = 8
        WestHand2Suit(5) = "C" : WestHand2Value(5) = 3
        WestHand2Suit(6) = "C" : WestHand2Value(6) = 8
        WestHand2Suit(7) = "C" : WestHand2Value(7) = 1
        WestHand2Suit(8) = "S" : WestHand2Value(8) = 2
        WestHand2Suit(9) = "S" : WestHand2Value(9) = 11
        WestHand2Suit(10) = "H" : WestHand2Value(10) = 5
        WestHand2Suit(11) = "C" : WestHand2Value(11) = 2

        ' The second kitty has one card of each suit, and its four cards complete the 52 with the
        ' four twelve-card seats above.
        KittyHand2Suit(0) = "H" : KittyHand2Value(0) = 9
        KittyHand2Suit(1) = "D" : KittyHand2Value(1) = 4
        KittyHand2Suit(2) = "C" : KittyHand2Value(2) = 13
        KittyHand2Suit(3) = "S" : KittyHand2Value(3) = 5

        '3rd hand
        Hand3Dealer = 0 : 'South
        ' The third deal has South (0) as dealer again, so two of the first three deals start from
        ' the same seat.
        SouthHand3Suit(0) = "D" : SouthHand3Value(0) = 4
        SouthHand3Suit(1) = "H" : SouthHand3Value(1) = 7
        SouthHand3Suit(2) = "H" : SouthHand3Value(2) = 10
        SouthHand3Suit(3) = "D" : SouthHand3Value(3) = 2
        SouthHand3Suit(4) = "C" : SouthHand3Value(4) = 8
        SouthHand3Suit(5) = "D" : SouthHand3Value(5) = 6
        SouthHand3Suit(6) = "H" : SouthHand3Value(6) = 9
        SouthHand3Suit(7) = "D" : SouthHand3Value(7) = 7
        SouthHand3Suit(8) = "S" : SouthHand3Value(8) = 9
        SouthHand3Suit(9) = "S" : SouthHand3Value(9) = 13
        SouthHand3Suit(10) = "S" : SouthHand3Value(10) = 10
        SouthHand3Suit(11) = "D" : SouthHand3Value(11) = 3

        ' North's third-deal hand is heavy in hearts, with six of them (4, 3, 8, 13, 5 and... at
        ' indices 0, 2, 3, 5, 10), and holds no diamonds except the 13.
        NorthHand3Suit(0) = "H" : NorthHand3Value(0) = 4
        NorthHand3Suit(1) = "C" : NorthHand3Value(1) = 4
        NorthHand3Suit(2) = "H" : NorthHand3Value(2) = 3
        NorthHand3Suit(3) = "H" : NorthHand3Value(3) = 8
        NorthHand3Suit(4) = "S" : NorthHand3Value(4) = 4
        NorthHand3Suit(5) = "H" : NorthHand3Value(5) = 13
        NorthHand3Suit(6) = "S" : NorthHand3Value(6) = 11
        NorthHand3Suit(7) = "D" : NorthHand3Value(7) = 13
        NorthHand3Suit(8) = "C" : NorthHand3Value(8) = 3
        NorthHand3Suit(9) = "C" : NorthHand3Value(9) = 6
        NorthHand3Suit(10) = "H" : NorthHand3Value(10) = 5
        NorthHand3Suit(11) = "S" : NorthHand3Value(11) = 7

        ' East's third-deal hand holds four aces, one of each suit: clubs, spades, diamonds and
        ' hearts at indices 0, 5, 7 and 11.
        EastHand3Suit(0) = "C" : EastHand3Value(0) = 1
        EastHand3Suit(1) = "C" : EastHand3Value(1) = 11
        EastHand3Suit(2) = "D" : EastHand3Value(2) = 5
        EastHand3Suit(3) = "S" : EastHand3Value(3) = 2
        EastHand3Suit(4) = "H" : EastHand3Value(4) = 6
        EastHand3Suit(5) = "S" : EastHand3Value(5) = 1
        EastHand3Suit(6) = "D" : EastHand3Value(6) = 8
        EastHand3Suit(7) = "D" : EastHand3Value(7) = 1
        EastHand3Suit(8) = "C" : EastHand3Value(8) = 2
        EastHand3Suit(9) = "S" : EastHand3Value(9) = 5
        EastHand3Suit(10) = "S" : EastHand3Value(10) = 8
        EastHand3Suit(11) = "H" : EastHand3Value(11) = 1

        ' West's third-deal hand holds five clubs at indices 2 to 5, plus the 12 of clubs at index
        ' 8.
        WestHand3Suit(0) = "D" : WestHand3Value(0) = 10
        WestHand3Suit(1) = "S" : WestHand3Value(1) = 6
        WestHand3Suit(2) = "C" : WestHand3Value(2) = 9
        WestHand3Suit(3) = "C" : WestHand3Value(3) = 13
        WestHand3Suit(4) = "C" : WestHand3Value(4) = 10
        WestHand3Suit(5) = "C" : WestHand3Value(5) = 5
        WestHand3Suit(6) = "H" : WestHand3Value(6) = 2
        WestHand3Suit(7) = "D" : WestHand3Value(7) = 12
        WestHand3Suit(8) = "C" : WestHand3Value(8) = 12
        WestHand3Suit(9) = "H" : WestHand3Value(9) = 12
        WestHand3Suit(10) = "S" : WestHand3Value(10) = 3
        WestHand3Suit(11) = "D" : WestHand3Value(11) = 11

        ' The third kitty again has one card per suit, four cards at indices 0 to 3.
        KittyHand3Suit(0) = "D" : KittyHand3Value(0) = 9
        KittyHand3Suit(1) = "S" : KittyHand3Value(1) = 12
        KittyHand3Suit(2) = "H" : KittyHand3Value(2) = 11
        KittyHand3Suit(3) = "C" : KittyHand3Value(3) = 7

        '4th hand
        Hand4Dealer = 2 : 'East
        ' The fourth deal uses East (2) as dealer, the only regular deal with that code.
        SouthHand4Suit(0) = "S" : SouthHand4Value(0) = 3
        SouthHand4Suit(1) = "D" : SouthHand4Value(1) = 3
        SouthHand4Suit(2) = "S" : SouthHand4Value(2) = 6
        SouthHand4Suit(3) = "D" : SouthHand4Value(3) = 13
        SouthHand4Suit(4) = "D" : SouthHand4Value(4) = 2
        SouthHand4Suit(5) = "C" : SouthHand4Value(5) = 1
        SouthHand4Suit(6) = "C" : SouthHand4Value(6) = 3
        SouthHand4Suit(7) = "C" : SouthHand4Value(7) = 9
        SouthHand4Suit(8) = "H" : SouthHand4Value(8) = 12
        SouthHand4Suit(9) = "S" : SouthHand4Value(9) = 11
        SouthHand4Suit(10) = "H" : SouthHand4Value(10) = 7
        SouthHand4Suit(11) = "C" : SouthHand4Value(11) = 7

        ' North's fourth-deal hand has four clubs (8, 12, 13, 2) and no ace.
        NorthHand4Suit(0) = "D" : NorthHand4Value(0) = 11
        NorthHand4Suit(1) = "S" : NorthHand4Value(1) = 4
        NorthHand4Suit(2) = "C" : NorthHand4Value(2) = 8
        NorthHand4Suit(3) = "D" : NorthHand4Value(3) = 4
        NorthHand4Suit(4) = "H" : NorthHand4Value(4) = 10
        NorthHand4Suit(5) = "C" : NorthHand4Value(5) = 12
        NorthHand4Suit(6) = "C" : NorthHand4Value(6) = 13
        NorthHand4Suit(7) = "H" : NorthHand4Value(7) = 8
        NorthHand4Suit(8) = "D" : NorthHand4Value(8) = 10
        NorthHand4Suit(9) = "H" : NorthHand4Value(9) = 4
        NorthHand4Suit(10) = "S" : NorthHand4Value(10) = 12
        NorthHand4Suit(11) = "C" : NorthHand4Value(11) = 2

        ' East's fourth-deal hand holds three aces (spades, hearts and diamonds) plus the 13 of
        ' spades and the 13 of hearts.
        EastHand4Suit(0) = "C" : EastHand4Value(0) = 10
        EastHand4Suit(1) = "S" : EastHand4Value(1) = 1
        EastHand4Suit(2) = "D" : EastHand4Value(2) = 12
        EastHand4Suit(3) = "S" : EastHand4Value(3) = 13
        EastHand4Suit(4) = "H" : EastHand4Value(4) = 1
        EastHand4Suit(5) = "S" : EastHand4Value(5) = 8
        EastHand4Suit(6) = "C" : EastHand4Value(6) = 11
        EastHand4Suit(7) = "D" : EastHand4Value(7) = 7
        EastHand4Suit(8) = "H" : EastHand4Value(8) = 2
        EastHand4Suit(9) = "H" : EastHand4Value(9) = 13
        EastHand4Suit(10) = "D" : EastHand4Value(10) = 1
        EastHand4Suit(11) = "H" : EastHand4Value(11) = 5

        ' West's fourth-deal hand spreads its twelve cards over all four suits, with four spades
        ' and four diamonds.
        WestHand4Suit(0) = "H" : WestHand4Value(0) = 11
        WestHand4Suit(1) = "S" : WestHand4Value(1) = 9
        WestHand4Suit(2) = "S" : WestHand4Value(2) = 10
        WestHand4Suit(3) = "C" : WestHand4Value(3) = 5
        WestHand4Suit(4) = "S" : WestHand4Value(4) = 5
        WestHand4Suit(5) = "D" : WestHand4Value(5) = 9
        WestHand4Suit(6) = "D" : WestHand4Value(6) = 8
        WestHand4Suit(7) = "D" : WestHand4Value(7) = 5
        WestHand4Suit(8) = "H" : WestHand4Value(8) = 9
        WestHand4Suit(9) = "S" : WestHand4Value(9) = 2
        WestHand4Suit(10) = "C" : WestHand4Value(10) = 4
        WestHand4Suit(11) = "C" : WestHand4Value(11) = 6

        ' The fourth kitty has two hearts, one spade and one diamond, and no clubs.
        KittyHand4Suit(0) = "H" : KittyHand4Value(0) = 3
        KittyHand4Suit(1) = "H" : KittyHand4Value(1) = 6
        KittyHand4Suit(2) = "S" : KittyHand4Value(2) = 7
        KittyHand4Suit(3) = "D" : KittyHand4Value(3) = 6


        '5th hand (These are the cards that caused the "short-suited" problem of Scenario 1)
        Hand5Dealer = 0 : 'South
        ' South's fifth-deal hand counts 2 hearts, 5 spades, 3 clubs and 2 diamonds, 12 in all.
        ' Spades run 1 to 13 once each across the deal: South 7, 5, 3, 13, 9; North 11, 8, 10;
        ' East 1, 2, 6; West 4, 12.
        SouthHand5Suit(0) = "H" : SouthHand5Value(0) = 6
        SouthHand5Suit(1) = "S" : SouthHand5Value(1) = 7
        SouthHand5Suit(2) = "C" : SouthHand5Value(2) = 3
        SouthHand5Suit(3) = "C" : SouthHand5Value(3) = 9
        SouthHand5Suit(4) = "S" : SouthHand5Value(4) = 5
        SouthHand5Suit(5) = "H" : SouthHand5Value(5) = 10
        SouthHand5Suit(6) = "S" : SouthHand5Value(6) = 3
        SouthHand5Suit(7) = "S" : SouthHand5Value(7) = 13
        SouthHand5Suit(8) = "D" : SouthHand5Value(8) = 4
        SouthHand5Suit(9) = "D" : SouthHand5Value(9) = 6
        SouthHand5Suit(10) = "C" : SouthHand5Value(10) = 12
        SouthHand5Suit(11) = "S" : SouthHand5Value(11) = 9

        ' North's fifth-deal hand holds five hearts and no ace.
        NorthHand5Suit(0) = "H" : NorthHand5Value(0) = 5
        NorthHand5Suit(1) = "S" : NorthHand5Value(1) = 11
        NorthHand5Suit(2) = "S" : NorthHand5Value(2) = 8
        NorthHand5Suit(3) = "H" : NorthHand5Value(3) = 8
        NorthHand5Suit(4) = "D" : NorthHand5Value(4) = 3
        NorthHand5Suit(5) = "H" : NorthHand5Value(5) = 12
        NorthHand5Suit(6) = "S" : NorthHand5Value(6) = 10
        NorthHand5Suit(7) = "C" : NorthHand5Value(7) = 13
        NorthHand5Suit(8) = "H" : NorthHand5Value(8) = 11
        NorthHand5Suit(9) = "D" : NorthHand5Value(9) = 7
        NorthHand5Suit(10) = "D" : NorthHand5Value(10) = 13
        NorthHand5Suit(11) = "C" : NorthHand5Value(11) = 10

        ' East's fifth-deal hand holds three aces (spades, diamonds and clubs) and five diamonds.
        EastHand5Suit(0) = "D" : EastHand5Value(0) = 2
        EastHand5Suit(1) = "S" : EastHand5Value(1) = 1
        EastHand5Suit(2) = "C" : EastHand5Value(2) = 5
        EastHand5Suit(3) = "D" : EastHand5Value(3) = 8
        EastHand5Suit(4) = "D" : EastHand5Value(4) = 12
        EastHand5Suit(5) = "D" : EastHand5Value(5) = 1
        EastHand5Suit(6) = "C" : EastHand5Value(6) = 4
        EastHand5Suit(7) = "C" : EastHand5Value(7) = 7
        EastHand5Suit(8) = "S" : EastHand5Value(8) = 2
        EastHand5Suit(9) = "S" : EastHand5Value(9) = 6
        EastHand5Suit(10) = "D" : EastHand5Value(10) = 5
        EastHand5Suit(11) = "C" : EastHand5Value(11) = 1

        ' West's fifth-deal hand holds five hearts, including the 13.
        WestHand5Suit(0) = "H" : WestHand5Value(0) = 9
        WestHand5Suit(1) = "D" : WestHand5Value(1) = 11
        WestHand5Suit(2) = "D" : WestHand5Value(2) = 9
        WestHand5Suit(3) = "H" : WestHand5Value(3) = 2
        WestHand5Suit(4) = "H" : WestHand5Value(4) = 7
        WestHand5Suit(5) = "H" : WestHand5Value(5) = 13
        WestHand5Suit(6) = "S" : WestHand5Value(6) = 4
        WestHand5Suit(7) = "S" : WestHand5Value(7) = 12
        WestHand5Suit(8) = "C" : WestHand5Value(8) = 6
        WestHand5Suit(9) = "H" : WestHand5Value(9) = 3
        WestHand5Suit(10) = "C" : WestHand5Value(10) = 11
        WestHand5Suit(11) = "C" : WestHand5Value(11) = 8

        ' The fifth kitty holds the ace of hearts and no spades, which fits spades being fully
        ' spread across the four seats.
        KittyHand5Suit(0) = "C" : KittyHand5Value(0) = 2
        KittyHand5Suit(1) = "H" : KittyHand5Value(1) = 4
        KittyHand5Suit(2) = "H" : KittyHand5Value(2) = 1
        KittyHand5Suit(3) = "D" : KittyHand5Value(3) = 10

        ' EvaluationHand is set to 0 on every load, between the regular and joker deal data;
        ' nothing else in this method reads or changes it.
        EvaluationHand = 0

        '=================================================================
        ' JOKERS
        '=================================================================
        '6th hand
        JokersHand1Dealer = 0 '(South is the Dealer)
        ' The joker deals keep the same parallel-array layout under Jokers-prefixed names. Each
        ' seat still fills indices 0 to 11, while the kitty grows to indices 0 to 5.
        JokersSouthHand1Suit(0) = "D" : JokersSouthHand1Value(0) = 2
        JokersSouthHand1Suit(1) = "H" : JokersSouthHand1Value(1) = 9
        JokersSouthHand1Suit(2) = "D" : JokersSouthHand1Value(2) = 3
        JokersSouthHand1Suit(3) = "S" : JokersSouthHand1Value(3) = 6
        JokersSouthHand1Suit(4) = "D" : JokersSouthHand1Value(4) = 6
        JokersSouthHand1Suit(5) = "D" : JokersSouthHand1Value(5) = 9
        JokersSouthHand1Suit(6) = "S" : JokersSouthHand1Value(6) = 11
        JokersSouthHand1Suit(7) = "H" : JokersSouthHand1Value(7) = 12
        JokersSouthHand1Suit(8) = "H" : JokersSouthHand1Value(8) = 13
        JokersSouthHand1Suit(9) = "S" : JokersSouthHand1Value(9) = 7
        JokersSouthHand1Suit(10) = "D" : JokersSouthHand1Value(10) = 11
        JokersSouthHand1Suit(11) = "H" : JokersSouthHand1Value(11) = 10

        ' North's sixth-deal hand has no joker; both jokers of this deal lie in the kitty.
        JokersNorthHand1Suit(0) = "S" : JokersNorthHand1Value(0) = 10
        JokersNorthHand1Suit(1) = "S" : JokersNorthHand1Value(1) = 5
        JokersNorthHand1Suit(2) = "C" : JokersNorthHand1Value(2) = 7
        JokersNorthHand1Suit(3) = "C" : JokersNorthHand1Value(3) = 1
        JokersNorthHand1Suit(4) = "H" : JokersNorthHand1Value(4) = 11
        JokersNorthHand1Suit(5) = "S" : JokersNorthHand1Value(5) = 3
        JokersNorthHand1Suit(6) = "C" : JokersNorthHand1Value(6) = 13
        JokersNorthHand1Suit(7) = "H" : JokersNorthHand1Value(7) = 4
        JokersNorthHand1Suit(8) = "H" : JokersNorthHand1Value(8) = 1
        JokersNorthHand1Suit(9) = "S" : JokersNorthHand1Value(9) = 13
        JokersNorthHand1Suit(10) = "H" : JokersNorthHand1Value(10) = 2
        JokersNorthHand1Suit(11) = "C" : JokersNorthHand1Value(11) = 10

        ' East's sixth-deal hand holds six diamonds, with the ace at index 0.
        JokersEastHand1Suit(0) = "D" : JokersEastHand1Value(0) = 1 : 'ACE
        JokersEastHand1Suit(1) = "D" : JokersEastHand1Value(1) = 8
        JokersEastHand1Suit(2) = "C" : JokersEastHand1Value(2) = 8
        JokersEastHand1Suit(3) = "S" : JokersEastHand1Value(3) = 12
        JokersEastHand1Suit(4) = "S" : JokersEastHand1Value(4) = 4
        JokersEastHand1Suit(5) = "C" : JokersEastHand1Value(5) = 3
        JokersEastHand1Suit(6) = "H" : JokersEastHand1Value(6) = 8
        JokersEastHand1Suit(7) = "C" : JokersEastHand1Value(7) = 5
        JokersEastHand1Suit(8) = "D" : JokersEastHand1Value(8) = 5
        JokersEastHand1Suit(9) = "S" : JokersEastHand1Value(9) = 2
        JokersEastHand1Suit(10) = "D" : JokersEastHand1Value(10) = 13
        JokersEastHand1Suit(11) = "D" : JokersEastHand1Value(11) = 12

        ' West's sixth-deal hand holds six clubs and the ace of spades at index 1.
        JokersWestHand1Suit(0) = "S" : JokersWestHand1Value(0) = 8
        JokersWestHand1Suit(1) = "S" : JokersWestHand1Value(1) = 1 : 'ACE OF SPADES
        JokersWestHand1Suit(2) = "H" : JokersWestHand1Value(2) = 5
        JokersWestHand1Suit(3) = "H" : JokersWestHand1Value(3) = 7
        JokersWestHand1Suit(4) = "C" : JokersWestHand1Value(4) = 12
        JokersWestHand1Suit(5) = "C" : JokersWestHand1Value(5) = 2
        JokersWestHand1Suit(6) = "C" : JokersWestHand1Value(6) = 9
        JokersWestHand1Suit(7) = "D" : JokersWestHand1Value(7) = 4
        JokersWestHand1Suit(8) = "S" : JokersWestHand1Value(8) = 9
        JokersWestHand1Suit(9) = "C" : JokersWestHand1Value(9) = 6
        JokersWestHand1Suit(10) = "C" : JokersWestHand1Value(10) = 4
        JokersWestHand1Suit(11) = "C" : JokersWestHand1Value(11) = 11

        ' 4 × 12 seat cards plus 6 kitty cards give 54, which is the 52 suited cards plus two
        ' jokers.
        JokersKittyHand1Suit(0) = "D" : JokersKittyHand1Value(0) = 7 ''JOKER HAND
        ' A joker has no rank: Value is Nothing and only the suit letter marks it. Code reading
        ' these arrays has to check Suit for "A" or "B" before it treats Value as a rank.
        JokersKittyHand1Suit(1) = "A" : JokersKittyHand1Value(1) = Nothing 'BIG JOKER"
        JokersKittyHand1Suit(2) = "D" : JokersKittyHand1Value(2) = 10
        ' Both jokers of the sixth deal sit in its kitty, at indices 1 and 3, with four suited
        ' cards around them.
        JokersKittyHand1Suit(3) = "B" : JokersKittyHand1Value(3) = Nothing 'LITTLE JOKER
        JokersKittyHand1Suit(4) = "H" : JokersKittyHand1Value(4) = 6
        JokersKittyHand1Suit(5) = "H" : JokersKittyHand1Value(5) = 3


        '7th hand
        JokersHand2Dealer = 2 '(East is the Dealer)
        ' Every joker deal holds exactly one "A" and one "B" entry, but in different places. Deal
        ' 6 has both in the kitty; deal 7 has B with East and A in the kitty; deals 8 and 10 have
        ' A with South and B with West; deal 9 has A with East and B with West.
        JokersSouthHand2Suit(0) = "D" : JokersSouthHand2Value(0) = 2
        JokersSouthHand2Suit(1) = "C" : JokersSouthHand2Value(1) = 12
        JokersSouthHand2Suit(2) = "D" : JokersSouthHand2Value(2) = 3
        JokersSouthHand2Suit(3) = "S" : JokersSouthHand2Value(3) = 1
        JokersSouthHand2Suit(4) = "S" : JokersSouthHand2Value(4) = 11
        JokersSouthHand2Suit(5) = "S" : JokersSouthHand2Value(5) = 12
        JokersSouthHand2Suit(6) = "H" : JokersSouthHand2Value(6) = 2
        JokersSouthHand2Suit(7) = "S" : JokersSouthHand2Value(7) = 6
        JokersSouthHand2Suit(8) = "C" : JokersSouthHand2Value(8) = 3
        JokersSouthHand2Suit(9) = "S" : JokersSouthHand2Value(9) = 2
        JokersSouthHand2Suit(10) = "H" : JokersSouthHand2Value(10) = 5
        JokersSouthHand2Suit(11) = "H" : JokersSouthHand2Value(11) = 3


        ' North's seventh-deal hand holds the aces of clubs and diamonds and three 13s.
        JokersNorthHand2Suit(0) = "C" : JokersNorthHand2Value(0) = 10
        JokersNorthHand2Suit(1) = "S" : JokersNorthHand2Value(1) = 5
        JokersNorthHand2Suit(2) = "S" : JokersNorthHand2Value(2) = 3
        JokersNorthHand2Suit(3) = "H" : JokersNorthHand2Value(3) = 13
        JokersNorthHand2Suit(4) = "C" : JokersNorthHand2Value(4) = 13
        JokersNorthHand2Suit(5) = "C" : JokersNorthHand2Value(5) = 1 '(ACE)
        JokersNorthHand2Suit(6) = "D" : JokersNorthHand2Value(6) = 13
        JokersNorthHand2Suit(7) = "D" : JokersNorthHand2Value(7) = 8
        JokersNorthHand2Suit(8) = "H" : JokersNorthHand2Value(8) = 11
        JokersNorthHand2Suit(9) = "D" : JokersNorthHand2Value(9) = 1
        JokersNorthHand2Suit(10) = "S" : JokersNorthHand2Value(10) = 9
        JokersNorthHand2Suit(11) = "C" : JokersNorthHand2Value(11) = 6


        ' East's seventh-deal hand keeps twelve entries, but one is a joker, so it holds only
        ' eleven suited cards.
        JokersEastHand2Suit(0) = "C" : JokersEastHand2Value(0) = 11
        JokersEastHand2Suit(1) = "H" : JokersEastHand2Value(1) = 7
        JokersEastHand2Suit(2) = "D" : JokersEastHand2Value(2) = 12
        JokersEastHand2Suit(3) = "H" : JokersEastHand2Value(3) = 4
        ' The little joker takes an ordinary seat index (4), so code looping over a hand meets it
        ' among the suited cards, not at a fixed position.
        JokersEastHand2Suit(4) = "B" : JokersEastHand2Value(4) = Nothing 'LITTLE JOKER

        JokersEastHand2Suit(5) = "C" : JokersEastHand2Value(5) = 9
        JokersEastHand2Suit(6) = "D" : JokersEastHand2Value(6) = 11
        JokersEastHand2Suit(7) = "D" : JokersEastHand2Value(7) = 7
        JokersEastHand2Suit(8) = "H" : JokersEastHand2Value(8) = 9
        JokersEastHand2Suit(9) = "S" : JokersEastHand2Value(9) = 10
        JokersEastHand2Suit(10) = "C" : JokersEastHand2Value(10) = 7
        JokersEastHand2Suit(11) = "C" : JokersEastHand2Value(11) = 4

        ' West's seventh-deal hand holds the ace of hearts and five hearts in all.
        JokersWestHand2Suit(0) = "S" : JokersWestHand2Value(0) = 7
        JokersWestHand2Suit(1) = "H" : JokersWestHand2Value(1) = 8
        JokersWestHand2Suit(2) = "D" : JokersWestHand2Value(2) = 9
        JokersWestHand2Suit(3) = "D" : JokersWestHand2Value(3) = 10
        JokersWestHand2Suit(4) = "H" : JokersWestHand2Value(4) = 1
        JokersWestHand2Suit(5) = "D" : JokersWestHand2Value(5) = 4
        JokersWestHand2Suit(6) = "D" : JokersWestHand2Value(6) = 5
        JokersWestHand2Suit(7) = "H" : JokersWestHand2Value(7) = 12
        JokersWestHand2Suit(8) = "S" : JokersWestHand2Value(8) = 4
        JokersWestHand2Suit(9) = "H" : JokersWestHand2Value(9) = 10
        JokersWestHand2Suit(10) = "S" : JokersWestHand2Value(10) = 8
        JokersWestHand2Suit(11) = "C" : JokersWestHand2Value(11) = 8

        ' The seventh kitty holds the big joker at index 4 among five suited cards.
        JokersKittyHand2Suit(0) = "S" : JokersKittyHand2Value(0) = 13
        JokersKittyHand2Suit(1) = "C" : JokersKittyHand2Value(1) = 2
        JokersKittyHand2Suit(2) = "C" : JokersKittyHand2Value(2) = 5
        JokersKittyHand2Suit(3) = "D" : JokersKittyHand2Value(3) = 6
        ' The big joker takes the kitty's fifth slot here; the kitty in the sixth deal has it at
        ' index 1, so its position varies by deal.
        JokersKittyHand2Suit(4) = "A" : JokersKittyHand2Value(4) = Nothing 'BIG JOKER
        JokersKittyHand2Suit(5) = "H" : JokersKittyHand2Value(5) = 6

        '8th hand  - This is before the move on people collecting their cards.
        JokersHand3Dealer = 2 '(East is the Dealer)
        ' The eighth deal uses East (2) as dealer, the same as the seventh.
        JokersSouthHand3Suit(0) = "C" : JokersSouthHand3Value(0) = 10
        JokersSouthHand3Suit(1) = "S" : JokersSouthHand3Value(1) = 13
        ' The big joker sits in South's hand at index 2, leaving South eleven suited cards.
        JokersSouthHand3Suit(2) = "A" : JokersSouthHand3Value(2) = Nothing 'BIG JOKER
        JokersSouthHand3Suit(3) = "C" : JokersSouthHand3Value(3) = 4
        JokersSouthHand3Suit(4) = "D" : JokersSouthHand3Value(4) = 5
        JokersSouthHand3Suit(5) = "S" : JokersSouthHand3Value(5) = 1
        JokersSouthHand3Suit(6) = "S" : JokersSouthHand3Value(6) = 3
        JokersSouthHand3Suit(7) = "H" : JokersSouthHand3Value(7) = 13
        JokersSouthHand3Suit(8) = "H" : JokersSouthHand3Value(8) = 3
        JokersSouthHand3Suit(9) = "C" : JokersSouthHand3Value(9) = 2
        JokersSouthHand3Suit(10) = "C" : JokersSouthHand3Value(10) = 7
        JokersSouthHand3Suit(11) = "C" : JokersSouthHand3Value(11) = 11

        ' North's eighth-deal hand opens with the aces of hearts and clubs at indices 0 and 1.
        JokersNorthHand3Suit(0) = "H" : JokersNorthHand3Value(0) = 1 '(ACE)
        JokersNorthHand3Suit(1) = "C" : JokersNorthHand3Value(1) = 1 '(ACE)
        JokersNorthHand3Suit(2) = "S" : JokersNorthHand3Value(2) = 4
        JokersNorthHand3Suit(3) = "S" : JokersNorthHand3Value(3) = 11
        JokersNorthHand3Suit(4) = "H" : JokersNorthHand3Value(4) = 5
        JokersNorthHand3Suit(5) = "S" : JokersNorthHand3Value(5) = 6
        JokersNorthHand3Suit(6) = "D" : JokersNorthHand3Value(6) = 11
        JokersNorthHand3Suit(7) = "C" : JokersNorthHand3Value(7) = 8
        JokersNorthHand3Suit(8) = "S" : JokersNorthHand3Value(8) = 5
        JokersNorthHand3Suit(9) = "H" : JokersNorthHand3Value(9) = 2
        JokersNorthHand3Suit(10) = "S" : JokersNorthHand3Value(10) = 8
        JokersNorthHand3Suit(11) = "D" : JokersNorthHand3Value(11) = 2

        ' East's eighth-deal hand holds six diamonds, including the ace at index 11.
        JokersEastHand3Suit(0) = "H" : JokersEastHand3Value(0) = 11
        JokersEastHand3Suit(1) = "D" : JokersEastHand3Value(1) = 3
        JokersEastHand3Suit(2) = "S" : JokersEastHand3Value(2) = 7
        JokersEastHand3Suit(3) = "D" : JokersEastHand3Value(3) = 13
        JokersEastHand3Suit(4) = "H" : JokersEastHand3Value(4) = 6
        JokersEastHand3Suit(5) = "D" : JokersEastHand3Value(5) = 12
        JokersEastHand3Suit(6) = "C" : JokersEastHand3Value(6) = 5
        JokersEastHand3Suit(7) = "D" : JokersEastHand3Value(7) = 9
        JokersEastHand3Suit(8) = "C" : JokersEastHand3Value(8) = 6
        JokersEastHand3Suit(9) = "D" : JokersEastHand3Value(9) = 4
        JokersEastHand3Suit(10) = "H" : JokersEastHand3Value(10) = 10
        JokersEastHand3Suit(11) = "D" : JokersEastHand3Value(11) = 1

        ' West's eighth-deal hand holds the little joker, so together with South's big joker both
        ' jokers are in player hands and none in the kitty.
        JokersWestHand3Suit(0) = "D" : JokersWestHand3Value(0) = 8
        JokersWestHand3Suit(1) = "H" : JokersWestHand3Value(1) = 9
        JokersWestHand3Suit(2) = "D" : JokersWestHand3Value(2) = 7
        JokersWestHand3Suit(3) = "C" : JokersWestHand3Value(3) = 9
        JokersWestHand3Suit(4) = "C" : JokersWestHand3Value(4) = 13
        ' Value is Nothing here as for every joker entry; the suit letter "B" is what identifies
        ' it.
        JokersWestHand3Suit(5) = "B" : JokersWestHand3Value(5) = Nothing 'LITTLE JOKER
        JokersWestHand3Suit(6) = "S" : JokersWestHand3Value(6) = 2
        JokersWestHand3Suit(7) = "S" : JokersWestHand3Value(7) = 12
        JokersWestHand3Suit(8) = "D" : JokersWestHand3Value(8) = 10
        JokersWestHand3Suit(9) = "C" : JokersWestHand3Value(9) = 12
        JokersWestHand3Suit(10) = "H" : JokersWestHand3Value(10) = 8
        JokersWestHand3Suit(11) = "C" : JokersWestHand3Value(11) = 3

        ' The eighth kitty holds six suited cards and no joker.
        JokersKittyHand3Suit(0) = "S" : JokersKittyHand3Value(0) = 9
        JokersKittyHand3Suit(1) = "D" : JokersKittyHand3Value(1) = 6
        JokersKittyHand3Suit(2) = "H" : JokersKittyHand3Value(2) = 4
        JokersKittyHand3Suit(3) = "H" : JokersKittyHand3Value(3) = 7
        JokersKittyHand3Suit(4) = "S" : JokersKittyHand3Value(4) = 10
        JokersKittyHand3Suit(5) = "H" : JokersKittyHand3Value(5) = 12

        '9th hand
        JokersHand4Dealer = 3 '(West is the Dealer)
        ' The ninth deal uses West (3) as dealer.
        JokersSouthHand4Suit(0) = "S" : JokersSouthHand4Value(0) = 13
        JokersSouthHand4Suit(1) = "C" : JokersSouthHand4Value(1) = 7
        JokersSouthHand4Suit(2) = "H" : JokersSouthHand4Value(2) = 4
        JokersSouthHand4Suit(3) = "S" : JokersSouthHand4Value(3) = 10
        JokersSouthHand4Suit(4) = "S" : JokersSouthHand4Value(4) = 11
        JokersSouthHand4Suit(5) = "H" : JokersSouthHand4Value(5) = 11
        JokersSouthHand4Suit(6) = "H" : JokersSouthHand4Value(6) = 12
        JokersSouthHand4Suit(7) = "D" : JokersSouthHand4Value(7) = 8
        JokersSouthHand4Suit(8) = "S" : JokersSouthHand4Value(8) = 9
        JokersSouthHand4Suit(9) = "S" : JokersSouthHand4Value(9) = 8
        JokersSouthHand4Suit(10) = "S" : JokersSouthHand4Value(10) = 3
        JokersSouthHand4Suit(11) = "D" : JokersSouthHand4Value(11) = 9

        ' North's ninth-deal hand holds the aces of spades and hearts.
        JokersNorthHand4Suit(0) = "C" : JokersNorthHand4Value(0) = 5
        JokersNorthHand4Suit(1) = "D" : JokersNorthHand4Value(1) = 7
        JokersNorthHand4Suit(2) = "C" : JokersNorthHand4Value(2) = 10
        JokersNorthHand4Suit(3) = "S" : JokersNorthHand4Value(3) = 1
        JokersNorthHand4Suit(4) = "C" : JokersNorthHand4Value(4) = 8
        JokersNorthHand4Suit(5) = "H" : JokersNorthHand4Value(5) = 5
        JokersNorthHand4Suit(6) = "H" : JokersNorthHand4Value(6) = 3
        JokersNorthHand4Suit(7) = "S" : JokersNorthHand4Value(7) = 4
        JokersNorthHand4Suit(8) = "C" : JokersNorthHand4Value(8) = 13
        JokersNorthHand4Suit(9) = "H" : JokersNorthHand4Value(9) = 1
        JokersNorthHand4Suit(10) = "S" : JokersNorthHand4Value(10) = 12
        JokersNorthHand4Suit(11) = "S" : JokersNorthHand4Value(11) = 5

        ' East's ninth-deal hand holds the big joker at index 4, so it has eleven suited cards.
        JokersEastHand4Suit(0) = "H" : JokersEastHand4Value(0) = 7
        JokersEastHand4Suit(1) = "H" : JokersEastHand4Value(1) = 8
        JokersEastHand4Suit(2) = "D" : JokersEastHand4Value(2) = 10
        JokersEastHand4Suit(3) = "C" : JokersEastHand4Value(3) = 11
        ' As in the seventh deal's East hand, the joker sits at index 4; its index carries no
        ' meaning beyond its place in the list.
        JokersEastHand4Suit(4) = "A" : JokersEastHand4Value(4) = Nothing 'BIG JOKER
        JokersEastHand4Suit(5) = "H" : JokersEastHand4Value(5) = 9
        JokersEastHand4Suit(6) = "C" : JokersEastHand4Value(6) = 9
        JokersEastHand4Suit(7) = "H" : JokersEastHand4Value(7) = 6
        JokersEastHand4Suit(8) = "C" : JokersEastHand4Value(8) = 3
        JokersEastHand4Suit(9) = "D" : JokersEastHand4Value(9) = 5
        JokersEastHand4Suit(10) = "D" : JokersEastHand4Value(10) = 2
        JokersEastHand4Suit(11) = "D" : JokersEastHand4Value(11) = 11

        ' West's ninth-deal hand holds the little joker, so this deal splits the two jokers
        ' between East and West.
        JokersWestHand4Suit(0) = "D" : JokersWestHand4Value(0) = 12
        JokersWestHand4Suit(1) = "C" : JokersWestHand4Value(1) = 4
        JokersWestHand4Suit(2) = "S" : JokersWestHand4Value(2) = 6
        JokersWestHand4Suit(3) = "C" : JokersWestHand4Value(3) = 1
        ' This is the little joker for the ninth deal; its rank is Nothing, as with the others.
        JokersWestHand4Suit(4) = "B" : JokersWestHand4Value(4) = Nothing 'LITTLE JOKER

        JokersWestHand4Suit(5) = "D" : JokersWestHand4Value(5) = 6
        JokersWestHand4Suit(6) = "C" : JokersWestHand4Value(6) = 6
        JokersWestHand4Suit(7) = "S" : JokersWestHand4Value(7) = 7
        JokersWestHand4Suit(8) = "H" : JokersWestHand4Value(8) = 2
        JokersWestHand4Suit(9) = "H" : JokersWestHand4Value(9) = 13
        JokersWestHand4Suit(10) = "S" : JokersWestHand4Value(10) = 2
        JokersWestHand4Suit(11) = "D" : JokersWestHand4Value(11) = 13

        ' The ninth kitty holds six suited cards, including the ace of diamonds, and no joker.
        JokersKittyHand4Suit(0) = "H" : JokersKittyHand4Value(0) = 10
        JokersKittyHand4Suit(1) = "D" : JokersKittyHand4Value(1) = 3
        JokersKittyHand4Suit(2) = "C" : JokersKittyHand4Value(2) = 12
        JokersKittyHand4Suit(3) = "D" : JokersKittyHand4Value(3) = 1
        JokersKittyHand4Suit(4) = "C" : JokersKittyHand4Value(4) = 2
        JokersKittyHand4Suit(5) = "D" : JokersKittyHand4Value(5) = 4

        '10th hand
        JokersHand5Dealer = 2 'East is the dealer
        ' The tenth deal uses East (2) as dealer.
        JokersSouthHand5Suit(0) = "H" : JokersSouthHand5Value(0) = 11
        JokersSouthHand5Suit(1) = "S" : JokersSouthHand5Value(1) = 6
        JokersSouthHand5Suit(2) = "H" : JokersSouthHand5Value(2) = 6
        JokersSouthHand5Suit(3) = "D" : JokersSouthHand5Value(3) = 8
        JokersSouthHand5Suit(4) = "D" : JokersSouthHand5Value(4) = 13
        JokersSouthHand5Suit(5) = "S" : JokersSouthHand5Value(5) = 13
        JokersSouthHand5Suit(6) = "D" : JokersSouthHand5Value(6) = 10
        ' South holds the big joker at index 7 in this deal.
        JokersSouthHand5Suit(7) = "A" : JokersSouthHand5Value(7) = Nothing 'BIG JOKER
        JokersSouthHand5Suit(8) = "C" : JokersSouthHand5Value(8) = 12
        JokersSouthHand5Suit(9) = "C" : JokersSouthHand5Value(9) = 6
        JokersSouthHand5Suit(10) = "D" : JokersSouthHand5Value(10) = 11
        JokersSouthHand5Suit(11) = "H" : JokersSouthHand5Value(11) = 9

        ' North's tenth-deal hand holds three aces (hearts, clubs and diamonds).
        JokersNorthHand5Suit(0) = "S" : JokersNorthHand5Value(0) = 12
        JokersNorthHand5Suit(1) = "H" : JokersNorthHand5Value(1) = 2
        JokersNorthHand5Suit(2) = "S" : JokersNorthHand5Value(2) = 3
        JokersNorthHand5Suit(3) = "H" : JokersNorthHand5Value(3) = 1 'ACE OF HEARTS
        JokersNorthHand5Suit(4) = "H" : JokersNorthHand5Value(4) = 5
        JokersNorthHand5Suit(5) = "C" : JokersNorthHand5Value(5) = 3
        JokersNorthHand5Suit(6) = "C" : JokersNorthHand5Value(6) = 1 '(ACE)
        JokersNorthHand5Suit(7) = "S" : JokersNorthHand5Value(7) = 4
        JokersNorthHand5Suit(8) = "D" : JokersNorthHand5Value(8) = 4
        JokersNorthHand5Suit(9) = "S" : JokersNorthHand5Value(9) = 5
        JokersNorthHand5Suit(10) = "S" : JokersNorthHand5Value(10) = 11
        JokersNorthHand5Suit(11) = "D" : JokersNorthHand5Value(11) = 1

        ' East's tenth-deal hand has no joker and ends with the 2 of clubs at index 11.
        JokersEastHand5Suit(0) = "S" : JokersEastHand5Value(0) = 2
        JokersEastHand5Suit(1) = "S" : JokersEastHand5Value(1) = 7
        JokersEastHand5Suit(2) = "C" : JokersEastHand5Value(2) = 7
        JokersEastHand5Suit(3) = "S" : JokersEastHand5Value(3) = 9
        JokersEastHand5Suit(4) = "C" : JokersEastHand5Value(4) = 10
        JokersEastHand5Suit(5) = "S" : JokersEastHand5Value(5) = 10
        JokersEastHand5Suit(6) = "D" : JokersEastHand5Value(6) = 3
        JokersEastHand5Suit(7) = "H" : JokersEastHand5Value(7) = 7
        JokersEastHand5Suit(8) = "H" : JokersEastHand5Value(8) = 10
        JokersEastHand5Suit(9) = "H" : JokersEastHand5Value(9) = 4
        JokersEastHand5Suit(10) = "C" : JokersEastHand5Value(10) = 5
        JokersEastHand5Suit(11) = "C" : JokersEastHand5Value(11) = 2 : 'DEUCE OF CLUBS

        ' West's little joker takes index 0, the first slot, so the hand starts with a card that
        ' has no rank.
        JokersWestHand5Suit(0) = "B" : JokersWestHand5Value(0) = Nothing 'LITTLE JOKER

        JokersWestHand5Suit(1) = "H" : JokersWestHand5Value(1) = 8
        JokersWestHand5Suit(2) = "C" : JokersWestHand5Value(2) = 13
        JokersWestHand5Suit(3) = "H" : JokersWestHand5Value(3) = 12
        JokersWestHand5Suit(4) = "C" : JokersWestHand5Value(4) = 4
        JokersWestHand5Suit(5) = "C" : JokersWestHand5Value(5) = 9
        JokersWestHand5Suit(6) = "D" : JokersWestHand5Value(6) = 7
        JokersWestHand5Suit(7) = "S" : JokersWestHand5Value(7) = 8
        JokersWestHand5Suit(8) = "D" : JokersWestHand5Value(8) = 5
        JokersWestHand5Suit(9) = "H" : JokersWestHand5Value(9) = 3
        JokersWestHand5Suit(10) = "C" : JokersWestHand5Value(10) = 11
        JokersWestHand5Suit(11) = "H" : JokersWestHand5Value(11) = 13

        ' The tenth kitty holds the ace of spades and four diamonds, and no joker.
        JokersKittyHand5Suit(0) = "S" : JokersKittyHand5Value(0) = 1
        JokersKittyHand5Suit(1) = "D" : JokersKittyHand5Value(1) = 6
        JokersKittyHand5Suit(2) = "D" : JokersKittyHand5Value(2) = 12
        JokersKittyHand5Suit(3) = "D" : JokersKittyHand5Value(3) = 9
        JokersKittyHand5Suit(4) = "C" : JokersKittyHand5Value(4) = 8
        JokersKittyHand5Suit(5) = "D" : JokersKittyHand5Value(5) = 2

        'End of hard coded preselected card evaluation hands setup

        Button6.Visible = False
        ' All three buttons start hidden and disabled on each load. Only ShowButtons can bring
        ' BtnLet and Button6 back; Button1 stays hidden whatever its value.
        Button6.Enabled = False
        Button1.Visible = False
        Button1.Enabled = False
        BtnLet.Visible = False
        BtnLet.Enabled = False

        ' "A" shows and enables both BtnLet and Button6.
        If ShowButtons = "A" Then
            BtnLet.Visible = True
            BtnLet.Enabled = True
            Button6.Visible = True
            Button6.Enabled = True
        End If

        ' "Y" shows only BtnLet. Since the two checks test different values, at most one applies.
        ' Any other value, including an empty one, leaves all three buttons hidden.
        If ShowButtons = "Y" Then
            BtnLet.Visible = True
            BtnLet.Enabled = True
        End If

    End Sub

End Class
