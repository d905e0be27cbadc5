' Chooses the card North leads in one suit of a trick-taking game, writing its value into
' PlayThisCard or leaving -1 so the caller can try another rule. All inputs and the gap result are
' read from the shared DataVariables module: suit counts, highest and lowest values still in play,
' North's sorted hand with a per-slot P marker for played cards, joker and ace flags, and
' PlayHandDirection. The method first handles North's short holdings when South won the bid. It
' then runs the block for CheckSuit: trump-count exits when North won the bid in that trump, and
' joker tests when the suit is trump. Last comes a slot scan that finds the first two unplayed
' cards and lets CheckGapCount or CheckGapCountWithJokers decide between them.
Partial Module NorthSharedCode

    ''' <summary>
    ''' CheckSuit is only read and must be S, H, C or D for a suit block to run; any other value can
    ''' still get a card from the South-bidder rules, else returns -1. Every assignment to
    ''' PlayThisCard is followed at once by Exit Sub, so the first rule that picks a card wins, and
    ''' callers must treat -1 as no answer.
    ''' </summary>
    Public Sub NorthFindMyLead(ByRef CheckSuit As String, ByRef PlayThisCard As Integer)

        Dim NorthUpTo As Integer = 0
        Dim NorthFirstFound As Integer
        Dim FirstFoundAt As Integer
        Dim NorthSecondFound As Integer
        Dim NorthCardCount As Integer
        Dim SmallJokerCount As Integer
        Dim LookForHighCard As String
        Dim JokerCount As Integer
        Dim SuitStart As Integer

' FirstFoundAt = -1 means the scans have not yet recorded an unplayed slot; the labelled loops
' test that sentinel to decide whether to record or to compare.
NorthFirstFound = -1
FirstFoundAt = -1
NorthSecondFound = -1
NorthCardCount = 0
PlayThisCard = -1
' SmallJokerCount is set only by the trump joker tests; any value of 1 or more makes both scans
' lead the second unplayed card whatever the gap is.
SmallJokerCount = 0
PlayThisCard = -1
' LookForHighCard is a String holding a slot index; VB's implicit conversion turns it back into a
' number when it indexes SortedNorthHandValue, and it is always set to a slot before that happens.
LookForHighCard = -1
' JokerCount is raised while skipping played value-0 slots at the start of the suit; when it
' reaches 2 and North holds the suit's ace, the next slot is led directly.
JokerCount = 0


'Lead From the Top when we have been given control of the hand or when Trump has been drawn
'**************************************************************************************

If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" And CheckSuit = DataVariables.PlayTrumpSuit Then
    'End this sub and try another sub
    Exit Sub
ElseIf DataVariables.PlayTrumpSuit = "N" And DataVariables.WinningBidder = "S" Then
    
    ' Reached only when no trump (N) was named and South won the bid, after the opening test that
    ' returns -1 for a trump lead once East and West are both out of trump. If North holds one or
    ' two cards of the suit South first discarded, a card of that suit is returned no matter which
    ' suit CheckSuit names.
    If DataVariables.SouthFirstCardSuitDiscard = "S" And (DataVariables.NorthTotalSpadeCount > 0 And DataVariables.NorthTotalSpadeCount <= 2) Then
        ' Two cards, direction D: North's lowest is led if it equals the lowest or second-lowest
        ' value in play, else North's highest. Example: North holds 4 and 10, play lowest is 2,
        ' second lowest 4; 4 matches the second lowest, so 4 is led.
        If DataVariables.NorthTotalSpadeCount = 2 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingSpadeValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingSpadeValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingSpadeValue
                    Exit Sub
                End If
                
            ElseIf DataVariables.PlayHandDirection = "U" Then
                ' Direction U mirrors the D rule with high values: North's highest goes if it is
                ' the highest or second-highest in play, otherwise North's lowest is led.
                If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingSpadeValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingSpadeValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingSpadeValue
                    Exit Sub
                End If
                
            End If
        ElseIf DataVariables.NorthTotalSpadeCount = 1 Then
            ' With one card North's highest and lowest are that same card, so D and U both lead
            ' it; any other direction falls through to the CheckSuit blocks.
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingSpadeValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingSpadeValue
                Exit Sub
            End If
        End If
    ElseIf DataVariables.SouthFirstCardSuitDiscard = "H" And (DataVariables.NorthTotalHeartCount > 0 And DataVariables.NorthTotalHeartCount <= 2) Then
        ' Hearts discarded by South: the same two-card and one-card rules, using the heart values
        ' in play.
        If DataVariables.NorthTotalHeartCount = 2 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingHeartValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingHeartValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingHeartValue
                    Exit Sub
                End If
            ElseIf DataVariables.PlayHandDirection = "U" Then
                ' Upward hearts: North's top heart leads when it tops or seconds the play;
                ' otherwise the low heart goes.
                If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingHeartValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingHeartValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingHeartValue
                    Exit Sub
                End If
            End If
        ElseIf DataVariables.NorthTotalHeartCount = 1 Then
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingHeartValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingHeartValue
                Exit Sub
            End If
        End If
    ElseIf DataVariables.SouthFirstCardSuitDiscard = "C" And (DataVariables.NorthTotalClubCount > 0 And DataVariables.NorthTotalClubCount <= 2) Then
        ' Clubs discarded by South: identical rules on the club counts and club values in play.
        If DataVariables.NorthTotalClubCount = 2 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingClubValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingClubValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingClubValue
                    Exit Sub
                End If
            ElseIf DataVariables.PlayHandDirection = "U" Then
                ' Upward clubs: lead North's highest club when it is first or second highest in
                ' play, else its lowest.
                If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingClubValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingClubValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingClubValue
                    Exit Sub
                End If
            End If
        ElseIf DataVariables.NorthTotalClubCount = 1 Then
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingClubValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingClubValue
                Exit Sub
            End If
        End If
    ElseIf DataVariables.SouthFirstCardSuitDiscard = "D" And (DataVariables.NorthTotalDiamondCount > 0 And DataVariables.NorthTotalDiamondCount <= 2) Then
        ' Diamonds discarded by South: same rules again; if North holds none or more than two
        ' diamonds, nothing is picked and control continues below.
        If DataVariables.NorthTotalDiamondCount = 2 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingDiamondValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingDiamondValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingDiamondValue
                    Exit Sub
                End If
            ElseIf DataVariables.PlayHandDirection = "U" Then
                ' Upward diamonds follow the same highest-or-second-highest test.
                If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingDiamondValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingDiamondValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingDiamondValue
                    Exit Sub
                End If
            End If
        ElseIf DataVariables.NorthTotalDiamondCount = 1 Then
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingDiamondValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingDiamondValue
                Exit Sub
            End If
        End If
    End If
    
ElseIf DataVariables.WinningBidder = "S" Then
    
    ' South won the bid with a real trump suit: the short-holding rules run on North's trump
    ' holding instead of the discard suit. The four Ifs are separate, but only the one matching
    ' PlayTrumpSuit can pass; when none returns, the CheckSuit blocks run.
    If DataVariables.PlayTrumpSuit = "S" And (DataVariables.NorthTotalSpadeCount > 0 And DataVariables.NorthTotalSpadeCount <= 2) Then
        If DataVariables.NorthTotalSpadeCount = 2 Then
            ' Two trumps, direction D: match North's lowest against the lowest then second-lowest
            ' in play, falling back to North's highest.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingSpadeValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingSpadeValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingSpadeValue
                    Exit Sub
                End If
            ElseIf DataVariables.PlayHandDirection = "U" Then
                ' Two trumps, direction U: match North's highest against the highest then
                ' second-highest in play, falling back to North's lowest.
                If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingSpadeValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingSpadeValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingSpadeValue
                    Exit Sub
                End If
            End If
        ElseIf DataVariables.NorthTotalSpadeCount = 1 Then
            ' A single trump is led whatever D or U says, since highest and lowest are the same
            ' card.
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingSpadeValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingSpadeValue
                Exit Sub
            End If
        End If
    End If
    
    ' Hearts as trump with South as bidder, one or two hearts in North.
    If DataVariables.PlayTrumpSuit = "H" And (DataVariables.NorthTotalHeartCount > 0 And DataVariables.NorthTotalHeartCount <= 2) Then
        If DataVariables.NorthTotalHeartCount = 2 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingHeartValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingHeartValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingHeartValue
                    Exit Sub
                End If
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingHeartValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingHeartValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingHeartValue
                    Exit Sub
                End If
            End If
        ElseIf DataVariables.NorthTotalHeartCount = 1 Then
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingHeartValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingHeartValue
                Exit Sub
            End If
        End If
    End If
    
    ' Clubs as trump with South as bidder, one or two clubs in North.
    If DataVariables.PlayTrumpSuit = "C" And (DataVariables.NorthTotalClubCount > 0 And DataVariables.NorthTotalClubCount <= 2) Then
        If DataVariables.NorthTotalClubCount = 2 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingClubValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingClubValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingClubValue
                    Exit Sub
                End If
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingClubValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingClubValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingClubValue
                    Exit Sub
                End If
            End If
        ElseIf DataVariables.NorthTotalClubCount = 1 Then
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingClubValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingClubValue
                Exit Sub
            End If
        End If
    End If
    
    ' Diamonds as trump with South as bidder; holdings of zero or three or more skip this test.
    If DataVariables.PlayTrumpSuit = "D" And (DataVariables.NorthTotalDiamondCount > 0 And DataVariables.NorthTotalDiamondCount <= 2) Then
        If DataVariables.NorthTotalDiamondCount = 2 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlayLowestRemainingDiamondValue
                    Exit Sub
                ElseIf DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlaySecondLowestRemainingDiamondValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthHighestRemainingDiamondValue
                    Exit Sub
                End If
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlayHighestRemainingDiamondValue
                    Exit Sub
                ElseIf DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                    PlayThisCard = DataVariables.PlaySecondHighestRemainingDiamondValue
                    Exit Sub
                Else
                    PlayThisCard = DataVariables.NorthLowestRemainingDiamondValue
                    Exit Sub
                End If
            End If
        ElseIf DataVariables.NorthTotalDiamondCount = 1 Then
            If DataVariables.PlayHandDirection = "D" Then
                PlayThisCard = DataVariables.NorthHighestRemainingDiamondValue
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                PlayThisCard = DataVariables.NorthLowestRemainingDiamondValue
                Exit Sub
            End If
        End If
    End If
End If

' Spades. The first tests apply only when North won the bid with spades as trump. Below, N is
' North's spade count and R is PlayRemainingTrumpCount, so R - N is the number of trumps held
' outside North.
If CheckSuit = "S" Then
    If DataVariables.WinningBidder = "N" And DataVariables.PlayTrumpSuit = "S" Then
        ' Returns -1 when East and West each show no spades, by being out of trump or by having
        ' discarded on a spade lead.
        If (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnSpades = "Y") And (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnSpades = "Y") Then
            Exit Sub
        End If
        ' With exactly one spade, North leads none while any other trump is out: 1 <= R - 1 holds
        ' for every R of 2 or more. Example R = 3: 1 <= 2, so the method exits.
        If DataVariables.NorthTotalSpadeCount <= DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalSpadeCount And DataVariables.NorthTotalSpadeCount = 1 Then
            Exit Sub
        End If
        ' An even split after round 2 (e.g. N = 2, R = 4) returns -1 once South has no spades and
        ' at least one of East or West has none too.
        If DataVariables.NorthTotalSpadeCount = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalSpadeCount And DataVariables.PlayRound > 2 Then
            If (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnSpades = "Y") And (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnSpades = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnSpades = "Y")) Then
                Exit Sub
            End If
        End If
        ' N - 1 = R - N with N - 1 = 1 means N = 2 and R = 3. The extreme card is led only if it
        ' is also the extreme in play; every direction exits here, returning -1 when there is no
        ' match.
        If (DataVariables.NorthTotalSpadeCount - 1 = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalSpadeCount) Then
            If (DataVariables.NorthTotalSpadeCount - 1) = 1 Then
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.NorthLowestRemainingSpadeValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.NorthHighestRemainingSpadeValue
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If
        End If
        ' One trump outside North. This test is only reached with N = 0 or N of 3 or more, because
        ' N = 1 and N = 2 have already exited. The card is led only when it equals the declarer's
        ' extreme value; otherwise -1.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalSpadeCount = 1) And DataVariables.PlayTrumpSuit = "S" Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingSpadeValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingSpadeValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' Two trumps outside North while North holds three or more: same declarer comparison.
        ' Example N = 4, R = 6 gives R - N = 2, so the test applies.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalSpadeCount = 2) And DataVariables.PlayTrumpSuit = "S" And (DataVariables.NorthTotalSpadeCount >= 3) Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingSpadeValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingSpadeValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' No trumps outside North: returns -1 here instead of scanning.
        If DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalSpadeCount = 0 And DataVariables.PlayTrumpSuit = "S" Then
            Exit Sub
        End If
    End If
    
    ' SuitStart now walks slot indexes of North's sorted hand from the first spade slot;
    ' SortedNorthHandValue gives each slot's value and NorthHandDiscard marks played slots with P.
    SuitStart = DataVariables.NorthSpadeStartAt
    ' Joker tests run only when spades are trump; in no trump they are skipped and SmallJokerCount
    ' stays 0.
    If CheckSuit = DataVariables.PlayTrumpSuit And DataVariables.PlayTrumpSuit <> "N" Then
    
        '2nd check to see if there is a joker hanging around
        '**********************************************
        
        If DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
            'Do nothing
        ElseIf DataVariables.DeclarerBigJoker = "Y" Then
            ' Declarer holds the big joker: all three tests here succeed exactly when North holds
            ' the big or the small joker, and then the first spade slot is led at once.
            If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.NorthSpadesAce = "" Then
                SmallJokerCount = 1
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                SmallJokerCount = 2
            End If
            
        ElseIf DataVariables.DeclarerBigJoker = "" Then
            ' Declarer holds only the small joker: North's small joker leads the first slot;
            ' otherwise the declarer's small joker sets SmallJokerCount to 1.
            If DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                SmallJokerCount = 1
            End If
        End If

    End If
    
    ' Skips a leading slot that is played and has value 0. For spades JokerCount is copied from
    ' NorthHandJokerCount, and only when that exceeds 1, so a single such slot leaves it at 0.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            If DataVariables.NorthHandJokerCount > 1 Then
                JokerCount = DataVariables.NorthHandJokerCount
            End If
            SuitStart = SuitStart + 1
        End If
    End If
    
    ' Second pass: two consecutive played value-0 slots move SuitStart forward by two.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            If DataVariables.NorthHandJokerCount > 1 Then
                JokerCount = DataVariables.NorthHandJokerCount
            End If
            SuitStart = SuitStart + 1
        End If
    End If
    
    
    ' North holds the spade ace: a shortcut sets the first candidate before scanning.
    If DataVariables.NorthSpadesAce = "Y" Then
        ' Both skips counted: the slot now at SuitStart is led without a gap check.
        If JokerCount = 2 Then
            PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
            Exit Sub
        End If
            
        ' FirstFoundAt and LookForHighCard both take the current slot, so the scans compare
        ' against it.
        FirstFoundAt = SuitStart
        LookForHighCard = SuitStart
        If DataVariables.PlayHandDirection = "D" Then
            ' Downward: a suit occupying one slot leads it; otherwise the scan starts from the top
            ' slot with the candidate already recorded.
            If DataVariables.NorthSpadeStartAt = DataVariables.NorthSpadeEndAt Then
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                SuitStart = DataVariables.NorthSpadeEndAt
                GoTo NorthLbl3A
            End If
        Else
            ' Upward: the next slot is checked; past the suit's end the recorded candidate is led,
            ' else the scan jumps to the comparison step.
            SuitStart = SuitStart + 1
            If SuitStart > DataVariables.NorthSpadeEndAt Then
                'Play the A
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                GoTo NorthLbl2A
            End If
        End If
    End If
    
    ' No ace and direction D: scan down from the suit's last slot.
    If DataVariables.PlayHandDirection = "D" Then
        SuitStart = DataVariables.NorthSpadeEndAt
        GoTo NorthLbl3A
    End If
    
    ' Upward only: a played slot of value 1 at the start is passed over before scanning.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 1 Then
            SuitStart = SuitStart + 1
        End If
    End If
    
' Records the first unplayed slot in FirstFoundAt; LookForHighCard follows the slot most recently
' recorded.
NorthLbl2:
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl3:
    ' Advance one slot; running past the last spade exits with -1, so a suit with fewer than two
    ' unplayed slots gives no lead here.
    SuitStart = SuitStart + 1
    If SuitStart > DataVariables.NorthSpadeEndAt Then
        Exit Sub
    End If
NorthLbl2A:
    ' Played slots are skipped; until a first card is recorded the loop goes back to record it, so
    ' the comparison always pairs two unplayed slots.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl3
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl2
    End If
    ' Answer is cleared before each gap check; Jokers = Y selects the joker-aware variant, and the
    ' decision then reads DataVariables.GapCount.
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "S", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "S", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Example: spade slots 10 to 14 with 10 played: 11 is recorded, 12 is unplayed, and their
    ' values are checked; GapCount 2 leads slot 12, GapCount 1 leads slot 11. Any SmallJokerCount
    ' also leads slot 12.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
    
' Downward scan: the first unplayed slot found from the top is recorded.
NorthLbl3A:
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        ElseIf (DataVariables.SortedNorthHandValue(FirstFoundAt) = 0 Or DataVariables.SortedNorthHandValue(FirstFoundAt) = 1) And SuitStart = DataVariables.NorthSpadeEndAt Then
            GoTo NorthLbl2D
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl2C:
    ' Step down one slot; dropping below the first spade slot exits with -1.
    SuitStart = SuitStart - 1
    If SuitStart < DataVariables.NorthSpadeStartAt Then
        Exit Sub
    End If
NorthLbl2D:
    ' Played slots are passed over; an unset FirstFoundAt sends control back to record the slot.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl2C
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl3A
    End If
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "S", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "S", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Example: spade slots 20 to 24 with 24 played: 23 is recorded, 22 is compared with it;
    ' GapCount above 1 or a small-joker count leads 22, otherwise 23.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
    
ElseIf CheckSuit = "H" Then
    ' Hearts: trump-count exits when North won the bid with hearts as trump, using N = North's
    ' hearts and R = PlayRemainingTrumpCount.
    If DataVariables.WinningBidder = "N" And DataVariables.PlayTrumpSuit = "H" Then
        ' East and West both without hearts (out of trump or discarded on hearts): returns -1.
        If (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnHearts = "Y") And (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnHearts = "Y") Then
            Exit Sub
        End If
        ' One heart and at least one other trump outstanding (R >= 2): no heart lead.
        If DataVariables.NorthTotalHeartCount <= DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalHeartCount And DataVariables.NorthTotalHeartCount = 1 Then
            Exit Sub
        End If
        ' Even split past round 2 returns -1 when South and at least one opponent show no hearts.
        If DataVariables.NorthTotalHeartCount = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalHeartCount And DataVariables.PlayRound > 2 Then
            If (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnHearts = "Y") And (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnHearts = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnHearts = "Y")) Then
                Exit Sub
            End If
        End If
        ' Two hearts of three remaining: lead the extreme heart only if it matches the extreme in
        ' play, otherwise -1.
        If (DataVariables.NorthTotalHeartCount - 1 = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalHeartCount) Then
            If (DataVariables.NorthTotalHeartCount - 1) = 1 Then
                If DataVariables.PlayHandDirection = "D" Then
                    If (DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue) Then
                        PlayThisCard = DataVariables.NorthLowestRemainingHeartValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If (DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue) Then
                        PlayThisCard = DataVariables.NorthHighestRemainingHeartValue
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If
        End If
        ' One heart outside North: compare with the declarer's lowest or highest heart; either way
        ' this step ends the method for D and U.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalHeartCount = 1) And DataVariables.PlayTrumpSuit = "H" Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingHeartValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingHeartValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' Two hearts outside and North holds three or more. Example N = 5, R = 7: R - N = 2, so
        ' the declarer comparison decides.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalHeartCount = 2) And DataVariables.PlayTrumpSuit = "H" And (DataVariables.NorthTotalHeartCount >= 3) Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingHeartValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingHeartValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' Every trump left is North's: returns -1.
        If DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalHeartCount = 0 And DataVariables.PlayTrumpSuit = "H" Then
            Exit Sub
        End If
    End If
    
    ' Slot walk starts at North's first heart.
    SuitStart = DataVariables.NorthHeartStartAt
    If CheckSuit = DataVariables.PlayTrumpSuit And DataVariables.PlayTrumpSuit <> "N" Then
        If DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
            'Do nothing
        ElseIf DataVariables.DeclarerBigJoker = "Y" Then
            ' Declarer has the big joker: North holding either joker leads the first heart slot
            ' immediately.
            If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.NorthHeartsAce = "" Then
                SmallJokerCount = 1
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                SmallJokerCount = 2
            End If
        ElseIf DataVariables.DeclarerBigJoker = "" Then
            ' Only the declarer's small joker is out: North's small joker leads at once, else the
            ' count is set.
            If DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                SmallJokerCount = 1
            End If
        End If
    End If
    
    
    ' Each played value-0 slot at the start is skipped and counted; hearts increment JokerCount
    ' per skip.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            JokerCount = JokerCount + 1
            SuitStart = SuitStart + 1
        End If
    End If
    
    ' A second consecutive played value-0 slot brings JokerCount to 2.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            JokerCount = JokerCount + 1
            SuitStart = SuitStart + 1
        End If
    End If
    
    ' Heart ace held: with JokerCount 2 the next slot is led, otherwise the current slot becomes
    ' the candidate.
    If DataVariables.NorthHeartsAce = "Y" Then
        If JokerCount = 2 Then
            PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
            Exit Sub
        End If
        
        FirstFoundAt = SuitStart
        LookForHighCard = SuitStart
        ' Downward ace case: one-slot suit leads it, else scan from the last heart slot.
        If DataVariables.PlayHandDirection = "D" Then
            If DataVariables.NorthHeartStartAt = DataVariables.NorthHeartEndAt Then
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                SuitStart = DataVariables.NorthHeartEndAt
                GoTo NorthLbl7A
            End If
        Else
            ' Upward ace case: past the end leads the candidate, else compare with the next
            ' unplayed slot.
            SuitStart = SuitStart + 1
            If SuitStart > DataVariables.NorthHeartEndAt Then
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                GoTo NorthLbl6A
            End If
        End If
    End If
    
    If DataVariables.PlayHandDirection = "D" Then
        'Lead the 3 or 4 so start from the top and work down
        SuitStart = DataVariables.NorthHeartEndAt
        GoTo NorthLbl7A
    End If
    
    ' Upward scan starts past a played value-1 slot if one sits at SuitStart.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 1 Then
            SuitStart = SuitStart + 1
        End If
    End If
    
NorthLbl6:
    ' First unplayed heart slot is recorded once; later visits only update LookForHighCard.
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl7:
    ' Moving past the last heart slot returns -1.
    SuitStart = SuitStart + 1
    If SuitStart > DataVariables.NorthHeartEndAt Then
        Exit Sub
    End If
NorthLbl6A:
    ' Played hearts are skipped until a second unplayed slot is reached for comparison.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl7
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl6
    End If
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "H", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "H", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Example: heart slots 30 to 34 with 30 played: 31 is recorded and compared with 32; GapCount
    ' 3 leads 32, GapCount 1 leads 31.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
    
NorthLbl7A:
    ' Downward heart scan, recording the topmost unplayed slot first.
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        ElseIf (DataVariables.SortedNorthHandValue(FirstFoundAt) = 0 Or DataVariables.SortedNorthHandValue(FirstFoundAt) = 1) And SuitStart = DataVariables.NorthHeartEndAt Then
            GoTo NorthLbl6D
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl6C:
    ' Dropping below the first heart slot returns -1.
    SuitStart = SuitStart - 1
    If SuitStart < DataVariables.NorthHeartStartAt Then
        Exit Sub
    End If
NorthLbl6D:
    ' Skip played slots; compare once both an unplayed candidate and a lower unplayed slot exist.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl6C
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl7A
    End If
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "H", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "H", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Gap above 1 or a small-joker count leads the lower slot found; otherwise the recorded
    ' candidate.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
    
ElseIf CheckSuit = "C" Then
    ' Clubs: the trump-count rules apply only when North won the bid with clubs as trump.
    If DataVariables.WinningBidder = "N" And DataVariables.PlayTrumpSuit = "C" Then
        ' East and West both void in clubs by the recorded flags: returns -1.
        If (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnClubs = "Y") And (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnClubs = "Y") Then
            Exit Sub
        End If
        ' One club while R is 2 or more: returns -1.
        If DataVariables.NorthTotalClubCount <= DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalClubCount And DataVariables.NorthTotalClubCount = 1 Then
            Exit Sub
        End If
        ' Equal split after round 2 with South and an opponent showing no clubs: returns -1.
        If DataVariables.NorthTotalClubCount = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalClubCount And DataVariables.PlayRound > 2 Then
            If (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnClubs = "Y") And (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnClubs = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnClubs = "Y")) Then
                Exit Sub
            End If
        End If
        ' North holds 2 of 3 remaining clubs: lead only an extreme that is also the extreme in
        ' play.
        If DataVariables.NorthTotalClubCount - 1 = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalClubCount Then
            If (DataVariables.NorthTotalClubCount - 1) = 1 Then
                If DataVariables.PlayHandDirection = "D" Then
                    If (DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue) Then
                        PlayThisCard = DataVariables.NorthLowestRemainingClubValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If (DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue) Then
                        PlayThisCard = DataVariables.NorthHighestRemainingClubValue
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If
        End If
        ' One club outside North: declarer's lowest or highest decides; no match gives -1.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalClubCount = 1) And DataVariables.PlayTrumpSuit = "C" Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingClubValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingClubValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' Two clubs outside with three or more in North: same declarer test.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalClubCount = 2) And DataVariables.PlayTrumpSuit = "C" And (DataVariables.NorthTotalClubCount >= 3) Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingClubValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingClubValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' No clubs outside North: returns -1.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalClubCount = 0) And DataVariables.PlayTrumpSuit = "C" Then
            Exit Sub
        End If
    End If
    
    ' Slot walk starts at North's first club.
    SuitStart = DataVariables.NorthClubStartAt
    If CheckSuit = DataVariables.PlayTrumpSuit And DataVariables.PlayTrumpSuit <> "N" Then
        If DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
            'Do nothing
        ElseIf DataVariables.DeclarerBigJoker = "Y" Then
            ' Declarer big joker out and North holding a joker: the first club slot is led.
            If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.NorthClubsAce = "" Then
                SmallJokerCount = 1
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                SmallJokerCount = 2
            End If
        ElseIf DataVariables.DeclarerBigJoker = "" Then
            ' Declarer holds only the small joker: North's small joker leads, else the count is
            ' set.
            If DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                SmallJokerCount = 1
            End If
        End If
    End If
    
    
    ' Played value-0 slots at the start are skipped and counted, up to two.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            JokerCount = JokerCount + 1
            SuitStart = SuitStart + 1
        End If
    End If
    
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            JokerCount = JokerCount + 1
            SuitStart = SuitStart + 1
        End If
    End If
    
    ' Club ace held: JokerCount 2 leads the next slot; otherwise the current slot is the
    ' candidate.
    If DataVariables.NorthClubsAce = "Y" Then
        If JokerCount = 2 Then
            PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
            Exit Sub
        End If
        
        FirstFoundAt = SuitStart
        LookForHighCard = SuitStart
        ' Downward ace case starts at the last club slot unless the suit has one slot.
        If DataVariables.PlayHandDirection = "D" Then
            If DataVariables.NorthClubStartAt = DataVariables.NorthClubEndAt Then
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                SuitStart = DataVariables.NorthClubEndAt
                GoTo NorthLbl11A
            End If
        Else
            ' Upward ace case compares the candidate with the next unplayed club or leads it
            ' alone.
            SuitStart = SuitStart + 1
            If SuitStart > DataVariables.NorthClubEndAt Then
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                GoTo NorthLbl10A
            End If
        End If
    End If
    
    ' No ace and direction D: start the downward scan at the last club slot.
    If DataVariables.PlayHandDirection = "D" Then
        SuitStart = DataVariables.NorthClubEndAt
        GoTo NorthLbl11A
    End If
    
    ' Upward only: skip a played value-1 slot at the start.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 1 Then
            SuitStart = SuitStart + 1
        End If
    End If
    
NorthLbl10:
    ' Record the first unplayed club slot as both candidate and comparison slot.
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl11:
    ' Past the last club slot: returns -1.
    SuitStart = SuitStart + 1
    If SuitStart > DataVariables.NorthClubEndAt Then
        Exit Sub
    End If
NorthLbl10A:
    ' Played clubs skipped; compare once a second unplayed club is reached.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl11
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl10
    End If
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "C", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "C", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Gap above 1 or any small-joker count leads the second unplayed club; otherwise the first.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
    
NorthLbl11A:
    ' Downward club scan records the topmost unplayed slot.
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        ElseIf (DataVariables.SortedNorthHandValue(FirstFoundAt) = 0 Or DataVariables.SortedNorthHandValue(FirstFoundAt) = 1) And SuitStart = DataVariables.NorthClubEndAt Then
            GoTo NorthLbl10D
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl10C:
    ' Below the first club slot: returns -1.
    SuitStart = SuitStart - 1
    If SuitStart < DataVariables.NorthClubStartAt Then
        Exit Sub
    End If
NorthLbl10D:
    ' Skip played clubs until a second unplayed slot pairs with the candidate.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl10C
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl11A
    End If
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "C", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "C", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Example: club slots 40 to 44 with 44 played: 43 is recorded, 42 compared; GapCount above 1
    ' leads 42, else 43.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
    
ElseIf CheckSuit = "D" Then
    ' Diamonds: trump-count rules when North won the bid with diamonds as trump.
    If DataVariables.WinningBidder = "N" And DataVariables.PlayTrumpSuit = "D" Then
        ' Both opponents shown void in diamonds: returns -1.
        If (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnDiamonds = "Y") And (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnDiamonds = "Y") Then
            Exit Sub
        End If
        ' One diamond with R of 2 or more: returns -1.
        If DataVariables.NorthTotalDiamondCount <= DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalDiamondCount And DataVariables.NorthTotalDiamondCount = 1 Then
            Exit Sub
        End If
        ' Even split after round 2 and South plus an opponent showing no diamonds: returns -1.
        If (DataVariables.NorthTotalDiamondCount = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalDiamondCount) And DataVariables.PlayRound > 2 Then
            If (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y") And (DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnDiamonds = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnDiamonds = "Y")) Then
                Exit Sub
            End If
        End If
        ' Two of three remaining diamonds in North: lead the extreme only if it matches the play.
        If (DataVariables.NorthTotalDiamondCount - 1 = DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalDiamondCount) Then
            If (DataVariables.NorthTotalDiamondCount - 1) = 1 Then
                If DataVariables.PlayHandDirection = "D" Then
                    If (DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue) Then
                        PlayThisCard = DataVariables.NorthLowestRemainingDiamondValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If (DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue) Then
                        PlayThisCard = DataVariables.NorthHighestRemainingDiamondValue
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If
        End If
        ' One diamond outside North: compare with the declarer's extreme diamond.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalDiamondCount = 1) And DataVariables.PlayTrumpSuit = "D" Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingDiamondValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingDiamondValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' Two outside with three or more in North: declarer comparison again.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalDiamondCount = 2) And DataVariables.PlayTrumpSuit = "D" And (DataVariables.NorthTotalDiamondCount >= 3) Then
            If DataVariables.PlayHandDirection = "D" Then
                If (DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue) Then
                    PlayThisCard = DataVariables.DeclarerLowestRemainingDiamondValue
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue) Then
                    PlayThisCard = DataVariables.DeclarerHighestRemainingDiamondValue
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
        ' No diamonds outside North: returns -1.
        If (DataVariables.PlayRemainingTrumpCount - DataVariables.NorthTotalDiamondCount = 0) And DataVariables.PlayTrumpSuit = "D" Then
            Exit Sub
        End If
    End If
    
    ' Slot walk starts at North's first diamond.
    SuitStart = DataVariables.NorthDiamondStartAt
    If CheckSuit = DataVariables.PlayTrumpSuit And DataVariables.PlayTrumpSuit <> "N" Then
        If DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
            'Do nothing
        ElseIf DataVariables.DeclarerBigJoker = "Y" Then
            ' Declarer big joker out and North holding a joker: the first diamond slot is led.
            If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.NorthDiamondsAce = "" Then
                SmallJokerCount = 1
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                SmallJokerCount = 2
            End If
        ElseIf DataVariables.DeclarerBigJoker = "" Then
            ' Only the declarer's small joker out: North's small joker leads, else the count is
            ' set.
            If DataVariables.NorthSmallJoker = "Y" Then
                PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
                Exit Sub
            ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                SmallJokerCount = 1
            End If
        End If
    End If
    
    
    ' Skip and count up to two played value-0 slots at the start of the diamonds.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            JokerCount = JokerCount + 1
            SuitStart = SuitStart + 1
        End If
    End If
    
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 0 Then
            JokerCount = JokerCount + 1
            SuitStart = SuitStart + 1
        End If
    End If
    
    ' Diamond ace held: JokerCount 2 leads the next slot; otherwise the current slot is the
    ' candidate.
    If DataVariables.NorthDiamondsAce = "Y" Then
        If JokerCount = 2 Then
            PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
            Exit Sub
        End If
            
        FirstFoundAt = SuitStart
        LookForHighCard = SuitStart
        ' Downward ace case: single slot leads, else scan down from the last diamond slot.
        If DataVariables.PlayHandDirection = "D" Then
            If DataVariables.NorthDiamondStartAt = DataVariables.NorthDiamondEndAt Then
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                SuitStart = DataVariables.NorthDiamondEndAt
                GoTo NorthLbl15A
            End If
        Else
            ' Upward ace case: lead the candidate alone or compare it with the next unplayed
            ' diamond.
            SuitStart = SuitStart + 1
            If SuitStart > DataVariables.NorthDiamondEndAt Then
                PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
                Exit Sub
            Else
                GoTo NorthLbl14A
            End If
        End If
    End If
    
    If DataVariables.PlayHandDirection = "D" Then
        'Lead the 3 or 4 so start from the top and work down
        SuitStart = DataVariables.NorthDiamondEndAt
        GoTo NorthLbl15A
    End If
    
    ' Upward only: pass a played value-1 slot at the start.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        If DataVariables.SortedNorthHandValue(SuitStart) = 1 Then
            SuitStart = SuitStart + 1
        End If
    End If
    
NorthLbl14:
    ' Record the first unplayed diamond slot.
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl15:
    ' Past the last diamond slot: returns -1.
    SuitStart = SuitStart + 1
    If SuitStart > DataVariables.NorthDiamondEndAt Then
        Exit Sub
    End If
NorthLbl14A:
    ' Skip played diamonds; compare when a second unplayed slot appears.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl15
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl14
    End If
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "D", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "D", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Gap above 1 or a small-joker count leads the second unplayed diamond; otherwise the first.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
    
NorthLbl15A:
    ' Downward diamond scan records the topmost unplayed slot.
    If DataVariables.NorthHandDiscard(SuitStart) <> "P" Then
        If FirstFoundAt = -1 Then
            FirstFoundAt = SuitStart
            LookForHighCard = SuitStart
        ElseIf (DataVariables.SortedNorthHandValue(FirstFoundAt) = 0 Or DataVariables.SortedNorthHandValue(FirstFoundAt) = 1) And SuitStart = DataVariables.NorthDiamondEndAt Then
            GoTo NorthLbl14D
        Else
            LookForHighCard = SuitStart
        End If
    End If
NorthLbl14C:
    ' Below the first diamond slot: returns -1.
    SuitStart = SuitStart - 1
    If SuitStart < DataVariables.NorthDiamondStartAt Then
        Exit Sub
    End If
NorthLbl14D:
    ' Skip played diamonds until a lower unplayed slot pairs with the candidate.
    If DataVariables.NorthHandDiscard(SuitStart) = "P" Then
        GoTo NorthLbl14C
    ElseIf FirstFoundAt = -1 Then
        GoTo NorthLbl15A
    End If
    DataVariables.Answer = ""
    If DataVariables.Jokers = "Y" Then
        Call CheckGapCountWithJokers("N", "D", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    Else
        Call CheckGapCount("N", "D", DataVariables.SortedNorthHandValue(LookForHighCard), DataVariables.SortedNorthHandValue(SuitStart), DataVariables.Answer)
    End If
    ' Example: diamond slots 50 to 53, none played: 53 is recorded, 52 compared; GapCount 2 leads
    ' 52, GapCount 1 leads 53.
    If DataVariables.GapCount > 1 Or SmallJokerCount >= 1 Then
        PlayThisCard = DataVariables.SortedNorthHandValue(SuitStart)
        Exit Sub
    Else
        PlayThisCard = DataVariables.SortedNorthHandValue(FirstFoundAt)
        Exit Sub
    End If
End If

End Sub

End Module
