' Counts, for each of the four suits in turn, how many cards from one end of the suit form an
' unbroken chain of module-level flags equal to "Y", and returns the counts through the four ByRef
' Keep arguments. HandDirection picks the walk: "U" goes from the Ace down towards the Two, "D"
' goes from the Two up towards the King, and the first card whose flag is not "Y" ends that suit.
' The suits run in a fixed order of spades, hearts, clubs and diamonds, each section handing
' control to the next through a label, and diamonds leaves with Exit Sub. Only the Keep arguments
' are written; HandDirection and the flags are only read.
Partial Module EastSharedCode
    ' This routine was designed to check whether the East Hand feels capable of bidding NT.
    Public Sub EastCheckNTControl(ByRef HandDirection As String, ByRef KeepSpades As Integer, ByRef KeepHearts As Integer, ByRef KeepClubs As Integer, ByRef KeepDiamonds As Integer)

        ' The outputs are ByRef, so whatever the caller passed in is discarded here; every later
        ' change only adds one, so each count ends between 0 and 13. An empty or
        ' differently-valued HandDirection still gets these zeros.
        KeepSpades = 0
        KeepHearts = 0
        KeepClubs = 0
        KeepDiamonds = 0

        ' Ace present: the Ace adds one at once, whatever the direction, so a HandDirection other
        ' than "U" or "D" leaves KeepSpades at 1 and a missing Ace with such a direction leaves it
        ' at 0.
        If EastSpadesAce = "Y" Then
            KeepSpades = KeepSpades + 1
            ' "U" extends the Ace downward one rank at a time. Any flag value other than "Y"
            ' counts as a gap and jumps straight to SkipKeepSpades, so the count is the length of
            ' the top run. Example: Ace, King and Queen flagged but not the Jack gives 1 + 1 + 1 =
            ' 3, and nothing below the Jack is looked at.
            If HandDirection = "U" Then
                If EastSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    ' This jump is what stops the run; removing it would let lower cards after a
                    ' gap keep adding to the count.
                    GoTo SkipKeepSpades
                End If
                If EastSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
            End If
            ' Only reached in the "U" case when all thirteen spades are flagged, and then the test
            ' fails, so this block runs only for "D". It joins the Ace to the low end and climbs
            ' from the Two. Example: Ace, Two and Three flagged, Four not, gives 3; Ace without
            ' the Two gives 1.
            If HandDirection = "D" Then
                If EastSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
            End If
            ' Leaves the spades section once the Ace has been handled, so the Ace-less checks
            ' below never add to a count that already includes the Ace.
            GoTo SkipKeepSpades
        End If

        ' Without the Ace, "U" needs the King before anything is counted, but the King itself adds
        ' nothing; counting starts at the Queen. Example: King, Queen and Jack flagged, Ten not,
        ' gives 2; the King alone gives 0; King down to Two all flagged gives the highest Ace-less
        ' value, 11.
        If HandDirection = "U" Then
            If EastSpadesKing = "Y" Then
                If EastSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
            Else
                ' King missing: the spades count stays 0 for "U".
                GoTo SkipKeepSpades
            End If
        End If
        ' After a complete "U" run above this test is false, so this block runs only for "D". The
        ' Two is required but not counted, and each card from the Three upward adds one. Example:
        ' Two, Three and Four flagged, Five not, gives 2.
        If HandDirection = "D" Then
            If EastSpadesTwo = "Y" Then
                If EastSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
                If EastSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo SkipKeepSpades
                End If
            Else
                ' Two missing: the spades count stays 0 for "D".
                GoTo SkipKeepSpades
            End If
        End If

' KeepSpades is final from here on; the hearts section repeats the same four cases using the
' hearts flags and its own exit label.
SkipKeepSpades:

        ' Hearts with the Ace counts the Ace first. Example for "U": Ace through Nine flagged and
        ' the Eight not gives 6, the Ace plus King, Queen, Jack, Ten and Nine.
        If EastHeartsAce = "Y" Then
            KeepHearts = KeepHearts + 1
            If HandDirection = "U" Then
                If EastHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    ' The first gap under the Ace jumps to SkipKeepHearts, keeping the count at
                    ' the run length reached so far.
                    GoTo SkipKeepHearts
                End If
                If EastHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
            End If
            ' Runs only for "D", since a "U" run either jumped out at a gap or, when complete,
            ' fails this test. Example: Ace and Two flagged, Three not, gives 2.
            If HandDirection = "D" Then
                If EastHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
            End If
            ' Keeps the Ace case out of the Ace-less hearts checks that follow, which would
            ' otherwise add a second run to the same count.
            GoTo SkipKeepHearts
        End If
        ' No hearts Ace: the King gates the "U" walk without adding to it. Example: King, Queen,
        ' Jack and Ten flagged, Nine not, gives 3.
        If HandDirection = "U" Then
            If EastHeartsKing = "Y" Then
                If EastHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
            Else
                ' Hearts King missing: KeepHearts stays 0 for "U".
                GoTo SkipKeepHearts
            End If
        End If

        ' No hearts Ace with "D": the Two gates the walk without adding to it, and each card from
        ' the Three upward adds one until a gap. Example: Two and Three flagged, Four not, gives
        ' 1.
        If HandDirection = "D" Then
            If EastHeartsTwo = "Y" Then
                If EastHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
                If EastHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo SkipKeepHearts
                End If
            Else
                ' Hearts Two missing: KeepHearts stays 0 for "D".
                GoTo SkipKeepHearts
            End If
        End If

' KeepSpades and KeepHearts are now final; the clubs section below changes only KeepClubs.
SkipKeepHearts:

        ' Clubs with the Ace start at 1, and any direction other than "U" or "D" stops there.
        If EastClubsAce = "Y" Then
            KeepClubs = KeepClubs + 1
            ' Example for "U": Ace, King, Queen, Jack, Ten, Nine, Eight and Seven flagged, Six
            ' not, gives 8.
            If HandDirection = "U" Then
                If EastClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    ' A missing clubs King ends the clubs walk at 1, the Ace alone.
                    GoTo SkipKeepClubs
                End If
                If EastClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
            End If
            ' Only "D" gets here with the Ace present. Example: Ace, Two, Three, Four and Five
            ' flagged, Six not, gives 5.
            If HandDirection = "D" Then
                If EastClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
            End If
            ' Skips the Ace-less clubs checks once the Ace case is done, so clubs is counted at
            ' most once.
            GoTo SkipKeepClubs
        End If
        ' No clubs Ace with "U": the King is required but not counted. Example: King and Queen
        ' flagged, Jack not, gives 1.
        If HandDirection = "U" Then
            If EastClubsKing = "Y" Then
                If EastClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
            Else
                ' Clubs King missing: KeepClubs stays 0 for "U".
                GoTo SkipKeepClubs
            End If
        End If
        ' No clubs Ace with "D": the Two is required but not counted. Example: Two through Seven
        ' flagged, Eight not, gives 5.
        If HandDirection = "D" Then
            If EastClubsTwo = "Y" Then
                If EastClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
                If EastClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo SkipKeepClubs
                End If
            Else
                ' Clubs Two missing: KeepClubs stays 0 for "D".
                GoTo SkipKeepClubs
            End If
        End If

' Diamonds are the last suit, so every early stop below is an Exit Sub rather than a jump, with
' the same effect of leaving KeepDiamonds at the run length reached.
SkipKeepClubs:

        ' Diamonds with the Ace start at 1. Example for "U": Ace and King flagged, Queen not,
        ' gives 2.
        If EastDiamondsAce = "Y" Then
            KeepDiamonds = KeepDiamonds + 1
            If HandDirection = "U" Then
                If EastDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    ' Leaving here returns all four counts to the caller, since spades, hearts and
                    ' clubs are already settled.
                    Exit Sub
                End If
                If EastDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            End If
            ' Only "D" reaches this with the diamonds Ace. Example: all thirteen diamonds flagged
            ' gives 1 + 12 = 13, the largest value any count can take.
            If HandDirection = "D" Then
                If EastDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            End If
            ' Ends the routine after the Ace case, which also keeps the Ace-less diamonds checks
            ' below from adding to the count.
            Exit Sub
        End If
        ' No diamonds Ace with "U": the King is needed but adds nothing. Example: King, Queen,
        ' Jack, Ten and Nine flagged, Eight not, gives 4.
        If HandDirection = "U" Then
            If EastDiamondsKing = "Y" Then
                If EastDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            Else
                ' Diamonds King missing: KeepDiamonds stays 0 for "U".
                Exit Sub
            End If
        End If
        ' No diamonds Ace with "D": the Two is needed but adds nothing, and each card from the
        ' Three upward adds one. Example: Two, Three and Four flagged, Five not, gives 2.
        If HandDirection = "D" Then
            If EastDiamondsTwo = "Y" Then
                If EastDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If EastDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            Else
                ' Diamonds Two missing: KeepDiamonds stays 0; any HandDirection other than "U" or
                ' "D" also reaches the end with a 0 here.
                Exit Sub
            End If
        End If

    End Sub

End Module
