' Counts, for each of North's four suits, how long an unbroken run of held cards North has, going
' either down from the top or up from the two, and returns the four counts through the ByRef
' arguments. Held cards are read from shared North card flags, and only the exact string "Y"
' counts as held. The suits are handled strictly in the order spades, hearts, clubs, diamonds.
' Each suit's block ends by jumping to the next label, and the diamonds block ends the routine
' with Exit Sub. All four blocks follow the same pattern, changing only the suit and the jump
' target, so a rule changed in one block leaves the other three on the old rule.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module NorthSharedCode
	
	''' <summary>
	''' HandDirection picks the order: "U" walks from the ace down toward the two, and "D" credits
	''' the ace and then walks up from the two toward the king. Any other value counts only a held
	''' ace, giving 1 or 0 per suit. HandDirection is only read here, even though it is ByRef. The
	''' four Keep arguments are outputs only, and each ends between 0 and 13.
	''' </summary>
	Public Sub NorthCheckNTControl(ByRef HandDirection As String, ByRef KeepSpades As Integer, ByRef KeepHearts As Integer, ByRef KeepClubs As Integer, ByRef KeepDiamonds As Integer)
		
		' These are reset first so a caller's old values never carry into the result. Every path
		' below only adds to them, so a suit whose tests find nothing keeps its count at zero.
		KeepSpades = 0
		KeepHearts = 0
		KeepClubs = 0
		KeepDiamonds = 0
		
		' When the ace is held it is credited once, then the run is extended in the chosen
		' direction. The run stops at the first card not marked "Y", and control passes to the
		' hearts label without looking at any cards beyond that gap.
		If NorthSpadesAce = "Y" Then
			KeepSpades = KeepSpades + 1
			' The downward run goes ace, king, queen, jack and so on. Example: A K Q held with the
			' jack missing gives KeepSpades 3.
			If HandDirection = "U" Then
				If NorthSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    ' A missing king ends the spades count at 1 for the ace alone, even if the
                    ' queen and lower cards are held.
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                ' Getting past this test means all thirteen spade flags are "Y", which gives the
                ' largest possible count of 13.
                If NorthSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
            End If
            ' In the upward run the ace counts once, then the two, three, four and so on are added
            ' until one is missing. Example: A 2 3 held with the 4 missing gives 1 + 2 = 3. A held
            ' with no two gives just 1.
            If HandDirection = "D" Then
                If NorthSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                ' The upward run never reaches the high cards unless every lower card is held, so
                ' A K Q with the 6 missing still stops here.
                If NorthSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                ' Only a hand holding every spade reaches the king here, again for a total of 13.
                ' In this order the ace was credited first rather than at the top of the run.
                If NorthSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
            End If
            ' This is reached when the chosen run finished with no gap, or when HandDirection is
            ' neither "U" nor "D". Without it, a hand holding every spade would fall into the
            ' no-ace counts below and have up to 11 more added to KeepSpades.
            GoTo NorthNTJumpPoint1
        End If
        ' The ace block always jumps on to hearts, so this test is reached only without the ace.
        ' With the ace missing, this test is where a "U" run starts from the king.
        If HandDirection = "U" Then
            ' The king opens the run but is not itself added; the first increment is for the
            ' queen. Example: K Q J held with no ace and the 10 missing gives KeepSpades 2. K held
            ' with the queen missing gives 0, the same as holding no king.
            If NorthSpadesKing = "Y" Then
                If NorthSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                ' Only a hand holding K through 2 with no ace gets this far, ending at the no-ace
                ' maximum of 11.
                If NorthSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
            Else : GoTo NorthNTJumpPoint1
            End If
        End If
        ' This is reached for a "D" hand without the spade ace, or by falling through from a
        ' finished "U" run, where this test is false and control goes on to the hearts label.
        If HandDirection = "D" Then
            ' This mirrors the king-led count: the two opens the run but is not added, so counting
            ' starts at the three. Example: 2 3 4 5 held, the 6 missing and no ace gives
            ' KeepSpades 3. A "D" hand without the two scores 0 in spades even if it holds a long
            ' upper run.
            If NorthSpadesTwo = "Y" Then
                If NorthSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                If NorthSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
                ' A hand with 2 through K but no ace ends at 11, the same ceiling as the downward
                ' no-ace case.
                If NorthSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo NorthNTJumpPoint1
                End If
            Else : GoTo NorthNTJumpPoint1
            End If
        End If
' Hearts start here whatever happened in spades. Every spades exit lands on this label, including
' the fall-through after the no-ace tests.
NorthNTJumpPoint1: 
		' The spades rule is applied to the heart flags and KeepHearts. With the ace held, the
		' total is 1 plus the unbroken cards counted after it.
		If NorthHeartsAce = "Y" Then
			KeepHearts = KeepHearts + 1
			' Example for "U": A K held with the queen missing gives KeepHearts 2.
			If HandDirection = "U" Then
				If NorthHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
            End If
            ' Example for "D": A 2 held with the 3 missing gives KeepHearts 2. A K Q held with no
            ' two gives only 1, because the upward run stops at the missing two.
            If HandDirection = "D" Then
                If NorthHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
            End If
            ' This skips the no-ace hearts tests, so a fully held heart suit cannot be counted a
            ' second time from the king or the two.
            GoTo NorthNTJumpPoint2
        End If
        ' With no heart ace, a "U" hand counts from the queen down, and only if the king is held.
        ' Example: K Q J 10 held with the 9 missing gives KeepHearts 3.
        If HandDirection = "U" Then
            If NorthHeartsKing = "Y" Then
                If NorthHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
            Else : GoTo NorthNTJumpPoint2
            End If
        End If
        ' With no heart ace, a "D" hand needs the two and then counts from the three up. Example:
        ' 2 3 held with the 4 missing gives KeepHearts 1.
        If HandDirection = "D" Then
            ' The two unlocks the run without being counted. Each further held heart from the
            ' three up adds one until the first gap.
            If NorthHeartsTwo = "Y" Then
                If NorthHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
                If NorthHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo NorthNTJumpPoint2
                End If
            Else : GoTo NorthNTJumpPoint2
            End If
        End If
' Clubs are reached from every hearts exit, with KeepClubs still 0 from the reset.
NorthNTJumpPoint2: 
		' Clubs repeat the same ace-first test. The clubs count depends only on the club flags and
		' HandDirection, never on the spade or heart counts already set.
		If NorthClubsAce = "Y" Then
			KeepClubs = KeepClubs + 1
			' Example for "U": A K Q J 10 9 held with the 8 missing gives KeepClubs 6.
			If HandDirection = "U" Then
				If NorthClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
            End If
            ' Example for "D": A 2 3 4 5 held with the 6 missing gives KeepClubs 5.
            If HandDirection = "D" Then
                If NorthClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
            End If
            ' This leaves clubs after the ace branch, so the no-ace tests cannot add to a run
            ' already counted.
            GoTo NorthNTJumpPoint3
        End If
        ' Example without the ace for "U": K held with the queen missing gives 0, the same as
        ' holding no king, so a lone king never scores.
        If HandDirection = "U" Then
            If NorthClubsKing = "Y" Then
                If NorthClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
            Else : GoTo NorthNTJumpPoint3
            End If
        End If
        ' Example without the ace for "D": 2 held with the 3 missing gives 0, so a lone two never
        ' scores.
        If HandDirection = "D" Then
            ' A club count here runs 0 to 11. The two only opens the run, and each held club from
            ' the three up adds one.
            If NorthClubsTwo = "Y" Then
                If NorthClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
                If NorthClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo NorthNTJumpPoint3
                End If
            Else : GoTo NorthNTJumpPoint3
            End If
        End If
' Diamonds come last, so every stop in this block uses Exit Sub instead of a jump. The ByRef
' counts already set for the other three suits are what the caller receives.
NorthNTJumpPoint3: 
		' With the diamond ace held, KeepDiamonds becomes 1 and grows by one for each further held
		' card in the chosen direction.
		If NorthDiamondsAce = "Y" Then
			KeepDiamonds = KeepDiamonds + 1
			If HandDirection = "U" Then
				' For "U", a missing diamond king ends the routine at once, leaving KeepDiamonds
				' at 1.
				If NorthDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
            End If
            ' Example for "D": A 2 3 4 held with the 5 missing gives KeepDiamonds 4.
            If HandDirection = "D" Then
                If NorthDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                ' Holding all thirteen diamonds reaches this test and ends at 13.
                If NorthDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
            End If
            ' This ends the routine after the ace branch, in place of the jumps that close the
            ' other suits. Without it, a fully held diamond suit would fall into the no-ace tests
            ' and gain up to 11 more.
            Exit Sub
        End If
        ' No diamond ace, "U": with K Q J held and the 10 missing, KeepDiamonds ends at 2 and the
        ' routine returns.
        If HandDirection = "U" Then
            If NorthDiamondsKing = "Y" Then
                If NorthDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                ' Only a hand holding K through 2 of diamonds with no ace gets here, finishing at
                ' 11.
                If NorthDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
            Else : Exit Sub
            End If
        End If
        ' This is reached for a "D" hand without the diamond ace, or by falling through from a
        ' finished "U" run, where this test is false.
        If HandDirection = "D" Then
            ' Example: 2 3 4 held with the 5 missing and no ace gives KeepDiamonds 2.
            If NorthDiamondsTwo = "Y" Then
                If NorthDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                If NorthDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
                ' After the king test the routine runs off the end of the Sub, which returns the
                ' same way as the Exit Sub calls above.
                If NorthDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else : Exit Sub
                End If
            Else : Exit Sub
            End If
        End If
		
		
		
	End Sub
	
End Module
