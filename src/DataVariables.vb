Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop.Outlook

''' <summary>
''' Every field here exists once for the whole program, and every form reads and writes that same
''' copy. Nothing resets between deals, games or tournament rounds unless code assigns it. Integer
''' fields start at 0, Date fields at Date.MinValue, and String, array and form fields at Nothing.
''' The module has no access modifier, so it is Friend. Its Public members are therefore no more
''' visible outside the assembly than its Friend ones.
''' </summary>
Module DataVariables

    'Variables for Analyze.vb - Declaration Section
    Friend EvaluationHand As Integer
    ''' <summary>
    ''' HandRotation, like EvaluationHand, is an Integer with no range attached to it. A negative
    ''' value, or one past the five numbered hand sets, is stored as given, so any limit has to be
    ''' applied by the code that reads it.
    ''' </summary>
    Friend HandRotation As Integer
    ''' <summary>
    ''' There are five numbered dealer fields for plain decks and five for jokers decks, the same
    ''' count as the Hand1 to Hand5 and JokersHand1 to JokersHand5 array sets further down. All of
    ''' them start at 0.
    ''' </summary>
    Friend Hand1Dealer As Integer
    Friend Hand2Dealer As Integer
    Friend Hand3Dealer As Integer
    Friend Hand4Dealer As Integer
    Friend Hand5Dealer As Integer
    ''' <summary>
    ''' Each JokersHandNDealer is a separate Integer from the plain HandNDealer with the same
    ''' number. The two can hold different values, and assigning one never changes the other.
    ''' </summary>
    Friend JokersHand1Dealer As Integer
    Friend JokersHand2Dealer As Integer
    Friend JokersHand3Dealer As Integer
    Friend JokersHand4Dealer As Integer
    Friend JokersHand5Dealer As Integer

    'Variables for Form1.vb - Declaration Section
    Friend Const Title As String = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM"
    ''' <summary>
    ''' The same character is typed literally inside Title, and the two constants are independent,
    ''' so changing one leaves the other as it is. The character is not ASCII. It survives only if
    ''' this source file is saved in an encoding that keeps it.
    ''' </summary>
    Friend Const TrademarkSymbol As String = "®"
    ''' <summary>
    ''' Compared with the Visual Basic = operator, a String field that is still Nothing equals the
    ''' empty string, so ShowControls = "" is True before the first assignment. Only a test such as
    ''' ShowControls Is Nothing tells the unassigned state apart from an empty one.
    ''' </summary>
    Friend ShowControls As String
    ''' <summary>
    ''' myOlApp, olFolderInbox, L and LCN have no As clause, so they are Object and every call on
    ''' them is bound late at run time. These declarations compile only because Option Strict is
    ''' Off. A misspelt member on them is not caught until the call runs, and then it throws
    ''' MissingMemberException.
    ''' </summary>
    Friend myOlApp
    ''' <summary>
    ''' The brackets are required because NameSpace is a reserved word in Visual Basic. The type
    ''' itself is the Outlook NameSpace interface brought in by the Imports line, as are Folder and
    ''' MailItem below. Values held in these fields are COM references and stay reachable until the
    ''' field is set back to Nothing.
    ''' </summary>
    Friend myNameSpace As [NameSpace]
    ''' <summary>
    ''' Myfolder has a declared interface type, so unlike the untyped Outlook fields its member
    ''' calls are checked when the program is compiled. Visual Basic ignores case in names, so
    ''' MyFolder written anywhere in the project reaches this same field.
    ''' </summary>
    Friend Myfolder As Folder
    ''' <summary>
    ''' olFolderInbox here is an untyped Object field, not the Outlook enumeration member of the
    ''' same name. An unqualified olFolderInbox anywhere in the program, unless a local of that name
    ''' shadows it, resolves to this field, which is Nothing until assigned. The enumeration value
    ''' is reached only as OlDefaultFolders.olFolderInbox.
    ''' </summary>
    Friend olFolderInbox
    ''' <summary>
    ''' One MailItem reference is held at a time. Code that works on two messages at once has to
    ''' keep the second in a local, because the next assignment here replaces the first.
    ''' </summary>
    Friend myItem As MailItem
    ''' <summary>
    ''' As a Const this cannot change while the program runs. Any statement that assigns to
    ''' UniversalProductCode fails to compile, unlike the String fields declared around it.
    ''' </summary>
    Friend Const UniversalProductCode As String = "B"
    ''' <summary>
    ''' RequestString is a different field from Request, which is declared further down as another
    ''' String. Assigning one leaves the other as it was, so code that needs both in step must write
    ''' both.
    ''' </summary>
    Friend RequestString As String
    ''' <summary>
    ''' Directory strings such as CheckDirectory and ProgramDirectory hold exactly what was
    ''' assigned, with or without a trailing separator. Joining a file name with &amp; needs the
    ''' separator supplied by the caller, whereas IO.Path.Combine adds one when it is missing.
    ''' </summary>
    Friend CheckDirectory As String
    Friend ProgramDirectory As String
    ''' <summary>
    ''' String flags such as FirstLoad and EndLoad start as Nothing. Calling an instance member such
    ''' as .Length or .Trim() on one before it is assigned throws NullReferenceException.
    ''' </summary>
    Friend FirstLoad As String
    Friend StartDate As String
    ''' <summary>
    ''' MyEmailAddress and EncodedEMailAddress are independent strings. Changing the plain address
    ''' leaves the encoded one holding its earlier value until code assigns it again.
    ''' </summary>
    Friend MyEmailAddress As String
    Friend MailDirectory As String
    Friend DirectoryPath As String
    ''' <summary>
    ''' HiddenDirectory and HiddenPath are separate fields, as are DirectoryPath and Path. None of
    ''' them is derived from another in this module, so each has to be assigned on its own.
    ''' </summary>
    Friend HiddenDirectory As String
    Friend ProductActivationCode As String
    ''' <summary>
    ''' ProductActivationCode and DecodedActivationKey are not computed from each other here. Both
    ''' stay Nothing until code assigns each of them.
    ''' </summary>
    Friend DecodedActivationKey As String
    Friend HiddenMachineId As String
    ''' <summary>
    ''' HiddenMachineId, MachineId and IncomingMachineId are three separate strings. This file sets
    ''' no Option Compare, so whether an = comparison between them ignores letter case depends on
    ''' the project's setting.
    ''' </summary>
    Friend MachineId As String
    Friend IncomingMachineId As String
    ''' <summary>
    ''' DateDownloaded, ProductActivationDate and ExpirationDate are Date values and start at
    ''' Date.MinValue. StartDate, CurrentDate and ExpireDate are Strings and start as Nothing.
    ''' Converting between the two kinds with CDate or CStr follows the current culture's date
    ''' format.
    ''' </summary>
    Friend DateDownloaded As Date
    ''' <summary>
    ''' ProductState accepts any text, Nothing included. The set of values it may hold is fixed only
    ''' by the code that tests it.
    ''' </summary>
    Friend ProductState As String
    Friend EncodedProductSerialNumber As String
    Friend EncodedEMailAddress As String
    ''' <summary>
    ''' ProductSerialNumber, IncomingProductSerialNumber, HiddenProductSerialNumber,
    ''' EncodedProductSerialNumber and SerialNumber are five distinct fields. A value written to any
    ''' one of them is not seen through the others.
    ''' </summary>
    Friend ProductSerialNumber As String
    Friend IncomingProductSerialNumber As String
    ''' <summary>
    ''' ProductActivationDate starts at Date.MinValue, so a DateDiff in days from it to the present
    ''' returns a count in the hundreds of thousands rather than zero. An unset date is recognised
    ''' only by comparing the field with Date.MinValue.
    ''' </summary>
    Friend ProductActivationDate As Date
    Friend IncomingProductCode As String
    Friend UserID As String
    ''' <summary>
    ''' Visual Basic ignores case, so a reference written as ApprovedMachineId reaches this same
    ''' field. It is still a different field from MachineId and HiddenMachineId.
    ''' </summary>
    Friend ApprovedMachineID As String
    Friend HiddenProductSerialNumber As String
    Friend HiddenProductCode As String
    ''' <summary>
    ''' Standard module members are found before names that come in through Imports. An unqualified
    ''' Path anywhere in the project therefore binds to this String field rather than
    ''' System.IO.Path, and the framework class has to be written as IO.Path or System.IO.Path.
    ''' </summary>
    Friend Path As String
    Friend HiddenPath As String
    ''' <summary>
    ''' SavePath, HiddenPath and Path are separate strings. Assigning one location leaves the others
    ''' unchanged.
    ''' </summary>
    Friend SavePath As String
    ''' <summary>
    ''' Query, Request, Subject and From are broad names. A local variable or class member with the
    ''' same name hides the module field inside its own scope, and code there reads the local value
    ''' instead of this one.
    ''' </summary>
    Friend Query As String
    ''' <summary>
    ''' Digit2 and Digit4 start at 0. Reading either before assignment yields 0, which cannot be
    ''' told apart from a stored 0.
    ''' </summary>
    Friend Digit2 As Integer
    Friend Digit4 As Integer
    ''' <summary>
    ''' Both arrays are Nothing until a ReDim or an assignment gives them elements. Indexing either
    ''' one before that throws NullReferenceException.
    ''' </summary>
    Friend Alphabet() As String
    Friend ScrambledAlphabet() As String
    Friend N As Integer
    Friend Y As Integer
    Friend Z As Integer
    ''' <summary>
    ''' Limit starts at 0. Until it is assigned, For i = 1 To Limit runs no times and For i = 0 To
    ''' Limit runs exactly once.
    ''' </summary>
    Friend Limit As Integer
    Friend SerialNumber As String
    ''' <summary>
    ''' Character is a String, not a Char, so it can hold text of any length. A Char assigned to it
    ''' becomes a one-character String.
    ''' </summary>
    Friend Character As String
    Friend CurrentDate As String
    Friend ExpireDate As String
    Friend ExpirationDate As Date
    ''' <summary>
    ''' Days is a Double and keeps fractions. Assigning it to an Integer under Option Strict Off
    ''' rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Friend Days As Double
    ''' <summary>
    ''' An unassigned DateInterval holds 0, which is DateInterval.Year. A DateAdd or DateDiff call
    ''' made with this field before it is set therefore works in years.
    ''' </summary>
    Friend IntervalType As DateInterval
    ''' <summary>
    ''' Assigning one array variable to another, as in UserNameLetters = NameLetters, makes both
    ''' names refer to the same array. An element written through either name is then seen through
    ''' both, until one of them is given a new array.
    ''' </summary>
    Friend NameLetters() As String
    Friend UserNameLetters() As String
    ''' <summary>
    ''' ReversedName and ReversedUserName are independent of NameLetters and UserNameLetters.
    ''' Nothing here keeps a reversed string in step with the letters it came from.
    ''' </summary>
    Friend ReversedName As String
    Friend ReversedUserName As String
    Friend EncodedName As String
    Friend EncodedUserName As String
    ''' <summary>
    ''' ConvertedNumber is a String. Under Option Strict Off, + between it and a number converts the
    ''' text and adds, so "1" + 2 gives 3, while &amp; always joins text, so "1" &amp; 2 gives "12".
    ''' </summary>
    Friend ConvertedNumber As String
    Friend X As Integer
    ''' <summary>
    ''' PCName and UserName are separate from the per-seat names such as SouthName declared further
    ''' down.
    ''' </summary>
    Friend PCName As String
    Friend UserName As String
    Friend L
    Friend LCN
    ''' <summary>
    ''' NChar holds text rather than a single Char, so it can also hold more than one character or
    ''' Nothing.
    ''' </summary>
    Friend NChar As String
    ''' <summary>
    ''' PrintRec, HiddenName and HiddenData are unrelated String fields. Each keeps the last text
    ''' written until the next assignment.
    ''' </summary>
    Friend PrintRec As String
    Friend HiddenName As String
    Friend HiddenData As String
    Friend ProductCode As String
    ''' <summary>
    ''' DownloadType and ProductCode are Strings, so a number assigned to either is stored as text
    ''' and compares as text. As text, "10" sorts before "9".
    ''' </summary>
    Friend DownloadType As String
    ''' <summary>
    ''' Visual Basic ignores case, so NoteText written elsewhere names this same field.
    ''' </summary>
    Friend Notetext As String
    Friend MyDirectory As String
    Friend Subject As String
    Friend From As String
    Friend Request As String
    ''' <summary>
    ''' AttachmentPath is separate from Path and SavePath, and none of them is set from another
    ''' here.
    ''' </summary>
    Friend AttachmentPath As String
    Friend EndLoad As String

    'General Variables
    Public ShowButtons As String
    ''' <summary>
    ''' From4 and From6 are two separate fields, not elements of an array, and are distinct from
    ''' From above. No index reaches them, so each has to be named directly.
    ''' </summary>
    Public From4 As String
    Public From6 As String
    ''' <summary>
    ''' FoundSet and CanReplayTournamentSets are Public String flags. Like the Friend ones, each
    ''' starts as Nothing.
    ''' </summary>
    Public FoundSet As String
    Public CanReplayTournamentSets As String
    ''' <summary>
    ''' FR1, FR5, FC and FP are declared without New and stay Nothing until code assigns a form.
    ''' Unlike frmA and the forms at the end of the module, nothing here creates them.
    ''' </summary>
    Friend FR1 As frmReplay
    Friend FR5 As frmReplay2
    Friend FC As frmComparison
    ''' <summary>
    ''' Iteration is a separate Integer from ReplayIteration further down. Advancing one does not
    ''' move the other.
    ''' </summary>
    Friend Iteration As Integer
    Friend FirstRound As String
    ''' <summary>
    ''' ReplayHand is an Integer, while RePlayTournamentHandAgain further down is a String flag.
    ''' They share no storage.
    ''' </summary>
    Friend ReplayHand As Integer
    ''' <summary>
    ''' ReplayPath, TournamentDirectory and MyPlayerDirectory are independent directory strings.
    ''' </summary>
    Friend ReplayPath As String

    'Cyclone Variables - Variables for Tournament Play

    Friend TournamentDirectory As String
    ''' <summary>
    ''' StartReplayTournament, InTournament and TournamentPlayFinished are String flags with no
    ''' shared state, so more than one can hold a set value at the same time.
    ''' </summary>
    Friend StartReplayTournament As String
    Friend InTournament As String
    Friend TournamentPlayFinished As String
    ''' <summary>
    ''' PlayersThisRound, PlayerNamesThisRound, TournamentNames and the two tournament score arrays
    ''' are Nothing until ReDim. A plain ReDim replaces the contents with defaults. Resizing during
    ''' a tournament without Preserve therefore loses the names and scores gathered so far.
    ''' </summary>
    Friend PlayersThisRound() As Integer
    Friend PlayerNamesThisRound() As String
    ''' <summary>
    ''' MyPlayerNumber starts at 0. As an index into a ReDim'd zero-based array, 0 picks the first
    ''' element, so an unassigned number cannot be told apart from a choice of the first slot.
    ''' </summary>
    Friend MyPlayerNumber As Integer
    Friend MyPlayerDirectory As String
    ''' <summary>
    ''' When PNdx or TNdx indexes one of the tournament arrays, it must lie from 0 to that array's
    ''' UBound. Otherwise the access throws IndexOutOfRangeException.
    ''' </summary>
    Friend PNdx As Integer
    Friend TournamentStatus As String
    Friend NewTournamentStarted As String
    Friend TournamentNames() As String
    Friend TournamentBlueScore() As Integer
    Friend TournamentRedScore() As Integer
    ''' <summary>
    ''' TBostonCount and the two tie-break scores start at 0. They are separate from
    ''' NorthSouthTournamentScore and EastWestTournamentScore.
    ''' </summary>
    Friend TBostonCount As Integer
    Friend TBreakerBlueScore As Integer
    Friend TBreakerRedScore As Integer
    Friend TNdx As Integer
    ''' <summary>
    ''' TournamentNumber is an Integer and TournamentType a String, so the number compares
    ''' numerically while the type compares as text.
    ''' </summary>
    Friend TournamentNumber As Integer
    Friend TournamentType As String

    ''' <summary>
    ''' FlashCount is an Integer. Visual Basic checks integer arithmetic for overflow by default, so
    ''' adding past 2,147,483,647 throws OverflowException rather than wrapping round.
    ''' </summary>
    Public FlashCount As Integer
    ''' <summary>
    ''' DiscardError is a String, not an Exception. It holds whatever text is assigned and carries
    ''' no stack trace.
    ''' </summary>
    Friend DiscardError As String
    Friend FP As frmPlayer
    ''' <summary>
    ''' TReqStatus is a String flag, separate from TournamentStatus.
    ''' </summary>
    Friend TReqStatus As String

    'Variables for Form2.vb - Declaration Section
    Friend SelectedSouthBumpedOnce As String
    ''' <summary>
    ''' The Hold counts are Integers, a value type, so copying SouthTotalSpadeCount into
    ''' HoldSouthTotalSpadeCount takes the number at that moment. Later changes to the live count do
    ''' not reach the Hold copy until it is assigned again.
    ''' </summary>
    Friend HoldSouthTotalSpadeCount As Integer
    Friend HoldSouthTotalHeartCount As Integer
    Friend HoldSouthTotalClubCount As Integer
    Friend HoldSouthTotalDiamondCount As Integer
    ''' <summary>
    ''' SelectedSouthSuitHandDirection and SouthHandDirection are two distinct Strings. Setting the
    ''' selected direction leaves SouthHandDirection as it was.
    ''' </summary>
    Friend SelectedSouthSuitHandDirection As String
    ''' <summary>
    ''' SelectedSouthBid is distinct from SouthBidLevel, SouthBidDirection and SouthSuit declared in
    ''' the bid section. Writing the selected bid sets none of them.
    ''' </summary>
    Friend SelectedSouthBid As String
    Friend SelectedSouthTrumpSuit As String
    ''' <summary>
    ''' SelectedSouthBestUptownSuit and SelectedSouthBestDowntownSuit are separate from
    ''' SelectedSouthTrumpSuit, so the chosen trump can differ from both.
    ''' </summary>
    Friend SelectedSouthBestUptownSuit As String
    Friend SelectedSouthBestDowntownSuit As String
    ''' <summary>
    ''' South keeps nine follow-on suit fields: Second, Third and Fourth in a plain, an Uptown and a
    ''' Downtown set. Each set is independent, so filling one leaves the other two at Nothing.
    ''' </summary>
    Friend SelectedSouthSecondSuit As String
    Friend SelectedSouthThirdSuit As String
    Friend SelectedSouthFourthSuit As String
    Friend SelectedSouthUptownSecondSuit As String
    Friend SelectedSouthUptownThirdSuit As String
    Friend SelectedSouthUptownFourthSuit As String
    Friend SelectedSouthDowntownSecondSuit As String
    Friend SelectedSouthDowntownThirdSuit As String
    Friend SelectedSouthDowntownFourthSuit As String
    ''' <summary>
    ''' South's sorted-hand arrays are declared without bounds and are Nothing until ReDim.
    ''' SortedNorthHand, SortedEastHand and SortedWestHand at the end of the module start with one
    ''' slot instead. UBound or Length on the South arrays before ReDim throws
    ''' NullReferenceException, while on the others it returns 0 and 1.
    ''' </summary>
    Friend SortedSouthHand() As Image
    ''' <summary>
    ''' SortedSouthHandSuit, SortedSouthHandValue and SortedSouthHandJokerValue sit beside
    ''' SortedSouthHand. A ReDim on one does not resize the others, so each needs its own ReDim to
    ''' the same upper bound.
    ''' </summary>
    Friend SortedSouthHandSuit() As String
    Friend SortedSouthHandValue() As Integer
    ''' <summary>
    ''' SortedSouthHandJokerValue is its own array, separate from SortedSouthHandValue. A value
    ''' written into one is not written to the other.
    ''' </summary>
    Friend SortedSouthHandJokerValue() As Integer
    ''' <summary>
    ''' SouthHandJokerCount is a scalar Integer, while SouthJokers below is an array. Nothing here
    ''' keeps the count equal to any length of that array.
    ''' </summary>
    Friend SouthHandJokerCount As Integer
    Friend SouthMustBid As String
    Friend SouthHandDirection As String
    ''' <summary>
    ''' SouthHandDiscard holds Strings and starts as Nothing, like the suit arrays after it.
    ''' </summary>
    Friend SouthHandDiscard() As String
    ''' <summary>
    ''' SouthSpades and the other South suit arrays hold Integers, whereas the per-card South flags
    ''' further down are Strings. The two forms are not linked, so updating one leaves the other as
    ''' it was.
    ''' </summary>
    Friend SouthSpades() As Integer
    Friend SouthJokers() As Integer
    Friend SouthHearts() As Integer
    Friend SouthDiamonds() As Integer
    Friend SouthClubs() As Integer
    ''' <summary>
    ''' SouthTotalSpadeCount is a single Integer and SouthSpadeCount() below is an array, despite
    ''' the similar names. Assigning the total does not touch the array, and the reverse also holds.
    ''' </summary>
    Friend SouthTotalSpadeCount As Integer
    Friend SouthTotalHeartCount As Integer
    Friend SouthTotalClubCount As Integer
    Friend SouthTotalDiamondCount As Integer
    Friend SouthSpadeCount() As Integer
    Friend SouthHeartCount() As Integer
    Friend SouthDiamondCount() As Integer
    Friend SouthClubCount() As Integer
    ''' <summary>
    ''' One String flag per card: 13 ranks in each of four suits plus BigJoker and SmallJoker, 54
    ''' per seat. Each is a separate field, so clearing a seat's flags means assigning all 54.
    ''' </summary>
    Friend SouthBigJoker As String
    Friend SouthSmallJoker As String
    Friend SouthSpadesAce As String
    Friend SouthSpadesKing As String
    Friend SouthSpadesQueen As String
    Friend SouthSpadesJack As String
    Friend SouthSpadesTen As String
    Friend SouthSpadesNine As String
    Friend SouthSpadesEight As String
    Friend SouthSpadesSeven As String
    Friend SouthSpadesSix As String
    Friend SouthSpadesFive As String
    Friend SouthSpadesFour As String
    Friend SouthSpadesThree As String
    Friend SouthSpadesTwo As String
    Friend SouthHeartsAce As String
    Friend SouthHeartsKing As String
    Friend SouthHeartsQueen As String
    Friend SouthHeartsJack As String
    Friend SouthHeartsTen As String
    Friend SouthHeartsNine As String
    Friend SouthHeartsEight As String
    Friend SouthHeartsSeven As String
    Friend SouthHeartsSix As String
    Friend SouthHeartsFive As String
    Friend SouthHeartsFour As String
    Friend SouthHeartsThree As String
    Friend SouthHeartsTwo As String
    Friend SouthClubsAce As String
    Friend SouthClubsKing As String
    Friend SouthClubsQueen As String
    Friend SouthClubsJack As String
    Friend SouthClubsTen As String
    Friend SouthClubsNine As String
    Friend SouthClubsEight As String
    Friend SouthClubsSeven As String
    Friend SouthClubsSix As String
    Friend SouthClubsFive As String
    Friend SouthClubsFour As String
    Friend SouthClubsThree As String
    Friend SouthClubsTwo As String
    Friend SouthDiamondsAce As String
    Friend SouthDiamondsKing As String
    Friend SouthDiamondsQueen As String
    Friend SouthDiamondsJack As String
    Friend SouthDiamondsTen As String
    Friend SouthDiamondsNine As String
    Friend SouthDiamondsEight As String
    Friend SouthDiamondsSeven As String
    Friend SouthDiamondsSix As String
    Friend SouthDiamondsFive As String
    Friend SouthDiamondsFour As String
    Friend SouthDiamondsThree As String
    Friend SouthDiamondsTwo As String
    ''' <summary>
    ''' North, East and West carry Bypassed, Strongest, Reevaluated and Original count fields that
    ''' South does not have. SouthMustBid has no counterpart for the other seats.
    ''' </summary>
    Friend NorthBypassedSpadesOnce As String
    Friend NorthBypassedHeartsOnce As String
    Friend NorthBypassedClubsOnce As String
    Friend NorthBypassedDiamondsOnce As String
    Friend SelectedNorthBumpedOnce As String
    ''' <summary>
    ''' NorthStrongestSuit, NorthSecondStrongestSuit, NorthThirdStrongestSuit and NorthWeakestSuit
    ''' are four separate strings. Nothing in the declarations stops two of them from naming the
    ''' same suit.
    ''' </summary>
    Friend NorthStrongestSuit As String
    Friend NorthSecondStrongestSuit As String
    Friend NorthThirdStrongestSuit As String
    Friend NorthWeakestSuit As String
    Friend HoldNorthTotalSpadeCount As Integer
    Friend HoldNorthTotalHeartCount As Integer
    Friend HoldNorthTotalClubCount As Integer
    Friend HoldNorthTotalDiamondCount As Integer
    Friend SelectedNorthSuitHandDirection As String
    Friend SelectedNorthBid As String
    Friend SelectedNorthTrumpSuit As String
    Friend SelectedNorthBestUptownSuit As String
    Friend SelectedNorthBestDowntownSuit As String
    Friend SelectedNorthSecondSuit As String
    Friend SelectedNorthThirdSuit As String
    Friend SelectedNorthFourthSuit As String
    Friend SelectedNorthUptownSecondSuit As String
    Friend SelectedNorthUptownThirdSuit As String
    Friend SelectedNorthUptownFourthSuit As String
    Friend SelectedNorthDowntownSecondSuit As String
    Friend SelectedNorthDowntownThirdSuit As String
    Friend SelectedNorthDowntownFourthSuit As String
    ''' <summary>
    ''' Only the Second, Third and Fourth suits have Reevaluated copies. North has no Reevaluated
    ''' trump or best-suit field.
    ''' </summary>
    Friend ReevaluatedNorthSecondSuit As String
    Friend ReevaluatedNorthThirdSuit As String
    Friend ReevaluatedNorthFourthSuit As String
    ''' <summary>
    ''' North keeps five Original counts, one per suit plus trump. They are separate from
    ''' NorthTotalSpadeCount and its siblings, so an Original value stays fixed while the totals
    ''' change unless code writes it again.
    ''' </summary>
    Friend NorthOriginalSpadeCount As Integer
    Friend NorthOriginalHeartCount As Integer
    Friend NorthOriginalClubCount As Integer
    Friend NorthOriginalDiamondCount As Integer
    Friend NorthOriginalTrumpCount As Integer
    ''' <summary>
    ''' NorthHandJokerCount starts at 0, the same value a hand with no jokers would hold, so an
    ''' unassigned count reads as none.
    ''' </summary>
    Friend NorthHandJokerCount As Integer
    Friend NorthHandDirection As String
    ''' <summary>
    ''' NorthHandDiscard is a String array and stays Nothing until ReDim, like the other North
    ''' arrays that follow.
    ''' </summary>
    Friend NorthHandDiscard() As String
    Friend NorthJokers() As Integer
    Friend NorthSpades() As Integer
    Friend NorthHearts() As Integer
    Friend NorthDiamonds() As Integer
    Friend NorthClubs() As Integer
    Friend NorthTotalSpadeCount As Integer
    Friend NorthTotalHeartCount As Integer
    Friend NorthTotalClubCount As Integer
    Friend NorthTotalDiamondCount As Integer
    ''' <summary>
    ''' NorthSpadeCount and the three arrays after it are independent of the North totals above, as
    ''' on South.
    ''' </summary>
    Friend NorthSpadeCount() As Integer
    Friend NorthHeartCount() As Integer
    Friend NorthDiamondCount() As Integer
    Friend NorthClubCount() As Integer
    Friend NorthBigJoker As String
    Friend NorthSmallJoker As String
    Friend NorthSpadesAce As String
    Friend NorthSpadesKing As String
    Friend NorthSpadesQueen As String
    Friend NorthSpadesJack As String
    ''' <summary>
    ''' North's rank flags are declared Ace to Jack, then Four to Two, then Ten to Five, unlike
    ''' South's Ace-to-Two order. East, West and the Declarer sets follow North's order. The fields
    ''' are independent, so the order of declaration has no effect.
    ''' </summary>
    Friend NorthSpadesFour As String
    Friend NorthSpadesThree As String
    Friend NorthSpadesTwo As String
    Friend NorthHeartsAce As String
    Friend NorthHeartsKing As String
    Friend NorthHeartsQueen As String
    Friend NorthHeartsJack As String
    Friend NorthHeartsFour As String
    Friend NorthHeartsThree As String
    Friend NorthHeartsTwo As String
    Friend NorthClubsAce As String
    Friend NorthClubsKing As String
    Friend NorthClubsQueen As String
    Friend NorthClubsJack As String
    Friend NorthClubsFour As String
    Friend NorthClubsThree As String
    Friend NorthClubsTwo As String
    Friend NorthDiamondsAce As String
    Friend NorthDiamondsKing As String
    Friend NorthDiamondsQueen As String
    Friend NorthDiamondsJack As String
    Friend NorthDiamondsFour As String
    Friend NorthDiamondsThree As String
    Friend NorthDiamondsTwo As String
    Friend NorthSpadesTen As String
    Friend NorthSpadesNine As String
    Friend NorthSpadesEight As String
    Friend NorthSpadesSeven As String
    Friend NorthSpadesSix As String
    Friend NorthSpadesFive As String
    Friend NorthHeartsTen As String
    Friend NorthHeartsNine As String
    Friend NorthHeartsEight As String
    Friend NorthHeartsSeven As String
    Friend NorthHeartsSix As String
    Friend NorthHeartsFive As String
    Friend NorthClubsTen As String
    Friend NorthClubsNine As String
    Friend NorthClubsEight As String
    Friend NorthClubsSeven As String
    Friend NorthClubsSix As String
    Friend NorthClubsFive As String
    Friend NorthDiamondsTen As String
    Friend NorthDiamondsNine As String
    Friend NorthDiamondsEight As String
    Friend NorthDiamondsSeven As String
    Friend NorthDiamondsSix As String
    Friend NorthDiamondsFive As String
    ''' <summary>
    ''' East's block starts here with the same four Bypassed flags, Bumped flag and four-way suit
    ''' ranking as North. Each East field is its own storage, and East and North share none.
    ''' </summary>
    Friend EastBypassedSpadesOnce As String
    Friend EastBypassedHeartsOnce As String
    Friend EastBypassedClubsOnce As String
    Friend EastBypassedDiamondsOnce As String
    Friend SelectedEastBumpedOnce As String
    Friend EastStrongestSuit As String
    Friend EastSecondStrongestSuit As String
    Friend EastThirdStrongestSuit As String
    Friend EastWeakestSuit As String
    Friend SelectedEastSuitHandDirection As String
    Friend SelectedEastBid As String
    Friend SelectedEastTrumpSuit As String
    Friend SelectedEastBestUptownSuit As String
    Friend SelectedEastBestDowntownSuit As String
    Friend SelectedEastSecondSuit As String
    Friend SelectedEastThirdSuit As String
    Friend SelectedEastFourthSuit As String
    Friend SelectedEastDowntownSecondSuit As String
    Friend SelectedEastDowntownThirdSuit As String
    Friend SelectedEastDowntownFourthSuit As String
    Friend SelectedEastUptownSecondSuit As String
    Friend SelectedEastUptownThirdSuit As String
    Friend SelectedEastUptownFourthSuit As String
    Friend ReevaluatedEastSecondSuit As String
    Friend ReevaluatedEastThirdSuit As String
    Friend ReevaluatedEastFourthSuit As String
    ''' <summary>
    ''' EastHandJokerCount starts at 0, like the other seats' joker counts.
    ''' </summary>
    Friend EastHandJokerCount As Integer
    Friend EastHandDirection As String
    Friend EastHandDiscard() As String
    Friend EastSpades() As Integer
    Friend EastJokers() As Integer
    Friend EastHearts() As Integer
    Friend EastDiamonds() As Integer
    Friend EastClubs() As Integer
    Friend EastTotalSpadeCount As Integer
    Friend EastTotalHeartCount As Integer
    Friend EastTotalClubCount As Integer
    Friend EastTotalDiamondCount As Integer
    ''' <summary>
    ''' East's four Hold counts mirror South's and North's. They hold a snapshot of the East totals
    ''' only when code copies one in.
    ''' </summary>
    Friend HoldEastTotalSpadeCount As Integer
    Friend HoldEastTotalHeartCount As Integer
    Friend HoldEastTotalClubCount As Integer
    Friend HoldEastTotalDiamondCount As Integer
    Friend EastSpadeCount() As Integer
    Friend EastHeartCount() As Integer
    Friend EastDiamondCount() As Integer
    Friend EastClubCount() As Integer
    Friend EastBigJoker As String
    Friend EastSmallJoker As String
    Friend EastSpadesAce As String
    Friend EastSpadesKing As String
    Friend EastSpadesQueen As String
    Friend EastSpadesJack As String
    Friend EastSpadesFour As String
    Friend EastSpadesThree As String
    Friend EastSpadesTwo As String
    Friend EastHeartsAce As String
    Friend EastHeartsKing As String
    Friend EastHeartsQueen As String
    Friend EastHeartsJack As String
    Friend EastHeartsFour As String
    Friend EastHeartsThree As String
    Friend EastHeartsTwo As String
    Friend EastClubsAce As String
    Friend EastClubsKing As String
    Friend EastClubsQueen As String
    Friend EastClubsJack As String
    Friend EastClubsFour As String
    Friend EastClubsThree As String
    Friend EastClubsTwo As String
    Friend EastDiamondsAce As String
    Friend EastDiamondsKing As String
    Friend EastDiamondsQueen As String
    Friend EastDiamondsJack As String
    Friend EastDiamondsFour As String
    Friend EastDiamondsThree As String
    Friend EastDiamondsTwo As String
    Friend EastSpadesTen As String
    Friend EastSpadesNine As String
    Friend EastSpadesEight As String
    Friend EastSpadesSeven As String
    Friend EastSpadesSix As String
    Friend EastSpadesFive As String
    Friend EastHeartsTen As String
    Friend EastHeartsNine As String
    Friend EastHeartsEight As String
    Friend EastHeartsSeven As String
    Friend EastHeartsSix As String
    Friend EastHeartsFive As String
    Friend EastClubsTen As String
    Friend EastClubsNine As String
    Friend EastClubsEight As String
    Friend EastClubsSeven As String
    Friend EastClubsSix As String
    Friend EastClubsFive As String
    Friend EastDiamondsTen As String
    Friend EastDiamondsNine As String
    Friend EastDiamondsEight As String
    Friend EastDiamondsSeven As String
    Friend EastDiamondsSix As String
    Friend EastDiamondsFive As String
    ''' <summary>
    ''' East's five Original counts come at the end of its block and behave like North's: they
    ''' change only on assignment.
    ''' </summary>
    Friend EastOriginalSpadeCount As Integer
    Friend EastOriginalHeartCount As Integer
    Friend EastOriginalClubCount As Integer
    Friend EastOriginalDiamondCount As Integer
    Friend EastOriginalTrumpCount As Integer
    ''' <summary>
    ''' West's block repeats North's kinds of fields, including the Hold, Reevaluated and Original
    ''' counts, each as West's own storage.
    ''' </summary>
    Friend WestBypassedSpadesOnce As String
    Friend WestBypassedHeartsOnce As String
    Friend WestBypassedClubsOnce As String
    Friend WestBypassedDiamondsOnce As String
    Friend SelectedWestBumpedOnce As String
    Friend WestStrongestSuit As String
    Friend WestSecondStrongestSuit As String
    Friend WestThirdStrongestSuit As String
    Friend WestWeakestSuit As String
    Friend HoldWestTotalSpadeCount As Integer
    Friend HoldWestTotalHeartCount As Integer
    Friend HoldWestTotalClubCount As Integer
    Friend HoldWestTotalDiamondCount As Integer
    Friend SelectedWestSuitHandDirection As String
    Friend SelectedWestBid As String
    Friend SelectedWestTrumpSuit As String
    Friend SelectedWestBestUptownSuit As String
    Friend SelectedWestBestDowntownSuit As String
    Friend SelectedWestSecondSuit As String
    Friend SelectedWestThirdSuit As String
    Friend SelectedWestFourthSuit As String
    Friend SelectedWestUptownSecondSuit As String
    Friend SelectedWestUptownThirdSuit As String
    Friend SelectedWestUptownFourthSuit As String
    Friend SelectedWestDowntownSecondSuit As String
    Friend SelectedWestDowntownThirdSuit As String
    Friend SelectedWestDowntownFourthSuit As String
    Friend ReevaluatedWestSecondSuit As String
    Friend ReevaluatedWestThirdSuit As String
    Friend ReevaluatedWestFourthSuit As String
    ''' <summary>
    ''' WestHandJokerCount is one Integer, separate from the WestJokers array below.
    ''' </summary>
    Friend WestHandJokerCount As Integer
    Friend WestHandDirection As String
    Friend WestHandDiscard() As String
    Friend WestSpades() As Integer
    Friend WestJokers() As Integer
    Friend WestHearts() As Integer
    Friend WestDiamonds() As Integer
    Friend WestClubs() As Integer
    Friend WestTotalSpadeCount As Integer
    Friend WestTotalHeartCount As Integer
    Friend WestTotalClubCount As Integer
    Friend WestTotalDiamondCount As Integer
    Friend WestSpadeCount() As Integer
    Friend WestHeartCount() As Integer
    Friend WestDiamondCount() As Integer
    Friend WestClubCount() As Integer
    Friend WestBigJoker As String
    Friend WestSmallJoker As String
    Friend WestSpadesAce As String
    Friend WestSpadesKing As String
    Friend WestSpadesQueen As String
    Friend WestSpadesJack As String
    Friend WestSpadesFour As String
    Friend WestSpadesThree As String
    Friend WestSpadesTwo As String
    Friend WestHeartsAce As String
    Friend WestHeartsKing As String
    Friend WestHeartsQueen As String
    Friend WestHeartsJack As String
    Friend WestHeartsFour As String
    Friend WestHeartsThree As String
    Friend WestHeartsTwo As String
    Friend WestClubsAce As String
    Friend WestClubsKing As String
    Friend WestClubsQueen As String
    Friend WestClubsJack As String
    Friend WestClubsFour As String
    Friend WestClubsThree As String
    Friend WestClubsTwo As String
    Friend WestDiamondsAce As String
    Friend WestDiamondsKing As String
    Friend WestDiamondsQueen As String
    Friend WestDiamondsJack As String
    Friend WestDiamondsFour As String
    Friend WestDiamondsThree As String
    Friend WestDiamondsTwo As String
    Friend WestSpadesTen As String
    Friend WestSpadesNine As String
    Friend WestSpadesEight As String
    Friend WestSpadesSeven As String
    Friend WestSpadesSix As String
    Friend WestSpadesFive As String
    Friend WestHeartsTen As String
    Friend WestHeartsNine As String
    Friend WestHeartsEight As String
    Friend WestHeartsSeven As String
    Friend WestHeartsSix As String
    Friend WestHeartsFive As String
    Friend WestClubsTen As String
    Friend WestClubsNine As String
    Friend WestClubsEight As String
    Friend WestClubsSeven As String
    Friend WestClubsSix As String
    Friend WestClubsFive As String
    Friend WestDiamondsTen As String
    Friend WestDiamondsNine As String
    Friend WestDiamondsEight As String
    Friend WestDiamondsSeven As String
    Friend WestDiamondsSix As String
    Friend WestDiamondsFive As String
    Friend WestOriginalSpadeCount As Integer
    Friend WestOriginalHeartCount As Integer
    Friend WestOriginalClubCount As Integer
    Friend WestOriginalDiamondCount As Integer
    Friend WestOriginalTrumpCount As Integer
    ''' <summary>
    ''' Each shuffle, deck and kitty store is kept as parallel arrays: an Image array with Suit and
    ''' Position arrays beside it. They start as Nothing and have to be ReDim'd to the same bounds.
    ''' Otherwise an index that is valid in one is out of range in another.
    ''' </summary>
    Friend Shuffle1() As Image
    ''' <summary>
    ''' Shuffle1Suit holds Strings and Shuffle1Position Integers for the same index as Shuffle1. The
    ''' three Shuffle sets share no storage, so changing Shuffle2 leaves Shuffle1 untouched.
    ''' </summary>
    Friend Shuffle1Suit() As String
    Friend Shuffle1Position() As Integer
    Friend Shuffle2() As Image
    Friend Shuffle2Suit() As String
    Friend Shuffle2Position() As Integer
    Friend Shuffle3() As Image
    Friend Shuffle3Suit() As String
    Friend Shuffle3Position() As Integer
    ''' <summary>
    ''' SlotFilled is a String array that starts as Nothing. After a ReDim every slot is Nothing
    ''' until written, so slots have to be set before a test can tell a filled slot from one never
    ''' touched.
    ''' </summary>
    Friend SlotFilled() As String
    ''' <summary>
    ''' CardDeck, CardSuit and CardPosition form one parallel set, and Card2Deck, Card2Suit and
    ''' Card2Position another. Nothing links one set to the other.
    ''' </summary>
    Friend CardDeck() As Image
    Friend CardSuit() As String
    Friend CardPosition() As Integer
    Friend Card2Deck() As Image
    Friend Card2Suit() As String
    Friend Card2Position() As Integer
    ''' <summary>
    ''' Kitty starts as Nothing, unlike SortedKitty at the end of the module, which has one slot
    ''' from startup.
    ''' </summary>
    Friend Kitty() As Image
    Friend KittySuit() As String
    Friend KittyPosition() As Integer
    ''' <summary>
    ''' KittyDiscard is a String array with no Image array beside it, while DiscardedKittySuit and
    ''' DiscardedKittyPosition pair Strings with Integers.
    ''' </summary>
    Friend KittyDiscard() As String
    Friend DiscardedKittySuit() As String
    Friend DiscardedKittyPosition() As Integer
    ''' <summary>
    ''' DiscardedKittyCount is a separate Integer, not derived from the length of any
    ''' discarded-kitty array. It matches one only if code keeps the two in step.
    ''' </summary>
    Friend DiscardedKittyCount As Integer
    ''' <summary>
    ''' Image is a reference type. Copying an element from Kitty into SavedKitty shares the same
    ''' Image object, so disposing it through either array disposes it for both, unless the code
    ''' stores a clone.
    ''' </summary>
    Friend SavedKitty() As Image
    Friend SavedKittySuit() As String
    Friend SavedKittyPosition() As Integer
    Friend VX() As String
    ''' <summary>
    ''' Fifty-four separate Image fields rather than an array. Code that touches all of them has to
    ''' name each one, because they cannot be walked with a loop index.
    ''' </summary>
    Friend C1 As Image
    Friend C2 As Image
    Friend C3 As Image
    Friend C4 As Image
    Friend C5 As Image
    Friend C6 As Image
    Friend C7 As Image
    Friend C8 As Image
    Friend C9 As Image
    Friend C10 As Image
    Friend C11 As Image
    Friend C12 As Image
    Friend C13 As Image
    Friend C14 As Image
    Friend C15 As Image
    Friend C16 As Image
    Friend C17 As Image
    Friend C18 As Image
    Friend C19 As Image
    Friend C20 As Image
    Friend C21 As Image
    Friend C22 As Image
    Friend C23 As Image
    Friend C24 As Image
    Friend C25 As Image
    Friend C26 As Image
    Friend C27 As Image
    Friend C28 As Image
    Friend C29 As Image
    Friend C30 As Image
    Friend C31 As Image
    Friend C32 As Image
    Friend C33 As Image
    Friend C34 As Image
    Friend C35 As Image
    Friend C36 As Image
    Friend C37 As Image
    Friend C38 As Image
    Friend C39 As Image
    Friend C40 As Image
    Friend C41 As Image
    Friend C42 As Image
    Friend C43 As Image
    Friend C44 As Image
    Friend C45 As Image
    Friend C46 As Image
    Friend C47 As Image
    Friend C48 As Image
    Friend C49 As Image
    Friend C50 As Image
    Friend C51 As Image
    Friend C52 As Image
    Friend C53 As Image
    Friend C54 As Image
    ''' <summary>
    ''' These four carry no seat prefix and are distinct from NorthStrongestSuit and the other seat
    ''' copies. A value written here stays until the next write, whichever seat that write is for.
    ''' </summary>
    Friend StrongestSuit As String
    Friend SecondStrongestSuit As String
    Friend ThirdStrongestSuit As String
    Friend WeakestSuit As String
    ''' <summary>
    ''' TheirCardBetter and SkipSuit sit outside any seat set, so one value serves all four seats at
    ''' once.
    ''' </summary>
    Friend TheirCardBetter As String
    Friend SkipSuit As String

    ''' <summary>
    ''' Each suit has three KittyWork arrays: a String Location array, an Integer Position array and
    ''' a plain Integer array. All twelve start as Nothing and need their own ReDim.
    ''' </summary>
    Friend KittyWorkSpadesLocation() As String
    Friend KittyWorkHeartsLocation() As String
    Friend KittyWorkClubsLocation() As String
    Friend KittyWorkDiamondsLocation() As String
    Friend KittyWorkSpadesPosition() As Integer
    Friend KittyWorkHeartsPosition() As Integer
    Friend KittyWorkClubsPosition() As Integer
    Friend KittyWorkDiamondsPosition() As Integer
    Friend KittyWorkSpades() As Integer
    Friend KittyWorkHearts() As Integer
    Friend KittyWorkDiamonds() As Integer
    Friend KittyWorkClubs() As Integer
    ''' <summary>
    ''' For each suit the MergedWork data is split across four parallel arrays: Image, Source, Suit
    ''' and Value. An element at one index belongs with the elements at the same index in the other
    ''' three.
    ''' </summary>
    Friend MergedWorkSpadeHand() As Image
    Friend MergedWorkHeartHand() As Image
    Friend MergedWorkDiamondHand() As Image
    Friend MergedWorkClubHand() As Image
    Friend MergedWorkSpadeSource() As String
    Friend MergedWorkHeartSource() As String
    Friend MergedWorkDiamondSource() As String
    Friend MergedWorkClubSource() As String
    Friend MergedWorkSpadeSuit() As String
    Friend MergedWorkHeartSuit() As String
    Friend MergedWorkDiamondSuit() As String
    Friend MergedWorkClubSuit() As String
    Friend MergedWorkSpadeValue() As Integer
    Friend MergedWorkHeartValue() As Integer
    Friend MergedWorkDiamondValue() As Integer
    Friend MergedWorkClubValue() As Integer
    ''' <summary>
    ''' In Bid Whist, uptown play ranks high cards above low ones and downtown play reverses that.
    ''' The paired Uptown and Downtown fields throughout this module keep one value for each
    ''' direction.
    ''' </summary>
    Friend UptownControlValues() As Integer
    Friend DowntownControlValues() As Integer
    ''' <summary>
    ''' SuitCountValues is an array, while SuitVoidValue and TrumpVoidValue are scalar Integers. The
    ''' array starts as Nothing and the scalars at 0.
    ''' </summary>
    Friend SuitCountValues() As Integer
    Friend SuitVoidValue As Integer
    Friend TrumpVoidValue As Integer
    ''' <summary>
    ''' CardCount is an Integer array, separate from the per-seat count fields. It stays Nothing
    ''' until ReDim.
    ''' </summary>
    Friend CardCount() As Integer
    ''' <summary>
    ''' Each seat keeps one TrumpDirection and one SecondSuit string per suit: eight fields per seat
    ''' and 32 in all.
    ''' </summary>
    Friend SouthSpadeTrumpDirection As String
    Friend SouthSpadeSecondSuit As String
    Friend SouthHeartTrumpDirection As String
    Friend SouthHeartSecondSuit As String
    Friend SouthClubTrumpDirection As String
    Friend SouthClubSecondSuit As String
    Friend SouthDiamondTrumpDirection As String
    Friend SouthDiamondSecondSuit As String
    ''' <summary>
    ''' LastCardValuePlayed starts at 0 for each seat, so before any card is recorded it reads the
    ''' same as a stored 0.
    ''' </summary>
    Friend SouthLastSuitPlayed As String
    Friend SouthLastCardValuePlayed As Integer
    Friend EastSpadeTrumpDirection As String
    Friend EastSpadeSecondSuit As String
    Friend EastHeartTrumpDirection As String
    Friend EastHeartSecondSuit As String
    Friend EastClubTrumpDirection As String
    Friend EastClubSecondSuit As String
    Friend EastDiamondTrumpDirection As String
    Friend EastDiamondSecondSuit As String
    Friend EastLastSuitPlayed As String
    Friend EastLastCardValuePlayed As Integer
    Friend NorthSpadeTrumpDirection As String
    Friend NorthSpadeSecondSuit As String
    Friend NorthHeartTrumpDirection As String
    Friend NorthHeartSecondSuit As String
    Friend NorthClubTrumpDirection As String
    Friend NorthClubSecondSuit As String
    Friend NorthDiamondTrumpDirection As String
    Friend NorthDiamondSecondSuit As String
    Friend NorthLastSuitPlayed As String
    Friend NorthLastCardValuePlayed As Integer
    Friend WestSpadeTrumpDirection As String
    Friend WestSpadeSecondSuit As String
    Friend WestHeartTrumpDirection As String
    Friend WestHeartSecondSuit As String
    Friend WestClubTrumpDirection As String
    Friend WestClubSecondSuit As String
    Friend WestDiamondTrumpDirection As String
    Friend WestDiamondSecondSuit As String
    Friend WestLastSuitPlayed As String
    Friend WestLastCardValuePlayed As Integer

    ''' <summary>
    ''' KeepSpades is a String, while NTKeepSpades further down and KeepSpadeUptownCnt below are
    ''' Integers. The three are unrelated fields.
    ''' </summary>
    Friend KeepSpades As String
    ''' <summary>
    ''' Each suit has four counters: uptown and downtown control counts, and plain uptown and
    ''' downtown counts. That gives sixteen Integers across the four suits, all starting at 0.
    ''' </summary>
    Friend SpadeUptownControlCnt As Integer
    Friend SpadeDowntownControlCnt As Integer
    Friend SpadeUptownCnt As Integer
    Friend SpadeDowntownCnt As Integer
    Friend KeepHearts As String
    Friend HeartUptownControlCnt As Integer
    Friend HeartDowntownControlCnt As Integer
    Friend HeartUptownCnt As Integer
    Friend HeartDowntownCnt As Integer
    Friend KeepClubs As String
    Friend ClubUptownControlCnt As Integer
    Friend ClubDowntownControlCnt As Integer
    Friend ClubUptownCnt As Integer
    Friend ClubDowntownCnt As Integer
    Friend KeepDiamonds As String
    Friend DiamondUptownControlCnt As Integer
    Friend DiamondDowntownControlCnt As Integer
    Friend DiamondUptownCnt As Integer
    Friend DiamondDowntownCnt As Integer
    ''' <summary>
    ''' The Hold, Keep and MustKeep counter sets each repeat the uptown and downtown pair for every
    ''' suit, eight Integers per set. A value copied between sets is a snapshot.
    ''' </summary>
    Friend HoldSpadeUptownCnt As Integer
    Friend HoldSpadeDowntownCnt As Integer
    Friend HoldHeartUptownCnt As Integer
    Friend HoldHeartDowntownCnt As Integer
    Friend HoldClubUptownCnt As Integer
    Friend HoldClubDowntownCnt As Integer
    Friend HoldDiamondUptownCnt As Integer
    Friend HoldDiamondDowntownCnt As Integer
    Friend KeepSpadeUptownCnt As Integer
    Friend KeepSpadeDowntownCnt As Integer
    Friend KeepHeartUptownCnt As Integer
    Friend KeepHeartDowntownCnt As Integer
    Friend KeepClubUptownCnt As Integer
    Friend KeepClubDowntownCnt As Integer
    Friend KeepDiamondUptownCnt As Integer
    Friend KeepDiamondDowntownCnt As Integer
    ''' <summary>
    ''' The MustKeep counts are distinct from the Keep counts above. Writing one set leaves the
    ''' other at its last value.
    ''' </summary>
    Friend MustKeepSpadeUptownCnt As Integer
    Friend MustKeepSpadeDowntownCnt As Integer
    Friend MustKeepHeartUptownCnt As Integer
    Friend MustKeepHeartDowntownCnt As Integer
    Friend MustKeepClubUptownCnt As Integer
    Friend MustKeepClubDowntownCnt As Integer
    Friend MustKeepDiamondUptownCnt As Integer
    Friend MustKeepDiamondDowntownCnt As Integer

    'For Evaluation Only
    Friend WestSpadeStartAt As Integer
    ''' <summary>
    ''' Each StartAt and EndAt pair starts at 0 and 0. A For loop from StartAt to EndAt therefore
    ''' runs exactly once, at index 0, until both fields are set.
    ''' </summary>
    Friend WestSpadeEndAt As Integer
    Friend WestHeartStartAt As Integer
    Friend WestHeartEndAt As Integer
    Friend WestClubStartAt As Integer
    Friend WestClubEndAt As Integer
    Friend WestDiamondStartAt As Integer
    Friend WestDiamondEndAt As Integer
    Friend SouthSpadeStartAt As Integer
    Friend SouthSpadeEndAt As Integer
    Friend SouthHeartStartAt As Integer
    Friend SouthHeartEndAt As Integer
    Friend SouthClubStartAt As Integer
    Friend SouthClubEndAt As Integer
    Friend SouthDiamondStartAt As Integer
    Friend SouthDiamondEndAt As Integer
    Friend NorthSpadeStartAt As Integer
    Friend NorthSpadeEndAt As Integer
    Friend NorthHeartStartAt As Integer
    Friend NorthHeartEndAt As Integer
    Friend NorthClubStartAt As Integer
    Friend NorthClubEndAt As Integer
    Friend NorthDiamondStartAt As Integer
    Friend NorthDiamondEndAt As Integer
    Friend EastSpadeStartAt As Integer
    Friend EastSpadeEndAt As Integer
    Friend EastHeartStartAt As Integer
    Friend EastHeartEndAt As Integer
    Friend EastClubStartAt As Integer
    Friend EastClubEndAt As Integer
    Friend EastDiamondStartAt As Integer
    Friend EastDiamondEndAt As Integer

    'Variables for Form5-ShowScores.vb
    Friend MaxKittySize As Integer
    ''' <summary>
    ''' Dealer, CurrentDealer in the bid section and the numbered HandNDealer fields are separate
    ''' Integers. Setting one does not update the others.
    ''' </summary>
    Friend Dealer As Integer
    ''' <summary>
    ''' A module field named Action hides System.Action for unqualified references elsewhere in the
    ''' project, since module members are found before imported types. The delegate type then has to
    ''' be written as System.Action.
    ''' </summary>
    Friend Action As String
    ''' <summary>
    ''' UsingDeck is an Integer and TypeDeck a String, so UsingDeck compares numerically and
    ''' TypeDeck as text.
    ''' </summary>
    Friend UsingDeck As Integer
    Friend TypeDeck As String
    Friend SouthPlay As String
    ''' <summary>
    ''' Testing and Reloading are Public String flags, and ReloadRound is a separate Integer.
    ''' </summary>
    Public Testing As String
    Public Reloading As String
    Friend ReloadRound As Integer
    ''' <summary>
    ''' PlayTournamentRules and PlayingATieBreaker are String flags with no link to each other.
    ''' </summary>
    Friend PlayTournamentRules As String
    ''' <summary>
    ''' The tournament scores and their Hold copies start at 0. Nothing in this module zeroes them
    ''' again, so a new tournament needs them reset explicitly.
    ''' </summary>
    Friend NorthSouthTournamentScore As Integer
    Friend EastWestTournamentScore As Integer
    Friend HoldNorthSouthTournamentScore As Integer
    Friend HoldEastWestTournamentScore As Integer
    ''' <summary>
    ''' TournamentRound, DealRound and RealDealRound are three separate Integers, each starting at
    ''' 0.
    ''' </summary>
    Friend TournamentRound As Integer
    Friend DealRound As Integer
    Friend RealDealRound As Integer
    Friend PlayingATieBreaker As String
    ''' <summary>
    ''' The four seat names start as Nothing. Concatenation with &amp; treats Nothing as an empty
    ''' string, so text built from an unassigned name simply leaves it out.
    ''' </summary>
    Friend WestName As String
    Friend NorthName As String
    Friend EastName As String
    Friend SouthName As String
    ''' <summary>
    ''' GameOptions and PlayHalfBid are String flags independent of each other.
    ''' </summary>
    Friend GameOptions As String
    Friend PlayHalfBid As String
    ''' <summary>
    ''' This starts at 0. A Windows Forms Timer rejects an Interval below 1, so this needs a value
    ''' before it is handed to one.
    ''' </summary>
    Friend TimerInterval As Integer
    ''' <summary>
    ''' Jokers is a single String flag. It is separate storage from the jokers hand arrays and the
    ''' jokers dealer fields.
    ''' </summary>
    Friend Jokers As String

    'Variables for Form6 - Bid.vb
    Friend CurrentDealer As Integer
    ''' <summary>
    ''' ChangeBidDirection and ProcessingHand are String flags that start as Nothing.
    ''' </summary>
    Friend ChangeBidDirection As String
    Friend ProcessingHand As String
    ''' <summary>
    ''' WinningBidder, WinningBidDirection, WinningBidLevel and WinningSuit are assigned one at a
    ''' time, so between assignments they can hold values from different bids.
    ''' </summary>
    Friend WinningBidder As String
    Friend WinningBidDirection As String
    Friend WinningBidLevel As Integer
    Friend WinningSuit As String

    ''' <summary>
    ''' Every seat has a BidLevel Integer plus BidDirection, Suit and MadeBid Strings: four fields
    ''' per seat and sixteen in all.
    ''' </summary>
    Friend SouthBidLevel As Integer
    Friend SouthBidDirection As String
    Friend SouthSuit As String
    Friend SouthMadeBid As String
    Friend EastBidLevel As Integer
    Friend EastBidDirection As String
    Friend EastSuit As String
    Friend EastMadeBid As String
    Friend NorthBidLevel As Integer
    Friend NorthBidDirection As String
    Friend NorthSuit As String
    Friend NorthMadeBid As String
    Friend WestBidLevel As Integer
    Friend WestBidDirection As String
    Friend WestSuit As String
    Friend WestMadeBid As String
    ''' <summary>
    ''' SouthNorthBoard is an Integer and SouthNorthHasBump a String flag. EastWestBoard and
    ''' EastWestHasBump form the same pair for the other side.
    ''' </summary>
    Friend SouthNorthBoard As Integer
    Friend SouthNorthHasBump As String
    Friend EastWestBoard As Integer
    Friend EastWestHasBump As String
    Friend GapCount As Integer
    ''' <summary>
    ''' The NTKeep, OriginalNTKeep and NTSRKeep sets each hold one Integer per suit. Values copied
    ''' from NTKeep into the Original set stay as a snapshot that later changes to NTKeep do not
    ''' reach.
    ''' </summary>
    Friend NTKeepSpades As Integer
    Friend NTKeepHearts As Integer
    Friend NTKeepClubs As Integer
    Friend NTKeepDiamonds As Integer
    Friend OriginalNTKeepSpades As Integer
    Friend OriginalNTKeepHearts As Integer
    Friend OriginalNTKeepClubs As Integer
    Friend OriginalNTKeepDiamonds As Integer
    Friend NTSRKeepSpades As Integer
    Friend NTSRKeepHearts As Integer
    Friend NTSRKeepClubs As Integer
    Friend NTSRKeepDiamonds As Integer
    ''' <summary>
    ''' ThisCard is a plain Integer that starts at 0.
    ''' </summary>
    Friend ThisCard As Integer
    ''' <summary>
    ''' HandArraySize starts at 0. Used as an upper bound in ReDim, 0 gives one element, 12 gives 13
    ''' and -1 gives an empty array.
    ''' </summary>
    Friend HandArraySize As Integer
    ''' <summary>
    ''' Answer is a String. If a MsgBoxResult is assigned to it under Option Strict Off, it stores
    ''' the member's number as text, for example "6" for Yes, not the member name.
    ''' </summary>
    Friend Answer As String
    Friend PlayLet As String
    ''' <summary>
    ''' RePlayTournamentHandAgain is a Friend String flag, while ReplayTournamentRound,
    ''' ReplayTournamentDeal and ReplayIteration after it are Public. Among those three, only
    ''' ReplayTournamentRound is a String.
    ''' </summary>
    Friend RePlayTournamentHandAgain As String
    Public ReplayTournamentRound As String
    Public ReplayTournamentDeal As Integer
    Public ReplayIteration As Integer
    ''' <summary>
    ''' Each seat has a SelectedOriginalBid String separate from its SelectedBid above. The original
    ''' survives a later change to the selected bid unless code overwrites it.
    ''' </summary>
    Friend SelectedEastOriginalBid As String
    Friend SelectedWestOriginalBid As String
    Friend SelectedNorthOriginalBid As String
    Friend SelectedSouthOriginalBid As String
    Friend OriginalR As Integer
    Friend OriginalR2 As Integer

    'Variables for Form11-Evaluation.vb
    Friend PullThisMany As Integer
    ''' <summary>
    ''' TotalUptownCnt and TotalDowntownCnt are not computed from the per-suit counts here. They
    ''' match those counts only if code adds them up and assigns the result.
    ''' </summary>
    Friend TotalUptownCnt As Integer
    Friend TotalDowntownCnt As Integer
    ''' <summary>
    ''' UptownSecondSuit and DowntownSecondSuit have no seat prefix. They are distinct from the
    ''' per-seat SelectedUptownSecondSuit fields.
    ''' </summary>
    Friend UptownSecondSuit As String
    Friend DowntownSecondSuit As String
    ''' <summary>
    ''' The Uptown Strongest, Second Strongest, Third Strongest and Weakest sets each have thirteen
    ''' rank flags, Ace to Two. The Downtown sets further down repeat the same ranks, giving 104
    ''' such String fields.
    ''' </summary>
    Friend UptownStrongestAce As String
    Friend UptownStrongestKing As String
    Friend UptownStrongestQueen As String
    Friend UptownStrongestJack As String
    Friend UptownStrongestTen As String
    Friend UptownStrongestNine As String
    Friend UptownStrongestEight As String
    Friend UptownStrongestSeven As String
    Friend UptownStrongestSix As String
    Friend UptownStrongestFive As String
    Friend UptownStrongestFour As String
    Friend UptownStrongestThree As String
    Friend UptownStrongestTwo As String
    ''' <summary>
    ''' UptownStrongestCnt and UptownStrongestCount are two separate Integer fields, as are the
    ''' Downtown pair below. The same holds for the Second, Third and Weakest pairs. Visual Basic
    ''' ignores case in names but not spelling, so each caller reads only the field it names.
    ''' </summary>
    Friend UptownStrongestCnt As Integer
    Friend DowntownStrongestCnt As Integer
    ''' <summary>
    ''' The Highest fields are Integers beside the Cnt and Count pairs, and all of them start at 0.
    ''' </summary>
    Friend UptownStrongestHighest As Integer
    Friend DowntownStrongestHighest As Integer
    Friend DowntownStrongestCount As Integer
    Friend UptownStrongestCount As Integer
    Friend UptownSecondStrongestAce As String
    Friend UptownSecondStrongestKing As String
    Friend UptownSecondStrongestQueen As String
    Friend UptownSecondStrongestJack As String
    Friend UptownSecondStrongestTen As String
    Friend UptownSecondStrongestNine As String
    Friend UptownSecondStrongestEight As String
    Friend UptownSecondStrongestSeven As String
    Friend UptownSecondStrongestSix As String
    Friend UptownSecondStrongestFive As String
    Friend UptownSecondStrongestFour As String
    Friend UptownSecondStrongestThree As String
    Friend UptownSecondStrongestTwo As String
    Friend UptownSecondStrongestCnt As Integer
    Friend DowntownSecondStrongestCnt As Integer
    Friend UptownSecondStrongestHighest As Integer
    Friend DowntownSecondStrongestHighest As Integer
    Friend DowntownSecondStrongestCount As Integer
    Friend UptownSecondStrongestCount As Integer
    Friend UptownThirdStrongestAce As String
    Friend UptownThirdStrongestKing As String
    Friend UptownThirdStrongestQueen As String
    Friend UptownThirdStrongestJack As String
    Friend UptownThirdStrongestTen As String
    Friend UptownThirdStrongestNine As String
    Friend UptownThirdStrongestEight As String
    Friend UptownThirdStrongestSeven As String
    Friend UptownThirdStrongestSix As String
    Friend UptownThirdStrongestFive As String
    Friend UptownThirdStrongestFour As String
    Friend UptownThirdStrongestThree As String
    Friend UptownThirdStrongestTwo As String
    Friend UptownThirdStrongestCnt As Integer
    Friend DowntownThirdStrongestCnt As Integer
    Friend UptownThirdStrongestHighest As Integer
    Friend DowntownThirdStrongestHighest As Integer
    Friend DowntownThirdStrongestCount As Integer
    Friend UptownThirdStrongestCount As Integer
    Friend UptownWeakestAce As String
    Friend UptownWeakestKing As String
    Friend UptownWeakestQueen As String
    Friend UptownWeakestJack As String
    Friend UptownWeakestTen As String
    Friend UptownWeakestNine As String
    Friend UptownWeakestEight As String
    Friend UptownWeakestSeven As String
    Friend UptownWeakestSix As String
    Friend UptownWeakestFive As String
    Friend UptownWeakestFour As String
    Friend UptownWeakestThree As String
    Friend UptownWeakestTwo As String
    Friend UptownWeakestCnt As Integer
    Friend DowntownWeakestCnt As Integer
    Friend UptownWeakestHighest As Integer
    Friend DowntownWeakestHighest As Integer
    Friend DowntownWeakestCount As Integer
    Friend UptownWeakestCount As Integer
    Friend DowntownStrongestAce As String
    Friend DowntownStrongestKing As String
    Friend DowntownStrongestQueen As String
    Friend DowntownStrongestJack As String
    Friend DowntownStrongestTen As String
    Friend DowntownStrongestNine As String
    Friend DowntownStrongestEight As String
    Friend DowntownStrongestSeven As String
    Friend DowntownStrongestSix As String
    Friend DowntownStrongestFive As String
    Friend DowntownStrongestFour As String
    Friend DowntownStrongestThree As String
    Friend DowntownStrongestTwo As String
    Friend DowntownSecondStrongestAce As String
    Friend DowntownSecondStrongestKing As String
    Friend DowntownSecondStrongestQueen As String
    Friend DowntownSecondStrongestJack As String
    Friend DowntownSecondStrongestTen As String
    Friend DowntownSecondStrongestNine As String
    Friend DowntownSecondStrongestEight As String
    Friend DowntownSecondStrongestSeven As String
    Friend DowntownSecondStrongestSix As String
    Friend DowntownSecondStrongestFive As String
    Friend DowntownSecondStrongestFour As String
    Friend DowntownSecondStrongestThree As String
    Friend DowntownSecondStrongestTwo As String
    Friend DowntownThirdStrongestAce As String
    Friend DowntownThirdStrongestKing As String
    Friend DowntownThirdStrongestQueen As String
    Friend DowntownThirdStrongestJack As String
    Friend DowntownThirdStrongestTen As String
    Friend DowntownThirdStrongestNine As String
    Friend DowntownThirdStrongestEight As String
    Friend DowntownThirdStrongestSeven As String
    Friend DowntownThirdStrongestSix As String
    Friend DowntownThirdStrongestFive As String
    Friend DowntownThirdStrongestFour As String
    Friend DowntownThirdStrongestThree As String
    Friend DowntownThirdStrongestTwo As String
    Friend DowntownWeakestAce As String
    Friend DowntownWeakestKing As String
    Friend DowntownWeakestQueen As String
    Friend DowntownWeakestJack As String
    Friend DowntownWeakestTen As String
    Friend DowntownWeakestNine As String
    Friend DowntownWeakestEight As String
    Friend DowntownWeakestSeven As String
    Friend DowntownWeakestSix As String
    Friend DowntownWeakestFive As String
    Friend DowntownWeakestFour As String
    Friend DowntownWeakestThree As String
    Friend DowntownWeakestTwo As String
    ''' <summary>
    ''' TotalUptownTwoSuitsCnt and TotalDowntownTwoSuitsCnt are standalone totals, separate from
    ''' TotalUptownCnt and TotalDowntownCnt.
    ''' </summary>
    Friend TotalUptownTwoSuitsCnt As Integer
    Friend TotalDowntownTwoSuitsCnt As Integer
    ''' <summary>
    ''' These ranked suit names are distinct from StrongestSuit, the per-seat rankings and the
    ''' Selected best suits, so each set of rankings keeps its own values.
    ''' </summary>
    Friend UptownStrongestSuit As String
    Friend UptownSecondStrongestSuit As String
    Friend UptownThirdStrongestSuit As String
    Friend UptownWeakestSuit As String
    Friend DowntownStrongestSuit As String
    Friend DowntownSecondStrongestSuit As String
    Friend DowntownThirdStrongestSuit As String
    Friend DowntownWeakestSuit As String
    ''' <summary>
    ''' Each suit has an UptownHighest and a DowntownHighest Integer, eight in all, starting at 0.
    ''' </summary>
    Friend SpadeUptownHighest As Integer
    Friend HeartUptownHighest As Integer
    Friend ClubUptownHighest As Integer
    Friend DiamondUptownHighest As Integer
    Friend SpadeDowntownHighest As Integer
    Friend HeartDowntownHighest As Integer
    Friend ClubDowntownHighest As Integer
    Friend DiamondDowntownHighest As Integer

    ''' <summary>
    ''' The Longest fields rank suits by name as Strings. Only the Second Longest ranking also has
    ''' an Integer count.
    ''' </summary>
    Friend UptownLongestSuit As String
    Friend UptownSecondLongestSuit As String
    Friend UptownThirdLongestSuit As String
    Friend UptownFourthLongestSuit As String
    Friend DowntownLongestSuit As String
    Friend DowntownSecondLongestSuit As String
    Friend DowntownThirdLongestSuit As String
    Friend DowntownFourthLongestSuit As String
    Friend UptownSecondLongestCount As Integer
    Friend DowntownSecondLongestCount As Integer
    ''' <summary>
    ''' PlayHasStarted, AlreadyShowingJokers and AlreadyRestarted are independent String flags, so
    ''' one can be set while the others are Nothing.
    ''' </summary>
    Friend PlayHasStarted As String
    Friend AlreadyShowingJokers As String
    Friend AlreadyRestarted As String
    ''' <summary>
    ''' TotalEvaluateCnt stands alone and is not derived from the Evaluate counts below.
    ''' </summary>
    Friend TotalEvaluateCnt As Integer
    Friend EvaluateStrongestCount As Integer
    Friend EvaluateStrongestCnt As Integer
    ''' <summary>
    ''' The Evaluate Strongest set carries four rank flags, Ace to Jack. The Second, Third and
    ''' Weakest sets carry only Ace and King.
    ''' </summary>
    Friend EvaluateStrongestAce As String
    Friend EvaluateStrongestKing As String
    Friend EvaluateStrongestQueen As String
    Friend EvaluateStrongestJack As String
    ''' <summary>
    ''' EvaluateSecondLongestCount is separate from UptownSecondLongestCount and
    ''' DowntownSecondLongestCount.
    ''' </summary>
    Friend EvaluateSecondLongestCount As Integer
    Friend EvaluateSecondStrongestAce As String
    Friend EvaluateSecondStrongestKing As String
    Friend EvaluateSecondStrongestCount As Integer
    Friend EvaluateSecondStrongestCnt As Integer
    ''' <summary>
    ''' EvaluateSeconddStrongestAce is a separate field from EvaluateSecondStrongestAce. A value
    ''' stored in one is never seen through the other.
    ''' </summary>
    Friend EvaluateSeconddStrongestAce As String
    Friend EvaluateThirdStrongestAce As String
    Friend EvaluateThirdStrongestKing As String
    Friend EvaluateThirdStrongestCount As Integer
    Friend EvaluateThirdStrongestCnt As Integer
    Friend EvaluateWeakestAce As String
    Friend EvaluateWeakestKing As String
    Friend EvaluateWeakestCount As Integer
    Friend EvaluateWeakestCnt As Integer
    ''' <summary>
    ''' OnlySuit is a single String and can name at most one suit at a time.
    ''' </summary>
    Friend OnlySuit As String

    ''' <summary>
    ''' SkatedOnce has one flag per suit: four fields with no array behind them.
    ''' </summary>
    Friend SkatedOnceOnSpades As String
    Friend SkatedOnceOnHearts As String
    Friend SkatedOnceOnClubs As String
    Friend SkatedOnceOnDiamonds As String
    ''' <summary>
    ''' The declarer lead and discard suit fields each hold a first and a second suit. There is no
    ''' third slot.
    ''' </summary>
    Friend DeclarerFirstLeadSuit As String
    Friend DeclarerSecondLeadSuit As String
    Friend DeclarerFirstDiscardSuit As String
    Friend DeclarerSecondDiscardSuit As String
    ''' <summary>
    ''' For each suit the declarer has three flags, Discarded, Lead and Trumped: twelve Strings in
    ''' all.
    ''' </summary>
    Friend DeclarerDiscardedSpades As String
    Friend DeclarerLeadSpades As String
    Friend DeclarerTrumpedSpades As String
    Friend DeclarerLeadHearts As String
    Friend DeclarerDiscardedHearts As String
    Friend DeclarerTrumpedHearts As String
    Friend DeclarerLeadClubs As String
    Friend DeclarerDiscardedClubs As String
    Friend DeclarerTrumpedClubs As String
    Friend DeclarerLeadDiamonds As String
    Friend DeclarerDiscardedDiamonds As String
    Friend DeclarerTrumpedDiamonds As String
    Friend DeclarerBigJoker As String
    Friend DeclarerSmallJoker As String
    ''' <summary>
    ''' The declarer keeps its own 54 card flags, separate from the four seat sets above. Writing
    ''' one of these does not update any seat's flags.
    ''' </summary>
    Friend DeclarerSpadesAce As String
    Friend DeclarerSpadesKing As String
    Friend DeclarerSpadesQueen As String
    Friend DeclarerSpadesJack As String
    Friend DeclarerSpadesFour As String
    Friend DeclarerSpadesThree As String
    Friend DeclarerSpadesTwo As String
    Friend DeclarerHeartsAce As String
    Friend DeclarerHeartsKing As String
    Friend DeclarerHeartsQueen As String
    Friend DeclarerHeartsJack As String
    Friend DeclarerHeartsFour As String
    Friend DeclarerHeartsThree As String
    Friend DeclarerHeartsTwo As String
    Friend DeclarerClubsAce As String
    Friend DeclarerClubsKing As String
    Friend DeclarerClubsQueen As String
    Friend DeclarerClubsJack As String
    Friend DeclarerClubsFour As String
    Friend DeclarerClubsThree As String
    Friend DeclarerClubsTwo As String
    Friend DeclarerDiamondsAce As String
    Friend DeclarerDiamondsKing As String
    Friend DeclarerDiamondsQueen As String
    Friend DeclarerDiamondsJack As String
    Friend DeclarerDiamondsFour As String
    Friend DeclarerDiamondsThree As String
    Friend DeclarerDiamondsTwo As String
    Friend DeclarerSpadesTen As String
    Friend DeclarerSpadesNine As String
    Friend DeclarerSpadesEight As String
    Friend DeclarerSpadesSeven As String
    Friend DeclarerSpadesSix As String
    Friend DeclarerSpadesFive As String
    Friend DeclarerHeartsTen As String
    Friend DeclarerHeartsNine As String
    Friend DeclarerHeartsEight As String
    Friend DeclarerHeartsSeven As String
    Friend DeclarerHeartsSix As String
    Friend DeclarerHeartsFive As String
    Friend DeclarerClubsTen As String
    Friend DeclarerClubsNine As String
    Friend DeclarerClubsEight As String
    Friend DeclarerClubsSeven As String
    Friend DeclarerClubsSix As String
    Friend DeclarerClubsFive As String
    Friend DeclarerDiamondsTen As String
    Friend DeclarerDiamondsNine As String
    Friend DeclarerDiamondsEight As String
    Friend DeclarerDiamondsSeven As String
    Friend DeclarerDiamondsSix As String
    Friend DeclarerDiamondsFive As String

    ''' <summary>
    ''' DeclarerPlayed is a further set of 54 flags, separate from the Declarer card flags above.
    ''' Marking a card here does not change the matching Declarer flag.
    ''' </summary>
    Friend DeclarerPlayedBigJoker As String
    Friend DeclarerPlayedSmallJoker As String
    Friend DeclarerPlayedSpadesAce As String
    Friend DeclarerPlayedSpadesKing As String
    Friend DeclarerPlayedSpadesQueen As String
    Friend DeclarerPlayedSpadesJack As String
    Friend DeclarerPlayedSpadesFour As String
    Friend DeclarerPlayedSpadesThree As String
    Friend DeclarerPlayedSpadesTwo As String
    Friend DeclarerPlayedHeartsAce As String
    Friend DeclarerPlayedHeartsKing As String
    Friend DeclarerPlayedHeartsQueen As String
    Friend DeclarerPlayedHeartsJack As String
    Friend DeclarerPlayedHeartsFour As String
    Friend DeclarerPlayedHeartsThree As String
    Friend DeclarerPlayedHeartsTwo As String
    Friend DeclarerPlayedClubsAce As String
    Friend DeclarerPlayedClubsKing As String
    Friend DeclarerPlayedClubsQueen As String
    Friend DeclarerPlayedClubsJack As String
    Friend DeclarerPlayedClubsFour As String
    Friend DeclarerPlayedClubsThree As String
    Friend DeclarerPlayedClubsTwo As String
    Friend DeclarerPlayedDiamondsAce As String
    Friend DeclarerPlayedDiamondsKing As String
    Friend DeclarerPlayedDiamondsQueen As String
    Friend DeclarerPlayedDiamondsJack As String
    Friend DeclarerPlayedDiamondsFour As String
    Friend DeclarerPlayedDiamondsThree As String
    Friend DeclarerPlayedDiamondsTwo As String
    Friend DeclarerPlayedSpadesTen As String
    Friend DeclarerPlayedSpadesNine As String
    Friend DeclarerPlayedSpadesEight As String
    Friend DeclarerPlayedSpadesSeven As String
    Friend DeclarerPlayedSpadesSix As String
    Friend DeclarerPlayedSpadesFive As String
    Friend DeclarerPlayedHeartsTen As String
    Friend DeclarerPlayedHeartsNine As String
    Friend DeclarerPlayedHeartsEight As String
    Friend DeclarerPlayedHeartsSeven As String
    Friend DeclarerPlayedHeartsSix As String
    Friend DeclarerPlayedHeartsFive As String
    Friend DeclarerPlayedClubsTen As String
    Friend DeclarerPlayedClubsNine As String
    Friend DeclarerPlayedClubsEight As String
    Friend DeclarerPlayedClubsSeven As String
    Friend DeclarerPlayedClubsSix As String
    Friend DeclarerPlayedClubsFive As String
    Friend DeclarerPlayedDiamondsTen As String
    Friend DeclarerPlayedDiamondsNine As String
    Friend DeclarerPlayedDiamondsEight As String
    Friend DeclarerPlayedDiamondsSeven As String
    Friend DeclarerPlayedDiamondsSix As String
    Friend DeclarerPlayedDiamondsFive As String
    ''' <summary>
    ''' All the Highest, Lowest, SecondHighest and SecondLowest remaining-value fields start at 0. A
    ''' 0 read before the first calculation cannot be told apart from a stored 0.
    ''' </summary>
    Friend DeclarerHighestRemainingSpadeValue As Integer
    Friend DeclarerHighestRemainingHeartValue As Integer
    Friend DeclarerHighestRemainingClubValue As Integer
    Friend DeclarerHighestRemainingDiamondValue As Integer
    Friend DeclarerLowestRemainingSpadeValue As Integer
    Friend DeclarerLowestRemainingHeartValue As Integer
    Friend DeclarerLowestRemainingClubValue As Integer
    Friend DeclarerLowestRemainingDiamondValue As Integer
    Friend DeclarerSecondHighestRemainingSpadeValue As Integer
    Friend DeclarerSecondHighestRemainingHeartValue As Integer
    Friend DeclarerSecondHighestRemainingClubValue As Integer
    Friend DeclarerSecondHighestRemainingDiamondValue As Integer
    Friend DeclarerSecondLowestRemainingSpadeValue As Integer
    Friend DeclarerSecondLowestRemainingHeartValue As Integer
    Friend DeclarerSecondLowestRemainingClubValue As Integer
    Friend DeclarerSecondLowestRemainingDiamondValue As Integer
    ''' <summary>
    ''' These declarer Status arrays are one per suit. PlaySpadesStatus and its siblings further
    ''' down are a separate set, so a status written here is not seen there.
    ''' </summary>
    Friend DeclarerSpadesStatus() As String
    Friend DeclarerHeartsStatus() As String
    Friend DeclarerClubsStatus() As String
    Friend DeclarerDiamondsStatus() As String

    ''' <summary>
    ''' RoundLeadBy and RoundWonBy are parallel String arrays. An index is meaningful in both only
    ''' if both are ReDim'd to the same bounds.
    ''' </summary>
    Friend RoundLeadBy() As String
    Friend RoundWonBy() As String
    ''' <summary>
    ''' Each seat has a Suit array and a Value array for cards played by round, paired by index like
    ''' the round arrays above.
    ''' </summary>
    Friend EastRoundSuitPlayed() As String
    Friend EastRoundValuePlayed() As Integer
    Friend WestRoundSuitPlayed() As String
    Friend WestRoundValuePlayed() As Integer
    Friend SouthRoundSuitPlayed() As String
    Friend SouthRoundValuePlayed() As Integer
    Friend NorthRoundSuitPlayed() As String
    Friend NorthRoundValuePlayed() As Integer

    'Variables for 12-Play.vb
    Friend EastPlayedHonorCardSpadeInRound As Integer
    Friend WestPlayedHonorCardSpadeInRound As Integer
    Friend NorthPlayedHonorCardSpadeInRound As Integer
    Friend SouthPlayedHonorCardSpadeInRound As Integer
    Friend EastPlayedHonorCardHeartInRound As Integer
    Friend WestPlayedHonorCardHeartInRound As Integer
    Friend NorthPlayedHonorCardHeartInRound As Integer
    Friend SouthPlayedHonorCardHeartInRound As Integer
    Friend EastPlayedHonorCardClubInRound As Integer
    Friend WestPlayedHonorCardClubInRound As Integer
    Friend NorthPlayedHonorCardClubInRound As Integer
    Friend SouthPlayedHonorCardClubInRound As Integer
    Friend EastPlayedHonorCardDiamondInRound As Integer
    Friend WestPlayedHonorCardDiamondInRound As Integer
    Friend NorthPlayedHonorCardDiamondInRound As Integer
    Friend SouthPlayedHonorCardDiamondInRound As Integer

    Friend EastPlayedHonorCardSpade As String
    Friend WestPlayedHonorCardSpade As String
    Friend NorthPlayedHonorCardSpade As String
    Friend SouthPlayedHonorCardSpade As String
    Friend EastPlayedHonorCardHeart As String
    Friend WestPlayedHonorCardHeart As String
    Friend NorthPlayedHonorCardHeart As String
    Friend SouthPlayedHonorCardHeart As String
    Friend EastPlayedHonorCardClub As String
    Friend WestPlayedHonorCardClub As String
    Friend NorthPlayedHonorCardClub As String
    Friend SouthPlayedHonorCardClub As String
    Friend EastPlayedHonorCardDiamond As String
    Friend WestPlayedHonorCardDiamond As String
    Friend NorthPlayedHonorCardDiamond As String
    Friend SouthPlayedHonorCardDiamond As String

    ''' <summary>
    ''' The JokerPlayed arrays are per seat and start as Nothing, whereas BigJokerPlayed and
    ''' SmallJokerPlayed are single flags shared by all seats.
    ''' </summary>
    Friend EastJokerPlayed() As String
    Friend WestJokerPlayed() As String
    Friend NorthJokerPlayed() As String
    Friend SouthJokerPlayed() As String
    Friend BigJokerPlayed As String
    Friend SmallJokerPlayed As String
    ''' <summary>
    ''' Each seat has its own PlayedBigJoker and PlayedSmallJoker flag, separate from the shared
    ''' BigJokerPlayed and SmallJokerPlayed.
    ''' </summary>
    Friend SouthPlayedBigJoker As String
    Friend SouthPlayedSmallJoker As String
    Friend EastPlayedBigJoker As String
    Friend EastPlayedSmallJoker As String
    Friend NorthPlayedBigJoker As String
    Friend NorthPlayedSmallJoker As String
    ''' <summary>
    ''' PlayedBigJoker and PlayedSmallJoker have no seat prefix although they sit among the seat
    ''' fields. They are separate from WestPlayedBigJoker and WestPlayedSmallJoker, and from
    ''' BigJokerPlayed and SmallJokerPlayed above.
    ''' </summary>
    Friend PlayedBigJoker As String
    Friend WestPlayedSmallJoker As String
    Friend WestPlayedBigJoker As String
    Friend PlayedSmallJoker As String

    ''' <summary>
    ''' This is a third set of 52 per-card flags, separate from the Declarer and DeclarerPlayed
    ''' sets. Clearing one set leaves the others as they were.
    ''' </summary>
    Friend PlayedSpadesAce As String
    Friend PlayedSpadesKing As String
    Friend PlayedSpadesQueen As String
    Friend PlayedSpadesJack As String
    Friend PlayedSpadesFour As String
    Friend PlayedSpadesThree As String
    Friend PlayedSpadesTwo As String
    Friend PlayedHeartsAce As String
    Friend PlayedHeartsKing As String
    Friend PlayedHeartsQueen As String
    Friend PlayedHeartsJack As String
    Friend PlayedHeartsFour As String
    Friend PlayedHeartsThree As String
    Friend PlayedHeartsTwo As String
    Friend PlayedClubsAce As String
    Friend PlayedClubsKing As String
    Friend PlayedClubsQueen As String
    Friend PlayedClubsJack As String
    Friend PlayedClubsFour As String
    Friend PlayedClubsThree As String
    Friend PlayedClubsTwo As String
    Friend PlayedDiamondsAce As String
    Friend PlayedDiamondsKing As String
    Friend PlayedDiamondsQueen As String
    Friend PlayedDiamondsJack As String
    Friend PlayedDiamondsFour As String
    Friend PlayedDiamondsThree As String
    Friend PlayedDiamondsTwo As String
    Friend PlayedSpadesTen As String
    Friend PlayedSpadesNine As String
    Friend PlayedSpadesEight As String
    Friend PlayedSpadesSeven As String
    Friend PlayedSpadesSix As String
    Friend PlayedSpadesFive As String
    Friend PlayedHeartsTen As String
    Friend PlayedHeartsNine As String
    Friend PlayedHeartsEight As String
    Friend PlayedHeartsSeven As String
    Friend PlayedHeartsSix As String
    Friend PlayedHeartsFive As String
    Friend PlayedClubsTen As String
    Friend PlayedClubsNine As String
    Friend PlayedClubsEight As String
    Friend PlayedClubsSeven As String
    Friend PlayedClubsSix As String
    Friend PlayedClubsFive As String
    Friend PlayedDiamondsTen As String
    Friend PlayedDiamondsNine As String
    Friend PlayedDiamondsEight As String
    Friend PlayedDiamondsSeven As String
    Friend PlayedDiamondsSix As String
    Friend PlayedDiamondsFive As String

    ''' <summary>
    ''' The TrumpAlreadyPlayed joker flags are separate from BigJokerPlayed and from the per-seat
    ''' joker flags.
    ''' </summary>
    Friend TrumpAlreadyPlayedBigJoker As String
    Friend TrumpAlreadyPlayedSmallJoker As String

    ''' <summary>
    ''' These flags name a rank but no suit, so the set can hold only one suit's worth of state at a
    ''' time.
    ''' </summary>
    Friend TrumpAlreadyPlayedAce As String
    Friend TrumpAlreadyPlayedKing As String
    Friend TrumpAlreadyPlayedQueen As String
    Friend TrumpAlreadyPlayedJack As String
    Friend TrumpAlreadyPlayedTen As String
    Friend TrumpAlreadyPlayedNine As String
    Friend TrumpAlreadyPlayedEight As String
    Friend TrumpAlreadyPlayedSeven As String
    Friend TrumpAlreadyPlayedSix As String
    Friend TrumpAlreadyPlayedFive As String
    Friend TrumpAlreadyPlayedFour As String
    Friend TrumpAlreadyPlayedThree As String
    Friend TrumpAlreadyPlayedTwo As String

    Friend PlayFirstLoop As String
    Friend PlayLead As String
    ''' <summary>
    ''' LastPlayLeader and LastPlayLead are separate fields, and each seat also has its own
    ''' LastPlayLead.
    ''' </summary>
    Friend LastPlayLeader As String
    Friend LastPlayLead As String
    Friend LastEastPlayLead As String
    Friend LastWestPlayLead As String
    Friend LastNorthPlayLead As String
    Friend LastSouthPlayLead As String
    ''' <summary>
    ''' LastEastPlayTrump and its siblings are Integers, while the LastPlayLead fields above are
    ''' Strings.
    ''' </summary>
    Friend LastEastPlayTrump As Integer
    Friend LastWestPlayTrump As Integer
    Friend LastNorthPlayTrump As Integer
    Friend LastSouthPlayTrump As Integer
    ''' <summary>
    ''' LastHighestTrumpCardValuePlayed starts at 0, so a comparison against it before assignment
    ''' sees 0.
    ''' </summary>
    Friend LastHighestTrumpCardValuePlayed As Integer
    Friend LastTrumpWinnerWas As String
    ''' <summary>
    ''' PlayTurn is a String rather than a number. Passing the turn to another seat means assigning
    ''' text; it cannot be incremented.
    ''' </summary>
    Friend PlayTurn As String
    ''' <summary>
    ''' LeadCardSuitPlayed and LeadCardValuePlayed pair a String with an Integer.
    ''' </summary>
    Friend LeadCardSuitPlayed As String
    Friend LeadCardValuePlayed As Integer
    ''' <summary>
    ''' The PlayRemaining counts for trump and each suit are Integers that start at 0.
    ''' </summary>
    Friend PlayRemainingTrumpCount As Integer
    Friend PlayRemainingSpadesCount As Integer
    Friend PlayRemainingHeartsCount As Integer
    Friend PlayRemainingClubsCount As Integer
    Friend PlayRemainingDiamondsCount As Integer

    ''' <summary>
    ''' PlayTotalTrumpCountPlayed is not computed from the four seat counts that follow. If the seat
    ''' counts are 2, 1, 0 and 3, the total shows 6 only after code assigns it.
    ''' </summary>
    Friend PlayTotalTrumpCountPlayed As Integer
    Friend PlaySouthTrumpCountPlayed As Integer
    Friend PlayWestTrumpCountPlayed As Integer
    Friend PlayEastTrumpCountPlayed As Integer
    Friend PlayNorthTrumpCountPlayed As Integer
    ''' <summary>
    ''' These three ThisRound flags are Strings: one for each joker and one for the trump ace.
    ''' </summary>
    Friend PlayTrumpBigJokerPlayedThisRound As String
    Friend PlayTrumpSmallJokerPlayedThisRound As String
    Friend PlayTrumpAcePlayedThisRound As String

    'Used for calculating values in Strategy.vb
    Friend DeclarerRemainingTrumpCount As Integer
    Friend DeclarerRemainingSpadesCount As Integer
    Friend DeclarerRemainingHeartsCount As Integer
    Friend DeclarerRemainingClubsCount As Integer
    Friend DeclarerRemainingDiamondsCount As Integer
    ''' <summary>
    ''' DeclarerWinnerCountDiff is a signed Integer, so it can hold a negative difference: 2 minus 5
    ''' gives -3.
    ''' </summary>
    Friend DeclarerWinnerCountDiff As Integer
    Friend DeclarerHoldOneTrump As String
    Friend DeclarerRunInSequence As String
    ''' <summary>
    ''' The three RunInSequence suit fields are separate from the DeclarerRunInSequence flag itself.
    ''' </summary>
    Friend DeclarerRunInSequenceSuit1 As String
    Friend DeclarerRunInSequenceSuit2 As String
    Friend DeclarerRunInSequenceSuit3 As String
    ''' <summary>
    ''' There is one winner count Integer per suit, each starting at 0.
    ''' </summary>
    Friend DeclarerCountSpadeWinners As Integer
    Friend DeclarerCountHeartWinners As Integer
    Friend DeclarerCountClubWinners As Integer
    Friend DeclarerCountDiamondWinners As Integer
    Friend DeclarerDiscardedAWinnerOnSpades As String
    Friend DeclarerDiscardedAWinnerOnHearts As String
    Friend DeclarerDiscardedAWinnerOnClubs As String
    Friend DeclarerDiscardedAWinnerOnDiamonds As String
    ''' <summary>
    ''' DeclarerLeadOtherThanTrump is a String flag, while DeclarerLeadOtherThanTrumpThisRound is an
    ''' Integer. They share no storage.
    ''' </summary>
    Friend DeclarerLeadOtherThanTrump As String
    Friend DeclarerLeadOtherThanTrumpThisRound As Integer
    ''' <summary>
    ''' The declarer and each of the four seats have a FirstThrowaway suit String and value Integer:
    ''' ten fields in all.
    ''' </summary>
    Friend DeclarerFirstThrowawaySuit As String
    Friend DeclarerFirstThrowawayValue As Integer
    Friend WestFirstThrowawaySuit As String
    Friend WestFirstThrowawayValue As Integer
    Friend EastFirstThrowawaySuit As String
    Friend EastFirstThrowawayValue As Integer
    Friend NorthFirstThrowawaySuit As String
    Friend NorthFirstThrowawayValue As Integer
    Friend SouthFirstThrowawaySuit As String
    Friend SouthFirstThrowawayValue As Integer
    ''' <summary>
    ''' The HasDiscardedOnTrump flags are per seat and separate from the per-suit HasDiscardedOn
    ''' flags further down.
    ''' </summary>
    Friend SouthHasDiscardedOnTrump As String
    Friend NorthHasDiscardedOnTrump As String
    Friend EastHasDiscardedOnTrump As String
    Friend WestHasDiscardedOnTrump As String
    ''' <summary>
    ''' The DiscardedAWinnerOn flags cover four seats and four suits, sixteen Strings, in addition
    ''' to the declarer's four above.
    ''' </summary>
    Friend EastDiscardedAWinnerOnSpades As String
    Friend EastDiscardedAWinnerOnHearts As String
    Friend EastDiscardedAWinnerOnClubs As String
    Friend EastDiscardedAWinnerOnDiamonds As String
    Friend WestDiscardedAWinnerOnSpades As String
    Friend WestDiscardedAWinnerOnHearts As String
    Friend WestDiscardedAWinnerOnClubs As String
    Friend WestDiscardedAWinnerOnDiamonds As String
    Friend NorthDiscardedAWinnerOnSpades As String
    Friend NorthDiscardedAWinnerOnHearts As String
    Friend NorthDiscardedAWinnerOnClubs As String
    Friend NorthDiscardedAWinnerOnDiamonds As String
    Friend SouthDiscardedAWinnerOnSpades As String
    Friend SouthDiscardedAWinnerOnHearts As String
    Friend SouthDiscardedAWinnerOnClubs As String
    Friend SouthDiscardedAWinnerOnDiamonds As String
    ''' <summary>
    ''' The DiscardedBossWinner flags form another sixteen-field grid, independent of the
    ''' DiscardedAWinnerOn grid.
    ''' </summary>
    Friend EastDiscardedBossWinnerSpades As String
    Friend EastDiscardedBossWinnerHearts As String
    Friend EastDiscardedBossWinnerClubs As String
    Friend EastDiscardedBossWinnerDiamonds As String
    Friend WestDiscardedBossWinnerSpades As String
    Friend WestDiscardedBossWinnerHearts As String
    Friend WestDiscardedBossWinnerClubs As String
    Friend WestDiscardedBossWinnerDiamonds As String
    Friend NorthDiscardedBossWinnerSpades As String
    Friend NorthDiscardedBossWinnerHearts As String
    Friend NorthDiscardedBossWinnerClubs As String
    Friend NorthDiscardedBossWinnerDiamonds As String
    Friend SouthDiscardedBossWinnerSpades As String
    Friend SouthDiscardedBossWinnerHearts As String
    Friend SouthDiscardedBossWinnerClubs As String
    Friend SouthDiscardedBossWinnerDiamonds As String
    ''' <summary>
    ''' There is one LastBossWinner Integer per suit, each starting at 0.
    ''' </summary>
    Friend LastBossWinnerInSpades As Integer
    Friend LastBossWinnerInHearts As Integer
    Friend LastBossWinnerInClubs As Integer
    Friend LastBossWinnerInDiamonds As Integer

    ''' <summary>
    ''' The LastRoundThrowaway pairs mirror the FirstThrowaway pairs for the declarer and each seat.
    ''' </summary>
    Friend DeclarerLastRoundThrowawaySuit As String
    Friend DeclarerLastRoundThrowawayValue As Integer
    Friend WestLastRoundThrowawaySuit As String
    Friend WestLastRoundThrowawayValue As Integer
    Friend EastLastRoundThrowawaySuit As String
    Friend EastLastRoundThrowawayValue As Integer
    Friend NorthLastRoundThrowawaySuit As String
    Friend NorthLastRoundThrowawayValue As Integer
    Friend SouthLastRoundThrowawaySuit As String
    Friend SouthLastRoundThrowawayValue As Integer

    ''' <summary>
    ''' Tricks and games are counted per partnership as Integers that start at 0.
    ''' </summary>
    Friend TricksWonByNorthSouth As Integer
    Friend GamesWonByNorthSouth As Integer
    Friend TricksWonByEastWest As Integer
    Friend GamesWonByEastWest As Integer
    ''' <summary>
    ''' PlayBigJokerStatus and PlaySmallJokerStatus are single Strings, while the suits use the
    ''' Status arrays that follow.
    ''' </summary>
    Friend PlayBigJokerStatus As String
    Friend PlaySmallJokerStatus As String
    Friend PlaySpadesStatus() As String
    Friend PlayHeartsStatus() As String
    Friend PlayClubsStatus() As String
    Friend PlayDiamondsStatus() As String
    ''' <summary>
    ''' PlayLastCardSuitByEast and its siblings hold a suit as an Integer, whereas suit fields such
    ''' as LeadCardSuitPlayed are Strings. Moving a value between the two kinds converts at run time
    ''' under Option Strict Off.
    ''' </summary>
    Friend PlayLastCardSuitByEast As Integer
    Friend PlayLastCardSuitByWest As Integer
    Friend PlayLastCardSuitByNorth As Integer
    Friend PlayLastCardSuitBySouth As Integer
    ''' <summary>
    ''' There is one HaveBeenBroken flag per suit: four Strings.
    ''' </summary>
    Friend PlaySpadesHaveBeenBroken As String
    Friend PlayHeartsHaveBeenBroken As String
    Friend PlayClubsHaveBeenBroken As String
    Friend PlayDiamondsHaveBeenBroken As String
    ''' <summary>
    ''' These RoundsPlayed fields are Strings despite the count-like names. Arithmetic on them
    ''' converts at run time under Option Strict Off and throws InvalidCastException on text that is
    ''' not numeric.
    ''' </summary>
    Friend PlaySpadesRoundsPlayed As String
    Friend PlayHeartsRoundsPlayed As String
    Friend PlayClubsRoundsPlayed As String
    Friend PlayDiamondsRoundsPlayed As String
    ''' <summary>
    ''' Each suit has a FirstTime flag, a FirstTimeLeadBy String and four last-card values, one per
    ''' seat.
    ''' </summary>
    Friend PlaySpadesFirstTime As String
    Friend PlaySpadesFirstTimeLeadBy As String
    Friend PlaySpadesLastCardValueByEast As Integer
    Friend PlaySpadesLastCardValueByWest As Integer
    Friend PlaySpadesLastCardValueByNorth As Integer
    Friend PlaySpadesLastCardValueBySouth As Integer
    Friend PlayHeartsFirstTime As String
    Friend PlayHeartsFirstTimeLeadBy As String
    Friend PlayHeartsLastCardValueByEast As Integer
    Friend PlayHeartsLastCardValueByWest As Integer
    Friend PlayHeartsLastCardValueByNorth As Integer
    Friend PlayHeartsLastCardValueBySouth As Integer
    Friend PlayClubsFirstTime As String
    Friend PlayClubsFirstTimeLeadBy As String
    Friend PlayClubsLastCardValueByEast As Integer
    Friend PlayClubsLastCardValueByWest As Integer
    Friend PlayClubsLastCardValueByNorth As Integer
    Friend PlayClubsLastCardValueBySouth As Integer
    Friend PlayDiamondsFirstTime As String
    Friend PlayDiamondsFirstTimeLeadBy As String
    Friend PlayDiamondsLastCardValueByEast As Integer
    Friend PlayDiamondsLastCardValueByWest As Integer
    Friend PlayDiamondsLastCardValueByNorth As Integer
    Friend PlayDiamondsLastCardValueBySouth As Integer

    ''' <summary>
    ''' These per-seat remaining counts exist for West, North and East. South has no such set.
    ''' </summary>
    Friend PlayWestRemainingSpadesCount As Integer
    Friend PlayWestRemainingHeartsCount As Integer
    Friend PlayWestRemainingClubsCount As Integer
    Friend PlayWestRemainingDiamondsCount As Integer
    Friend PlayNorthRemainingSpadesCount As Integer
    Friend PlayNorthRemainingHeartsCount As Integer
    Friend PlayNorthRemainingClubsCount As Integer
    Friend PlayNorthRemainingDiamondsCount As Integer
    Friend PlayEastRemainingSpadesCount As Integer
    Friend PlayEastRemainingHeartsCount As Integer
    Friend PlayEastRemainingClubsCount As Integer
    Friend PlayEastRemainingDiamondsCount As Integer

    ''' <summary>
    ''' The remaining-trump values come as Highest, Lowest, SecondHighest and SecondLowest, all
    ''' Integers starting at 0.
    ''' </summary>
    Friend PlayHighestRemainingTrumpValue As Integer
    Friend PlayLowestRemainingTrumpValue As Integer
    Friend PlaySecondHighestRemainingTrumpValue As Integer
    Friend PlaySecondLowestRemainingTrumpValue As Integer

    ''' <summary>
    ''' The per-suit remaining values form four sets of four: Highest, Lowest, SecondHighest and
    ''' SecondLowest for each suit.
    ''' </summary>
    Friend PlayHighestRemainingSpadeValue As Integer
    Friend PlayHighestRemainingHeartValue As Integer
    Friend PlayHighestRemainingClubValue As Integer
    Friend PlayHighestRemainingDiamondValue As Integer

    Friend PlayLowestRemainingSpadeValue As Integer
    Friend PlayLowestRemainingHeartValue As Integer
    Friend PlayLowestRemainingClubValue As Integer
    Friend PlayLowestRemainingDiamondValue As Integer

    Friend PlaySecondHighestRemainingSpadeValue As Integer
    Friend PlaySecondHighestRemainingHeartValue As Integer
    Friend PlaySecondHighestRemainingClubValue As Integer
    Friend PlaySecondHighestRemainingDiamondValue As Integer

    Friend PlaySecondLowestRemainingSpadeValue As Integer
    Friend PlaySecondLowestRemainingHeartValue As Integer
    Friend PlaySecondLowestRemainingClubValue As Integer
    Friend PlaySecondLowestRemainingDiamondValue As Integer

    ''' <summary>
    ''' The Prior sets keep trump values for all four positions. For the suits, only Highest and
    ''' Lowest have a Prior copy.
    ''' </summary>
    Friend PlayPriorHighestRemainingTrumpValue As Integer
    Friend PlayPriorLowestRemainingTrumpValue As Integer
    Friend PlayPriorSecondHighestRemainingTrumpValue As Integer
    Friend PlayPriorSecondLowestRemainingTrumpValue As Integer

    Friend PlayPriorHighestRemainingSpadeValue As Integer
    Friend PlayPriorHighestRemainingHeartValue As Integer
    Friend PlayPriorHighestRemainingClubValue As Integer
    Friend PlayPriorHighestRemainingDiamondValue As Integer

    Friend PlayPriorLowestRemainingSpadeValue As Integer
    Friend PlayPriorLowestRemainingHeartValue As Integer
    Friend PlayPriorLowestRemainingClubValue As Integer
    Friend PlayPriorLowestRemainingDiamondValue As Integer

    ''' <summary>
    ''' South has HasTrumped flags but no Force flags. West, North and East each have both.
    ''' </summary>
    Friend SouthHasTrumpedSpades As String
    Friend SouthHasTrumpedHearts As String
    Friend SouthHasTrumpedClubs As String
    Friend SouthHasTrumpedDiamonds As String
    Friend WestHasTrumpedSpades As String
    Friend WestHasTrumpedHearts As String
    Friend WestHasTrumpedClubs As String
    Friend WestHasTrumpedDiamonds As String
    Friend WestForceSpadesTrump As String
    Friend WestForceHeartsTrump As String
    Friend WestForceClubsTrump As String
    Friend WestForceDiamondsTrump As String
    Friend NorthHasTrumpedSpades As String
    Friend NorthHasTrumpedHearts As String
    Friend NorthHasTrumpedClubs As String
    Friend NorthHasTrumpedDiamonds As String
    Friend NorthForceSpadesTrump As String
    Friend NorthForceHeartsTrump As String
    Friend NorthForceClubsTrump As String
    Friend NorthForceDiamondsTrump As String
    Friend EastHasTrumpedSpades As String
    Friend EastHasTrumpedHearts As String
    Friend EastHasTrumpedClubs As String
    Friend EastHasTrumpedDiamonds As String
    Friend EastForceSpadesTrump As String
    Friend EastForceHeartsTrump As String
    Friend EastForceClubsTrump As String
    Friend EastForceDiamondsTrump As String

    Friend SouthPlayedTrump As String
    Friend NorthPlayedTrump As String
    Friend WestPlayedTrump As String
    Friend EastPlayedTrump As String

    ''' <summary>
    ''' Each seat has five OutOf flags, one for trump and one for each suit: twenty in all.
    ''' </summary>
    Friend SouthOutOfTrump As String
    Friend SouthOutOfSpades As String
    Friend SouthOutOfHearts As String
    Friend SouthOutOfClubs As String
    Friend SouthOutOfDiamonds As String
    Friend WestOutOfTrump As String
    Friend WestOutOfSpades As String
    Friend WestOutOfHearts As String
    Friend WestOutOfClubs As String
    Friend WestOutOfDiamonds As String
    Friend NorthOutOfTrump As String
    Friend NorthOutOfSpades As String
    Friend NorthOutOfHearts As String
    Friend NorthOutOfClubs As String
    Friend NorthOutOfDiamonds As String
    Friend EastOutOfTrump As String
    Friend EastOutOfSpades As String
    Friend EastOutOfHearts As String
    Friend EastOutOfClubs As String
    Friend EastOutOfDiamonds As String

    ''' <summary>
    ''' WinningHand and LastWinningHand are separate Strings. The previous winner is kept only if
    ''' code copies it across before overwriting WinningHand.
    ''' </summary>
    Friend WinningHand As String
    Friend LastWinningHand As String
    Friend WinningCardValue As Integer
    ''' <summary>
    ''' WasTrumped is a String flag, while TrumpCardValue and WinningCardValue are Integers starting
    ''' at 0.
    ''' </summary>
    Friend WasTrumped As String
    Friend TrumpCardValue As Integer
    ''' <summary>
    ''' WinningTrumpBy is separate from LastTrumpWinnerWas above.
    ''' </summary>
    Friend WinningTrumpBy As String

    ''' <summary>
    ''' Each seat has a CardIsADiscard flag and a DiscardSuit String.
    ''' </summary>
    Friend SouthCardIsADiscard As String
    Friend SouthDiscardSuit As String
    Friend EastCardIsADiscard As String
    Friend EastDiscardSuit As String
    Friend NorthCardIsADiscard As String
    Friend NorthDiscardSuit As String
    Friend WestCardIsADiscard As String
    Friend WestDiscardSuit As String
    ''' <summary>
    ''' HasDiscardedOnSpades and HasDiscardedSpades belong to two separate families of flags. Both
    ''' families exist for South, the declarer, West, North and East.
    ''' </summary>
    Friend SouthHasDiscardedOnSpades As String
    Friend SouthHasDiscardedOnHearts As String
    Friend SouthHasDiscardedOnClubs As String
    Friend SouthHasDiscardedOnDiamonds As String
    Friend DeclarerHasDiscardedOnSpades As String
    Friend DeclarerHasDiscardedOnHearts As String
    Friend DeclarerHasDiscardedOnClubs As String
    Friend DeclarerHasDiscardedOnDiamonds As String
    ''' <summary>
    ''' DeclarerHasPlayed and DeclarerHasFollowedSuitOn are further per-suit declarer flags, with no
    ''' counterpart for the seats.
    ''' </summary>
    Friend DeclarerHasPlayedSpades As String
    Friend DeclarerHasPlayedHearts As String
    Friend DeclarerHasPlayedClubs As String
    Friend DeclarerHasPlayedDiamonds As String
    Friend DeclarerHasFollowedSuitOnSpades As String
    Friend DeclarerHasFollowedSuitOnHearts As String
    Friend DeclarerHasFollowedSuitOnClubs As String
    Friend DeclarerHasFollowedSuitOnDiamonds As String
    Friend WestHasDiscardedOnSpades As String
    Friend WestHasDiscardedOnHearts As String
    Friend WestHasDiscardedOnClubs As String
    Friend WestHasDiscardedOnDiamonds As String
    Friend NorthHasDiscardedOnSpades As String
    Friend NorthHasDiscardedOnHearts As String
    Friend NorthHasDiscardedOnClubs As String
    Friend NorthHasDiscardedOnDiamonds As String
    Friend EastHasDiscardedOnSpades As String
    Friend EastHasDiscardedOnHearts As String
    Friend EastHasDiscardedOnClubs As String
    Friend EastHasDiscardedOnDiamonds As String
    Friend SouthHasDiscardedSpades As String
    Friend SouthHasDiscardedHearts As String
    Friend SouthHasDiscardedClubs As String
    Friend SouthHasDiscardedDiamonds As String
    Friend DeclarerHasDiscardedSpades As String
    Friend DeclarerHasDiscardedHearts As String
    Friend DeclarerHasDiscardedClubs As String
    Friend DeclarerHasDiscardedDiamonds As String
    Friend WestHasDiscardedSpades As String
    Friend WestHasDiscardedHearts As String
    Friend WestHasDiscardedClubs As String
    Friend WestHasDiscardedDiamonds As String
    Friend NorthHasDiscardedSpades As String
    Friend NorthHasDiscardedHearts As String
    Friend NorthHasDiscardedClubs As String
    Friend NorthHasDiscardedDiamonds As String
    Friend EastHasDiscardedSpades As String
    Friend EastHasDiscardedHearts As String
    Friend EastHasDiscardedClubs As String
    Friend EastHasDiscardedDiamonds As String

    ''' <summary>
    ''' Only East, North and West have a Public HoldSelectedTrumpSuit. South has none.
    ''' </summary>
    Public HoldSelectedEastTrumpSuit As String
    Public HoldSelectedNorthTrumpSuit As String
    Public HoldSelectedWestTrumpSuit As String
    ''' <summary>
    ''' PlayTrumpSuit and PlayHandDirection are separate from WinningSuit and WinningBidDirection.
    ''' </summary>
    Friend PlayTrumpSuit As String
    Friend PlayHandDirection As String
    ''' <summary>
    ''' PlayBidLevel is a String, while WinningBidLevel and the seat bid levels are Integer. With
    ''' Option Strict Off, assignments between them convert implicitly at run time. A value that is
    ''' not numeric throws InvalidCastException when it meets an Integer.
    ''' </summary>
    Friend PlayBidLevel As String
    Friend PlayNextRound As String
    Friend PlayNextGame As String
    ''' <summary>
    ''' PlayRound and the four per-suit PlayRound fields are Integers, whereas the RoundsPlayed
    ''' fields above are Strings.
    ''' </summary>
    Friend PlayRound As Integer
    Friend SpadePlayRound As Integer
    Friend HeartPlayRound As Integer
    Friend ClubPlayRound As Integer
    Friend DiamondPlayRound As Integer
    Friend PlayFirstOrSecond As String

    ''' <summary>
    ''' SouthCardSuitPlayed and SouthCardValuePlayed pair a String with an Integer, as do the
    ''' matching West, North and East fields further down.
    ''' </summary>
    Friend SouthCardSuitPlayed As String
    Friend SouthCardValuePlayed As Integer

    'Variables for 13-Discard.vb
    Friend SouthFirstCardSuitDiscard As String
    ''' <summary>
    ''' Each seat keeps a first and a second discard, each stored as a suit String and a value
    ''' Integer.
    ''' </summary>
    Friend SouthFirstCardValueDiscard As Integer
    Friend SouthSecondCardSuitDiscard As String
    Friend SouthSecondCardValueDiscard As Integer
    ''' <summary>
    ''' South, West, North and East each have one DoNotDiscard flag per suit.
    ''' </summary>
    Friend SouthDoNotDiscardSpades As String
    Friend SouthDoNotDiscardHearts As String
    Friend SouthDoNotDiscardClubs As String
    Friend SouthDoNotDiscardDiamonds As String

    ''' <summary>
    ''' West, North and East each have eight Highest and Lowest remaining values, one pair per suit,
    ''' followed by eight Second values. South has no such set.
    ''' </summary>
    Friend WestHighestRemainingSpadeValue As Integer
    Friend WestLowestRemainingSpadeValue As Integer
    Friend WestHighestRemainingHeartValue As Integer
    Friend WestLowestRemainingHeartValue As Integer
    Friend WestHighestRemainingClubValue As Integer
    Friend WestLowestRemainingClubValue As Integer
    Friend WestHighestRemainingDiamondValue As Integer
    Friend WestLowestRemainingDiamondValue As Integer

    Friend WestSecondHighestRemainingSpadeValue As Integer
    Friend WestSecondLowestRemainingSpadeValue As Integer
    Friend WestSecondHighestRemainingHeartValue As Integer
    Friend WestSecondLowestRemainingHeartValue As Integer
    Friend WestSecondHighestRemainingClubValue As Integer
    Friend WestSecondLowestRemainingClubValue As Integer
    Friend WestSecondHighestRemainingDiamondValue As Integer
    Friend WestSecondLowestRemainingDiamondValue As Integer

    Friend NorthHighestRemainingSpadeValue As Integer
    Friend NorthLowestRemainingSpadeValue As Integer
    Friend NorthHighestRemainingHeartValue As Integer
    Friend NorthLowestRemainingHeartValue As Integer
    Friend NorthHighestRemainingClubValue As Integer
    Friend NorthLowestRemainingClubValue As Integer
    Friend NorthHighestRemainingDiamondValue As Integer
    Friend NorthLowestRemainingDiamondValue As Integer

    Friend NorthSecondHighestRemainingSpadeValue As Integer
    Friend NorthSecondLowestRemainingSpadeValue As Integer
    Friend NorthSecondHighestRemainingHeartValue As Integer
    Friend NorthSecondLowestRemainingHeartValue As Integer
    Friend NorthSecondHighestRemainingClubValue As Integer
    Friend NorthSecondLowestRemainingClubValue As Integer
    Friend NorthSecondHighestRemainingDiamondValue As Integer
    Friend NorthSecondLowestRemainingDiamondValue As Integer

    Friend EastHighestRemainingSpadeValue As Integer
    Friend EastLowestRemainingSpadeValue As Integer
    Friend EastHighestRemainingHeartValue As Integer
    Friend EastLowestRemainingHeartValue As Integer
    Friend EastHighestRemainingClubValue As Integer
    Friend EastLowestRemainingClubValue As Integer
    Friend EastHighestRemainingDiamondValue As Integer
    Friend EastLowestRemainingDiamondValue As Integer

    Friend EastSecondHighestRemainingSpadeValue As Integer
    Friend EastSecondLowestRemainingSpadeValue As Integer
    Friend EastSecondHighestRemainingHeartValue As Integer
    Friend EastSecondLowestRemainingHeartValue As Integer
    Friend EastSecondHighestRemainingClubValue As Integer
    Friend EastSecondLowestRemainingClubValue As Integer
    Friend EastSecondHighestRemainingDiamondValue As Integer
    Friend EastSecondLowestRemainingDiamondValue As Integer

    Friend WestCardSuitPlayed As String
    Friend WestCardValuePlayed As Integer
    Friend WestFirstCardSuitDiscard As String
    Friend WestFirstCardValueDiscard As Integer
    Friend WestSecondCardSuitDiscard As String
    Friend WestSecondCardValueDiscard As Integer
    ''' <summary>
    ''' The per-seat remaining-trump values exist for West, North and East.
    ''' </summary>
    Friend WestHighestRemainingTrumpValue As Integer
    Friend WestLowestRemainingTrumpValue As Integer
    Friend WestDoNotDiscardSpades As String
    Friend WestDoNotDiscardHearts As String
    Friend WestDoNotDiscardClubs As String
    Friend WestDoNotDiscardDiamonds As String

    'Variables for 13-Lead.vb
    Friend WestNextLeadSpades As String
    Friend WestNextLeadHearts As String
    Friend WestNextLeadClubs As String
    Friend WestNextLeadDiamonds As String

    ''' <summary>
    ''' Each seat has a FirstLead and a SecondLead String.
    ''' </summary>
    Friend WestFirstLead As String
    Friend WestSecondLead As String

    Friend EastFirstLead As String
    Friend EastSecondLead As String

    Friend NorthFirstLead As String
    Friend NorthSecondLead As String

    Friend SouthFirstLead As String
    Friend SouthSecondLead As String

    ''' <summary>
    ''' Each seat has one HasLead flag per suit: sixteen Strings.
    ''' </summary>
    Friend SouthHasLeadSpades As String
    Friend SouthHasLeadHearts As String
    Friend SouthHasLeadClubs As String
    Friend SouthHasLeadDiamonds As String
    Friend EastHasLeadSpades As String
    Friend EastHasLeadHearts As String
    Friend EastHasLeadClubs As String
    Friend EastHasLeadDiamonds As String
    Friend WestHasLeadSpades As String
    Friend WestHasLeadHearts As String
    Friend WestHasLeadClubs As String
    Friend WestHasLeadDiamonds As String
    Friend NorthHasLeadSpades As String
    Friend NorthHasLeadHearts As String
    Friend NorthHasLeadClubs As String
    Friend NorthHasLeadDiamonds As String
    Friend NorthCardSuitPlayed As String
    Friend NorthCardValuePlayed As Integer
    Friend NorthFirstCardSuitDiscard As String
    Friend NorthFirstCardValueDiscard As Integer
    Friend NorthSecondCardSuitDiscard As String
    Friend NorthSecondCardValueDiscard As Integer
    Friend NorthHighestRemainingTrumpValue As Integer
    Friend NorthLowestRemainingTrumpValue As Integer
    Friend NorthDoNotDiscardSpades As String
    Friend NorthDoNotDiscardHearts As String
    Friend NorthDoNotDiscardClubs As String
    Friend NorthDoNotDiscardDiamonds As String
    Friend NorthNextLeadSpades As String
    Friend NorthNextLeadHearts As String
    Friend NorthNextLeadClubs As String
    Friend NorthNextLeadDiamonds As String
    Friend EastCardSuitPlayed As String
    Friend EastCardValuePlayed As Integer
    Friend EastFirstCardSuitDiscard As String
    Friend EastFirstCardValueDiscard As Integer
    Friend EastSecondCardSuitDiscard As String
    Friend EastSecondCardValueDiscard As Integer
    Friend EastHighestRemainingTrumpValue As Integer
    Friend EastLowestRemainingTrumpValue As Integer
    Friend EastDoNotDiscardSpades As String
    Friend EastDoNotDiscardHearts As String
    Friend EastDoNotDiscardClubs As String
    Friend EastDoNotDiscardDiamonds As String

    Friend EastNextLeadSpades As String
    Friend EastNextLeadHearts As String
    Friend EastNextLeadClubs As String
    Friend EastNextLeadDiamonds As String

    ''' <summary>
    ''' Four suits give six unordered pairs. The Uptown, Combined and downtown families therefore
    ''' hold six Integers each, eighteen in all.
    ''' </summary>
    Friend TotalSpadesHeartsUptownValue As Integer
    Friend TotalSpadesClubsUptownValue As Integer
    Friend TotalSpadesDiamondsUptownValue As Integer
    Friend TotalHeartsClubsUptownValue As Integer
    Friend TotalHeartsDiamondsUptownValue As Integer
    Friend TotalClubsDiamondsUptownValue As Integer
    Friend TotalSpadesHeartsCombinedValue As Integer
    Friend TotalSpadesClubsCombinedValue As Integer
    Friend TotalSpadesDiamondsCombinedValue As Integer
    Friend TotalHeartsClubsCombinedValue As Integer
    Friend TotalHeartsDiamondsCombinedValue As Integer
    Friend TotalClubsDiamondsCombinedValue As Integer
    ''' <summary>
    ''' Visual Basic ignores case, so TotalSpadesHeartsDowntownValue written with a capital D
    ''' reaches this field.
    ''' </summary>
    Friend TotalSpadesHeartsdowntownValue As Integer
    Friend TotalSpadesClubsdowntownValue As Integer
    Friend TotalSpadesDiamondsdowntownValue As Integer
    Friend TotalHeartsClubsdowntownValue As Integer
    Friend TotalHeartsDiamondsdowntownValue As Integer
    Friend TotalClubsDiamondsdowntownValue As Integer

    '  (used in BuildTempKitty-Bid.vb)
    Friend SouthHand1Suit(12) As String
    ''' <summary>
    ''' An upper bound of 12 gives each hand array 13 slots, 0 through 12, and the kitty upper bound
    ''' of 4 gives 5 slots. Because the bounds are fixed at declaration, these arrays exist from
    ''' startup and are never Nothing. Index 13 or above on a hand array, or 5 or above on a kitty
    ''' array, throws IndexOutOfRangeException.
    ''' </summary>
    Friend SouthHand1Value(12) As Integer
    ''' <summary>
    ''' Each seat has a Suit array and a Value array for each numbered hand, paired by index.
    ''' </summary>
    Friend WestHand1Suit(12) As String
    Friend WestHand1Value(12) As Integer
    Friend EastHand1Suit(12) As String
    Friend EastHand1Value(12) As Integer
    Friend NorthHand1Suit(12) As String
    Friend NorthHand1Value(12) As Integer
    ''' <summary>
    ''' Counting from index 1, one plain set holds 12 per hand and 4 in the kitty, 52 in all.
    ''' Counting from 0, it holds 13 per hand and 5 in the kitty, 57 in all.
    ''' </summary>
    Friend KittyHand1Suit(4) As String
    Friend KittyHand1Value(4) As Integer

    ''' <summary>
    ''' Hand sets 2 to 5 repeat set 1 with their own arrays, so writing one set leaves the others as
    ''' they were.
    ''' </summary>
    Friend SouthHand2Suit(12) As String
    Friend SouthHand2Value(12) As Integer
    Friend WestHand2Suit(12) As String
    Friend WestHand2Value(12) As Integer
    Friend EastHand2Suit(12) As String
    Friend EastHand2Value(12) As Integer
    Friend NorthHand2Suit(12) As String
    Friend NorthHand2Value(12) As Integer
    Friend KittyHand2Suit(4) As String
    Friend KittyHand2Value(4) As Integer

    Friend SouthHand3Suit(12) As String
    Friend SouthHand3Value(12) As Integer
    Friend WestHand3Suit(12) As String
    Friend WestHand3Value(12) As Integer
    Friend EastHand3Suit(12) As String
    Friend EastHand3Value(12) As Integer
    Friend NorthHand3Suit(12) As String
    Friend NorthHand3Value(12) As Integer
    Friend KittyHand3Suit(4) As String
    Friend KittyHand3Value(4) As Integer

    Friend SouthHand4Suit(12) As String
    Friend SouthHand4Value(12) As Integer
    Friend WestHand4Suit(12) As String
    Friend WestHand4Value(12) As Integer
    Friend EastHand4Suit(12) As String
    Friend EastHand4Value(12) As Integer
    Friend NorthHand4Suit(12) As String
    Friend NorthHand4Value(12) As Integer
    Friend KittyHand4Suit(4) As String
    Friend KittyHand4Value(4) As Integer

    Friend SouthHand5Suit(12) As String
    Friend SouthHand5Value(12) As Integer
    Friend WestHand5Suit(12) As String
    Friend WestHand5Value(12) As Integer
    Friend EastHand5Suit(12) As String
    Friend EastHand5Value(12) As Integer
    Friend NorthHand5Suit(12) As String
    Friend NorthHand5Value(12) As Integer
    Friend KittyHand5Suit(4) As String
    Friend KittyHand5Value(4) As Integer

    ''' <summary>
    ''' In a jokers set, counting from index 1 gives 12 per hand and 6 in the kitty, 54 in all.
    ''' Counting from 0 gives 59.
    ''' </summary>
    Friend JokersSouthHand1Suit(12) As String
    Friend JokersSouthHand1Value(12) As Integer
    Friend JokersWestHand1Suit(12) As String
    Friend JokersWestHand1Value(12) As Integer
    Friend JokersEastHand1Suit(12) As String
    Friend JokersEastHand1Value(12) As Integer
    Friend JokersNorthHand1Suit(12) As String
    Friend JokersNorthHand1Value(12) As Integer
    ''' <summary>
    ''' The jokers kitty arrays have upper bound 6, which gives 7 slots. That is two more than the
    ''' plain kitty arrays, while the jokers hand arrays keep the same 13 slots as the plain ones.
    ''' </summary>
    Friend JokersKittyHand1Suit(6) As String
    Friend JokersKittyHand1Value(6) As Integer

    Friend JokersSouthHand2Suit(12) As String
    Friend JokersSouthHand2Value(12) As Integer
    Friend JokersWestHand2Suit(12) As String
    Friend JokersWestHand2Value(12) As Integer
    Friend JokersEastHand2Suit(12) As String
    Friend JokersEastHand2Value(12) As Integer
    Friend JokersNorthHand2Suit(12) As String
    Friend JokersNorthHand2Value(12) As Integer
    Friend JokersKittyHand2Suit(6) As String
    Friend JokersKittyHand2Value(6) As Integer

    Friend JokersSouthHand3Suit(12) As String
    Friend JokersSouthHand3Value(12) As Integer
    Friend JokersWestHand3Suit(12) As String
    Friend JokersWestHand3Value(12) As Integer
    Friend JokersEastHand3Suit(12) As String
    Friend JokersEastHand3Value(12) As Integer
    Friend JokersNorthHand3Suit(12) As String
    Friend JokersNorthHand3Value(12) As Integer
    Friend JokersKittyHand3Suit(6) As String
    Friend JokersKittyHand3Value(6) As Integer

    Friend JokersSouthHand4Suit(12) As String
    Friend JokersSouthHand4Value(12) As Integer
    Friend JokersWestHand4Suit(12) As String
    Friend JokersWestHand4Value(12) As Integer
    Friend JokersEastHand4Suit(12) As String
    Friend JokersEastHand4Value(12) As Integer
    Friend JokersNorthHand4Suit(12) As String
    Friend JokersNorthHand4Value(12) As Integer
    Friend JokersKittyHand4Suit(6) As String
    Friend JokersKittyHand4Value(6) As Integer

    Friend JokersSouthHand5Suit(12) As String
    Friend JokersSouthHand5Value(12) As Integer
    Friend JokersWestHand5Suit(12) As String
    Friend JokersWestHand5Value(12) As Integer
    Friend JokersEastHand5Suit(12) As String
    Friend JokersEastHand5Value(12) As Integer
    Friend JokersNorthHand5Suit(12) As String
    Friend JokersNorthHand5Value(12) As Integer
    Friend JokersKittyHand5Suit(6) As String
    Friend JokersKittyHand5Value(6) As Integer

    ''' <summary>
    ''' Each of these forms is created once, when the module's fields are first initialised, and is
    ''' never created again by this module. Closing one that was opened with Show disposes it while
    ''' this variable still refers to it. Showing it again then throws ObjectDisposedException
    ''' unless a new instance is assigned first. A form opened with ShowDialog is only hidden on
    ''' close and can be shown again.
    ''' </summary>
    Public frmA As New frmAnalyze
    Public frmS As New frmShowScores
    Public frmB As New frmBid
    Public frmBWJ As New frmBidWithJokers
    Public FN As New frmNames
    Public frmPB2 As New frmPlayBack2
    Public frmJ As New frmJokers

    ''' <summary>
    ''' These start with exactly one slot, index 0. Growing them with plain ReDim discards what they
    ''' held; ReDim Preserve keeps the existing elements.
    ''' </summary>
    Friend SouthHand(0) As Image
    ''' <summary>
    ''' SouthHandSuit and SouthHandValue are paired with SouthHand by index. ReDim Preserve on one
    ''' does not resize the others.
    ''' </summary>
    Friend SouthHandSuit(0) As String
    Friend SouthHandValue(0) As Integer
    ''' <summary>
    ''' The sorted sets for North, East and West each have Image, Suit, Value and JokerValue arrays.
    ''' The unsorted ones have only Image, Suit and Value.
    ''' </summary>
    Friend SortedNorthHand(0) As Image
    Friend SortedNorthHandSuit(0) As String
    Friend SortedNorthHandValue(0) As Integer
    Friend SortedNorthHandJokerValue(0) As Integer
    Friend NorthHand(0) As Image
    Friend NorthHandSuit(0) As String
    Friend NorthHandValue(0) As Integer
    Friend SortedEastHand(0) As Image
    Friend SortedEastHandSuit(0) As String
    Friend SortedEastHandValue(0) As Integer
    Friend SortedEastHandJokerValue(0) As Integer
    Friend EastHand(0) As Image
    Friend EastHandSuit(0) As String
    Friend EastHandValue(0) As Integer
    Friend SortedWestHand(0) As Image
    Friend SortedWestHandSuit(0) As String
    Friend SortedWestHandValue(0) As Integer
    Friend SortedWestHandJokerValue(0) As Integer
    Friend WestHand(0) As Image
    Friend WestHandSuit(0) As String
    Friend WestHandValue(0) As Integer
    ''' <summary>
    ''' SortedKitty keeps Image, Suit and Position but no Value array, the same layout as Kitty
    ''' rather than the hand arrays.
    ''' </summary>
    Friend SortedKitty(0) As Image
    Friend SortedKittySuit(0) As String
    Friend SortedKittyPosition(0) As Integer

End Module
