' Compares one card of each side in a single suit and counts the ranks between them that are not
' marked "P" in that suit's declarer status array. The result goes into the shared GapCount and
' TheirCardBetter and the ByRef Ans. PlayHandDirection sets the ranking. Under "D" a higher number
' wins and 1 ranks above 13. Under "U" a lower number wins. Under "D" the count walks down from 13
' or up from the losing card and ends with slot 0, while under "U" it walks the ranks between the
' two cards. Finish then raises a zero count to 1.
Partial Module SharedCode

    ''' <summary>
    ''' MyCard and TheirCard are ranks 1 to 13, and TheirCard = -1 means the other side has no card.
    ''' Suit picks one of the four Declarer*Status arrays, indexed 0 to 13. Ans is only assigned on
    ''' some paths, so on the others the caller's incoming value is what comes back.
    ''' </summary>
    Public Sub CheckDeclarerGapCount(ByRef Hand As String, ByRef Suit As String, ByRef MyCard As Integer, ByRef TheirCard As Integer, ByRef Ans As String)

        ' After the ordering block, CardRank holds the winning card under either direction and
        ' CardRank2 holds the other one.
        Dim CardRank As Integer
        Dim CardRank2 As Integer
        ' TempCardRank is the moving index into the status array; TempCardRank2 is the exclusive
        ' upper bound of the "U" walk.
        Dim TempCardRank As Integer
        Dim TempCardRank2 As Integer

        ' With no opposing card, the result is Ans "Y" and GapCount 1, and TheirCardBetter keeps
        ' whatever value it had before this call.
        If TheirCard = -1 Then
            Ans = "Y"
            GapCount = 1
            Exit Sub
        End If

        ' These defaults hold unless a later branch decides otherwise; every comparison below
        ' starts from a count of 0.
        TheirCardBetter = "Y"
        GapCount = 0

        ' Under "D" the ace outranks the king directly, so 1 against 13 is settled with a gap of 1
        ' and no walk.
        If PlayHandDirection = "D" Then
            If MyCard = 1 Then
                If TheirCard = 13 Then
                    Ans = "Y"
                    TheirCardBetter = ""
                    GapCount = 1
                    Exit Sub
                End If
            End If
            If TheirCard = 1 Then
                If MyCard = 13 Then
                    GapCount = 1
                    Ans = ""
                    Exit Sub
                ElseIf MyCard <> 13 Then
                    ' Their ace beats any non-king of ours. GapCount is preset to 2, and the "both
                    ' above 1" step below leaves it there, so the later downward walk at the
                    ' TheirCard = 1 branch adds to 2.
                    Ans = ""
                    TheirCardBetter = "Y"
                    GapCount = 2
                End If
            End If
        End If

        If PlayHandDirection = "D" Then
            ' The baseline for two non-ace cards is 1. When MyCard is the ace, the baseline comes
            ' from the MyCard = 1 branch of the ordering block instead.
            If MyCard > 1 And TheirCard > 1 Then
                GapCount = 1
            End If
        End If

        ' Under "U" the lowest rank wins, so our 1 against their 2 is an adjacent win decided at
        ' once.
        If PlayHandDirection = "U" Then
            If MyCard = 1 Then
                If TheirCard = 2 Then
                    TheirCardBetter = ""
                    GapCount = 1
                    Ans = "Y"
                    Exit Sub
                End If
            End If
            If TheirCard = 2 Then
                If MyCard = 1 Then
                    Ans = ""
                    GapCount = 1
                    Exit Sub
                End If
            End If
        End If

        ' Equal ranks take the Else branch, where the opposing card is treated as the winner under
        ' "U" and ours under "D" unless it is an ace.
        If MyCard < TheirCard Then
            If PlayHandDirection = "D" Then
                ' Our ace beats every higher number under "D". A gap of 1 is set here unless
                ' TheirCard is 13, a pair that has already left the method.
                If MyCard = 1 Then
                    TheirCardBetter = ""
                    Ans = "Y"
                    If TheirCard <> 13 Then
                        GapCount = 1
                    End If
                    CardRank = MyCard
                    CardRank2 = TheirCard
                Else
                    ' Under "D" with neither card an ace, the higher number, theirs here, wins,
                    ' and Ans is left untouched.
                    TheirCardBetter = "Y"
                    CardRank = TheirCard
                    CardRank2 = MyCard
                End If
            ElseIf PlayHandDirection = "U" Then
                ' Under "U" the lower number, ours here, wins.
                TheirCardBetter = ""
                Ans = "Y"
                CardRank = MyCard
                CardRank2 = TheirCard
            End If
        Else
            If PlayHandDirection = "D" Then
                If TheirCard = 1 Then
                    TheirCardBetter = "Y"
                    CardRank = TheirCard
                    CardRank2 = MyCard
                Else
                    TheirCardBetter = ""
                    Ans = "Y"
                    CardRank = MyCard
                    CardRank2 = TheirCard
                End If
            ElseIf PlayHandDirection = "U" Then
                ' Under "U" with our card equal or higher, their card wins and Ans is not
                ' assigned.
                TheirCardBetter = "Y"
                CardRank = TheirCard
                CardRank2 = MyCard
            Else
            End If
        End If

        ' The "U" direction skips all the suit blocks and only counts the ranks between the two
        ' cards at GapCheck.
        If PlayHandDirection = "U" Then
            GoTo GapCheck
        End If

        ' The "D" walk starts one above the losing card. Example: MyCard 9, TheirCard 5 gives
        ' baseline 1, CardRank 9, CardRank2 5, and a walk from 6.
        TempCardRank = CardRank2 + 1

        If Suit = "S" Then
            ' A losing 12 leaves only 13 above it, so slot 0 is examined instead of walking.
            If TempCardRank = 13 AndAlso MyCard <> 1 AndAlso TheirCard <> 1 Then
                If DeclarerSpadesStatus(0) <> "P" Then
                    GapCount = GapCount + 1
                End If
                GoTo Finish
            End If

' Each step of the upward spade walk jumps back here. The ace branches exit on their first pass,
' so later passes only meet the TempCardRank and CardRank tests.
checks:
            ' Our ace: walk down from 13 to just above TheirCard. Example: TheirCard 10 with
            ' baseline 1 examines slots 13, 12 and 11, and each one not "P" adds 1.
            If MyCard = 1 Then
                TempCardRank = 13
                If TheirCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                ' This loop has no condition; its only exit is TempCardRank reaching TheirCard, so
                ' it relies on TheirCard lying below 13.
                Do
                    If DeclarerSpadesStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = TheirCard Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            ' Their ace: the same downward walk stops just above MyCard, starting from the preset
            ' 2, and Ans stays "" as set earlier.
            If TheirCard = 1 Then
                TempCardRank = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerSpadesStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            ' On a "P" slot the index drops one extra step before the unconditional count, so the
            ' slot under a "P" is counted without being examined.
            If TempCardRank = 1 Then
                TempCardRank = 13
                Do
                    If DeclarerSpadesStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank Then
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            ' When the winner is the ace, the walk descends from 13 to CardRank2. Reaching
            ' CardRank2 through a "P" slot exits without touching Ans.
            If CardRank = 1 Then
                TempCardRank = 13
                If CardRank2 = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerSpadesStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank2 Then
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank2 Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            ' Continuing the 9-versus-5 example, slots 6 through 12 are examined one per pass. The
            ' walk runs to 12 whatever CardRank is, and each slot not "P" adds 1.
            If DeclarerSpadesStatus(TempCardRank) = "P" Then

            Else
                GapCount = GapCount + 1
            End If

            TempCardRank = TempCardRank + 1
            If TempCardRank < 13 Then
                GoTo checks
            End If

            ' Slot 0 is examined last, after the upward walk passes 12, just as in the
            ' 12-against-13 case.
            If DeclarerSpadesStatus(0) <> "P" Then
                GapCount = GapCount + 1
            End If
            GoTo Finish
        End If

        ' Hearts repeat the spade tests in the same order, but the upward walk is a plain loop.
        ' The ace-against-king pair needs no check here because it has already exited.
        If Suit = "H" Then
            If MyCard = 1 Then
                TempCardRank = 13
                Do
                    If DeclarerHeartsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = TheirCard Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If TheirCard = 1 Then
                TempCardRank = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerHeartsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            ' Same descending walk as for spades, including the extra step after a "P" slot.
            If TempCardRank = 1 Then
                TempCardRank = 13
                Do
                    If DeclarerHeartsStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank Then
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If CardRank = 1 Then
                TempCardRank = 13
                If CardRank2 = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerHeartsStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank2 Then
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank2 Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            ' A losing 12 only needs slot 0.
            If TempCardRank = 13 Then
                If DeclarerHeartsStatus(0) <> "P" Then
                    GapCount = GapCount + 1
                End If
                GoTo Finish
            End If

            ' The body runs before the test, so the walk from CardRank2 + 1 always examines at
            ' least one slot before stopping at 12.
            Do
                If DeclarerHeartsStatus(TempCardRank) = "P" Then

                Else
                    GapCount = GapCount + 1
                End If
                TempCardRank = TempCardRank + 1
            Loop While TempCardRank < 13

            If DeclarerHeartsStatus(0) <> "P" Then
                GapCount = GapCount + 1
            End If
            GoTo Finish
        End If

        ' Clubs follow the spade order, including the king check before our ace's walk.
        If Suit = "C" Then
            If MyCard = 1 Then
                TempCardRank = 13
                If TheirCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerClubsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = TheirCard Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If TheirCard = 1 Then
                TempCardRank = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerClubsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If TempCardRank = 1 Then
                TempCardRank = 13
                Do
                    If DeclarerClubsStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank Then
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If CardRank = 1 Then
                TempCardRank = 13
                If CardRank2 = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerClubsStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank2 Then
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank2 Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If TempCardRank = 13 Then
                If DeclarerClubsStatus(0) <> "P" Then
                    GapCount = GapCount + 1
                End If
                GoTo Finish
            End If

            Do
                If DeclarerClubsStatus(TempCardRank) = "P" Then

                Else
                    GapCount = GapCount + 1
                End If
                TempCardRank = TempCardRank + 1
            Loop While TempCardRank < 13

            If DeclarerClubsStatus(0) <> "P" Then
                GapCount = GapCount + 1
            End If
            GoTo Finish
        End If

        ' Diamonds repeat the same sequence with two differences, in the TempCardRank = 1 walk and
        ' the losing-12 case below.
        If Suit = "D" Then
            If MyCard = 1 Then
                TempCardRank = 13
                If TheirCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerDiamondsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = TheirCard Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If TheirCard = 1 Then
                TempCardRank = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerDiamondsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            End If
            If TempCardRank = 1 Then
                TempCardRank = 13
                Do
                    ' Unlike the other suits, a "P" slot that lands on CardRank exits without
                    ' setting Ans.
                    If DeclarerDiamondsStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank Then
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If CardRank = 1 Then
                TempCardRank = 13
                If CardRank2 = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                Do
                    If DeclarerDiamondsStatus(TempCardRank) = "P" Then
                        TempCardRank = TempCardRank - 1
                        If TempCardRank = CardRank2 Then
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    TempCardRank = TempCardRank - 1
                    If TempCardRank = CardRank2 Then
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                Loop
            End If

            If TempCardRank = 13 Then
                If DeclarerDiamondsStatus(0) <> "P" Then
                    ' Ans is decided from the count before slot 0 is added, so slot 0 alone cannot
                    ' push the answer to "Y".
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    GapCount = GapCount + 1
                End If
                GoTo Finish
            End If

            Do
                If DeclarerDiamondsStatus(TempCardRank) = "P" Then

                Else
                    GapCount = GapCount + 1
                End If
                TempCardRank = TempCardRank + 1
            Loop While TempCardRank < 13

            If DeclarerDiamondsStatus(0) <> "P" Then
                GapCount = GapCount + 1
            End If
        End If
        ' Reached after the diamond block, and also when Suit is none of the four letters, in
        ' which case the "D" count stays at its baseline.
        GoTo Finish

' In "U", a pair of adjacent ranks keeps Ans as set above and leaves GapCount at 0, which Finish
' then raises to 1.
GapCheck:
        'GAP
        If CardRank + 1 = CardRank2 Then
        Else
            ' The "U" walk starts at the winning, lower card itself and stops below the losing
            ' card. Example: MyCard 3, TheirCard 7 examines slots 3, 4, 5 and 6. With equal ranks
            ' the body still runs once, at that single slot.
            TempCardRank = CardRank
            TempCardRank2 = CardRank2

            ' Any Suit value other than "S", "H" or "C" uses the diamonds array.
            If Suit = "S" Then
                Do
                    If DeclarerSpadesStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank + 1
                Loop While TempCardRank < TempCardRank2

            ElseIf Suit = "H" Then
                Do
                    If DeclarerHeartsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank + 1
                Loop While TempCardRank < TempCardRank2

            ElseIf Suit = "C" Then
                Do
                    If DeclarerClubsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank + 1
                Loop While TempCardRank < TempCardRank2
            Else
                Do
                    If DeclarerDiamondsStatus(TempCardRank) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    TempCardRank = TempCardRank + 1
                Loop While TempCardRank < TempCardRank2
            End If
        End If

Finish:
        ' A count of 0 reaching this point is reported as 1, so Finish never returns a zero gap.
        If GapCount = 0 Then
            GapCount = 1
        End If

    End Sub


End Module
