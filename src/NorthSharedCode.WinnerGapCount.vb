' Counts how many further cards in North's holding of one suit would win in a run after a given
' card, and returns that number in NumberOfWinners. The suit letter picks one of four
' near-identical blocks, each bounded by North's start and end indexes for that suit in
' SortedNorthHandValue. PlayHandDirection picks whether that range is walked upward from the start
' index or downward from the end index. From the given card's position, the code steps to each
' following card not marked "P" in NorthHandDiscard. It counts the card if its value is one away
' from the last counted card, or if the entries between them in a status array, chosen by whether
' WinningBidder is "N", are marked "P". The first card that fails both tests, or the end of the
' suit range, stops the count, and all tables come from DataVariables filled before the call.
Partial Module NorthSharedCode
    ''' <summary>
    ''' Suit is one of "S", "H", "C" or "D", and CheckCard is a value held in North's sorted hand;
    ''' neither is changed, though both are passed ByRef. NumberOfWinners receives the count. It
    ''' stays 0 when the suit holds fewer than three cards, when CheckCard is not found in the suit
    ''' range, when the starting index is already out of range, or when Suit matches none of the
    ''' four letters.
    ''' </summary>
    Public Sub NorthWinnerGapCount(ByRef Suit As String, ByRef CheckCard As Integer, ByRef NumberOfWinners As Integer)
        ' Every Exit Sub below is a normal end of the count, so the caller gets however many cards
        ' were counted before the run broke.
        NumberOfWinners = 0


        Dim StopCheck As Integer
        Dim CardGap As Integer
        ' PlayCardBelowWinner holds the next candidate in the upward scans and PlayCardAboveWinner
        ' the next candidate in the downward scans; each is compared with PlayersCard, the last
        ' card counted.
        Dim PlayCardBelowWinner As Integer
        Dim PlayCardAboveWinner As Integer
        'find out if there are any tricks with a winner gap

        Dim WinningCard As Integer
        WinningCard = CheckCard
        Dim PlayersCard As Integer
        ' CardAboveWinner is a status-array index where the gap scans begin; it moves one step
        ' with every counted card, so it stays beside the newest PlayersCard.
        Dim CardAboveWinner As Integer
        Dim StartCheck As Integer

        ' Sets the first status index to test, offset from the winning card by play direction and
        ' the Jokers setting, and returns 0 at once when that index is already out of bounds.
        If DataVariables.PlayHandDirection = "U" Then
            If DataVariables.Jokers = "Y" Then
                ' With jokers the upward start is one above the card, e.g. CheckCard 7 gives 8; a
                ' card of 12 or higher gives 13 or more and ends the call.
                CardAboveWinner = WinningCard + 1
                If CardAboveWinner >= 13 Then Exit Sub

            Else
                ' Without jokers the start index equals the card, e.g. 7 stays 7, and the same
                ' limit of 13 applies.
                CardAboveWinner = WinningCard
                If CardAboveWinner >= 13 Then Exit Sub
            End If
        Else
            If DataVariables.Jokers = "Y" Then
                ' Any direction other than "U" starts one below the card, e.g. 9 gives 8; with
                ' jokers only a card of 0 falls below the floor.
                CardAboveWinner = WinningCard - 1
                If CardAboveWinner < 0 Then Exit Sub
            Else
                CardAboveWinner = WinningCard - 1
                ' Without jokers the floor is 2, so a card of 2 gives 1 and the call returns 0.
                If CardAboveWinner < 2 Then Exit Sub
            End If
        End If

        ' PlayersCard is the working copy that advances to each counted card, so CheckCard itself
        ' is never moved.
        PlayersCard = CheckCard

        ' Each suit block is skipped by a jump to the next label when the letter differs, so
        ' exactly one block can run; a letter matching none ends at NextTest4 with the count still
        ' 0.
        If Suit <> "S" Then GoTo NextTest1
        'find out if there are any tricks with a winner gap
        If DataVariables.NorthTotalSpadeCount < 3 Then Exit Sub
        ' Only "D" walks the suit range downward from its end index; every other value walks
        ' upward from its start index.
        If DataVariables.PlayHandDirection <> "D" Then

            ' Spades occupy SortedNorthHandValue from NorthSpadeStartAt to NorthSpadeEndAt, and
            ' each hand index read below is checked against that pair before use.
            StartCheck = DataVariables.NorthSpadeStartAt
            StopCheck = DataVariables.NorthSpadeEndAt

            ' When North is the winning bidder the gap test reads DeclarerSpadesStatus; otherwise
            ' it reads PlaySpadesStatus, and the two paths differ in nothing else.
            If DataVariables.WinningBidder = "N" Then

                ' Finds the index holding the given card; the value at the start index is checked
                ' before any step, and the call ends with 0 if the card is not in the spade range.
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthSpadeEndAt Then Exit Sub
                Loop
                ' Only cards after the given one can be counted, so a card at the last spade index
                ' leaves nothing to test.
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthSpadeEndAt Then Exit Sub
SpadeRepeat1:
                ' Cards marked "P" in NorthHandDiscard are passed over; if every remaining spade
                ' is marked, the count ends as it stands. Both the gap-1 path and the bridged-gap
                ' path jump back here for the next candidate.
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthSpadeEndAt Then GoTo SpadeRepeat1
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                ' CardGap of 1 means the candidate is one value above the last counted card, e.g.
                ' 6 after 5, and is counted without consulting any status array.
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

                    'see if it is a trick
DeclarerLoop2a:
                    ' Counting label: a gap of 1 and a bridged gap both arrive here, so the
                    ' candidate becomes the new PlayersCard and the scan moves to the next hand
                    ' index.
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    ' With jokers this keeps CardAboveWinner one above the newest card, e.g.
                    ' CheckCard 5 starts it at 6 and counting the 6 moves it to 7.
                    CardAboveWinner = CardAboveWinner + 1
                    If StartCheck > DataVariables.NorthSpadeEndAt Then Exit Sub
                    GoTo SpadeRepeat1

                Else

                    ' Gap larger than 1: walks the status array upward from CardAboveWinner past
                    ' entries marked "P". Example with jokers after counting 5 and 6:
                    ' CardAboveWinner is 7 and the candidate is 8. If DeclarerSpadesStatus(7) is
                    ' "P" the index moves to 8; entry 8 is not "P", 8 equals 8, and the 8 is
                    ' counted.
                    Do
                        ' The first entry not marked "P" decides the gap: the candidate is counted
                        ' only if it sits at that position, otherwise the count ends.
                        If DataVariables.DeclarerSpadesStatus(CardAboveWinner) <> "P" Then

                            ' With jokers the candidate must equal the index; without jokers it
                            ' must equal the index less one, so index 8 accepts an 8 with jokers
                            ' and a 7 without.
                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If


                            End If
                            ' A match re-enters the counting label, which also moves
                            ' CardAboveWinner past the matched card.
                            GoTo DeclarerLoop2a

                        End If

                        ' An entry marked "P" is skipped; reaching index 13 ends the count, since
                        ' both Jokers branches test the same limit.
                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            If CardAboveWinner >= 13 Then Exit Sub

                        End If
                    Loop
                End If

            Else
                ' Defence path: the same search, discard skipping and counting as the declarer
                ' path, with PlaySpadesStatus in the gap scan.
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthSpadeEndAt Then Exit Sub
                Loop
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthSpadeEndAt Then Exit Sub
SpadeRepeat1d:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthSpadeEndAt Then GoTo SpadeRepeat1d
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                ' e.g. PlayersCard 9 followed by 10 gives 1 and counts directly, while 9 followed
                ' by 12 gives 3 and goes to the status scan.
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

DefenceLoop2a:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    CardAboveWinner = CardAboveWinner + 1
                    If StartCheck > DataVariables.NorthSpadeEndAt Then Exit Sub
                    GoTo SpadeRepeat1d


                Else

                    Do
                        ' PlaySpadesStatus decides the gap here; the first entry not marked "P"
                        ' must line up with the candidate or the count ends.
                        If DataVariables.PlaySpadesStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If


                            End If
                            GoTo DefenceLoop2a

                        End If

                        ' Past a played entry the scan keeps climbing; 13 is the upper bound under
                        ' both Jokers settings.
                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            If CardAboveWinner >= 13 Then Exit Sub
                        End If

                    Loop
                End If

            End If
            '****************   North West of declarer ******************
        Else    ' start testing from the right

            ' Downward scan: it starts from the last spade index and stops at NorthSpadeStartAt,
            ' so the candidates are the cards stored before the given one.
            StartCheck = DataVariables.NorthSpadeEndAt
            StopCheck = DataVariables.NorthSpadeStartAt


            If DataVariables.WinningBidder = "N" Then

                ' The search runs down from the end index and ends the call with 0 when it passes
                ' the start index without finding the card.
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthSpadeStartAt Then Exit Sub
                Loop
                ' Steps to the previous index; a card at the first spade index has nothing before
                ' it to count.
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthSpadeStartAt Then Exit Sub
RepeatSpade:
                ' Discarded cards are passed over going down, and running past the start index
                ' ends the count.
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthSpadeStartAt Then GoTo RepeatSpade
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)

                'check gap
                CardGap = PlayersCard - PlayCardAboveWinner

                ' Here the gap is the last counted card minus the candidate, so 1 means the
                ' candidate is one value lower, e.g. 8 after 9.
                If CardGap = 1 Then
                    'see if it is a trick

SpadeDeclarerLoop2:
                    ' Counting label for the downward declarer path: the candidate becomes
                    ' PlayersCard, and both the hand index and CardAboveWinner step down by one.
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1
                    If StartCheck < DataVariables.NorthSpadeStartAt Then Exit Sub
                    GoTo RepeatSpade

                Else


                    ' Walks DeclarerSpadesStatus downward from CardAboveWinner past "P" entries.
                    ' Example with jokers, CheckCard 9 and spades 6, 8, 9: the start index is 8,
                    ' the 8 counts at gap 1, and the index becomes 7. The 6 then leaves a gap of
                    ' 2; if entry 7 is "P" the index moves to 6, entry 6 is not "P", 6 equals 6,
                    ' and the 6 is counted.
                    Do
                        If DataVariables.DeclarerSpadesStatus(CardAboveWinner) <> "P" Then


                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                ' Without jokers the candidate must be one less than the index,
                                ' the same offset the upward scans use.
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo SpadeDeclarerLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        ' Going down, the scan stops below index 0 under both Jokers settings,
                        ' while the starting check stops below 2 without jokers.
                        If CardAboveWinner < 0 Then Exit Sub
                    Loop


                End If


            Else

                ' Defence path going down: the same steps as the declarer path, with
                ' PlaySpadesStatus in the gap scan.
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthSpadeStartAt Then Exit Sub
                Loop
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthSpadeStartAt Then Exit Sub
SpadeRepeatDummy:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthSpadeStartAt Then GoTo SpadeRepeatDummy
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)

                'check gap
                CardGap = PlayersCard - PlayCardAboveWinner

                If CardGap = 1 Then
                    'see if it is a trick

SpadeDummyLoop2:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1

                    If StartCheck < DataVariables.NorthSpadeStartAt Then Exit Sub
                    GoTo SpadeRepeatDummy

                Else

                    Do
                        ' The first unplayed entry in PlaySpadesStatus must match the candidate
                        ' under the same Jokers rule, or the count ends.
                        If DataVariables.PlaySpadesStatus(CardAboveWinner) <> "P" Then


                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If
                            End If
                            GoTo SpadeDummyLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        If CardAboveWinner < 0 Then Exit Sub
                    Loop

                End If

            End If
        End If


NextTest1:
        ' Hearts block: the same four paths as spades, bounded by NorthHeartStartAt and
        ' NorthHeartEndAt and using the heart status arrays; it runs only when Suit is "H".
        If Suit <> "H" Then GoTo NextTest2
        ' Fewer than three cards in the suit returns 0 without any scan; each of the four suit
        ' blocks applies this same rule.
        If DataVariables.NorthTotalHeartCount < 3 Then Exit Sub
        If DataVariables.PlayHandDirection <> "D" Then

            StartCheck = DataVariables.NorthHeartStartAt
            StopCheck = DataVariables.NorthHeartEndAt

            ' North as winning bidder selects DeclarerHeartsStatus for the gap scans; any other
            ' bidder selects PlayHeartsStatus.
            If DataVariables.WinningBidder = "N" Then

                ' Returns 0 if the card is not among North's hearts.
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthHeartEndAt Then Exit Sub
                Loop
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthHeartEndAt Then Exit Sub
HeartRepeat1:
                ' A discarded card does not bridge a gap by itself: the candidate after it is
                ' still compared with the last counted card. For example, 5, then a 6 marked "P",
                ' then 7 gives a gap of 2 and needs the status scan.
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthHeartEndAt Then GoTo HeartRepeat1
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

                    'see if it is a trick
DeclarerLoop2b:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    CardAboveWinner = CardAboveWinner + 1
                    If StartCheck > DataVariables.NorthHeartEndAt Then Exit Sub
                    GoTo HeartRepeat1

                Else

                    Do
                        ' Declarer hearts gap test: the scan stops at the first entry not marked
                        ' "P" and counts the candidate only if it sits there.
                        If DataVariables.DeclarerHeartsStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo DeclarerLoop2b

                        End If

                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            ' Index 13 is the ceiling for hearts too, with or without jokers.
                            If CardAboveWinner >= 13 Then Exit Sub
                        End If
                    Loop


                End If

            Else
                ' Defence hearts path, the same as the declarer one except for the status array.
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthHeartEndAt Then Exit Sub
                Loop
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthHeartEndAt Then Exit Sub
HeartRepeat1d:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthHeartEndAt Then GoTo HeartRepeat1d
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                ' A gap of 0 or less cannot reach the counting label directly; it goes to the
                ' status scan, where the candidate must equal an index at or above
                ' CardAboveWinner, or that index less one without jokers.
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

DefenceLoop2b:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    CardAboveWinner = CardAboveWinner + 1

                    If StartCheck > DataVariables.NorthHeartEndAt Then Exit Sub
                    GoTo HeartRepeat1d


                Else

                    Do
                        ' PlayHeartsStatus supplies the played marks when North is not the winning
                        ' bidder.
                        If DataVariables.PlayHeartsStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo DefenceLoop2b

                        End If

                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            If CardAboveWinner >= 13 Then Exit Sub
                        End If

                    Loop


                End If

            End If
            '****************   North West of declarer ******************
        Else    ' start testing from the right
            ' Downward hearts: the candidates lie at lower indexes than the given card, down to
            ' NorthHeartStartAt.
            StartCheck = DataVariables.NorthHeartEndAt
            StopCheck = DataVariables.NorthHeartStartAt

            If DataVariables.WinningBidder = "N" Then

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthHeartStartAt Then Exit Sub
                Loop
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthHeartStartAt Then Exit Sub
RepeatHeart:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthHeartStartAt Then GoTo RepeatHeart
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)
                ' A gap of 1 downward means one value lower, e.g. 11 after 12.
                CardGap = PlayersCard - PlayCardAboveWinner

                If CardGap = 1 Then
HeartDeclarerLoop2:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1

                    If StartCheck < DataVariables.NorthHeartStartAt Then Exit Sub
                    GoTo RepeatHeart

                Else

                    Do
                        ' DeclarerHeartsStatus is walked downward; each "P" entry lowers the index
                        ' by one until an unplayed entry is found or the index drops below 0.
                        If DataVariables.DeclarerHeartsStatus(CardAboveWinner) <> "P" Then


                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If
                            End If
                            GoTo HeartDeclarerLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        If CardAboveWinner < 0 Then Exit Sub
                    Loop

                End If

            Else

                ' Defence downward path for hearts, using PlayHeartsStatus in the gap scan.
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthHeartStartAt Then Exit Sub
                Loop
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthHeartStartAt Then Exit Sub
HeartRepeatDummy:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthHeartStartAt Then GoTo HeartRepeatDummy
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)

                'check gap
                CardGap = PlayersCard - PlayCardAboveWinner

                If CardGap = 1 Then
                    'see if it is a trick

HeartDummyLoop2:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1

                    If StartCheck < DataVariables.NorthHeartStartAt Then Exit Sub
                    GoTo HeartRepeatDummy

                Else
                    Do
                        ' If the first unplayed heart entry does not line up with the candidate,
                        ' the run ends with the count reached so far.
                        If DataVariables.PlayHeartsStatus(CardAboveWinner) <> "P" Then


                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If
                            End If
                            GoTo HeartDummyLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        If CardAboveWinner < 0 Then Exit Sub
                    Loop


                End If

            End If
        End If

NextTest2:
        ' Clubs block, reached only when Suit is "C"; its bounds come from NorthClubStartAt and
        ' NorthClubEndAt.
        If Suit <> "C" Then GoTo NextTest3
        ' Fewer than three clubs returns 0.
        If DataVariables.NorthTotalClubCount < 3 Then Exit Sub
        If DataVariables.PlayHandDirection <> "D" Then

            StartCheck = DataVariables.NorthClubStartAt
            StopCheck = DataVariables.NorthClubEndAt

            ' DeclarerClubsStatus serves North as winning bidder; PlayClubsStatus serves every
            ' other case.
            If DataVariables.WinningBidder = "N" Then

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthClubEndAt Then Exit Sub
                Loop
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthClubEndAt Then Exit Sub

ClubRepeat1:
                ' The skip uses the same NorthHandDiscard table as the other suits, indexed by
                ' hand position rather than by card value.
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthClubEndAt Then GoTo ClubRepeat1
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

                    'see if it is a trick
DeclarerLoop2c:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    CardAboveWinner = CardAboveWinner + 1
                    If StartCheck > DataVariables.NorthClubEndAt Then Exit Sub
                    GoTo ClubRepeat1

                Else

                    Do
                        ' Declarer clubs gap test with DeclarerClubsStatus; both outcomes either
                        ' count the candidate or end the call.
                        If DataVariables.DeclarerClubsStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo DeclarerLoop2c

                        End If

                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            If CardAboveWinner >= 13 Then Exit Sub
                        End If
                    Loop

                End If

            Else

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthClubEndAt Then Exit Sub
                Loop
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthClubEndAt Then Exit Sub

ClubRepeat1d:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthClubEndAt Then GoTo ClubRepeat1d
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

DefenceLoop2c:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    CardAboveWinner = CardAboveWinner + 1

                    If StartCheck > DataVariables.NorthClubEndAt Then Exit Sub
                    GoTo ClubRepeat1d


                Else
                    Do
                        ' Defence clubs gap test with PlayClubsStatus, under the same Jokers
                        ' offsets.
                        If DataVariables.PlayClubsStatus(CardAboveWinner) <> "P" Then
                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo DefenceLoop2c

                        End If

                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            If CardAboveWinner >= 13 Then Exit Sub
                        End If

                    Loop

                End If

            End If
            '****************   North West of declarer ******************
        Else    ' start testing from the right
            ' Downward clubs scan from the last club index toward NorthClubStartAt.
            StartCheck = DataVariables.NorthClubEndAt
            StopCheck = DataVariables.NorthClubStartAt


            If DataVariables.WinningBidder = "N" Then

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthClubStartAt Then Exit Sub
                Loop
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthClubStartAt Then Exit Sub
ClubRepeatA:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthClubStartAt Then GoTo ClubRepeatA
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)
                CardGap = PlayersCard - PlayCardAboveWinner

                If CardGap = 1 Then
                    'see if it is a trick

ClubDeclarerLoop2:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1
                    If StartCheck < DataVariables.NorthClubStartAt Then Exit Sub
                    GoTo ClubRepeatA

                Else


                    Do
                        ' Declarer downward gap test for clubs; each "P" entry lowers
                        ' CardAboveWinner until one is unplayed.
                        If DataVariables.DeclarerClubsStatus(CardAboveWinner) <> "P" Then
                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If
                            End If
                            GoTo ClubDeclarerLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        If CardAboveWinner < 0 Then Exit Sub
                    Loop

                End If

            Else

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthClubStartAt Then Exit Sub
                Loop
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthClubStartAt Then Exit Sub
ClubRepeatDummy:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthClubStartAt Then GoTo ClubRepeatDummy
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)

                'check gap
                CardGap = PlayersCard - PlayCardAboveWinner

                If CardGap = 1 Then
                    'see if it is a trick

ClubDummyLoop2:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1
                    If StartCheck < DataVariables.NorthClubStartAt Then Exit Sub
                    GoTo ClubRepeatDummy

                Else

                    Do
                        ' Defence downward gap test for clubs using PlayClubsStatus.
                        If DataVariables.PlayClubsStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If
                            End If
                            GoTo ClubDummyLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        If CardAboveWinner < 0 Then Exit Sub
                    Loop

                End If

            End If
        End If

NextTest3:
        ' Last suit block, reached only when Suit is "D"; any other letter falls through to
        ' NextTest4.
        If Suit <> "D" Then GoTo NextTest4
        ' Fewer than three diamonds returns 0.
        If DataVariables.NorthTotalDiamondCount < 3 Then Exit Sub
        If DataVariables.PlayHandDirection <> "D" Then

            ' Diamonds span NorthDiamondStartAt to NorthDiamondEndAt in the sorted hand.
            StartCheck = DataVariables.NorthDiamondStartAt
            StopCheck = DataVariables.NorthDiamondEndAt

            If DataVariables.WinningBidder = "N" Then

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthDiamondEndAt Then Exit Sub
                Loop
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthDiamondEndAt Then Exit Sub
DiamondRepeat1:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthDiamondEndAt Then GoTo DiamondRepeat1
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

                    'see if it is a trick
DeclarerLoop2d:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    CardAboveWinner = CardAboveWinner + 1
                    If StartCheck > DataVariables.NorthDiamondEndAt Then Exit Sub
                    GoTo DiamondRepeat1

                Else

                    Do
                        ' Declarer diamonds gap test with DeclarerDiamondsStatus, stopping at
                        ' index 13.
                        If DataVariables.DeclarerDiamondsStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo DeclarerLoop2d

                        End If

                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            If CardAboveWinner >= 13 Then Exit Sub
                        End If
                    Loop


                End If

            Else

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck + 1
                    If StartCheck > DataVariables.NorthDiamondEndAt Then Exit Sub
                Loop
                StartCheck = StartCheck + 1
                If StartCheck > DataVariables.NorthDiamondEndAt Then Exit Sub
DiamondRepeat1d:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck + 1
                    If StartCheck <= DataVariables.NorthDiamondEndAt Then GoTo DiamondRepeat1d
                    Exit Sub

                End If

                PlayCardBelowWinner = DataVariables.SortedNorthHandValue(StartCheck)
                CardGap = PlayCardBelowWinner - PlayersCard

                If CardGap = 1 Then

DefenceLoop2d:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardBelowWinner

                    StartCheck = StartCheck + 1
                    CardAboveWinner = CardAboveWinner + 1
                    If StartCheck > DataVariables.NorthDiamondEndAt Then Exit Sub
                    GoTo DiamondRepeat1d


                Else

                    Do
                        ' Defence diamonds gap test with PlayDiamondsStatus, stopping at index 13.
                        If DataVariables.PlayDiamondsStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardBelowWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardBelowWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo DefenceLoop2d

                        End If

                        CardAboveWinner = CardAboveWinner + 1

                        If DataVariables.Jokers = "Y" Then
                            If CardAboveWinner >= 13 Then Exit Sub
                        Else
                            If CardAboveWinner >= 13 Then Exit Sub
                        End If

                    Loop


                End If

            End If
            '****************   North West of declarer ******************
        Else    ' start testing from the right
            ' Downward diamonds scan from the last diamond index.
            StartCheck = DataVariables.NorthDiamondEndAt
            StopCheck = DataVariables.NorthDiamondStartAt

            If DataVariables.WinningBidder = "N" Then

                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthDiamondStartAt Then Exit Sub
                Loop
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthDiamondStartAt Then Exit Sub
DiamondRepeatA:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthDiamondStartAt Then GoTo DiamondRepeatA
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)

                'check gap
                CardGap = PlayersCard - PlayCardAboveWinner

                If CardGap = 1 Then
                    'see if it is a trick
DiamondDeclarerLoop2:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1

                    If StartCheck < DataVariables.NorthDiamondStartAt Then Exit Sub
                    GoTo DiamondRepeatA

                Else

                    Do
                        ' Declarer downward gap test for diamonds, stopping below index 0.
                        If DataVariables.DeclarerDiamondsStatus(CardAboveWinner) <> "P" Then

                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If

                            End If
                            GoTo DiamondDeclarerLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        If CardAboveWinner < 0 Then Exit Sub
                    Loop

                End If

            Else
                Do While DataVariables.SortedNorthHandValue(StartCheck) <> PlayersCard
                    StartCheck = StartCheck - 1
                    If StartCheck < DataVariables.NorthDiamondStartAt Then Exit Sub
                Loop
                StartCheck = StartCheck - 1
                If StartCheck < DataVariables.NorthDiamondStartAt Then Exit Sub
DiamondRepeatDummy:
                If DataVariables.NorthHandDiscard(StartCheck) = "P" Then
                    StartCheck = StartCheck - 1
                    If StartCheck >= DataVariables.NorthDiamondStartAt Then GoTo DiamondRepeatDummy
                    Exit Sub

                End If

                PlayCardAboveWinner = DataVariables.SortedNorthHandValue(StartCheck)
                CardGap = PlayersCard - PlayCardAboveWinner

                If CardGap = 1 Then
                    'see if it is a trick

DiamondDummyLoop2:
                    NumberOfWinners = NumberOfWinners + 1
                    PlayersCard = PlayCardAboveWinner
                    StartCheck = StartCheck - 1
                    CardAboveWinner = CardAboveWinner - 1
                    If StartCheck < DataVariables.NorthDiamondStartAt Then Exit Sub
                    GoTo DiamondRepeatDummy

                Else

                    Do
                        ' Defence downward gap test for diamonds with PlayDiamondsStatus, stopping
                        ' below index 0.
                        If DataVariables.PlayDiamondsStatus(CardAboveWinner) <> "P" Then


                            If DataVariables.Jokers = "Y" Then
                                If PlayCardAboveWinner <> CardAboveWinner Then
                                    Exit Sub
                                End If


                            Else
                                If PlayCardAboveWinner <> CardAboveWinner - 1 Then
                                    Exit Sub
                                End If
                            End If
                            GoTo DiamondDummyLoop2

                        End If

                        CardAboveWinner = CardAboveWinner - 1

                        If CardAboveWinner < 0 Then Exit Sub
                    Loop

                End If

            End If
        End If

' Every matched suit ends through an Exit Sub, so this label is reached only when Suit matches
' none of the four letters, leaving NumberOfWinners at 0.
NextTest4:

    End Sub
End Module
