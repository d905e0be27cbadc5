' Chooses and plays North's diamond against the card now winning the trick, then rebuilds North's
' cached diamond range values. NorthDiamondsBeatTheFallenCard walks the diamond slice of the
' shared sorted North hand from NorthDiamondStartAt to NorthDiamondEndAt. It skips entries whose
' NorthHandDiscard mark is "P" and picks one card by comparing values with WinningCardValue. The
' chosen card is marked "P", recorded, shown and counted off. ResetNorthSuitRange("D") then
' rescans that slice for the highest, lowest, second-highest and second-lowest unplayed values
' before RecordNorthResults gets the card. All state lives in DataVariables, so the discard mark
' and count updates must come before the rescan.
Partial Module North
    ''' <summary>
    ''' Control moves only by labels and GoTo; every exit that plays a card reaches SetUpNorthHand,
    ''' so the range rebuild and result recording always follow a play.
    ''' </summary>
    Public Sub NorthDiamondsBeatTheFallenCard()

        Dim NorthDiamondIndex As Integer
        Dim NorthBestLoserDiamondIndex As Integer
        Dim NorthBestLoserDiamondValue As Integer
        Dim NorthCouldWinIndex As Integer
        Dim NorthCouldWinValue As Integer
        Dim PlayNorthDiamond As Integer
        ' Empty on the first backward pass of the "U" route; set to "Y" for a second pass that
        ' accepts any unplayed card.
        Dim HoldCouldWin As String


        HoldCouldWin = ""


        ' -1 means no card of that kind was found; the choice tests at ChooseNorthDiamond depend
        ' on this marker.
        NorthCouldWinIndex = -1
        NorthBestLoserDiamondIndex = -1

        ' The "U" direction skips the beat-the-card search and goes straight to the backward scan
        ' at PlayThirdBestNorthLow.
        If DataVariables.PlayHandDirection = "U" Then
            GoTo PlayThirdBestNorthLow
        End If

        ' When another suit is trumps and the trick was trumped, no diamond can win, so the search
        ' is skipped.
        If DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.WasTrumped = "Y" Then
                GoTo PlayNorthLow
            End If
        End If

        ' The scan runs forward through the slice, and the first card that beats a non-ace winner
        ' ends it early.
        NorthDiamondIndex = DataVariables.NorthDiamondStartAt

CheckNorthDiamond:

        ' An unplayed value-1 card is held as NorthBestLoserDiamondIndex without setting
        ' NorthBestLoserDiamondValue, which stays 0 so the third choice test below can never pick
        ' it.
        If DataVariables.NorthHandDiscard(NorthDiamondIndex) <> "P" Then
            If DataVariables.SortedNorthHandValue(NorthDiamondIndex) = 1 Then
                NorthBestLoserDiamondIndex = NorthDiamondIndex
                GoTo GotoNextDiamond
            End If
        End If
        If DataVariables.NorthHandDiscard(NorthDiamondIndex) <> "P" Then
            ' A card qualifies when its value is above WinningCardValue, or when it is below 2
            ' while the winning value is above 1.
            If DataVariables.SortedNorthHandValue(NorthDiamondIndex) > DataVariables.WinningCardValue Or (DataVariables.SortedNorthHandValue(NorthDiamondIndex) < 2 And DataVariables.WinningCardValue > 1) Then
                ' Only the first qualifying card fills the best-loser slot, unless a value-1 card
                ' already took it.
                If NorthBestLoserDiamondIndex = -1 Then
                    NorthBestLoserDiamondIndex = NorthDiamondIndex
                    NorthBestLoserDiamondValue = DataVariables.SortedNorthHandValue(NorthDiamondIndex)
                End If
                NorthCouldWinIndex = NorthDiamondIndex
                NorthCouldWinValue = DataVariables.SortedNorthHandValue(NorthDiamondIndex)
                ' Against a winning value above 1 the first beater ends the scan; against a
                ' winning value of 1 the scan runs on, so NorthCouldWinIndex ends at the last
                ' qualifying card.
                If NorthCouldWinValue > DataVariables.WinningCardValue Then
                    If DataVariables.WinningCardValue > 1 Then
                        GoTo ChooseNorthDiamond
                    End If
                End If
            Else
                If DataVariables.SortedNorthHandValue(NorthDiamondIndex) > DataVariables.WinningCardValue Then
                    If NorthCouldWinIndex <= NorthBestLoserDiamondIndex Then
                        NorthDiamondIndex = NorthBestLoserDiamondIndex
                    Else
                        NorthDiamondIndex = NorthCouldWinIndex
                    End If
                End If

            End If
        End If

GotoNextDiamond:

        ' Also the re-entry point from HandleLowestCard when it meets a played card, which resumes
        ' this search one position further on.
        NorthDiamondIndex = NorthDiamondIndex + 1
        If DataVariables.NorthDiamondEndAt >= NorthDiamondIndex Then
            GoTo CheckNorthDiamond
        End If

ChooseNorthDiamond:

        ' Only a held value-1 card and no beater: that card is played.
        If NorthCouldWinIndex = -1 Then
            If NorthBestLoserDiamondIndex <> -1 Then
                NorthDiamondIndex = NorthBestLoserDiamondIndex
                GoTo HandlePlayBestSuitCard
            End If
        End If


        ' With PlayLead "E", whatever beater the scan last kept is played at once.
        If NorthCouldWinIndex <> -1 And DataVariables.PlayLead = "E" Then
            NorthDiamondIndex = NorthCouldWinIndex
            GoTo HandlePlayWinSuitCard
        End If

        ' Example: WinningCardValue 1 and non-ace values 5 then 12 qualify in that order, so the
        ' best-loser value 5 is under the could-win value 12 and the 5 is played; in the order 12
        ' then 5 this test fails and the next plays the 5.
        If NorthBestLoserDiamondIndex <= NorthCouldWinIndex And NorthBestLoserDiamondValue < NorthCouldWinValue And NorthBestLoserDiamondValue <> 0 Then
            NorthDiamondIndex = NorthBestLoserDiamondIndex
            GoTo HandlePlayBestSuitCard
        End If

        ' Example: winning value 9, an unplayed value-1 card first, then 12: the scan stops at 12,
        ' the best-loser value is 0, so this test plays the 12 and keeps the value-1 card.
        If NorthCouldWinIndex > -1 Then
            NorthDiamondIndex = NorthCouldWinIndex
            GoTo HandlePlayBestSuitCard
        End If

' Reached when both markers are still -1, either by falling through or because the trick was
' trumped.
PlayNorthLow:

        ' The first unplayed diamond from the start of the slice is played through the same path
        ' as a winning card.
        If NorthBestLoserDiamondIndex = -1 Then
            NorthDiamondIndex = DataVariables.NorthDiamondStartAt
            Do
                If DataVariables.NorthHandDiscard(NorthDiamondIndex) = "P" Then
                    NorthDiamondIndex = NorthDiamondIndex + 1
                    If NorthDiamondIndex > DataVariables.NorthDiamondEndAt Then
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            Loop

            GoTo HandlePlayWinSuitCard
        End If

        ' Otherwise the first unplayed diamond found going back from the end of the slice is
        ' played as a losing card.
        NorthDiamondIndex = DataVariables.NorthDiamondEndAt

        Do

            If DataVariables.NorthHandDiscard(NorthDiamondIndex) <> "P" Then
                GoTo HandleNorthLossDiamond
            End If
            NorthDiamondIndex = NorthDiamondIndex - 1
            If NorthDiamondIndex < DataVariables.NorthDiamondStartAt Then
                Exit Do
            End If

        Loop

        ' No unplayed diamond was found going backward; after a trump by another suit the
        ' start-forward search in HandleLowestCard is tried.
        If DataVariables.PlayTrumpSuit <> "D" Then

            If DataVariables.WasTrumped = "Y" Then
                GoTo HandleLowestCard
            End If

        End If

        ' If the first slot is already played, the forward search at CheckNorthDiamond resumes
        ' from the next slot.
        NorthDiamondIndex = DataVariables.NorthDiamondStartAt
        If DataVariables.NorthHandDiscard(NorthDiamondIndex) <> "P" Then
            GoTo HandleNorthLossDiamond
        End If
        NorthDiamondIndex = NorthDiamondIndex + 1
        If DataVariables.NorthDiamondEndAt >= NorthDiamondIndex Then
            GoTo CheckNorthDiamond
        End If

        Exit Sub

PlayThirdBestNorthLow:

        ' Each pass restarts at the end of the slice; the loop only leaves by jumping to
        ' HandleNorthLossDiamond.
        Do
            NorthDiamondIndex = DataVariables.NorthDiamondEndAt

            Do
                If DataVariables.NorthHandDiscard(NorthDiamondIndex) <> "P" Then
                    ' Example: winning value 9 and unplayed values 12 then 5 going back from the
                    ' end: the 12 is passed over and the 5 is played. A value-1 card passes this
                    ' test whenever the winning value is at least 1.
                    If HoldCouldWin = "Y" Or DataVariables.SortedNorthHandValue(NorthDiamondIndex) <= DataVariables.WinningCardValue Then
                        GoTo HandleNorthLossDiamond
                    End If
                End If

                NorthCouldWinIndex = NorthDiamondIndex
                NorthDiamondIndex = NorthDiamondIndex - 1
                If NorthDiamondIndex < DataVariables.NorthDiamondStartAt Then
                    Exit Do
                End If
            Loop

            ' No unplayed card was at or below the winning value, so the next pass takes the first
            ' unplayed card from the end.
            HoldCouldWin = "Y"
        Loop

HandleLowestCard:

        ' Walks forward from the start, stepping past unplayed value-1 cards and playing the first
        ' other unplayed card.
        NorthDiamondIndex = DataVariables.NorthDiamondStartAt

        Do

            If DataVariables.NorthHandDiscard(NorthDiamondIndex) <> "P" Then
                If DataVariables.SortedNorthHandValue(NorthDiamondIndex) = 1 Then
                    GoTo SkipNorthAce
                End If

            End If

            ' A played slot hands control back to the main search loop rather than continuing
            ' here.
            If DataVariables.NorthHandDiscard(NorthDiamondIndex) = "P" Then
                GoTo GotoNextDiamond
            End If

            GoTo HandleNorthLossDiamond

SkipNorthAce:

            NorthCouldWinIndex = NorthDiamondIndex
            NorthDiamondIndex = NorthDiamondIndex + 1
            If NorthDiamondIndex > DataVariables.NorthDiamondEndAt Then
                Exit Do
            End If

        Loop

        ' Every slot held an unplayed value-1 card, so the one in the first slot is played.
        If DataVariables.SortedNorthHandValue(DataVariables.NorthDiamondStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthDiamondStartAt) <> "P" Then
                NorthDiamondIndex = DataVariables.NorthDiamondStartAt
                GoTo HandleNorthLossDiamond
            End If
        End If

        ' No card is played on this path, but the range rebuild and RecordNorthResults still run
        ' with the played suit and value already held in DataVariables.
        GoTo SetUpNorthHand


' Both labels share one body; the winning and best-card routes differ only in how the index was
' chosen.
HandlePlayBestSuitCard:

HandlePlayWinSuitCard:

        ' The "P" mark must be set before ResetNorthSuitRange runs, because its scans skip only
        ' "P" slots.
        DataVariables.NorthHandDiscard(NorthDiamondIndex) = "P"

        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(NorthDiamondIndex)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(NorthDiamondIndex)
        PlayNorthDiamond = DataVariables.SortedNorthHandValue(NorthDiamondIndex)
        SharedCode.RecordPlayedCard("N", DataVariables.SortedNorthHandSuit(NorthDiamondIndex), DataVariables.SortedNorthHandValue(NorthDiamondIndex))
        frmPlayTable.NorthCard.Image = DataVariables.SortedNorthHand(NorthDiamondIndex)

        ' The diamond count drops before the rebuild; when it reaches 0 ResetNorthSuitRange
        ' returns at once and leaves the old diamond range values in place.
        DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount - 1
        DataVariables.PlayNorthRemainingDiamondsCount = DataVariables.PlayNorthRemainingDiamondsCount - 1


        ' The trump range is rebuilt too when diamonds are trumps, or when SelectedNorthTrumpSuit
        ' is "N" and HoldSelectedNorthTrumpSuit is "D".
        If DataVariables.PlayTrumpSuit = "D" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "D") Then
            ResetNorthTrumpRange()
        End If


        GoTo SetUpNorthHand

' Same bookkeeping as the winning path; it falls straight through into SetUpNorthHand.
HandleNorthLossDiamond:


        DataVariables.NorthHandDiscard(NorthDiamondIndex) = "P"

        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(NorthDiamondIndex)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(NorthDiamondIndex)
        PlayNorthDiamond = DataVariables.SortedNorthHandValue(NorthDiamondIndex)
        SharedCode.RecordPlayedCard("N", DataVariables.SortedNorthHandSuit(NorthDiamondIndex), DataVariables.SortedNorthHandValue(NorthDiamondIndex))
        frmPlayTable.NorthCard.Image = DataVariables.SortedNorthHand(NorthDiamondIndex)

        DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount - 1
        DataVariables.PlayNorthRemainingDiamondsCount = DataVariables.PlayNorthRemainingDiamondsCount - 1

        If DataVariables.PlayTrumpSuit = "D" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "D") Then
            ResetNorthTrumpRange()
        End If


SetUpNorthHand:


        ' Runs after every card played here, so the diamond range values describe the hand with
        ' this card removed.
        Call ResetNorthSuitRange("D")


        Call RecordNorthResults(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)


    End Sub

    ''' <summary>
    ''' Only "S", "H", "C" and "D" do any work; any other letter, or a suit whose total count is 0,
    ''' returns with nothing changed. Suit is only read.
    ''' </summary>
    Public Sub ResetNorthSuitRange(ByRef Suit As String)
        Dim LoopIndex As Integer

        ' Spades have no jump because their code follows directly; each other suit jumps to its
        ' own block.
        If Suit = "S" Then
            If DataVariables.NorthTotalSpadeCount = 0 Then
                Exit Sub
            End If
        ElseIf Suit = "H" Then
            If DataVariables.NorthTotalHeartCount = 0 Then
                Exit Sub
            End If
            GoTo SetUpNorthHand_Hearts
        ElseIf Suit = "C" Then
            If DataVariables.NorthTotalClubCount = 0 Then
                Exit Sub
            End If
            GoTo SetUpNorthHand_Clubs
        ElseIf Suit = "D" Then
            If DataVariables.NorthTotalDiamondCount = 0 Then
                Exit Sub
            End If
            GoTo SetUpNorthHand_Diamonds
        Else
            GoTo Setupfinal
        End If

        LoopIndex = DataVariables.NorthSpadeStartAt


        ' An unplayed value-1 card in the first slot sets both highest and lowest to 1 and skips
        ' the plain scans.
        If DataVariables.NorthHandDiscard(LoopIndex) <> "P" Then
            If DataVariables.SortedNorthHandValue(LoopIndex) = 1 Then
                DataVariables.NorthHighestRemainingSpadeValue = 1
                DataVariables.NorthLowestRemainingSpadeValue = 1
                GoTo Setupfinal
            End If
        End If

' The highest value is taken from the first unplayed slot going forward; if none is found the old
' value is kept.
LoopForwardSpadeHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthHighestRemainingSpadeValue = DataVariables.SortedNorthHandValue(LoopIndex)
                Exit Do
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthSpadeEndAt Then
                Exit Do
            End If
        Loop

        ' The lowest value is taken from the first unplayed slot going backward from the end.
        LoopIndex = DataVariables.NorthSpadeEndAt

LoopForwardSpadeLow:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthLowestRemainingSpadeValue = DataVariables.SortedNorthHandValue(LoopIndex)
                GoTo Setupfinal
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthSpadeStartAt Then
                GoTo Setupfinal
            End If
        Loop

SetUpNorthHand_Hearts:

        LoopIndex = DataVariables.NorthHeartStartAt


        If DataVariables.NorthHandDiscard(LoopIndex) <> "P" Then
            If DataVariables.SortedNorthHandValue(LoopIndex) = 1 Then
                DataVariables.NorthHighestRemainingHeartValue = 1
                DataVariables.NorthLowestRemainingHeartValue = 1
                GoTo Setupfinal
            End If
        End If

LoopForwardHeartHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthHighestRemainingHeartValue = DataVariables.SortedNorthHandValue(LoopIndex)
                Exit Do
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthHeartEndAt Then
                Exit Do
            End If
        Loop


        LoopIndex = DataVariables.NorthHeartEndAt
LoopForwardHeartLow:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthLowestRemainingHeartValue = DataVariables.SortedNorthHandValue(LoopIndex)
                GoTo Setupfinal
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthHeartStartAt Then
                GoTo Setupfinal
            End If
        Loop

SetUpNorthHand_Clubs:


        LoopIndex = DataVariables.NorthClubStartAt
        If DataVariables.NorthHandDiscard(LoopIndex) <> "P" Then
            If DataVariables.SortedNorthHandValue(LoopIndex) = 1 Then
                DataVariables.NorthHighestRemainingClubValue = 1
                DataVariables.NorthLowestRemainingClubValue = 1
                GoTo Setupfinal
            End If
        End If

LoopForwardClubHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthHighestRemainingClubValue = DataVariables.SortedNorthHandValue(LoopIndex)
                Exit Do
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthClubEndAt Then
                Exit Do
            End If
        Loop


        LoopIndex = DataVariables.NorthClubEndAt
LoopForwardClubLow:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthLowestRemainingClubValue = DataVariables.SortedNorthHandValue(LoopIndex)
                GoTo Setupfinal
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthClubStartAt Then
                GoTo Setupfinal
            End If
        Loop


' Same two scans as the other suits, but the diamond block falls through into Setupfinal without a
' jump.
SetUpNorthHand_Diamonds:


        LoopIndex = DataVariables.NorthDiamondStartAt
        If DataVariables.NorthHandDiscard(LoopIndex) <> "P" Then
            If DataVariables.SortedNorthHandValue(LoopIndex) = 1 Then
                DataVariables.NorthHighestRemainingDiamondValue = 1
                DataVariables.NorthLowestRemainingDiamondValue = 1
                GoTo Setupfinal
            End If
        End If

LoopForwardDiamondHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthHighestRemainingDiamondValue = DataVariables.SortedNorthHandValue(LoopIndex)
                Exit Do
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthDiamondEndAt Then
                Exit Do
            End If
        Loop

        LoopIndex = DataVariables.NorthDiamondEndAt

LoopForwardDiamondLow:

        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                DataVariables.NorthLowestRemainingDiamondValue = DataVariables.SortedNorthHandValue(LoopIndex)
                Exit Do
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthDiamondStartAt Then
                Exit Do
            End If
        Loop

' Second pass: the suit test is repeated to dispatch to the block that finds the second values
' from the first-pass results.
Setupfinal:

        If Suit = "S" Then
            If DataVariables.NorthTotalSpadeCount = 0 Then
                Exit Sub
            End If
        ElseIf Suit = "H" Then
            If DataVariables.NorthTotalHeartCount = 0 Then
                Exit Sub
            End If
            GoTo SetUpNorthHand_Hearts_Final
        ElseIf Suit = "C" Then
            If DataVariables.NorthTotalClubCount = 0 Then
                Exit Sub
            End If
            GoTo SetUpNorthHand_Clubs_Final
        ElseIf Suit = "D" Then
            If DataVariables.NorthTotalDiamondCount = 0 Then
                Exit Sub
            End If
            GoTo SetUpNorthHand_Diamonds_Final
        Else
            Exit Sub
        End If

        LoopIndex = DataVariables.NorthSpadeStartAt

LoopForwardSpade2ndHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                ' Skips every unplayed card equal to the stored highest value, so repeated values
                ' are not counted twice.
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthHighestRemainingSpadeValue Then
                Else
                    DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    Exit Do
                End If
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthSpadeEndAt Then
                ' -1 marks that no second value exists. Example: start-to-end values 13, 9, 4 with
                ' the 13 played give highest 9, lowest 4, second highest 4 and second lowest 9; a
                ' lone 9 gives -1 for both seconds.
                DataVariables.NorthSecondHighestRemainingSpadeValue = -1
                Exit Do
            End If
        Loop

        LoopIndex = DataVariables.NorthSpadeEndAt

LoopForwardSpade2ndLow:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                ' Example: start-to-end values 1, 12, 7 all unplayed set highest and lowest to 1,
                ' so second highest becomes 12 and second lowest becomes 7.
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthLowestRemainingSpadeValue Then
                Else
                    DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    ' Spade, heart and club blocks jump to the shared exit; the diamond block
                    ' falls through to it.
                    GoTo Setupfinal_2
                End If
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthSpadeStartAt Then
                DataVariables.NorthSecondLowestRemainingSpadeValue = -1
                GoTo Setupfinal_2
            End If
        Loop

SetUpNorthHand_Hearts_Final:

        LoopIndex = DataVariables.NorthHeartStartAt


LoopForwardHeart2ndHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthHighestRemainingHeartValue Then
                Else
                    DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    Exit Do
                End If
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthHeartEndAt Then
                DataVariables.NorthSecondHighestRemainingHeartValue = -1
                Exit Do
            End If
        Loop


        LoopIndex = DataVariables.NorthHeartEndAt
LoopForwardHeart2ndLow:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthLowestRemainingHeartValue Then
                Else
                    DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    GoTo Setupfinal_2
                End If
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthHeartStartAt Then
                DataVariables.NorthSecondLowestRemainingHeartValue = -1
                GoTo Setupfinal_2
            End If
        Loop

SetUpNorthHand_Clubs_Final:

        LoopIndex = DataVariables.NorthClubStartAt

LoopForwardClub2ndHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthHighestRemainingClubValue Then
                Else
                    DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    Exit Do
                End If
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthClubEndAt Then
                DataVariables.NorthSecondHighestRemainingClubValue = -1
                Exit Do
            End If
        Loop


        LoopIndex = DataVariables.NorthClubEndAt
LoopForwardClub2ndLow:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthLowestRemainingClubValue Then
                Else
                    DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    GoTo Setupfinal_2
                End If
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthClubStartAt Then
                DataVariables.NorthSecondLowestRemainingClubValue = -1
                GoTo Setupfinal_2
            End If
        Loop

SetUpNorthHand_Diamonds_Final:


        LoopIndex = DataVariables.NorthDiamondStartAt
LoopForwardDiamond2ndHigh:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthHighestRemainingDiamondValue Then
                Else
                    DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    Exit Do
                End If
            End If
            LoopIndex = LoopIndex + 1
            If LoopIndex > DataVariables.NorthDiamondEndAt Then
                DataVariables.NorthSecondHighestRemainingDiamondValue = -1
                Exit Do
            End If
        Loop

        LoopIndex = DataVariables.NorthDiamondEndAt

LoopForwardDiamond2ndLow:
        Do
            If DataVariables.NorthHandDiscard(LoopIndex) = "P" Then
            Else
                ' Mirrors the forward search from the end of the slice, again skipping cards equal
                ' to the stored lowest value.
                If DataVariables.SortedNorthHandValue(LoopIndex) = DataVariables.NorthLowestRemainingDiamondValue Then
                Else
                    DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.SortedNorthHandValue(LoopIndex)
                    Exit Do
                End If
            End If
            LoopIndex = LoopIndex - 1
            If LoopIndex < DataVariables.NorthDiamondStartAt Then
                DataVariables.NorthSecondLowestRemainingDiamondValue = -1
                Exit Do
            End If
        Loop


Setupfinal_2:

        Exit Sub


    End Sub

End Module
