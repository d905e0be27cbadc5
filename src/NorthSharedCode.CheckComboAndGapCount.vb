' Picks which of two suits in North's hand is weaker and which is stronger by comparing how far
' apart the two outer cards of each suit lie in the sorted hand values. NorthCheckCombo checks
' spades, hearts, clubs and diamonds in that order. The first named suit it meets fills group 3
' and the second fills group 4. For each group it reads one or two cards from
' DataVariables.SortedNorthHandValue and calls NorthGapCount, which leaves its result in the
' shared DataVariables.GapCount, so the caller must read that value right after each call.
' PlayHandDirection decides both which end of a suit's range is read and which gap formula
' applies. The two groups then go to a comparison block named for the pair and the direction,
' where the smaller gap wins, length breaks a tie, and TertiaryControlSuit may be set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.Office.Interop

Partial Module NorthSharedCode

    '---------------------------------------------------

    Public Sub NorthCheckCombo(ByRef Suit1 As String, ByRef Suit2 As String, ByRef Weaker As String, ByRef _
            Stronger As String)
        ' Weaker and Stronger receive suit letters, never card values, while Suit1 and Suit2 are
        ' only read. GroupSuit3 and GroupSuit4 record which suit letter sits in each group, so the
        ' comparison blocks can write the letters back without knowing which argument named which
        ' suit.
        Dim GroupSuit3, GroupSuit4 As String
        GroupSuit3 = ""
        GroupSuit4 = ""
        ' -1 marks a card that is not held, for a void or a singleton. A singleton's gap is
        ' measured by NorthGapCount; a void suit is returned as the weaker at once, or as group 4
        ' gets a gap one above group 3's.
        Dim NorthGroup3Card1, NorthGroup3Card2, NorthGroup3Gap As Integer
        ' Group 3 always holds the named suit that comes first in the order S, H, C, D, and group
        ' 4 holds the other. Card1 is the entry at the end of the suit's range that the direction
        ' points to, and Card2 is the entry next to it.
        Dim NorthGroup4Card1, NorthGroup4Card2, NorthGroup4Gap As Integer

        ' Spades are checked first, so they always take group 3 when named. If spades are not
        ' named, GroupSuit3 stays empty here and a later suit claims group 3.
        If Suit1 <> "S" And Suit2 <> "S" Then GoTo AfterFindNorthSpades

        ' A non-empty GroupSuit3 is what later sends hearts or clubs into group 4.
        GroupSuit3 = "S"
        ' A spade void makes spades the weaker suit at once, without looking at the other named
        ' suit, even if that suit is void too.
        If DataVariables.NorthTotalSpadeCount = 0 Then
            NorthGroup3Card1 = -1
            NorthGroup3Card2 = -1
            If Suit1 = "S" Then Weaker = Suit1 : Stronger = Suit2 Else Weaker = Suit2 : Stronger = Suit1
            Exit Sub
        Else
            ' A singleton reads the single entry at SpadeStartAt and passes -1 as the second card.
            ' NorthGapCount then gives FirstCard - 1 going up (a lone 5 gives 4) and FirstCard + 1
            ' going down (14 when that card is 1).
            If DataVariables.NorthTotalSpadeCount = 1 Then
                NorthGroup3Card1 = DataVariables.SortedNorthHandValue(SpadeStartAt)
                NorthGroup3Card2 = -1
                NorthGapCount("S", NorthGroup3Card1, NorthGroup3Card2)
                NorthGroup3Gap = DataVariables.GapCount
            Else
                ' With two or more spades, direction "D" reads the last two entries of the range
                ' (end and end - 1), and any other direction reads the first two (start and start
                ' + 1).
                If DataVariables.PlayHandDirection = "D" Then
                    NorthGroup3Card1 = DataVariables.SortedNorthHandValue(SpadeEndAt)
                    NorthGroup3Card2 = DataVariables.SortedNorthHandValue(SpadeEndAt - 1)
                    GroupSuit3 = "S"
                    NorthGapCount("S", NorthGroup3Card1, NorthGroup3Card2)
                    NorthGroup3Gap = DataVariables.GapCount
                Else
                    NorthGroup3Card1 = DataVariables.SortedNorthHandValue(SpadeStartAt)
                    NorthGroup3Card2 = DataVariables.SortedNorthHandValue(SpadeStartAt + 1)
                    NorthGapCount("S", NorthGroup3Card1, NorthGroup3Card2)
                    NorthGroup3Gap = DataVariables.GapCount
                End If
            End If
        End If


' The hearts step is reached directly when spades were not named, or by falling through after
' spades filled group 3.
AfterFindNorthSpades: If Suit1 <> "H" And Suit2 <> "H" Then GoTo AfterFindNorthHearts

        If DataVariables.NorthTotalHeartCount = 0 Then
            If Suit1 = "S" Or Suit2 = "S" Then
                NorthGroup4Card1 = -1
                NorthGroup4Card2 = -1
                ' Because this gap is one higher, the first test in the spades-hearts block always
                ' holds: a spade gap of 2 meets a heart gap of 3, so spades become Stronger and
                ' hearts Weaker. TertiaryControlSuit then depends only on spades' Card1 and spade
                ' length.
                NorthGroup4Gap = NorthGroup3Gap + 1
                GroupSuit4 = "H"
                ' Void hearts with spades named complete the pair here. Group 4 holds -1 cards,
                ' and its gap is set one above group 3's.
                If DataVariables.PlayHandDirection = "D" Then GoTo TwoGroupsSpadesHeartsDown
                GoTo TwoGroupsSpadesHeartsUp
            Else
                ' Without spades, a heart void is returned as weaker at once, in the same way as a
                ' spade void.
                GroupSuit3 = "H"
                NorthGroup3Card1 = -1
                NorthGroup3Card2 = -1
                If Suit1 = "H" Then Weaker = Suit1 : Stronger = Suit2 Else Weaker = Suit2 : Stronger = Suit1
                Exit Sub
            End If
        Else
            If DataVariables.NorthTotalHeartCount = 1 Then
                ' A singleton heart becomes group 4 when spades were named and goes straight to
                ' the comparison. Otherwise it takes group 3 and control falls through to the
                ' clubs step to find its partner.
                If Suit1 = "S" Or Suit2 = "S" Then
                    GroupSuit4 = "H"
                    NorthGroup4Card1 = DataVariables.SortedNorthHandValue(HeartStartAt)
                    NorthGroup4Card2 = -1
                    NorthGapCount("H", NorthGroup4Card1, NorthGroup4Card2)
                    NorthGroup4Gap = DataVariables.GapCount
                    If DataVariables.PlayHandDirection = "D" Then GoTo TwoGroupsSpadesHeartsDown
                    GoTo TwoGroupsSpadesHeartsUp
                Else
                    GroupSuit3 = "H"
                    NorthGroup3Card1 = DataVariables.SortedNorthHandValue(HeartStartAt)
                    NorthGroup3Card2 = -1
                    NorthGapCount("H", NorthGroup3Card1, NorthGroup3Card2)
                    NorthGroup3Gap = DataVariables.GapCount
                End If
            Else
                ' GroupSuit3 is non-empty here only when spades were named. In that case the jumps
                ' below place the heart pair in group 4 beside spades; otherwise hearts take group
                ' 3 and skip ahead to the clubs step.
                If DataVariables.PlayHandDirection = "D" Then
                    If Not GroupSuit3 = "" Then GoTo IgnoreHeart1
                    GroupSuit3 = "H"
                    NorthGroup3Card1 = DataVariables.SortedNorthHandValue(HeartEndAt)
                    NorthGroup3Card2 = DataVariables.SortedNorthHandValue(HeartEndAt - 1)
                    NorthGapCount("H", NorthGroup3Card1, NorthGroup3Card2)
                    NorthGroup3Gap = DataVariables.GapCount
                    GoTo AfterFindNorthHearts
IgnoreHeart1:
                    GroupSuit4 = "H"
                    NorthGroup4Card1 = DataVariables.SortedNorthHandValue(HeartEndAt)
                    NorthGroup4Card2 = DataVariables.SortedNorthHandValue(HeartEndAt - 1)
                    NorthGapCount("H", NorthGroup4Card1, NorthGroup4Card2)
                    NorthGroup4Gap = DataVariables.GapCount
                    GoTo TwoGroupsSpadesHeartsDown
                Else
                    If Not GroupSuit3 = "" Then GoTo IgnoreHeart0
                    GroupSuit3 = "H"
                    NorthGroup3Card1 = DataVariables.SortedNorthHandValue(HeartStartAt)
                    NorthGroup3Card2 = DataVariables.SortedNorthHandValue(HeartStartAt + 1)
                    NorthGapCount("H", NorthGroup3Card1, NorthGroup3Card2)
                    NorthGroup3Gap = DataVariables.GapCount
                    GoTo AfterFindNorthHearts
IgnoreHeart0:
                    GroupSuit4 = "H"
                    NorthGroup4Card1 = DataVariables.SortedNorthHandValue(HeartStartAt)
                    NorthGroup4Card2 = DataVariables.SortedNorthHandValue(HeartStartAt + 1)
                    NorthGapCount("H", NorthGroup4Card1, NorthGroup4Card2)
                    NorthGroup4Gap = DataVariables.GapCount
                    GoTo TwoGroupsSpadesHeartsUp
                End If
            End If
        End If

' At this point GroupSuit3 may hold "S", "H" or nothing. Each club branch below jumps to the
' comparison block that matches whichever suit already holds group 3.
AfterFindNorthHearts: If Suit1 <> "C" And Suit2 <> "C" Then GoTo AfterFindNorthClubs

        ' A club void goes into group 4 whenever spades or hearts were named, and gets the same
        ' one-above gap, which makes clubs come out weaker. Only when neither of those suits was
        ' named is clubs returned as weaker at once.
        If DataVariables.NorthTotalClubCount = 0 Then
            GroupSuit4 = "C"
            If Suit1 = "S" Or Suit2 = "S" Then
                NorthGroup4Card1 = -1
                NorthGroup4Card2 = -1
                NorthGroup4Gap = NorthGroup3Gap + 1
                If DataVariables.PlayHandDirection = "D" Then GoTo TwoGroupsSpadesClubsDown
                GoTo TwoGroupsSpadesClubsUp
            End If

            If Suit1 = "H" Or Suit2 = "H" Then
                NorthGroup4Card1 = -1
                NorthGroup4Card2 = -1
                NorthGroup4Gap = NorthGroup3Gap + 1
                If DataVariables.PlayHandDirection = "D" Then GoTo TwoGroupsHeartsClubsDown
                GoTo TwoGroupsHeartsClubsUp
            End If

            GroupSuit3 = "C"
            NorthGroup3Card1 = -1
            NorthGroup3Card2 = -1
            If Suit1 = "C" Then Weaker = Suit1 : Stronger = Suit2 Else Weaker = Suit2 : Stronger = Suit1
            Exit Sub

        Else
            ' A singleton club follows the same pattern as a void: it takes group 4 beside spades
            ' or hearts, or otherwise group 3, leaving diamonds to fill group 4.
            If DataVariables.NorthTotalClubCount = 1 Then
                GroupSuit4 = "C"
                If Suit1 = "S" Or Suit2 = "S" Then
                    NorthGroup4Card1 = DataVariables.SortedNorthHandValue(ClubStartAt)
                    NorthGroup4Card2 = -1
                    NorthGapCount("C", NorthGroup4Card1, NorthGroup4Card2)
                    NorthGroup4Gap = DataVariables.GapCount
                    If DataVariables.PlayHandDirection = "D" Then GoTo TwoGroupsSpadesClubsDown
                    GoTo TwoGroupsSpadesClubsUp
                End If

                If Suit1 = "H" Or Suit2 = "H" Then
                    NorthGroup4Card1 = DataVariables.SortedNorthHandValue(ClubStartAt)
                    NorthGroup4Card2 = -1
                    NorthGapCount("C", NorthGroup4Card1, NorthGroup4Card2)
                    NorthGroup4Gap = DataVariables.GapCount
                    If DataVariables.PlayHandDirection = "D" Then GoTo TwoGroupsHeartsClubsDown
                    GoTo TwoGroupsHeartsClubsUp
                End If

                ' No jump follows this step, so control falls into AfterFindNorthClubs, where
                ' diamonds take group 4.
                GroupSuit3 = "C"
                NorthGroup3Card1 = DataVariables.SortedNorthHandValue(ClubStartAt)
                NorthGroup3Card2 = -1
                NorthGapCount("C", NorthGroup3Card1, NorthGroup3Card2)
                NorthGroup3Gap = DataVariables.GapCount

            Else
                ' As with hearts, a non-empty GroupSuit3 sends the club pair into group 4. The
                ' jump that follows chooses the hearts-clubs or spades-clubs block from the letter
                ' in GroupSuit3.
                If DataVariables.PlayHandDirection = "D" Then
                    If Not GroupSuit3 = "" Then GoTo IgnoreClub1
                    GroupSuit3 = "C"
                    NorthGroup3Card1 = DataVariables.SortedNorthHandValue(ClubEndAt)
                    NorthGroup3Card2 = DataVariables.SortedNorthHandValue(ClubEndAt - 1)
                    NorthGapCount("C", NorthGroup3Card1, NorthGroup3Card2)
                    NorthGroup3Gap = DataVariables.GapCount
                    GoTo AfterFindNorthClubs
IgnoreClub1:
                    GroupSuit4 = "C"
                    NorthGroup4Card1 = DataVariables.SortedNorthHandValue(ClubEndAt)
                    NorthGroup4Card2 = DataVariables.SortedNorthHandValue(ClubEndAt - 1)
                    NorthGapCount("S", NorthGroup4Card1, NorthGroup4Card2)
                    NorthGroup4Gap = DataVariables.GapCount
                    ' GroupSuit3 is non-empty on this path, so it holds "S" or "H", and that
                    ' letter selects the matching Down block.
                    If GroupSuit3 = "H" Then GoTo TwoGroupsHeartsClubsDown
                    GoTo TwoGroupsSpadesClubsDown
                Else
                    If Not GroupSuit3 = "" Then GoTo IgnoreClub0
                    GroupSuit3 = "C"
                    NorthGroup3Card1 = DataVariables.SortedNorthHandValue(ClubStartAt)
                    NorthGroup3Card2 = DataVariables.SortedNorthHandValue(ClubStartAt + 1)
                    NorthGapCount("C", NorthGroup3Card1, NorthGroup3Card2)
                    NorthGroup3Gap = DataVariables.GapCount
                    GoTo AfterFindNorthClubs
IgnoreClub0:
                    GroupSuit4 = "C"
                    NorthGroup4Card1 = DataVariables.SortedNorthHandValue(ClubStartAt)
                    NorthGroup4Card2 = DataVariables.SortedNorthHandValue(ClubStartAt + 1)
                    NorthGapCount("C", NorthGroup4Card1, NorthGroup4Card2)
                    NorthGroup4Gap = DataVariables.GapCount
                    If GroupSuit3 = "H" Then GoTo TwoGroupsHeartsClubsUp
                    GoTo TwoGroupsSpadesClubsUp
                End If
            End If
        End If

' Diamonds are checked last, so they can only ever fill group 4.
AfterFindNorthClubs: GroupSuit4 = "D"

        ' A diamond void makes diamonds the weaker suit, whichever argument named them.
        If DataVariables.NorthTotalDiamondCount = 0 Then
            If Suit1 = "D" Then
                Weaker = Suit1 ' for North...it will have been setup that way
                Stronger = Suit2
            Else
                Weaker = Suit2
                Stronger = Suit1
            End If
            Exit Sub
        End If

        ' Unlike the other suits, diamonds test the direction first and the singleton case inside
        ' it. In both directions a singleton reads DiamondStartAt and passes -1 as its second
        ' card.
        If DataVariables.PlayHandDirection = "D" Then
            If DataVariables.NorthTotalDiamondCount = 1 Then
                NorthGroup4Card1 = DataVariables.SortedNorthHandValue(DiamondStartAt)
                NorthGroup4Card2 = -1
            Else
                NorthGroup4Card1 = DataVariables.SortedNorthHandValue(DiamondEndAt)
                NorthGroup4Card2 = DataVariables.SortedNorthHandValue(DiamondEndAt - 1)
            End If
            NorthGapCount("D", NorthGroup4Card1, NorthGroup4Card2)
            NorthGroup4Gap = DataVariables.GapCount
            ' Any GroupSuit3 other than "S" or "H" goes to the clubs-diamonds block.
            If GroupSuit3 = "S" Then GoTo TwoGroupsSpadesDiamondsDown
            If GroupSuit3 = "H" Then GoTo TwoGroupsHeartsDiamondsDown
            GoTo TwoGroupsClubsDiamondsDown
        Else
            If DataVariables.NorthTotalDiamondCount = 1 Then
                NorthGroup4Card1 = DataVariables.SortedNorthHandValue(DiamondStartAt)
                NorthGroup4Card2 = -1
            Else
                NorthGroup4Card1 = DataVariables.SortedNorthHandValue(DiamondStartAt)
                NorthGroup4Card2 = DataVariables.SortedNorthHandValue(DiamondStartAt + 1)
            End If
            NorthGapCount("D", NorthGroup4Card1, NorthGroup4Card2)
            NorthGroup4Gap = DataVariables.GapCount
            ' The Up path uses the same routing as the Down path, selecting the block from the
            ' letter in GroupSuit3.
            If GroupSuit3 = "S" Then GoTo TwoGroupsSpadesDiamondsUp
            If GroupSuit3 = "H" Then GoTo TwoGroupsHeartsDiamondsUp
            GoTo TwoGroupsClubsDiamondsUp
        End If

' Every comparison block follows the same rule: the smaller gap is the stronger suit. For example,
' a spade gap of 1 against a heart gap of 3 makes spades Stronger. Equal gaps go to the longer
' suit, and on equal length the group 3 suit wins because the test is >=. Nothing here clears
' TertiaryControlSuit, so a value from an earlier call stays when no test passes.
TwoGroupsSpadesHeartsUp: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' Storing Suit not cards
            Stronger = GroupSuit3
            ' Going up, Card1 is the entry at the start of the range. The stronger suit becomes
            ' TertiaryControlSuit only when that entry equals 3 and the suit holds at least three
            ' cards.
            If NorthGroup3Card1 = 3 And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 3 And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        ' When the gaps tie, length picks the stronger suit. TertiaryControlSuit then depends on
        ' that suit's Queen flag being "Y", not on a card value.
        If DataVariables.NorthTotalSpadeCount >= DataVariables.NorthTotalHeartCount Then
            Weaker = "H"
            Stronger = "S"
            If DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        Weaker = "S"
        Stronger = "H"
        If DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        Exit Sub

' The Down blocks apply the same rules, but Card1 came from the end of the range, so the test is
' Card1 = 12. On a tie they check the Three flag instead of the Queen flag.
TwoGroupsSpadesHeartsDown: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' Storing Suit not cards
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 12 And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 12 And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        If DataVariables.NorthTotalSpadeCount >= DataVariables.NorthTotalHeartCount Then
            Weaker = "H"
            Stronger = "S"
            If DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        Weaker = "S"
        Stronger = "H"
        If DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        Exit Sub

' Spades against clubs going up. This block is reached from a club void or singleton with spades
' named, or from a club pair placed in group 4.
TwoGroupsSpadesClubsUp: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not cards
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 3 And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 3 And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        If DataVariables.NorthTotalSpadeCount >= DataVariables.NorthTotalClubCount Then
            Weaker = "C"
            Stronger = "S"
            If DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        Weaker = "S"
        Stronger = "C"
        If DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        Exit Sub

' Spades against clubs going down. A club void here always fails the first test's reverse, because
' its gap was set one above the spade gap.
TwoGroupsSpadesClubsDown: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not cards
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 12 And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 12 And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        If DataVariables.NorthTotalSpadeCount >= DataVariables.NorthTotalClubCount Then
            Weaker = "C"
            Stronger = "S"
            If DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        Weaker = "S"
        Stronger = "C"
        If DataVariables.NorthClubsThree = "Y" And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        Exit Sub

' Spades against diamonds going up. It is reached only from the diamond step when GroupSuit3 is
' "S".
TwoGroupsSpadesDiamondsUp: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' Storing Suit not cards
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 3 And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 3 And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
            Exit Sub
        End If

        If DataVariables.NorthTotalSpadeCount >= DataVariables.NorthTotalDiamondCount Then
            Weaker = "D"
            Stronger = "S"
            If DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        Weaker = "S"
        Stronger = "D"
        If DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        Exit Sub

' Spades against diamonds going down. A spade singleton in group 3 carries the gap FirstCard + 1
' from the down formula.
TwoGroupsSpadesDiamondsDown: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' Storing Suit not cards
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 12 And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 12 And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
            Exit Sub
        End If

        If DataVariables.NorthTotalSpadeCount >= DataVariables.NorthTotalDiamondCount Then
            Weaker = "D"
            Stronger = "S"
            If DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
            Exit Sub
        End If

        Weaker = "S"
        Stronger = "D"
        If DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        Exit Sub

' Hearts against clubs going up. Hearts hold group 3 because they were checked before clubs.
TwoGroupsHeartsClubsUp: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not card
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 3 And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 3 And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        If DataVariables.NorthTotalHeartCount >= DataVariables.NorthTotalClubCount Then
            Weaker = "C"
            Stronger = "H"
            If DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        Weaker = "H"
        Stronger = "C"
        If DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        Exit Sub

' Hearts against clubs going down. The Card1 = 12 test uses the entry read from the end of the
' range.
TwoGroupsHeartsClubsDown: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not card
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 12 And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 12 And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        If DataVariables.NorthTotalHeartCount >= DataVariables.NorthTotalClubCount Then
            Weaker = "C"
            Stronger = "H"
            If DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        Weaker = "H"
        Stronger = "C"
        If DataVariables.NorthClubsThree = "Y" And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        Exit Sub

' Hearts against diamonds going up. A heart singleton in group 3 arrives with the gap FirstCard -
' 1.
TwoGroupsHeartsDiamondsUp: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not card
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 3 And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 3 And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
            Exit Sub
        End If

        If DataVariables.NorthTotalHeartCount >= DataVariables.NorthTotalDiamondCount Then
            Weaker = "D"
            Stronger = "H"
            If DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        Weaker = "H"
        Stronger = "D"
        If DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        Exit Sub

' Hearts against diamonds going down. This uses the same tie-break on length and the Three flag as
' the other Down blocks.
TwoGroupsHeartsDiamondsDown: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not card
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 12 And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 12 And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
            Exit Sub
        End If

        If DataVariables.NorthTotalHeartCount >= DataVariables.NorthTotalDiamondCount Then
            Weaker = "D"
            Stronger = "H"
            If DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
            Exit Sub
        End If

        Weaker = "H"
        Stronger = "D"
        If DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        Exit Sub

' Clubs against diamonds going up. Clubs hold group 3 here only because neither spades nor hearts
' were named.
TwoGroupsClubsDiamondsUp: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not card
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 3 And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 3 And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
            Exit Sub
        End If

        If DataVariables.NorthTotalClubCount >= DataVariables.NorthTotalDiamondCount Then
            Weaker = "D"
            Stronger = "C"
            If DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        Weaker = "C"
        Stronger = "D"
        If DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        Exit Sub

' Clubs against diamonds going down. This is the last block, so its final branch ends the sub by
' reaching End Sub rather than Exit Sub.
TwoGroupsClubsDiamondsDown: If NorthGroup3Gap < NorthGroup4Gap Then
            Weaker = GroupSuit4 ' storing suit not card
            Stronger = GroupSuit3
            If NorthGroup3Card1 = 12 And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        If NorthGroup3Gap > NorthGroup4Gap Then
            Stronger = GroupSuit4
            Weaker = GroupSuit3
            If NorthGroup4Card1 = 12 And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
            Exit Sub
        End If

        If DataVariables.NorthTotalClubCount >= DataVariables.NorthTotalDiamondCount Then
            Weaker = "D"
            Stronger = "C"
            If DataVariables.NorthClubsThree = "Y" And DataVariables.NorthTotalClubCount >= 3 Then TertiaryControlSuit = "C"
            Exit Sub
        End If

        Weaker = "C"
        Stronger = "D"
        If DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
    End Sub

    ''' <summary>
    ''' Writes the distance between two card values into DataVariables.GapCount and returns nothing,
    ''' with SecondCard = -1 marking a singleton. Suit is not read, so only the cards and the
    ''' direction decide the result. Callers must copy GapCount before the next call overwrites it.
    ''' </summary>
    Public Sub NorthGapCount(ByRef Suit As String, ByRef FirstCard As Integer, ByRef SecondCard As Integer)
        DataVariables.GapCount = 0
        If DataVariables.PlayHandDirection = "U" Then
            Dim x, y As Integer
            x = FirstCard
            y = SecondCard
            ' Going up, a singleton gives FirstCard - 1: a lone 2 gives 1.
            If SecondCard = -1 Then
                If DataVariables.PlayHandDirection = "U" Then
                    DataVariables.GapCount = FirstCard - 1
                    Exit Sub
                End If
            End If
            ' Going up, a pair gives SecondCard - FirstCard: 4 and 7 give 3.
            DataVariables.GapCount = y - x
            Exit Sub
        End If

        ' Any direction other than "U" takes the down formula. A FirstCard of 1 counts from 13, so
        ' 1 with 12 gives 1 and 1 with 10 gives 3. A singleton with FirstCard 1 gives 14.
        If FirstCard = 1 Then
            DataVariables.GapCount = 13 - SecondCard
        Else
            ' For example, 11 and 9 give 2, and a lone 11 gives 12 because SecondCard is -1.
            DataVariables.GapCount = FirstCard - SecondCard
        End If
    End Sub

End Module
