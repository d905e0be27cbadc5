' Compares one of my cards with the opponent's card in a single suit to decide which card is
' better, and counts the cards around them that are not marked "P" in the module's per-suit status
' arrays. The results leave through the shared GapCount and TheirCardBetter fields and the ByRef
' Ans argument. The winning bidder's hand is passed to CheckDeclarerGapCount instead.
' PlayHandDirection sets the ranking: under "U" the lower number wins, and under "D" the higher
' number wins except that 1 beats every other card. The "D" path walks the suit's status array
' from the worse card upward, or down from 13 when a 1 is involved, while "U" counts the indices
' from the lower card up to the higher one. Paths that reach the end raise a GapCount of zero to
' 1.
Partial Module SharedCode
#Region "CheckGapCount"
    ''' <summary>
    ''' GapCount and TheirCardBetter are shared fields written here rather than returned values. Ans
    ''' is never cleared on entry, so on paths that do not assign it the caller's value comes back
    ''' unchanged; "D" with MyCard 5 and TheirCard 9 is one such path. Hand, Suit, MyCard and
    ''' TheirCard are only read.
    ''' </summary>
    Public Sub CheckGapCount(ByRef Hand As String, ByRef Suit As String, ByRef MyCard As Integer, ByRef TheirCard As Integer, ByRef Ans As String)
        'this sub procedure checks the gap count between my card and their card
        'always gap count should be in the opponents hand.
        Dim LowCard As Integer, HighCard As Integer
        Dim ThisGap As Integer

        ' A TheirCard of -1 ends the call at once with Ans "Y" and GapCount 1, and TheirCardBetter
        ' is left as it was.
        If TheirCard = -1 Then
            Ans = "Y"
            GapCount = 1
            Exit Sub
        End If
        ' The winning bidder's hand is handled entirely by CheckDeclarerGapCount, so none of the
        ' defaults below are applied to it.
        If Hand = WinningBidder Then
            'Call to check gap count is made
            'when I need their card
            Call CheckDeclarerGapCount(Hand, Suit, MyCard, TheirCard, Ans)
            Exit Sub
        Else
            ' Each non-declarer call starts by assuming their card is better and that no gap has
            ' been counted; the branches below overwrite these values.
            TheirCardBetter = "Y"
            GapCount = 0
            ' Under "D", 1 outranks 13. These checks settle the case where my 1 meets their 13,
            ' and the case where their 1 meets my 13. When their 1 meets any other card of mine,
            ' they set a starting count of 2.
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
                        Ans = ""
                        TheirCardBetter = "Y"
                        ' A GapCount of 2 is the base that the downward walk from 13 adds to, so
                        ' the later "GapCount > 1" test on that path always holds and Ans stays
                        ' "".
                        GapCount = 2
                    End If
                End If
            End If
            ' Under "U", my 1 against their 2 is settled at once, with a gap of 1 and my card
            ' better.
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

            ' After this block, in "D" LowCard always holds the better card and HighCard the
            ' other, whatever their numbers. In "U" LowCard always holds the lower number and
            ' HighCard the higher.
            If MyCard < TheirCard Then
                ' Here MyCard is the smaller number, and under "D" a smaller number only wins when
                ' it is 1.
                If PlayHandDirection = "D" Then
                    If MyCard = 1 Then
                        TheirCardBetter = ""
                        Ans = "Y"
                        If TheirCard <> 13 Then
                            ' The case of TheirCard 13 already left the routine above, so for my 1
                            ' this always sets the base count to 2.
                            GapCount = 2
                        End If
                        LowCard = MyCard
                        HighCard = TheirCard
                    Else
                        TheirCardBetter = "Y"
                        LowCard = TheirCard
                        HighCard = MyCard
                    End If
                ElseIf PlayHandDirection = "U" Then
                    ' Under "U" the smaller number wins, so my card is the better one.
                    TheirCardBetter = ""
                    LowCard = MyCard
                    HighCard = TheirCard
                End If
            Else
                ' Equal cards also land in this branch.
                If PlayHandDirection = "D" Then
                    ' Their 1 wins under "D". The jump skips the "U" block, which would not match
                    ' anyway.
                    If TheirCard = 1 Then
                        TheirCardBetter = "Y"
                        LowCard = TheirCard
                        HighCard = MyCard
                        GoTo nxtvariable
                    Else
                        ' Under "D" my higher number wins here, so Ans is set to "Y" and my card
                        ' goes into LowCard.
                        TheirCardBetter = ""
                        Ans = "Y"
                        LowCard = MyCard
                        HighCard = TheirCard
                    End If
                End If

                If PlayHandDirection = "U" Then
                    ' Under "U" their smaller or equal number counts as the better card.
                    TheirCardBetter = "Y"
                    LowCard = TheirCard
                    HighCard = MyCard
                Else
                End If
            End If
nxtvariable:
            ' Everything from here to lastcheck is the "D" walk; "U" only needs the count of
            ' indices between the two cards.
            If PlayHandDirection = "U" Then GoTo lastcheck

            ' The walk starts just past the worse card. For example, "D" with MyCard 9 and
            ' TheirCard 6 gives LowCard 9, HighCard 6 and ThisGap 7.
            ThisGap = HighCard + 1
            If Suit <> "S" Then
            Else
                ' A HighCard of 12 means the better card is 13, so only slot 0 is left to check.
                ' Whether it adds 1 or not, the floor at the end makes GapCount 1.
                If ThisGap = 13 AndAlso MyCard <> 1 AndAlso TheirCard <> 1 Then
                    If PlaySpadesStatus(0) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    GoTo lastcheck1
                End If
' Jumps back to this label run the 1 tests and the ThisGap-is-1 test again. Their answers cannot
' change during the walk, because ThisGap only rises, so in effect only the final Else branch
' repeats.
ForwardSpades:
                If MyCard = 1 Then
                    ThisGap = 13
                    If TheirCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then Ans = "Y"
                        Exit Sub
                    Else
                        ' Walks down from 13 and stops before reaching TheirCard, adding each
                        ' unmarked index to the base of 2. For example, MyCard 1 and TheirCard 10
                        ' checks 13, 12 and 11, so GapCount ends between 2 and 5; the test then
                        ' passes and Ans stays "Y".
                        Do
                            If PlaySpadesStatus(ThisGap) <> "P" Then
                                GapCount = GapCount + 1
                            End If
                            ThisGap = ThisGap - 1
                            If ThisGap = TheirCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        Loop
                    End If
                ElseIf TheirCard = 1 Then
                    ThisGap = 13
                    If MyCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    Else
                        ' Same downward walk for their 1, stopping before MyCard. With MyCard 10
                        ' it checks 13, 12 and 11 on top of the base of 2, and Ans stays "".
                        Do
                            If PlaySpadesStatus(ThisGap) <> "P" Then
                                GapCount = GapCount + 1
                            End If
                            ThisGap = ThisGap - 1
                            If ThisGap = MyCard Then
                                If GapCount > 1 Then Ans = ""
                                Exit Sub
                            End If
                        Loop
                    End If
                End If
                ' Walks down from 13 toward LowCard. An index marked "P" is stepped past before
                ' counting resumes, and either step can land on LowCard and end the call.
                If ThisGap = 1 Then
                    ThisGap = 13
                    Do
                        If PlaySpadesStatus(ThisGap) = "P" Then
                            ThisGap = ThisGap - 1
                            If ThisGap = LowCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        End If
                        GapCount = GapCount + 1
                        ThisGap = ThisGap - 1
                        If ThisGap = LowCard Then
                            If GapCount > 1 Then Ans = "Y"
                            Exit Sub
                        End If
                    Loop
                ElseIf LowCard = 1 Then
                    ThisGap = 13
                    If HighCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then Ans = "Y"
                        Exit Sub
                    Else
                        Do
                            If PlaySpadesStatus(ThisGap) = "P" Then
                                ThisGap = ThisGap - 1
                                If ThisGap = HighCard Then
                                    Exit Sub
                                End If
                            End If
                            GapCount = GapCount + 1
                            ThisGap = ThisGap - 1
                            If ThisGap = HighCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        Loop
                    End If
                Else
                    ' Forward walk: counts every unmarked index from ThisGap up to 12, whatever
                    ' LowCard is, then checks slot 0. With HighCard 6 that covers indices 7 to 12
                    ' plus slot 0, so GapCount can reach 7.
                    If PlaySpadesStatus(ThisGap) = "P" Then
                    Else
                        GapCount = GapCount + 1
                    End If
                    ThisGap = ThisGap + 1
                    If ThisGap < 13 Then GoTo ForwardSpades
                    If PlaySpadesStatus(0) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                End If
                GoTo lastcheck1
            End If

            ' Hearts repeat the spade logic on PlayHeartsStatus, but test ThisGap 13 after the 1
            ' branches. Those branches leave the routine on every route, so the outcome is the
            ' same as for spades.
            If Suit <> "H" Then
            Else
                If MyCard = 1 Then
                    ThisGap = 13
                    If TheirCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then Ans = "Y"
                        Exit Sub
                    Else
                        Do
                            If PlayHeartsStatus(ThisGap) <> "P" Then
                                GapCount = GapCount + 1
                            End If
                            ThisGap = ThisGap - 1
                            If ThisGap = TheirCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        Loop
                    End If
                ElseIf TheirCard = 1 Then
                    ThisGap = 13
                    If MyCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    Else
                        Do
                            If PlayHeartsStatus(ThisGap) <> "P" Then
                                GapCount = GapCount + 1
                            End If
                            ThisGap = ThisGap - 1
                            If ThisGap = MyCard Then
                                If GapCount > 1 Then Ans = ""
                                Exit Sub
                            End If
                        Loop
                    End If
                End If
                If ThisGap = 1 Then
                    ThisGap = 13
                    Do
                        If PlayHeartsStatus(ThisGap) = "P" Then
                            ThisGap = ThisGap - 1
                            If ThisGap = LowCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        End If
                        GapCount = GapCount + 1
                        ThisGap = ThisGap - 1
                        If ThisGap = LowCard Then
                            If GapCount > 1 Then Ans = "Y"
                            Exit Sub
                        End If
                    Loop
                ElseIf LowCard = 1 Then
                    ThisGap = 13
                    If HighCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then Ans = "Y"
                        Exit Sub
                    Else
                        Do
                            If PlayHeartsStatus(ThisGap) = "P" Then
                                ThisGap = ThisGap - 1
                                If ThisGap = HighCard Then
                                    Exit Sub
                                End If
                            End If
                            GapCount = GapCount + 1
                            ThisGap = ThisGap - 1
                            If ThisGap = HighCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        Loop
                    End If
                ElseIf ThisGap = 13 Then
                    If PlayHeartsStatus(0) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    GoTo lastcheck1
                Else
ForwardHearts:
                    If PlayHeartsStatus(ThisGap) = "P" Then
                    Else
                        GapCount = GapCount + 1
                    End If
                    ThisGap = ThisGap + 1
                    If ThisGap < 13 Then GoTo ForwardHearts
                    If PlayHeartsStatus(0) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    GoTo lastcheck1
                End If
            End If

            ' Clubs follow the hearts pattern on PlayClubsStatus.
            If Suit <> "C" Then
            Else
                If MyCard = 1 Then
                    ThisGap = 13
                    If TheirCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then Ans = "Y"
                        Exit Sub
                    Else
                        Do
                            If PlayClubsStatus(ThisGap) <> "P" Then
                                GapCount = GapCount + 1
                            End If
                            ThisGap = ThisGap - 1
                            If ThisGap = TheirCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        Loop
                    End If
                ElseIf TheirCard = 1 Then
                    ThisGap = 13
                    If MyCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    Else
                        Do
                            If PlayClubsStatus(ThisGap) <> "P" Then
                                GapCount = GapCount + 1
                            End If
                            ThisGap = ThisGap - 1
                            If ThisGap = MyCard Then
                                If GapCount > 1 Then Ans = ""
                                Exit Sub
                            End If
                        Loop
                    End If
                End If
                If ThisGap = 1 Then
                    ThisGap = 13
                    Do
                        If PlayClubsStatus(ThisGap) = "P" Then
                            ThisGap = ThisGap - 1
                            If ThisGap = LowCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        End If
                        GapCount = GapCount + 1
                        ThisGap = ThisGap - 1
                        If ThisGap = LowCard Then
                            If GapCount > 1 Then Ans = "Y"
                            Exit Sub
                        End If
                    Loop
                ElseIf LowCard = 1 Then
                    ThisGap = 13
                    If HighCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then Ans = "Y"
                        Exit Sub
                    Else
                        Do
                            If PlayClubsStatus(ThisGap) = "P" Then
                                ThisGap = ThisGap - 1
                                If ThisGap = HighCard Then
                                    Exit Sub
                                End If
                            End If
                            GapCount = GapCount + 1
                            ThisGap = ThisGap - 1
                            If ThisGap = HighCard Then
                                If GapCount > 1 Then Ans = "Y"
                                Exit Sub
                            End If
                        Loop
                    End If
                ElseIf ThisGap = 13 Then
                    If PlayClubsStatus(0) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    GoTo lastcheck1
                Else
ForwardClubs:
                    If PlayClubsStatus(ThisGap) = "P" Then
                    Else
                        GapCount = GapCount + 1
                    End If
                    ThisGap = ThisGap + 1
                    If ThisGap < 13 Then GoTo ForwardClubs
                    If PlayClubsStatus(0) <> "P" Then
                        GapCount = GapCount + 1
                    End If
                    GoTo lastcheck1
                End If
            End If

            ' Under "D", any suit other than "S", "H", "C" or "D" skips the walk, so GapCount
            ' stays 0 and is raised to 1 at the end.
            If Suit <> "D" Then
                GoTo lastcheck1
            End If
            If MyCard = 1 Then
                ThisGap = 13
                If TheirCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then Ans = "Y"
                    Exit Sub
                Else
                    Do
                        If PlayDiamondsStatus(ThisGap) <> "P" Then
                            GapCount = GapCount + 1
                        End If
                        ThisGap = ThisGap - 1
                        If ThisGap = TheirCard Then
                            If GapCount > 1 Then Ans = "Y"
                            Exit Sub
                        End If
                    Loop
                End If
            ElseIf TheirCard = 1 Then
                ThisGap = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                Else
                    Do
                        If PlayDiamondsStatus(ThisGap) <> "P" Then
                            GapCount = GapCount + 1
                        End If
                        ThisGap = ThisGap - 1
                        If ThisGap = MyCard Then
                            If GapCount > 1 Then Ans = ""
                            Exit Sub
                        End If
                    Loop
                End If
            End If
            If ThisGap = 1 Then
                ThisGap = 13
                Do
                    If PlayDiamondsStatus(ThisGap) = "P" Then
                        ThisGap = ThisGap - 1
                        If ThisGap = LowCard Then
                            ' Unlike the matching exits for the other suits, this exit leaves Ans
                            ' as it was.
                            Exit Sub
                        End If
                    End If
                    GapCount = GapCount + 1
                    ThisGap = ThisGap - 1
                    If ThisGap = LowCard Then
                        If GapCount > 1 Then Ans = "Y"
                        Exit Sub
                    End If
                Loop
            ElseIf LowCard = 1 Then
                ThisGap = 13
                If HighCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then Ans = "Y"
                    Exit Sub
                Else
                    Do
                        If PlayDiamondsStatus(ThisGap) = "P" Then
                            ThisGap = ThisGap - 1
                            If ThisGap = HighCard Then
                                Exit Sub
                            End If
                        End If
                        GapCount = GapCount + 1
                        ThisGap = ThisGap - 1
                        If ThisGap = HighCard Then
                            If GapCount > 1 Then Ans = "Y"
                            Exit Sub
                        End If
                    Loop
                End If
            ElseIf ThisGap = 13 Then
                If PlayDiamondsStatus(0) <> "P" Then
                    ' Ans is tested before the increment here, and on this path the count starts
                    ' at 0, so Ans is not changed.
                    If GapCount > 1 Then Ans = "Y"
                    GapCount = GapCount + 1
                    GoTo lastcheck1
                Else
                    GoTo lastcheck1
                End If
            Else
ForwardDiamonds:
                If PlayDiamondsStatus(ThisGap) = "P" Then
                Else
                    GapCount = GapCount + 1
                End If
                ThisGap = ThisGap + 1
                If ThisGap < 13 Then GoTo ForwardDiamonds
                If PlayDiamondsStatus(0) <> "P" Then
                    GapCount = GapCount + 1
                End If
                GoTo lastcheck1
            End If
        End If
' Only the "U" path arrives here, since every "D" branch above either leaves the routine or jumps
' to lastcheck1. Adjacent numbers such as MyCard 5 and TheirCard 6 clear Ans and leave GapCount at
' 0, which the floor turns into 1.
lastcheck:
        If LowCard + 1 = HighCard Then
            Ans = ""
            GoTo lastcheck1
        End If

        Dim LCard As Integer, HCard As Integer
        ' LCard is the index that advances through the loop, and HCard is the fixed stopping
        ' bound.
        LCard = LowCard : HCard = HighCard
        If Suit <> "S" Then
        Else
' The loop starts at LowCard itself and stops before HighCard, and it checks at least one index
' even when LowCard is above HighCard. For example, "U" with MyCard 3 and TheirCard 7 checks
' indices 3, 4, 5 and 6. MyCard 7 and TheirCard 3 checks the same indices.
lastspades:
            If PlaySpadesStatus(LCard) = "P" Then
                GoTo spadesnextone
            End If
            GapCount = GapCount + 1
spadesnextone:
            LCard = LCard + 1
            If LCard < HCard Then GoTo lastspades
            GoTo lastcheck1
        End If
        ' Hearts and clubs use the same in-between count over their own arrays.
        If Suit <> "H" Then
        Else
lasthearts:
            If PlayHeartsStatus(LCard) = "P" Then
                GoTo heartsnextone
            End If
            GapCount = GapCount + 1
heartsnextone:
            LCard = LCard + 1
            If LCard < HCard Then GoTo lasthearts
            GoTo lastcheck1
        End If
        If Suit <> "C" Then
        Else
lastclubs:
            If PlayClubsStatus(LCard) = "P" Then
                GoTo clubsnextone
            End If
            GapCount = GapCount + 1
clubsnextone:
            LCard = LCard + 1
            If LCard < HCard Then GoTo lastclubs
            GoTo lastcheck1
        End If
' Any suit other than "S", "H" or "C" reaches this loop, so an unrecognised suit letter is counted
' against PlayDiamondsStatus.
lastdiamonds:
        If PlayDiamondsStatus(LCard) = "P" Then
            GoTo diamondsnextone
        End If
        GapCount = GapCount + 1
diamondsnextone:
        LCard = LCard + 1
        If LCard < HCard Then GoTo lastdiamonds
lastcheck1:
        ' A count of zero is reported as 1, so no call that reaches this point returns GapCount 0.
        ' Early exits keep whatever count they set.
        If GapCount = 0 Then GapCount = 1
    End Sub
#End Region
End Module
