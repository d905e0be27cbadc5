' Picks and plays one of West's cards in a given suit for a game whose deck includes a big and a
' small joker, reading and updating the shared hand arrays, counters and flags in DataVariables.
' The four PlayHighestExcludingJokers subs each scan one suit's index range, hold back cards of
' value 0 and 1 until nothing else is left, and play a single card.
' WestClubsBeatTheFallenCardWithJokers chooses a club against WinningCardValue: one that beats it
' normally, or one at or below it when PlayHandDirection is "U". It falls back to the club play
' sub when no candidate is found. Each card played goes through the same steps: joker flags for a
' value-0 joker, a "P" mark in WestHandDiscard, the played suit and value,
' RecordPlayedCardWithJokers, the image on frmJ.WestCard, two suit counters decremented, then
' ResetWestSuitRangeWithJokers and RecordWestResultsWithJokers.
Partial Module WestWithJokers
    Dim Aces As Integer
    Dim Kings As Integer
    Dim Queens As Integer
    Dim Twos As Integer
    Dim Threes As Integer
    Dim ControlCount As Integer
    Dim I As Integer
    Dim MustBid As String
    Dim ScoreDifference As Integer
    Dim ActualBid As Integer
    Dim R As Integer
    Dim Winners As Integer
    Dim Losers As Integer

    ''' <summary>
    ''' Plays one club for West: the first unplayed club in index order from WestClubStartAt whose
    ''' value is neither 0 nor 1, else the latest value-1 club seen, else the latest value-0 club
    ''' seen. Example: unplayed values 0, 1, 9, 4 in that order; the 0 and the 1 are passed over and
    ''' remembered, and the 9 is played. WestClubsBeatTheFallenCardWithJokers also calls this sub
    ''' when it has no candidate.
    ''' </summary>
    Sub WestClubPlayHighestExcludingJokers()

        Dim BiggestCardValue As Integer = 0

        Dim i As Integer

        ' Index of the latest unplayed value-0 club seen, or -1. Value 0 is shared by the jokers,
        ' so these cards are held back until the scan ends.
        Dim LowestCardIndex As Integer = -1

        ' Index of the latest unplayed value-1 club seen, or -1. It is tried before
        ' LowestCardIndex once the range is exhausted.
        Dim HighCardValueLessthanAce As Integer = -1

        i = DataVariables.WestClubStartAt
        Do

            ' Slots marked "P" in WestHandDiscard were already played and are never chosen.
            If DataVariables.WestHandDiscard(i) = "P" Then GoTo NextClub

            ' With a single club left there is no choice, so the hold-back tests are bypassed and
            ' this card is played even if it is a joker.
            If DataVariables.WestTotalClubCount = 1 Then GoTo NextCardClubsWest

            If DataVariables.SortedWestHandValue(i) = 0 Then
                LowestCardIndex = i
                GoTo NextClub
            End If

            If DataVariables.SortedWestHandValue(i) = 1 Then
                HighCardValueLessthanAce = i
                GoTo NextClub
            End If

' Play step, also entered by GoTo after the scan with i set to a held-back index. A value-0 card
' is a joker when SortedWestHandJokerValue is 1 (big) or 2 (small); the matching played flags are
' set and West's holding of that joker is cleared.
NextCardClubsWest:
            If DataVariables.SortedWestHandValue(i) = 0 Then
                If DataVariables.WestHandDiscard(i) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(i) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    Else
                        If DataVariables.SortedWestHandJokerValue(i) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                        End If
                    End If
                End If
            End If

            ' Marking the slot here keeps later scans of this suit from choosing the same card
            ' again.
            DataVariables.WestHandDiscard(i) = "P"

            ' These two fields carry the played card to RecordWestResultsWithJokers at the end of
            ' the sub.
            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(i)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(i)

            BiggestCardValue = DataVariables.SortedWestHandValue(i)

            SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(i), DataVariables.SortedWestHandValue(i))

            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(i)

            ' Both club counters drop by one. The single-club test above relies on
            ' WestTotalClubCount staying in step with the "P" marks.
            DataVariables.PlayWestRemainingClubsCount = DataVariables.PlayWestRemainingClubsCount - 1

            DataVariables.WestTotalClubCount = DataVariables.WestTotalClubCount - 1

            ' Exit Do skips the fallback below, so at most one card is played per call.
            Exit Do

NextClub:
            i = i + 1

            ' Keep scanning while i is inside the club range; once past WestClubEndAt the
            ' held-back cards are tried.
            If DataVariables.WestClubEndAt >= i Then
                Continue Do
            End If

            ' Fallback order: the value-1 club first, then the value-0 club. The GoTo jumps back
            ' into the loop body at the play step, and the Exit Do after it ends the loop.
            If HighCardValueLessthanAce <> -1 Then
                i = HighCardValueLessthanAce
                GoTo NextCardClubsWest

            ElseIf LowestCardIndex <> -1 Then
                i = LowestCardIndex
                GoTo NextCardClubsWest
            End If

            ' Reached when no unplayed club exists in the range. No card is played, but the two
            ' calls below still run with the values WestCardSuitPlayed and WestCardValuePlayed
            ' already held.
            Exit Do
        Loop

        ' Both calls come after the card has been marked and counted, so they run on the hand with
        ' the card removed.
        ResetWestSuitRangeWithJokers("C")

        RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Same selection as the club sub, applied to the diamond range and counters: the first
    ''' unplayed diamond with a value other than 0 or 1, else the latest value-1 diamond, else the
    ''' latest value-0 diamond.
    ''' </summary>
    Sub WestDiamondPlayHighestExcludingJokers()

        Dim BiggestCardValue As Integer = 0

        Dim i As Integer

        Dim LowestCardIndex As Integer = -1

        Dim HighCardValueLessthanAce As Integer = -1

        i = DataVariables.WestDiamondStartAt
        Do

            ' Played diamonds are skipped, as in the club sub.
            If DataVariables.WestHandDiscard(i) = "P" Then GoTo NextDiamond

            ' A lone remaining diamond is played at once, joker or not.
            If DataVariables.WestTotalDiamondCount = 1 Then GoTo NextCardDiamondsWest

            If DataVariables.SortedWestHandValue(i) = 0 Then
                LowestCardIndex = i
                GoTo NextDiamond
            End If

            If DataVariables.SortedWestHandValue(i) = 1 Then
                HighCardValueLessthanAce = i
                GoTo NextDiamond
            End If

' A value-0 diamond may be a joker; SortedWestHandJokerValue 1 or 2 decides which joker flags are
' set.
NextCardDiamondsWest:
            If DataVariables.SortedWestHandValue(i) = 0 Then
                If DataVariables.WestHandDiscard(i) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(i) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    Else
                        If DataVariables.SortedWestHandJokerValue(i) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                        End If
                    End If
                End If
            End If


            ' Marks the diamond as played before it is recorded and shown.
            DataVariables.WestHandDiscard(i) = "P"

            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(i)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(i)

            BiggestCardValue = DataVariables.SortedWestHandValue(i)

            SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(i), DataVariables.SortedWestHandValue(i))

            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(i)

            ' Diamond counters are decremented here, so the next call sees one fewer diamond.
            DataVariables.PlayWestRemainingDiamondsCount = DataVariables.PlayWestRemainingDiamondsCount - 1

            DataVariables.WestTotalDiamondCount = DataVariables.WestTotalDiamondCount - 1

            Exit Do

NextDiamond:
            i = i + 1

            If DataVariables.WestDiamondEndAt >= i Then
                Continue Do
            End If

            ' After the scan passes WestDiamondEndAt: value-1 card first, then value-0 card. With
            ' neither, no diamond is played.
            If HighCardValueLessthanAce <> -1 Then
                i = HighCardValueLessthanAce
                GoTo NextCardDiamondsWest

            ElseIf LowestCardIndex <> -1 Then
                i = LowestCardIndex
                GoTo NextCardDiamondsWest
            End If

            Exit Do
        Loop

        ' The record call uses the suit and value fields set when the card was played.
        ResetWestSuitRangeWithJokers("D")

        RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Heart version of the same selection. Only the range bounds, the counters and the "H" passed
    ''' at the end differ from the club sub.
    ''' </summary>
    Sub WestHeartPlayHighestExcludingJokers()

        Dim BiggestCardValue As Integer = 0

        Dim i As Integer

        Dim LowestCardIndex As Integer = -1

        Dim HighCardValueLessthanAce As Integer = -1

        i = DataVariables.WestHeartStartAt
        Do
            If DataVariables.WestHandDiscard(i) = "P" Then GoTo NextHearts

            ' A lone remaining heart is played without the hold-back tests.
            If DataVariables.WestTotalHeartCount = 1 Then GoTo NextCardHeartsWest

            If DataVariables.SortedWestHandValue(i) = 0 Then
                LowestCardIndex = i
                GoTo NextHearts
            End If

            ' Value-1 hearts are held back and later preferred over value-0 hearts.
            If DataVariables.SortedWestHandValue(i) = 1 Then
                HighCardValueLessthanAce = i
                GoTo NextHearts
            End If

' Jokers share value 0, so the joker flags are updated only for a value-0 heart.
NextCardHeartsWest:
            If DataVariables.SortedWestHandValue(i) = 0 Then
                If DataVariables.WestHandDiscard(i) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(i) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    Else
                        If DataVariables.SortedWestHandJokerValue(i) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                        End If
                    End If
                End If
            End If


            DataVariables.WestHandDiscard(i) = "P"

            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(i)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(i)

            BiggestCardValue = DataVariables.SortedWestHandValue(i)

            SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(i), DataVariables.SortedWestHandValue(i))

            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(i)

            ' Heart counters are decremented once per card played.
            DataVariables.PlayWestRemainingHeartsCount = DataVariables.PlayWestRemainingHeartsCount - 1

            DataVariables.WestTotalHeartCount = DataVariables.WestTotalHeartCount - 1

            Exit Do

NextHearts:
            i = i + 1

            If DataVariables.WestHeartEndAt >= i Then
                Continue Do
            End If

            ' Held-back hearts are tried only after every other heart in the range has been
            ' passed.
            If HighCardValueLessthanAce <> -1 Then
                i = HighCardValueLessthanAce
                GoTo NextCardHeartsWest

            ElseIf LowestCardIndex <> -1 Then
                i = LowestCardIndex
                GoTo NextCardHeartsWest
            End If

            Exit Do
        Loop

        ResetWestSuitRangeWithJokers("H")

        RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Spade version of the same selection, using the spade range, the spade counters and "S" at
    ''' the end.
    ''' </summary>
    Sub WestSpadePlayHighestExcludingJokers()

        Dim BiggestCardValue As Integer = 0

        Dim i As Integer

        Dim LowestCardIndex As Integer = -1

        Dim HighCardValueLessthanAce As Integer = -1

        i = DataVariables.WestSpadeStartAt
        Do

            If DataVariables.WestHandDiscard(i) = "P" Then GoTo NextSpade

            ' A lone remaining spade is played at once, joker or not.
            If DataVariables.WestTotalSpadeCount = 1 Then GoTo NextCardSpadesWest

            If DataVariables.SortedWestHandValue(i) = 0 Then
                LowestCardIndex = i
                GoTo NextSpade
            End If

            If DataVariables.SortedWestHandValue(i) = 1 Then
                HighCardValueLessthanAce = i
                GoTo NextSpade
            End If

' Value-0 spades set the big or small joker flags according to SortedWestHandJokerValue.
NextCardSpadesWest:
            If DataVariables.SortedWestHandValue(i) = 0 Then
                If DataVariables.WestHandDiscard(i) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(i) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    Else
                        If DataVariables.SortedWestHandJokerValue(i) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                        End If
                    End If
                End If
            End If

            DataVariables.WestHandDiscard(i) = "P"

            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(i)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(i)

            BiggestCardValue = DataVariables.SortedWestHandValue(i)

            SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(i), DataVariables.SortedWestHandValue(i))

            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(i)

            ' Spade counters are decremented once per card played.
            DataVariables.PlayWestRemainingSpadesCount = DataVariables.PlayWestRemainingSpadesCount - 1

            DataVariables.WestTotalSpadeCount = DataVariables.WestTotalSpadeCount - 1

            Exit Do

NextSpade:
            i = i + 1

            If DataVariables.WestSpadeEndAt >= i Then
                Continue Do
            End If

            ' Value-1 spade first, then value-0 spade, once the range is exhausted.
            If HighCardValueLessthanAce <> -1 Then
                i = HighCardValueLessthanAce
                GoTo NextCardSpadesWest

            ElseIf LowestCardIndex <> -1 Then
                i = LowestCardIndex
                GoTo NextCardSpadesWest
            End If

            Exit Do
        Loop

        ' Runs after the spade has been marked and counted.
        ResetWestSuitRangeWithJokers("S")

        RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Chooses West's club against WinningCardValue. With PlayHandDirection "U" it plays a club at
    ''' or below that value. Otherwise it scans the club range for clubs that beat it, and the rules
    ''' after CrossOvertoWestClubsBeatThe_Fall2 choose between the first and the latest such club.
    ''' When clubs are trumps and West holds a joker or the club ace flag, a starting candidate is
    ''' set before the scan.
    ''' </summary>
    Sub WestClubsBeatTheFallenCardWithJokers()

        'Presumption the fallen card has Jokers excluded

        Dim I As Integer

        ' Becomes "Y" after the first downward pass of the "U" branch finds no eligible club; the
        ' second pass then accepts any unplayed club.
        Dim UsedJoker As String = ""

        ' Holds a candidate index as text; it is read back with CInt only in the StoreInList step.
        Dim StoreBetweenCountString As String

        Dim StoreInList As String = ""

        ' Index of the latest club that passed the beat test during the scan, or -1 if none did.
        Dim CardRangeCount As Integer = -1

        ' Index of the first candidate. It is set by the trump preamble, or else by the first club
        ' that passes the beat test; -1 means there is none.
        Dim NotUsedJokerCardRangeCount As Integer = -1


        ' Value at CardRangeCount, compared with TempStoreBetweenCard when choosing between the
        ' first and the latest candidate.
        Dim CardValuePlayed As Integer

        ' Value of the first club that passed the beat test. It stays at the Integer default 0
        ' when the trump preamble set the candidate instead.
        Dim TempStoreBetweenCard As Integer

        Dim BiggestCardValue As Integer

        ' Direction "U" skips everything below and goes straight to the downward scan at
        ' PlayBelowTheFallenCard.
        If DataVariables.PlayHandDirection = "U" Then GoTo PlayBelowTheFallenCard

        'N.B. No jokers on clubs and West is compelled to play its lowest card
        If DataVariables.PlayTrumpSuit <> "C" Then
            ' When clubs are not trumps and the trick has been trumped, no club is compared with
            ' WinningCardValue; NoCentreCardInRange then plays the lowest club.
            If DataVariables.WasTrumped = "Y" Then GoTo NoCentreCardInRange
        End If

        I = DataVariables.WestClubStartAt

        If DataVariables.PlayTrumpSuit = "C" Then 'N.B.Play only if West has played a trump card.
            ' Clubs are trumps and West holds the big joker. The first club slot becomes the
            ' candidate, or the next slot if that one holds an unplayed value-1 club. The scan
            ' then continues from the slot after the candidate, so the candidate itself is never
            ' put through the beat test.
            If DataVariables.WestBigJoker = "Y" Then
                StoreInList = "Y"
                StoreBetweenCountString = I

                NotUsedJokerCardRangeCount = I

                If I + 1 <= DataVariables.WestClubEndAt AndAlso DataVariables.SortedWestHandValue(I + 1) = 1 And DataVariables.WestHandDiscard(I + 1) <> "P" Then
                    StoreBetweenCountString = I + 1
                    NotUsedJokerCardRangeCount = I + 1
                    I = I + 1
                End If

                GoTo VerifyTheNonTrumpCardRange

            ElseIf DataVariables.WestSmallJoker = "Y" Then
                ' With only the small joker held, a played first slot is stepped over before the
                ' same candidate choice is made.
                If DataVariables.WestHandDiscard(I) = "P" Then I = I + 1
                StoreInList = "Y"
                StoreBetweenCountString = I

                NotUsedJokerCardRangeCount = I

                If I + 1 <= DataVariables.WestClubEndAt AndAlso DataVariables.SortedWestHandValue(I + 1) = 1 And DataVariables.WestHandDiscard(I + 1) <> "P" Then
                    StoreBetweenCountString = I + 1
                    NotUsedJokerCardRangeCount = I + 1
                    I = I + 1
                End If

                GoTo VerifyTheNonTrumpCardRange

            End If
        End If

        'No Jokers on Clubs as they are trumps
        If DataVariables.PlayTrumpSuit = "C" Then 'N.B.Play only if West has played a trump card.
            ' No joker held. With the club ace flag set and a nonzero WinningCardValue, up to two
            ' value-0 slots at the start are stepped over, and the slot reached becomes the
            ' candidate. With WinningCardValue 0, NoCentreCardInRange is reached with no
            ' candidate, and the club play sub makes the choice.
            If DataVariables.WestClubsAce = "Y" Then
                If DataVariables.WinningCardValue <> 0 Then
                    If DataVariables.SortedWestHandValue(I) = 0 And DataVariables.WestHandDiscard(I + 1) <> "P" Then
                        If I + 1 > DataVariables.WestClubEndAt Then GoTo NoMoreCardsInTheWestSuit
                        I = I + 1
                    End If

                    If DataVariables.SortedWestHandValue(I) = 0 And DataVariables.WestHandDiscard(I + 1) <> "P" Then
                        If I + 1 > DataVariables.WestClubEndAt Then GoTo NoMoreCardsInTheWestSuit
                        I = I + 1
                    End If

                    StoreInList = "Y"
                    StoreBetweenCountString = I
                    NotUsedJokerCardRangeCount = I

                    GoTo VerifyTheNonTrumpCardRange
                End If

                GoTo NoCentreCardInRange
            End If
        End If


NoMoreCardsInTheWestSuit:

CrossOverWestClubBeatTheFallenCardLabel1:
        If DataVariables.WestHandDiscard(I) = "P" Then GoTo NextCardClubsWestBeats

        ' Beat test: a higher value wins, and values 0 and 1 also win whenever WinningCardValue is
        ' 2 or more. Example: with WinningCardValue 8, values 9, 12, 0 and 1 pass and 5 fails;
        ' with WinningCardValue 1, only values above 1 pass.
        If DataVariables.SortedWestHandValue(I) > DataVariables.WinningCardValue Or
            (DataVariables.SortedWestHandValue(I) < 2 And DataVariables.WinningCardValue > 1) Then

            ' Only the first passing club is kept here, and only if the preamble has not already
            ' set a candidate.
            If NotUsedJokerCardRangeCount = -1 Then
                NotUsedJokerCardRangeCount = I
                TempStoreBetweenCard = DataVariables.SortedWestHandValue(I)
            End If

            ' CardRangeCount follows every passing club, so it ends on the latest one.
            CardRangeCount = I
            CardValuePlayed = DataVariables.SortedWestHandValue(I)

            ' A plain higher card against a winning value above 1 ends the scan at once. Values 0
            ' and 1, or any card when WinningCardValue is 0 or 1, let the scan go on to later
            ' slots.
            If CardValuePlayed > DataVariables.WinningCardValue Then
                If DataVariables.WinningCardValue > 1 Then GoTo CrossOvertoWestClubsBeatThe_Fall2
            End If

            GoTo NextCardClubsWestBeats
        End If

        If DataVariables.SortedWestHandValue(I) > DataVariables.WinningCardValue Then
            If CardRangeCount <= NotUsedJokerCardRangeCount Then
                I = NotUsedJokerCardRangeCount
            Else
                I = CardRangeCount
            End If
        Else
            GoTo NextCardClubsWestBeats
        End If

' Shared play step for every choice made below. It sets the joker flags for a value-0 joker, marks
' and records the club, shows it, decrements both club counters and jumps to the final two calls.
NextWestClubCardBeatsCross_1VerifyShared:

        If DataVariables.SortedWestHandValue(I) = 0 Then 'Shared Value for Big Joker
            If DataVariables.WestHandDiscard(I) <> "P" Then
                If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.WestPlayedBigJoker = "Y"
                    DataVariables.WestBigJoker = ""
                Else
                    If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.WestPlayedSmallJoker = "Y"
                        DataVariables.WestSmallJoker = ""
                    End If
                End If
            End If
        End If

        ' The slot is marked before recording, so no later choice can pick it.
        DataVariables.WestHandDiscard(I) = "P"

        DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(I)
        DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(I)

        BiggestCardValue = DataVariables.SortedWestHandValue(I)

        SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(I), DataVariables.SortedWestHandValue(I))

        DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(I)

        DataVariables.WestTotalClubCount = DataVariables.WestTotalClubCount - 1

        DataVariables.PlayWestRemainingClubsCount = DataVariables.PlayWestRemainingClubsCount - 1

        If (DataVariables.PlayTrumpSuit = "H") Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then

        End If

        GoTo SkipViewRanges

VerifyTheNonTrumpCardRange:
NextCardClubsWestBeats:

        I = I + 1

        ' Past WestClubEndAt the scan ends, and the rules below are tried in order; the first rule
        ' that applies plays a card.
        If DataVariables.WestClubEndAt >= I Then
            GoTo CrossOverWestClubBeatTheFallenCardLabel1
        End If

CrossOvertoWestClubsBeatThe_Fall2:
        ' Rule 1: a candidate exists but no club passed the beat test, so the preamble's candidate
        ' is played.
        If NotUsedJokerCardRangeCount <> -1 Then
            If CardRangeCount = -1 Then
                I = NotUsedJokerCardRangeCount
                GoTo NextWestClubCardBeatsCross_1VerifyShared
            End If
        End If

        ' Rule 2: when PlayLead is "N", the latest passing club is played. If the scan stopped
        ' early on a plain higher card, that is the card played.
        If CardRangeCount <> -1 And DataVariables.PlayLead = "N" Then
            I = CardRangeCount
            GoTo NextWestClubCardBeatsCross_1VerifyShared
        End If

        ' Rule 3: prefer the first passing club when its value is lower than the latest and is
        ' neither 0 nor -1. Example: WinningCardValue 4 and unplayed values 1, 0, 6 from index 3.
        ' The first candidate is index 3 with value 1, and the scan stops at index 5 on the 6.
        ' With PlayLead not "N", 1 < 6, so index 3 is played. A preamble candidate leaves
        ' TempStoreBetweenCard at 0, so this rule does not apply to it.
        If NotUsedJokerCardRangeCount <= CardRangeCount Then
            If TempStoreBetweenCard < CardValuePlayed Then
                If TempStoreBetweenCard <> -1 And TempStoreBetweenCard <> 0 Then
                    'N.B. If you used the joker then you must use if in preference to the lowest
                    I = NotUsedJokerCardRangeCount
                    If DataVariables.SortedWestHandValue(I) = 0 Then 'Shared Value for Big Joker
                        If DataVariables.WestHandDiscard(I) <> "P" Then
                            If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.WestPlayedBigJoker = "Y"
                                DataVariables.WestBigJoker = ""
                                GoTo NextWestClubCardBeatsCross_1VerifyShared
                            Else
                                If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                                    DataVariables.SmallJokerPlayed = "Y"
                                    DataVariables.WestPlayedSmallJoker = "Y"
                                    DataVariables.WestSmallJoker = ""
                                    GoTo NextWestClubCardBeatsCross_1VerifyShared
                                End If
                            End If
                        End If
                    End If
                    GoTo NextWestClubCardBeatsCross_1VerifyShared
                End If
            End If
        End If

        ' Rule 4: a value-0 first candidate is played when WinningCardValue is 1.
        If NotUsedJokerCardRangeCount > -1 Then

            'N.B. If you have a card that beats the fallen then play that card before a joker
            If DataVariables.SortedWestHandValue(NotUsedJokerCardRangeCount) = 0 And DataVariables.WinningCardValue = 1 Then
                I = NotUsedJokerCardRangeCount
                If DataVariables.SortedWestHandValue(I) = 0 Then 'Shared Value for Big Joker
                    If DataVariables.WestHandDiscard(I) <> "P" Then
                        If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.WestPlayedBigJoker = "Y"
                            DataVariables.WestBigJoker = ""
                            GoTo NextWestClubCardBeatsCross_1VerifyShared
                        Else
                            If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.WestPlayedSmallJoker = "Y"
                                DataVariables.WestSmallJoker = ""
                                GoTo NextWestClubCardBeatsCross_1VerifyShared
                            End If
                        End If
                    End If
                End If
                GoTo NextWestClubCardBeatsCross_1VerifyShared
            End If
        End If

        ' Rule 5: otherwise the latest passing club is played.
        If CardRangeCount >= 0 Then
            I = CardRangeCount
            If DataVariables.SortedWestHandValue(I) = 0 Then 'Shared Value for Big Joker
                If DataVariables.WestHandDiscard(I) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                        GoTo NextWestClubCardBeatsCross_1VerifyShared
                    Else
                        If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                            GoTo NextWestClubCardBeatsCross_1VerifyShared
                        End If
                    End If
                End If
            End If
            GoTo NextWestClubCardBeatsCross_1VerifyShared
        End If

        ' Rule 6: otherwise the first candidate is played.
        If NotUsedJokerCardRangeCount >= 0 Then
            I = NotUsedJokerCardRangeCount
            If DataVariables.SortedWestHandValue(I) = 0 Then 'Shared Value for Big Joker
                If DataVariables.WestHandDiscard(I) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                        GoTo NextWestClubCardBeatsCross_1VerifyShared
                    Else
                        If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                            GoTo NextWestClubCardBeatsCross_1VerifyShared
                        End If
                    End If
                End If
            End If
            GoTo NextWestClubCardBeatsCross_1VerifyShared
        End If

        ' Rule 7: the index stored as text by the preamble is converted back, and that slot goes
        ' through the shared play step.
        If StoreInList = "Y" Then

            I = CInt(StoreBetweenCountString)


            If DataVariables.WestHandDiscard(I) = 0 Then
                If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.WestPlayedBigJoker = "Y"
                    DataVariables.WestBigJoker = ""
                    GoTo NextWestClubCardBeatsCross_1VerifyShared
                End If
            End If

            If DataVariables.WestHandDiscard(I) = 0 Then
                If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                    DataVariables.SmallJokerPlayed = "Y"
                    DataVariables.WestPlayedSmallJoker = "Y"
                    DataVariables.WestSmallJoker = ""
                    GoTo NextWestClubCardBeatsCross_1VerifyShared
                End If
            End If

            GoTo NextWestClubCardBeatsCross_1VerifyShared

        End If

NoCentreCardInRange:

        ' Reached here with NotUsedJokerCardRangeCount still -1; plays the lowest club for
        ' direction "D", keeping the ace and the jokers for last.
        If NotUsedJokerCardRangeCount = -1 Then
            WestClubPlayHighestExcludingJokers()
            Exit Sub
        End If

        ' With a candidate set, the club range is walked downward from WestClubEndAt, and the
        ' first unplayed club is played through the usual steps.
        I = DataVariables.WestClubEndAt

PlaytheHighestClubCard:  'N.B. No more trumps and play the highest card

        If DataVariables.WestHandDiscard(I) <> "P" Then

            If DataVariables.SortedWestHandValue(I) = 0 Then 'Shared Value for Big Joker
                If DataVariables.WestHandDiscard(I) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    Else
                        If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                        End If
                    End If
                End If
            End If

            DataVariables.WestHandDiscard(I) = "P"

            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(I)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(I)

            BiggestCardValue = DataVariables.SortedWestHandValue(I)

            SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(I), DataVariables.SortedWestHandValue(I))

            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(I)

            DataVariables.WestTotalClubCount = DataVariables.WestTotalClubCount - 1

            DataVariables.PlayWestRemainingClubsCount = DataVariables.PlayWestRemainingClubsCount - 1

            If (DataVariables.PlayTrumpSuit = "H") Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then

            End If

            GoTo SkipViewRanges

        End If

        ' If every club in the range is already played, the sub exits here without the reset and
        ' record calls.
        I = I - 1
        If I >= DataVariables.WestClubStartAt Then GoTo PlaytheHighestClubCard
        Exit Sub

' Direction "U": walk downward from WestClubEndAt. On the first pass only clubs valued at most
' WinningCardValue are eligible, so value-0 and value-1 clubs qualify whenever WinningCardValue is
' at least 1. Example: WinningCardValue 7 and unplayed values 12, 9, 5 met in that order; 12 and 9
' are skipped and 5 is played.
PlayBelowTheFallenCard:

        I = DataVariables.WestClubEndAt

PlayBelowTheFallenCardNext:

        If DataVariables.WestHandDiscard(I) <> "P" Then

            If UsedJoker <> "Y" Then
                ' The value ceiling applies only on the first pass; on the second pass UsedJoker
                ' is "Y" and any unplayed club is taken.
                If DataVariables.SortedWestHandValue(I) > DataVariables.WinningCardValue Then GoTo SkipHigherClubCard
            End If

            If DataVariables.SortedWestHandValue(I) = 0 Then 'Shared Value for Big Joker
                If DataVariables.WestHandDiscard(I) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    Else
                        If DataVariables.SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                        End If
                    End If
                End If
            End If

            DataVariables.WestHandDiscard(I) = "P"

            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(I)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(I)

            BiggestCardValue = DataVariables.SortedWestHandValue(I)

            SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(I), DataVariables.SortedWestHandValue(I))

            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(I)

            DataVariables.WestTotalClubCount = DataVariables.WestTotalClubCount - 1

            DataVariables.PlayWestRemainingClubsCount = DataVariables.PlayWestRemainingClubsCount - 1

            If (DataVariables.PlayTrumpSuit = "H") Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then

            End If

            GoTo SkipViewRanges

        End If

SkipHigherClubCard:

        CardRangeCount = I
        I = I - 1
        If I >= DataVariables.WestClubStartAt Then GoTo PlayBelowTheFallenCardNext

        ' After a first pass with no eligible club, the second pass plays the first unplayed club
        ' from WestClubEndAt whatever its value; this relies on West still holding an unplayed
        ' club.
        UsedJoker = "Y"
        GoTo PlayBelowTheFallenCard

SkipViewRanges:

        ' Every path that played a card ends with these two calls, after the card has been marked
        ' and counted.
        ResetWestSuitRangeWithJokers("C")

        RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)

    End Sub

End Module
