' Counts how many of East's cards in one suit form an unbroken run with CheckCard, and returns the
' count through the ByRef NumberOfWinners. Suit selects one of four nearly identical blocks. Each
' block finds CheckCard's value in East's sorted hand between the suit's start and end indexes,
' then steps upward when PlayHandDirection is not "D" and downward when it is, skipping cards
' marked "P" in EastHandDiscard. A card one step from the previous card extends the run; a larger
' gap is bridged only when a suit status array, walked past its "P" positions, lands on a position
' that matches the card's value. Declarer status arrays are used when WinningBidder is "E", and
' Play status arrays otherwise.
Partial Module EastSharedCode
    Public Sub EastWinnerGapCount(ByRef Suit As String, ByRef CheckCard As Int32, ByRef NumberOfWinners As Int32)

        ' Reset first so that every early Exit Sub reports zero winners. That covers the range
        ' checks below, a suit with fewer than three cards, an unknown Suit code, and a CheckCard
        ' that is not in East's suit.
        NumberOfWinners = 0

        ' Check all the high cards 

        Dim x As Int32
        Dim StartAt As Int32
        Dim EndAt As Int32
        Dim GapInSequence As Int32
        Dim CurrentValue As Int32

        Dim CurrentGap As Int32
        Dim RelativeToJokerIndex As Int32

        Dim i As Int32

        i = CheckCard

        ' RelativeToJokerIndex is the status-array position that moves in step with the run. For
        ' "U" it starts at CheckCard + 1 with jokers and at CheckCard without them; for any other
        ' direction it starts at CheckCard - 1. A start outside the range ends the call, so with
        ' jokers and "U", CheckCard 12 gives 13 and exits.
        If DataVariables.PlayHandDirection = "U" Then
            If DataVariables.Jokers = "Y" Then
                RelativeToJokerIndex = i + 1
                If RelativeToJokerIndex >= 13 Then Exit Sub
            Else
                RelativeToJokerIndex = i
                If RelativeToJokerIndex >= 13 Then Exit Sub
            End If
        Else
            If DataVariables.Jokers = "Y" Then
                RelativeToJokerIndex = i - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Else
                RelativeToJokerIndex = i - 1
                ' Without jokers and not going "U", CheckCard must be at least 3, because
                ' CheckCard 2 gives a start of 1, which fails this test.
                If RelativeToJokerIndex < 2 Then Exit Sub
            End If
        End If

        ' x holds the value of the last card accepted into the run. It starts at CheckCard, and
        ' the ByRef CheckCard parameter itself is never written.
        x = CheckCard

        ' The suit blocks are reached only by GoTo. Any Suit value other than "S", "H", "C" or "D"
        ' falls through to CheckDiamonds and exits with zero.
        If Suit <> "S" Then GoTo CheckHearts

        ' Fewer than three spades in East's hand ends the count at zero.
        If DataVariables.EastTotalSpadeCount < 3 Then Exit Sub

        ' Every path inside this ascending block ends in Exit Sub or a backward jump, and each Do
        ' loop leaves only through Exit Sub or GoTo. So the descending code after End If runs only
        ' when the direction is "D".
        If DataVariables.PlayHandDirection <> "D" Then ' Need to check from Low to High

            StartAt = DataVariables.EastSpadeStartAt
            EndAt = DataVariables.EastSpadeEndAt
            ' When East is the winning bidder, gaps are checked against DeclarerSpadesStatus.
            ' Otherwise control jumps to an identical scan that checks PlaySpadesStatus.
            If DataVariables.WinningBidder <> "E" Then GoTo NoDeclarerHolding

' Searches East's sorted spades upward for the value x. If CheckCard is not among them,
' NextSLLCard runs past EastSpadeEndAt and the count stays zero.
Cont5:      If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextSLLCard
            StartAt = StartAt + 1
            If StartAt > DataVariables.EastSpadeEndAt Then Exit Sub

' Cards marked "P" in EastHandDiscard are passed over, so the next candidate is East's next
' unmarked spade above x. If every remaining card is marked, the call ends with the count so far.
Cont5a:     If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont5Gap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastSpadeEndAt Then GoTo Cont5a
            Exit Sub

NextSLLCard:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastSpadeEndAt Then GoTo Cont5
            Exit Sub

Cont5Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            ' Example: East's unmarked spades sort as 4, 5, 6, 9 and CheckCard is 4. Both 5 and 6
            ' differ by one, so NumberOfWinners becomes 2 with x = 6. The 9 then gives a gap of 3
            ' and goes to the status walk.
            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoSLLCard
CSLL41A:

            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            ' RelativeToJokerIndex advances with every accepted card, so a later gap walk starts
            ' just past the run's current top.
            RelativeToJokerIndex = RelativeToJokerIndex + 1
            If StartAt > DataVariables.EastSpadeEndAt Then Exit Sub
            GoTo Cont5a


NoSLLCard:
            ' A gap larger than one is not yet final. RelativeToJokerIndex moves upward over
            ' positions marked "P". At the first unmarked position the candidate counts only if
            ' its value equals that position with jokers, or the position minus one without
            ' jokers; otherwise the run ends.
            Do While True

                ' Continuing the example without jokers, with RelativeToJokerIndex at 6: if
                ' positions 6 to 9 are "P" and 10 is not, 9 equals 10 - 1 and becomes the third
                ' winner. If position 8 were unmarked instead, 9 would not equal 7 and the count
                ' would stay 2.
                If DataVariables.DeclarerSpadesStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CSLL41A
                End If

                ' Both joker branches stop the walk at 13, which ends the count with the winners
                ' found so far.
                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If

            Loop

NoDeclarerHolding:
' Same upward scan as the declarer path above. The only difference is that gaps are checked
' against PlaySpadesStatus, because East is not the winning bidder here.
Cont5PH0:   If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextSLLCardPH0
            StartAt = StartAt + 1
            If StartAt > DataVariables.EastSpadeEndAt Then Exit Sub

Cont5Ph0a:  If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont5PH0Gap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastSpadeEndAt Then GoTo Cont5Ph0a
            Exit Sub


NextSLLCardPH0:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastSpadeEndAt Then GoTo Cont5PH0
            Exit Sub

Cont5PH0Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoSLLCardPH0

CSLL41PH0A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            RelativeToJokerIndex = RelativeToJokerIndex + 1
            If StartAt > DataVariables.EastSpadeEndAt Then Exit Sub
            GoTo Cont5Ph0a


NoSLLCardPH0:
            Do While True
                ' The matching rule is unchanged: the value equals the position with jokers and
                ' the position minus one without them.
                If DataVariables.PlaySpadesStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CSLL41PH0A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If
            Loop

        End If

        ' The descending scan is reached only for direction "D". It starts at the top of East's
        ' spade range and moves StartAt and RelativeToJokerIndex downward. A card continues the
        ' run when it is exactly one below x.
        StartAt = DataVariables.EastSpadeEndAt
        EndAt = DataVariables.EastSpadeStartAt

        If DataVariables.WinningBidder <> "E" Then GoTo NoDecHands

' Searches downward for x. Stopping below EastSpadeStartAt means CheckCard is not in East's
' spades, and the call ends.
Cont5B:     If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextSLHCard
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastSpadeStartAt Then Exit Sub

Cont5Ba:    If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont5BGap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastSpadeStartAt Then GoTo Cont5Ba
            Exit Sub

NextSLHCard:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastSpadeStartAt Then GoTo Cont5B
            Exit Sub

Cont5BGap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            ' Example, direction "D" with jokers, CheckCard 10, so RelativeToJokerIndex starts at
            ' 9. East's unmarked spades include 10, 9 and 7. The 9 is one below, giving one winner
            ' with x = 9 and the index at 8. The 7 gives a gap of 2 and goes to the walk.
            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoSLHCard

CSLH41A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1
            If StartAt < DataVariables.EastSpadeStartAt Then Exit Sub
            GoTo Cont5Ba


NoSLHCard:
            ' Continuing that example: if position 8 is "P", the index drops to 7. Position 7 is
            ' unmarked and 7 equals 7 with jokers, so 7 counts as the second winner.
            Do While True
                If DataVariables.DeclarerSpadesStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CSLH41A
                End If

                ' The downward walk ends once the index goes below 0. This check comes before the
                ' next array read, so position -1 is never read.
                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop

NoDecHands:
' Descending copy for when East is not the winning bidder. It differs from the scan above only in
' reading PlaySpadesStatus.
Cont5BPH0:  If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextSLHCardPH0
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastSpadeStartAt Then Exit Sub

Cont5BPH0a: If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont5BPH0Gap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastSpadeStartAt Then GoTo Cont5BPH0a
            Exit Sub

NextSLHCardPH0:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastSpadeStartAt Then GoTo Cont5BPH0
            Exit Sub

Cont5BPH0Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoSLHCardPH0

CSLH41PH0A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1
            If StartAt < DataVariables.EastSpadeStartAt Then Exit Sub
            GoTo Cont5BPH0a

NoSLHCardPH0:
            Do While True
                If DataVariables.PlaySpadesStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CSLH41PH0A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop


CheckHearts:

        If Suit <> "H" Then GoTo CheckClubs
        ' Hearts follow the spade logic exactly, using EastHeartStartAt and EastHeartEndAt as
        ' bounds and the two Hearts status arrays. Fewer than three hearts returns zero.
        If DataVariables.EastTotalHeartCount < 3 Then Exit Sub

        ' Any direction except "D" scans hearts upward. As with spades, nothing in this block
        ' falls through to the descending heart scan.
        If DataVariables.PlayHandDirection <> "D" Then

            StartAt = DataVariables.EastHeartStartAt
            EndAt = DataVariables.EastHeartEndAt

            ' Declarer hearts use DeclarerHeartsStatus; otherwise control jumps to NoDecHeartH,
            ' which uses PlayHeartsStatus.
            If DataVariables.WinningBidder <> "E" Then GoTo NoDecHeartH
Cont6B:     If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextHLLCard
            StartAt = StartAt + 1

            If StartAt > DataVariables.EastHeartEndAt Then Exit Sub

' The EastHandDiscard index covers the whole hand. The heart bounds only limit the range being
' scanned, so the same array serves every suit.
Cont6Ba:    If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont6BGap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastHeartEndAt Then GoTo Cont6Ba
            Exit Sub

NextHLLCard:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastHeartEndAt Then GoTo Cont6B
            Exit Sub

Cont6BGap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            ' Example: unmarked hearts 2, 3, 4 with CheckCard 2 give two winners. The third card,
            ' 4, is reached by way of x = 3, not from CheckCard directly.
            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoHLLCard

CHLL41A:

            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            RelativeToJokerIndex = RelativeToJokerIndex + 1
            If StartAt > DataVariables.EastHeartEndAt Then Exit Sub
            GoTo Cont6Ba

NoHLLCard:
            Do While True
                ' With East as declarer, gaps in the heart run are checked against
                ' DeclarerHeartsStatus, walking upward past "P" positions.
                If DataVariables.DeclarerHeartsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CHLL41A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If
            Loop

NoDecHeartH:
' When East is not declarer, the same upward heart scan runs against PlayHeartsStatus.
Cont6BPH0:  If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextHLLCardPH0
            StartAt = StartAt + 1
            If StartAt > DataVariables.EastHeartEndAt Then Exit Sub

Cont6BPH0a: If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont6BPH0Gap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastHeartEndAt Then GoTo Cont6BPH0a
            Exit Sub

NextHLLCardPH0:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastHeartEndAt Then GoTo Cont6BPH0
            Exit Sub

Cont6BPH0Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoHLLCardPH0

CHLL41PH0A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            RelativeToJokerIndex = RelativeToJokerIndex + 1
            If StartAt > DataVariables.EastHeartEndAt Then Exit Sub
            GoTo Cont6BPH0a


NoHLLCardPH0:
            Do While True
                ' A match jumps back to CHLL41PH0A, which counts the card and resumes skipping
                ' discards above it.
                If DataVariables.PlayHeartsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CHLL41PH0A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If
            Loop

        End If
        ' Descending heart scan, reached only for "D". StartAt starts at the top heart,
        ' EastHeartEndAt, and every test compares against EastHeartStartAt.
        StartAt = DataVariables.EastHeartEndAt
        EndAt = DataVariables.EastHeartStartAt

        If DataVariables.WinningBidder <> "E" Then GoTo NoDecHeartH1
Cont6B1:    If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextHLHCard
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastHeartStartAt Then Exit Sub

Cont6Ba1:   If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont6B1Gap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastHeartStartAt Then GoTo Cont6Ba1
            Exit Sub

NextHLHCard:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastHeartStartAt Then GoTo Cont6B1
            Exit Sub

Cont6B1Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            ' Going down, the gap is x minus the candidate. A result of 1 means the card sits
            ' directly below the previous winner.
            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoHLHCard

CHLH41A:

            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1
            If StartAt < DataVariables.EastHeartStartAt Then Exit Sub
            GoTo Cont6Ba1

NoHLHCard:
            Do While True
                ' Walks DeclarerHeartsStatus downward from the current index until an unmarked
                ' position decides whether the lower card still counts.
                If DataVariables.DeclarerHeartsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CHLH41A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop

NoDecHeartH1:
' Descending hearts when East is not declarer. Gap checks read PlayHeartsStatus.
Cont6BPH01:  If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextHLHCardPH0
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastHeartStartAt Then Exit Sub

Cont6BPH0a1: If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont6BPH01Gap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastHeartStartAt Then GoTo Cont6BPH0a1
            Exit Sub

NextHLHCardPH0:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastHeartStartAt Then GoTo Cont6BPH01
            Exit Sub

Cont6BPH01Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoHLHCardPH01

CHLH41PH0A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1
            If StartAt < DataVariables.EastHeartStartAt Then Exit Sub
            GoTo Cont6BPH0a1

NoHLHCardPH01:
            Do While True
                ' Counting here returns to CHLH41PH0A, which also decrements the index so it stays
                ' level with the new x.
                If DataVariables.PlayHeartsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CHLH41PH0A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop

CheckClubs:
        If Suit <> "C" Then GoTo CheckDiamonds

        ' Clubs repeat the same four scans over EastClubStartAt to EastClubEndAt. A suit holding
        ' fewer than three clubs exits with zero.
        If DataVariables.EastTotalClubCount < 3 Then Exit Sub

        If DataVariables.PlayHandDirection <> "D" Then

            StartAt = DataVariables.EastClubStartAt
            EndAt = DataVariables.EastClubEndAt

            ' East as declarer means DeclarerClubsStatus; any other bidder goes to NoDecClubH and
            ' PlayClubsStatus.
            If DataVariables.WinningBidder <> "E" Then GoTo NoDecClubH

Cont7B:     If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextCLLCard
            StartAt = StartAt + 1
            If StartAt > DataVariables.EastClubEndAt Then Exit Sub

Cont7Ba:    If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont7BGap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastClubEndAt Then GoTo Cont7Ba
            Exit Sub

NextCLLCard:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastClubEndAt Then GoTo Cont7B
            Exit Sub

Cont7BGap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            ' Example: unmarked clubs 7, 8, 11 with CheckCard 7 count 8 at once. The 11 is then
            ' judged by the status walk starting from the index reached after 8.
            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoCLLCard

CCLL41A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            RelativeToJokerIndex = RelativeToJokerIndex + 1
            If StartAt > DataVariables.EastClubEndAt Then Exit Sub
            GoTo Cont7Ba


NoCLLCard:
            Do While True
                ' Without jokers the candidate must equal the index minus one, so an unmarked
                ' position 12 accepts a club valued 11.
                If DataVariables.DeclarerClubsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CCLL41A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If
            Loop

NoDecClubH:

' Upward club scan for when East is not declarer. It is identical to the one above apart from
' reading PlayClubsStatus.
Cont7BPH0:  If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextCLLCardPH0
            StartAt = StartAt + 1
            If StartAt > DataVariables.EastClubEndAt Then Exit Sub

Cont7BPH0a: If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont7BPH0Gap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastClubEndAt Then GoTo Cont7BPH0a
            Exit Sub

NextCLLCardPH0:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastClubEndAt Then GoTo Cont7BPH0
            Exit Sub

Cont7BPH0Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoCLLCardPH0

CCLL41PH0A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            RelativeToJokerIndex = RelativeToJokerIndex + 1
            If StartAt > DataVariables.EastClubEndAt Then Exit Sub
            GoTo Cont7BPH0a


NoCLLCardPH0:
            Do While True
                ' Reaching position 13 in the walk ends the count. A club above every unmarked
                ' position is never counted.
                If DataVariables.PlayClubsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CCLL41PH0A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If
            Loop

        End If
        ' Downward club scan, reached only when PlayHandDirection is "D". It runs from
        ' EastClubEndAt down to EastClubStartAt.
        StartAt = DataVariables.EastClubEndAt
        EndAt = DataVariables.EastClubStartAt

        If DataVariables.WinningBidder <> "E" Then GoTo NoDecClubH1
Cont7B1:    If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextCLHCard
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastClubStartAt Then Exit Sub

Cont7Ba1:   If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont7B1Gap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastClubStartAt Then GoTo Cont7Ba1
            Exit Sub

NextCLHCard:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastClubStartAt Then GoTo Cont7B1
            Exit Sub

Cont7B1Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoCLHCard

CCLH41A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1
            If StartAt < DataVariables.EastClubStartAt Then Exit Sub
            GoTo Cont7Ba1

NoCLHCard:
            Do While True
                ' Walks DeclarerClubsStatus downward; the first unmarked position decides whether
                ' the lower club joins the run.
                If DataVariables.DeclarerClubsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CCLH41A
                End If
                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop

NoDecClubH1:
' Descending clubs, not declarer. Gaps are checked against PlayClubsStatus.
Cont7BPH01:  If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextCLHCardPH0
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastClubStartAt Then Exit Sub

Cont7BPH0a1: If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont7BPH01Gap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastClubStartAt Then GoTo Cont7BPH0a1
            Exit Sub

NextCLHCardPH0:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastClubStartAt Then GoTo Cont7BPH01
            Exit Sub

Cont7BPH01Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoCLHCardPH01

CCLH41PH0A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1
            If StartAt < DataVariables.EastClubStartAt Then Exit Sub
            GoTo Cont7BPH0a1


NoCLHCardPH01:
            Do While True
                ' Leaving the walk by GoTo resumes the discard-skipping scan below the newly
                ' counted club.
                If DataVariables.PlayClubsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CCLH41PH0A
                End If
                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop

CheckDiamonds:
        ' Diamonds are the last suit. A Suit value that matched none of the four codes exits here
        ' with zero winners.
        If Suit <> "D" Then Exit Sub

        ' Fewer than three diamonds in East's hand ends the count at zero.
        If DataVariables.EastTotalDiamondCount < 3 Then Exit Sub

        If DataVariables.PlayHandDirection <> "D" Then ' Need to check from Low to High

            StartAt = DataVariables.EastDiamondStartAt
            EndAt = DataVariables.EastDiamondEndAt

            ' Declarer diamonds use DeclarerDiamondsStatus; otherwise control jumps to
            ' NoDecDiamondH, which uses PlayDiamondsStatus.
            If DataVariables.WinningBidder <> "E" Then GoTo NoDecDiamondH
Cont8B:     If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextDLLCard
            StartAt = StartAt + 1
            If StartAt > DataVariables.EastDiamondEndAt Then Exit Sub

Cont8Ba:    If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont8BGap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastDiamondEndAt Then GoTo Cont8Ba
            Exit Sub

NextDLLCard:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastDiamondEndAt Then GoTo Cont8B
            Exit Sub

Cont8BGap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            ' Example: unmarked diamonds 3, 4, 5, 6 with CheckCard 3 count three winners. The scan
            ' then exits when StartAt passes EastDiamondEndAt.
            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoDLLCard

CDLL41A:

            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            RelativeToJokerIndex = RelativeToJokerIndex + 1

            If StartAt > DataVariables.EastDiamondEndAt Then Exit Sub

            GoTo Cont8Ba


NoDLLCard:
            Do While True
                ' With jokers, the gap candidate must equal the first unmarked index itself. So a
                ' diamond valued 8 needs position 8 to be the first unmarked one.
                If DataVariables.DeclarerDiamondsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CDLL41A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If
            Loop

NoDecDiamondH:

' Upward diamond scan for a winning bidder other than East. Its gap walk reads PlayDiamondsStatus.
Cont8BPH0:  If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextDLLCardPH0
            StartAt = StartAt + 1
            If StartAt > DataVariables.EastDiamondEndAt Then Exit Sub

Cont8BPH0a: If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont8BPH0Gap
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastDiamondEndAt Then GoTo Cont8BPH0a
            Exit Sub

NextDLLCardPH0:
            StartAt = StartAt + 1
            If StartAt <= DataVariables.EastDiamondEndAt Then GoTo Cont8BPH0
            Exit Sub

Cont8BPH0Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = CurrentValue - x
            If GapInSequence <> 1 Then GoTo NoDLLCardPH0

CDLL41PH0A:
            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt + 1
            RelativeToJokerIndex = RelativeToJokerIndex + 1

            If StartAt > DataVariables.EastDiamondEndAt Then Exit Sub

            GoTo Cont8BPH0a

NoDLLCardPH0:
            Do While True
                ' The walk stops at position 13 without counting, leaving NumberOfWinners at the
                ' run length so far.
                If DataVariables.PlayDiamondsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CDLL41PH0A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex + 1
                If DataVariables.Jokers = "Y" Then
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                Else
                    If RelativeToJokerIndex >= 13 Then Exit Sub
                End If
            Loop

        End If

        ' Descending diamond scan, reached only for "D". It starts at EastDiamondEndAt and moves
        ' toward EastDiamondStartAt.
        StartAt = DataVariables.EastDiamondEndAt
        EndAt = DataVariables.EastDiamondStartAt
        If DataVariables.WinningBidder <> "E" Then GoTo NoDecDiamondH1
Cont8B1:    If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextDLHCard
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastDiamondStartAt Then Exit Sub

Cont8Ba1:   If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont8B1Gap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastDiamondStartAt Then GoTo Cont8Ba1
            Exit Sub

NextDLHCard:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastDiamondStartAt Then GoTo Cont8B1
            Exit Sub

Cont8B1Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)


            ' Going down, a candidate exactly one below x counts immediately. Anything lower goes
            ' to the DeclarerDiamondsStatus walk.
            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoDLHCard

CDLH41A:

            NumberOfWinners = NumberOfWinners + 1

            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1

            If StartAt < DataVariables.EastDiamondStartAt Then Exit Sub

            GoTo Cont8Ba1

NoDLHCard:
            Do While True
                ' Walks downward past "P" positions. The value rule is the same as in the upward
                ' walks, and the walk ends when the index drops below 0.
                If DataVariables.DeclarerDiamondsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CDLH41A
                End If

                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop

NoDecDiamondH1:
' Descending diamonds when East is not declarer. Gap checks use PlayDiamondsStatus.
Cont8BPH01:  If DataVariables.SortedEastHandValue(StartAt) <> x Then GoTo NextDLHCardPH0
            StartAt = StartAt - 1
            If StartAt < DataVariables.EastDiamondStartAt Then Exit Sub

Cont8BPH0a1: If DataVariables.EastHandDiscard(StartAt) <> "P" Then GoTo Cont8BPH01Gap
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastDiamondStartAt Then GoTo Cont8BPH0a1
            Exit Sub

NextDLHCardPH0:
            StartAt = StartAt - 1
            If StartAt >= DataVariables.EastDiamondStartAt Then GoTo Cont8BPH01
            Exit Sub

Cont8BPH01Gap:
            CurrentValue = DataVariables.SortedEastHandValue(StartAt)

            GapInSequence = x - CurrentValue
            If GapInSequence <> 1 Then GoTo NoDLHCardPH01

CDLH41PH0A:

            NumberOfWinners = NumberOfWinners + 1
            x = CurrentValue
            StartAt = StartAt - 1
            RelativeToJokerIndex = RelativeToJokerIndex - 1

            If StartAt < DataVariables.EastDiamondStartAt Then Exit Sub

            GoTo Cont8BPH0a1

NoDLHCardPH01:
            Do While True
                ' This is the final walk: a mismatch, or the index going below 0, ends the routine
                ' with the winners counted so far.
                If DataVariables.PlayDiamondsStatus(RelativeToJokerIndex) <> "P" Then
                    If DataVariables.Jokers = "Y" Then
                        If CurrentValue <> RelativeToJokerIndex Then Exit Sub
                    Else
                        If CurrentValue <> RelativeToJokerIndex - 1 Then Exit Sub
                    End If
                    GoTo CDLH41PH0A
                End If
                RelativeToJokerIndex = RelativeToJokerIndex - 1
                If RelativeToJokerIndex < 0 Then Exit Sub
            Loop

    End Sub

End Module
