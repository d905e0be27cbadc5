Partial Module SharedCodewithJokers
    ''' <summary>
    ''' Counts the gaps between the declarer's card MyCard and the opponent's card TheirCard in one
    ''' suit. Results go out through Ans ("Y" or "") and the module-level GapCount and
    ''' TheirCardBetter. Ans is the only parameter this routine assigns, and some paths never set
    ''' it: with "D", MyCard 4 and TheirCard 9 it comes back as the caller passed it. Card positions
    ''' run from 0 to 13. Only the PlayHandDirection values "D" and "U" pick a walk.
    ''' </summary>
    Public Sub CheckDeclarerGapWithJokers(ByRef Hand As String, ByRef Suit As String, ByRef MyCard As Integer, ByRef TheirCard As Integer, ByRef Ans As String)
        Dim StopCard As Integer
        Dim TempMyCard As Integer
        Dim TempTheirCard As Integer
        Dim counter As Integer

        ' A TheirCard of -1 returns before GapCount and TheirCardBetter are reset. TheirCardBetter
        ' keeps its value from the previous call.
        If TheirCard = -1 Then
            'The only spot is Aces...but check for gap where Ace is hugh card (Trump)
            Ans = "Y"
            GapCount = 1
            Exit Sub
        End If
        ' GapCount and TheirCardBetter live outside this routine, so they are reset on every call.
        TheirCardBetter = "Y"
        GapCount = 0

        If MyCard = 0 Then
            If TheirCard = 0 Then
                GapCount = 1
                ' Only the winning bidder's own big-joker flag is read. "Y" marks a gap and clears
                ' TheirCardBetter. "" marks none and sets TheirCardBetter to "Y". A bidder other
                ' than E, W or N, or any other flag value, matches nothing and falls through with
                ' GapCount already 1.
                If WinningBidder = "E" And EastBigJoker = "Y" Then
                    'We have a gap, so we will enter the AH card
                    'Enter a holding entry and compare card that is currently in the hand diagram
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo LastHeartCheck
                ElseIf WinningBidder = "W" And WestBigJoker = "Y" Then
                    'We have a gap, so we will enter the AH card
                    'Enter a holding entry and compare card that is currently in the hand diagram
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo LastHeartCheck
                ElseIf WinningBidder = "N" And NorthBigJoker = "Y" Then
                    'We have a gap, so we will enter the AH card
                    'Enter a holding entry and compare card that is currently in the hand diagram
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo LastHeartCheck
                ElseIf WinningBidder = "E" And EastBigJoker = "" Then
                    'we don't have an Ace gap, but we may have a trump gap for big joker
                    Ans = ""
                    TheirCardBetter = "Y"
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo LastHeartCheck
                ElseIf WinningBidder = "W" And WestBigJoker = "" Then
                    'we don't have an Ace gap, but we may have a trump gap for big joker
                    Ans = ""
                    TheirCardBetter = "Y"
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo LastHeartCheck
                ElseIf WinningBidder = "N" And NorthBigJoker = "" Then
                    'we don't have an Ace gap, but we may have a trump gap for big joker
                    Ans = ""
                    TheirCardBetter = "Y"
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo LastHeartCheck
                End If
            End If
        ElseIf MyCard = 1 Then
            ' A 1 against an empty 0 is one gap with no Ans flag.
            If TheirCard = 0 Then
                GapCount = 1
                'We have A Low Card so Lets make sure thier card is empty so we 
                'can add thier low card also
                Ans = ""
                TheirCardBetter = "Y"
                GoTo LastHeartCheck
            Else
                TheirCardBetter = ""
            End If
        End If

        ' A 0 against a 1 is one gap, flagged.
        If TheirCard = 1 Then
            If MyCard = 0 Then
                GapCount = 1
                Ans = "Y"
                TheirCardBetter = ""
                'We have our low card entered means we have a gap break
                'So Check for high cards for gap
                GapCount = 1
                'We need to make sure we get the high card if we have it
                GoTo LastHeartCheck
            End If
        End If

        ' In "D" every MyCard of 1 returns here. It is one gap against a 13 and two against
        ' anything else. Later code in "D" never sees MyCard 1.
        If PlayHandDirection = "D" Then
            If MyCard = 1 Then
                If TheirCard = 13 Then
                    'We have our low card entered means we have a gap break
                    Ans = "Y"
                    TheirCardBetter = ""
                    GapCount = 1
                    Exit Sub
                ElseIf TheirCard <> 13 Then
                    TheirCardBetter = ""
                    'We have our low card entered means we have a gap break
                    Ans = "Y"
                    GapCount = 2
                    Exit Sub
                End If
            End If
        End If
        ' A 13 against a 1 has their card better. Outside "U" it is one gap; under "U" it is
        ' counted by the upward walk.
        If MyCard = 13 Then
            If TheirCard = 1 Then
                'We have our low card entered means we have a gap break
                Ans = ""
                TheirCardBetter = "Y"
                If PlayHandDirection <> "U" Then
                    GapCount = 1
                    GoTo LastHeartCheck
                End If
            End If
        End If
        If MyCard = 0 And TheirCard <> 0 Then
            TheirCardBetter = ""
        End If
        ' In "U" a 1 against a 2 is adjacent, so one gap. A 1 against any other card goes to the
        ' upward walk with the temps unswapped.
        If PlayHandDirection = "U" Then
            If MyCard = 1 Then
                If TheirCard = 2 Then
                    GapCount = 1
                    Ans = "Y"
                    TheirCardBetter = ""
                    GoTo LastHeartCheck
                Else
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempMyCard = MyCard
                    TempTheirCard = TheirCard
                    GoTo SafetyCheck
                End If
            End If
        End If
        ' A 2 against a 1 is one gap, and Ans is cleared.
        If MyCard = 2 Then
            If TheirCard = 1 Then
                GapCount = 1
                Ans = ""
                GoTo LastHeartCheck
            End If
        End If
        ' In "D" the higher card becomes TempMyCard and the lower TempTheirCard, so the upward
        ' walk from TempTheirCard+1 reaches TempMyCard. MyCard 4 and TheirCard 9 give TempMyCard 9
        ' and TempTheirCard 4, and the walk visits 5 to 9.
        If MyCard < TheirCard Then
            If PlayHandDirection = "D" Then
                'We have our low card entered means we have a gap break
                TheirCardBetter = "Y"
                TempMyCard = TheirCard
                TempTheirCard = MyCard
                GoTo SafetyCheck
            ElseIf PlayHandDirection = "U" Then
                TheirCardBetter = ""
                TempMyCard = MyCard
                TempTheirCard = TheirCard
                Ans = "Y"
            End If
        Else
            ' "D" with MyCard at or above TheirCard keeps the temps in order and falls into the
            ' checks below.
            If PlayHandDirection = "D" Then
                TheirCardBetter = ""
                TempMyCard = MyCard
                TempTheirCard = TheirCard
                Ans = "Y"
            End If
            ' "U" with MyCard at or above TheirCard goes straight to the upward walk. It walks
            ' from TheirCard toward MyCard.
            If PlayHandDirection = "U" Then
                'We have our low card entered means we have a gap break
                TheirCardBetter = "Y"
                TempMyCard = TheirCard
                TempTheirCard = MyCard
                GoTo SafetyCheck
            End If
        End If

        'Check for the A handling first
        If MyCard = 1 And TheirCard <> 0 Then
            'We Have A Gap so we are done
        ElseIf MyCard > TheirCard And MyCard <> 0 And TheirCard <> 0 Then
            If PlayHandDirection = "U" Then
                TheirCardBetter = "Y"
                TempMyCard = TheirCard
                TempTheirCard = MyCard
            ElseIf PlayHandDirection = "D" Then
                TheirCardBetter = ""
                TempMyCard = MyCard
                TempTheirCard = TheirCard
                Ans = "Y"
                If TheirCard = 1 Then
                    TheirCardBetter = "Y"
                    Ans = ""
                End If
            Else
                'TheirCard and my card compare are equal so we are done
            End If
        Else
            If PlayHandDirection = "U" Then
                TheirCardBetter = ""
                TempMyCard = MyCard
                TempTheirCard = TheirCard
                Ans = "Y"
            End If
            ' In "D" equal cards, or a TheirCard of 0, leave TheirCardBetter at "Y".
            If PlayHandDirection = "D" Then
                TheirCardBetter = "Y"
                TempMyCard = MyCard
                TempTheirCard = TheirCard
            Else
                'We have Their Card greater than my card so our comparision
                'Will be fine if we just just TheirCardBetter since we have 
                'placed the high card as their card
            End If
        End If

' All resolved paths meet here. The "D" swap can set TheirCardBetter to "Y" for a MyCard of 0, so
' it is cleared again.
SafetyCheck:
        'Safty Check to Make sure we don't pickup someone else Ace
        If MyCard = 0 And TheirCard <> 0 Then
            TheirCardBetter = ""
        End If

        'Set up looping card found check
        If PlayHandDirection = "U" Then
            GoTo DoneWithLoop
        End If
        ' Seeds the "D" walk one position above the lower card. Branches that count down reset
        ' counter to 13.
        counter = TempTheirCard + 1
        ' A suit code other than S, H, C or D skips every walk and lands on LastHeartCheck.
        If Suit <> "S" Then
            GoTo TryHearts
        End If

TryThisSuit:
        If MyCard = 0 And TheirCard <> 0 Then
            'Thier Ace is not less than mycard and higher so since thier card
            'will be greater than my card it must mean their card is or can be
            'a comparision card.
            If TheirCard = 1 Then
                ' Each joker the declarer holds adds one gap when PlayTrumpSuit is not "N".
                ' Holding both adds two.
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            ' The zero card is counted as a gap before the countdown starts.
            counter = 13
            'We have an A hig card their ace is higher than my card
            GapCount = GapCount + 1
            'Now Start Loop at the high card till we get to their card
            If TheirCard = 13 Then
                ' This case is split out because the countdown tests only after moving below 13. A
                ' target of 13 would never be met, and counter would keep falling.
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            ' The test comes after the decrement, so the positions checked are 13 down to
            ' target+1. With TheirCard 10 that is 13, 12 and 11, giving GapCount = 1 plus each of
            ' those not marked "P".
            Do
                If DeclarerSpadesStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    ' Ans is flagged only when a gap exists beyond the zero card itself.
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 0 And MyCard <> 0 Then
            ' In this branch Ans ends as "" whatever the count. TheirCard 0 never makes their card
            ' the better one.
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            'We have an A hig card their ace is higher than my card
            counter = 13
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                ' MyCard 13 leaves no positions above it, so one gap is added without reading the
                ' status array.
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerSpadesStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf MyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerSpadesStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerSpadesStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerSpadesStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard - TempTheirCard = 1 Then
            'We have listed each card so we have gap
            GapCount = 1
            ' Adjacent temps mean exactly one gap, and Ans follows TheirCardBetter. With TempMyCard
            ' 6 and TempTheirCard 5 there is nothing between them.
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If


        ' A position marked "P" in either the play or the declarer array is skipped. Every other
        ' position between the cards adds one gap.
        If PlaySpadesStatus(counter) = "P" Then
            'we have a card so start over
            GoTo ContinueWithLoop
        ElseIf DeclarerSpadesStatus(counter) = "P" Then
            'This card is a card so keep going and add 1 to gap
            GoTo ContinueWithLoop
        End If

CheckThisCard:
        GapCount = GapCount + 1

ContinueWithLoop:
        ' TempMyCard itself is checked before the walk ends. Ans turns "Y" only when
        ' TheirCardBetter is "", whatever the count.
        If counter = TempMyCard Then
            'we have finished the loop
            If TheirCardBetter = "" Then
                'then no matter what their card is there is a gap
                Ans = "Y"
            End If
            GoTo LastHeartCheck
        Else
            counter = counter + 1
            ' Positions wrap from 13 back to 0. A walk that starts above TempMyCard passes through
            ' 0 before reaching it.
            If counter > 13 Then
                counter = 0
            End If
            ' Jumping back re-runs the whole branch chain above. MyCard, TheirCard and the temps
            ' never change inside the walk, so a branch that failed on the first pass fails on
            ' every later one. Control always lands back on the status check for the new counter.
            GoTo TryThisSuit  'Continue Loop
        End If
TryHearts:
        If Suit <> "H" Then
            GoTo TryClubs
        End If

' This uses the same branch chain as spades, reading the heart arrays.
TryThisSuitHearts:
        If MyCard = 0 And TheirCard <> 0 Then
            'Thier Ace is not less than mycard and higher so since thier card
            'will be greater than my card it must mean their card is or can be
            'a comparision card.
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            counter = 13
            'We have an A hig card their ace is higher than my card
            GapCount = GapCount + 1
            'Now Start Loop at the high card till we get to their card
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerHeartsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            'We have an A hig card their ace is higher than my card
            counter = 13
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerHeartsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf MyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerHeartsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerHeartsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerHeartsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard - TempTheirCard = 1 Then
            'We have listed each card so we have gap
            GapCount = 1
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If


        If PlayHeartsStatus(counter) = "P" Then
            'we have a card so start over
            GoTo ContinueWithLoopHearts
        ElseIf DeclarerHeartsStatus(counter) = "P" Then
            'This card is a card so keep going and add 1 to gap
            GoTo ContinueWithLoopHearts
        End If

CheckThisCardHearts:
        GapCount = GapCount + 1

ContinueWithLoopHearts:
        If counter = TempMyCard Then
            'we have finished the loop
            If TheirCardBetter = "" Then
                'then no matter what their card is there is a gap
                Ans = "Y"
            End If
            GoTo LastHeartCheck
        Else
            counter = counter + 1
            If counter > 13 Then
                counter = 0
            End If
            GoTo TryThisSuitHearts  'Continue Loop
        End If
TryClubs:
        If Suit <> "C" Then
            GoTo TryThisCard
        End If


' This uses the same branch chain as spades, reading the club arrays.
TryThisSuitClubs:
        If MyCard = 0 And TheirCard <> 0 Then
            'Thier Ace is not less than mycard and higher so since thier card
            'will be greater than my card it must mean their card is or can be
            'a comparision card.
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            counter = 13
            'We have an A hig card their ace is higher than my card
            GapCount = GapCount + 1
            'Now Start Loop at the high card till we get to their card
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerClubsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            'We have an A hig card their ace is higher than my card
            counter = 13
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerClubsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf MyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerClubsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerClubsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerClubsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard - TempTheirCard = 1 Then
            'We have listed each card so we have gap
            GapCount = 1
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If


        If PlayClubsStatus(counter) = "P" Then
            'we have a card so start over
            GoTo ContinueWithLoopClubs
        ElseIf DeclarerClubsStatus(counter) = "P" Then
            'This card is a card so keep going and add 1 to gap
            GoTo ContinueWithLoopClubs
        End If

CheckThisCardClubs:
        GapCount = GapCount + 1

ContinueWithLoopClubs:
        If counter = TempMyCard Then
            'we have finished the loop
            If TheirCardBetter = "" Then
                'then no matter what their card is there is a gap
                Ans = "Y"
            End If
            GoTo LastHeartCheck
        Else
            counter = counter + 1
            If counter > 13 Then
                counter = 0
            End If
            GoTo TryThisSuitClubs  'Continue Loop
        End If

TryThisCard:
        If Suit <> "D" Then
            GoTo LastHeartCheck
        End If

' This uses the same branch chain as spades, reading the diamond arrays.
TryThisSuitDiamond:
        If MyCard = 0 And TheirCard <> 0 Then
            'Thier Ace is not less than mycard and higher so since thier card
            'will be greater than my card it must mean their card is or can be
            'a comparision card.
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            counter = 13
            'We have an A hig card their ace is higher than my card
            GapCount = GapCount + 1
            'Now Start Loop at the high card till we get to their card
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerDiamondsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump big joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    'We have a trump small joker so this is the 3rd gap
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            'We have an A hig card their ace is higher than my card
            counter = 13
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerDiamondsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf MyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerDiamondsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TheirCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If DeclarerDiamondsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard = 1 Then
            ' We have a him card so we have our A card as a gap
            counter = 13
            'We have an A hig card their ace is higher than my card
            'Now Start Loop at the high card till we get to their card
            'Note using A home card as the high card
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If DeclarerDiamondsStatus(counter) <> "P" Then
                    GapCount = GapCount + 1
                End If
                counter = counter - 1
                If counter = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        ElseIf TempMyCard - TempTheirCard = 1 Then
            'We have listed each card so we have gap
            GapCount = 1
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If


        ' A position marked "P" in either the play or the declarer diamond array is skipped.
        If PlayDiamondsStatus(counter) = "P" Then
            'we have a card so start over
            GoTo ContinueWithLoopDiamonds
        ElseIf DeclarerDiamondsStatus(counter) = "P" Then
            'This card is a card so keep going and add 1 to gap
            GoTo ContinueWithLoopDiamonds
        End If

CheckThisCardDiamonds:
        GapCount = GapCount + 1

ContinueWithLoopDiamonds:
        If counter = TempMyCard Then
            'we have finished the loop
            If TheirCardBetter = "" Then
                'then no matter what their card is there is a gap
                Ans = "Y"
            End If
            GoTo LastHeartCheck
        Else
            counter = counter + 1
            If counter > 13 Then
                counter = 0
            End If
            GoTo TryThisSuitDiamond  'Continue Loop
        End If


DoneWithLoop:
        ' In "U" a MyCard directly below TheirCard leaves nothing between them, so there is no gap
        ' to count, and Ans follows TheirCardBetter.
        If TempMyCard + 1 = TempTheirCard Then
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            'There is no gap so exit out
            GoTo LastHeartCheck
        End If
        counter = TempMyCard
        ' For a zero start the walk begins at 1. For hearts, clubs and diamonds a "P" at position
        ' 1 adds a gap and is stepped past. StopCard is then TempTheirCard, as it is for
        ' spades.
        If counter = 0 Then
            counter = counter + 1
            If Suit <> "S" Then
                If Suit = "S" Then
                    If DeclarerSpadesStatus(counter) = "P" Then
                        GapCount = GapCount + 1
                        counter = counter + 1
                        StopCard = 13
                        GoTo CheckThisSuit
                    Else
                        StopCard = 13
                        GoTo CheckThisSuit
                    End If
                ElseIf Suit = "H" Then
                    If DeclarerHeartsStatus(counter) = "P" Then
                        GapCount = GapCount + 1
                        counter = counter + 1
                        StopCard = TempTheirCard
                        GoTo CheckThisSuitHearts
                    Else
                        StopCard = TempTheirCard
                        GoTo CheckThisSuitHearts
                    End If
                ElseIf Suit = "C" Then
                    If DeclarerClubsStatus(counter) = "P" Then
                        GapCount = GapCount + 1
                        counter = counter + 1
                        StopCard = TempTheirCard
                        GoTo CheckThisSuitClubs
                    Else
                        StopCard = TempTheirCard
                        GoTo CheckThisSuitClubs
                    End If
                ElseIf Suit = "D" Then
                    If DeclarerDiamondsStatus(counter) = "P" Then
                        GapCount = GapCount + 1
                        counter = counter + 1
                        StopCard = TempTheirCard
                        GoTo CheckThisSuitDiamonds
                    Else
                        StopCard = TempTheirCard
                        GoTo CheckThisSuitDiamonds
                    End If
                End If
            End If
        End If
        ' The upward walk runs from TempMyCard to just below TempTheirCard.
        StopCard = TempTheirCard

CheckThisSuit:
        ' Any suit code other than S, H or C falls through these labels into the diamond walk. The
        ' downward path sends such a code to LastHeartCheck instead.
        If Suit <> "S" Then
            GoTo CheckThisSuitHearts
        End If

CheckTheSuit:
        ' A position the declarer lacks counts as a gap. A "P" position does not.
        If DeclarerSpadesStatus(counter) = "P" Then
            'We have a card below thier card so keep looping
        Else
            'There is no card below so there is a gap                    
            GapCount = GapCount + 1
        End If
        counter = counter + 1
        ' The compare follows the step, so at least one position is checked even when counter
        ' already meets StopCard. "U" with MyCard 3 and TheirCard 8 checks positions 3 to 7.
        ' Holding 3 and 5 adds 3 gaps.
        If counter < StopCard Then
            GoTo CheckTheSuit
        Else
            GoTo LastHeartCheck
        End If

CheckThisSuitHearts:

        If Suit <> "H" Then
            GoTo CheckThisSuitClubs
        End If

CheckTheSuitHearts:
        If DeclarerHeartsStatus(counter) = "P" Then
            'We have a card below thier card so keep looping
        Else
            'There is no card below so there is a gap                    
            GapCount = GapCount + 1
        End If
        counter = counter + 1
        If counter < StopCard Then
            GoTo CheckTheSuitHearts
        Else
            GoTo LastHeartCheck
        End If

CheckThisSuitClubs:
        If Suit <> "C" Then
            GoTo CheckThisSuitDiamonds
        End If

CheckTheSuitClubs:
        If DeclarerClubsStatus(counter) = "P" Then
            'We have a card below thier card so keep looping
        Else
            'There is no card below so there is a gap                    
            GapCount = GapCount + 1
        End If
        counter = counter + 1
        If counter < StopCard Then
            GoTo CheckTheSuitClubs
        Else
            GoTo LastHeartCheck
        End If

CheckThisSuitDiamonds:

CheckTheSuitDiamonds:
        If DeclarerDiamondsStatus(counter) = "P" Then
            'We have a card below thier card so keep looping
        Else
            'There is no card below so there is a gap                    
            GapCount = GapCount + 1
        End If
        counter = counter + 1
        If counter < StopCard Then
            GoTo CheckTheSuitDiamonds
        Else
            GoTo LastHeartCheck
        End If

LastHeartCheck:
        ' Only paths that reach this label get the floor of one. The Exit Sub returns above skip
        ' it. "D" with MyCard 5 and TheirCard 3, and positions 4 and 5 both "P", returns GapCount
        ' 1 with Ans "Y".
        If GapCount = 0 Then
            'We have no gaps we must have one
            GapCount = 1
        End If

    End Sub

End Module
