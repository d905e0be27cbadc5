Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop

Partial Module NorthSharedCode


    Public Sub NorthShouldIWin(ByRef Ans As String)

        Dim Bid As Integer
        Dim CardsMissingFromTrump As Integer
        Dim NorthsTrickPotential As Integer

        Ans = ""
        NorthsTrickPotential = 0
        Bid = 0

        ' The Not matches every value other than N and S, so a blank WinningBidder also takes this
        ' East/West branch and never reaches the South checks below.
        If Not (DataVariables.WinningBidder = "N" Or DataVariables.WinningBidder = "S") Then
            'calculate the number of tricks north wwill take
            If DataVariables.EastWestBoard >= 0 Then 'EastWestBoard can be negative if East won bid and we do not know all east's cards
                NorthsTrickPotential = DataVariables.EastWestBoard
            End If
            If DataVariables.PlayTrumpSuit = "N" Then
                ' With trump suit N the bid level counts twice, so EastWestBoard 3 and level 2
                ' give 3 + 4 = 7 and the answer is Y. A negative board adds nothing.
                Bid = DataVariables.WinningBidLevel * 2
            Else
                Bid = DataVariables.WinningBidLevel
            End If
            NorthsTrickPotential = NorthsTrickPotential + Bid
            If NorthsTrickPotential >= 7 Then
                Ans = "Y"
                Exit Sub
            End If
            If DataVariables.TricksWonByNorthSouth = 0 Then
                ' When EastWestBoard is negative, a trickless N/S does not decide here, but the
                ' 8-minus-level rule below still can.
                If DataVariables.EastWestBoard >= 0 Then 'EastWestBoard can be negative if East won bid and we do not know all east's cards
                    Ans = "Y"
                    Exit Sub
                End If
            End If
            'we should also calculate likelihood of winning by how many tricks E/W needs to win
            CardsMissingFromTrump = 8 - DataVariables.WinningBidLevel - DataVariables.TricksWonByNorthSouth

            ' This is 8 minus the bid level minus the N/S tricks. Level 2 with 5 N/S tricks gives
            ' 1 and a Y, while 6 tricks gives 0 and Ans stays blank.
            If CardsMissingFromTrump > 0 Then
                'N/S is still planning on winning tricks, and needs their winning bid to be active.  If E/W's
                ' bid is not active then go for it since they have fewer trick available to play.
                Ans = "Y"
            End If
            ' This exit keeps the East/West case out of the South logic below. If no rule above
            ' fired, Ans stays blank, which the caller must read as do not try to win.
            Exit Sub
        End If

        'Is South in danger of losing
        'Determine if south has met his bid
        If DataVariables.TricksWonByNorthSouth = 0 Then
            Ans = "Y"
            Exit Sub
        End If

        'Has South met his opponents bid
        Bid = 6 + DataVariables.PlayBidLevel
        'cards missing from the trump comparing remaining tricks to opponents bid
        CardsMissingFromTrump = Bid - DataVariables.TricksWonByNorthSouth
        ' This uses PlayBidLevel, not WinningBidLevel. Level 3 gives 6 + 3 = 9, so with 7 N/S
        ' tricks 2 are still missing and the answer is Y.
        If CardsMissingFromTrump > 0 Then
            'Yes so north has a chance to win the bid
            Ans = "Y"

            Exit Sub
        End If

        'The last is if they bid low and south is winning.  For example if south bids 1 and they want the rubber
        ' We are not going to predict a bid.
        CardsMissingFromTrump = 8 - DataVariables.WinningBidLevel - DataVariables.TricksWonByEastWest
        ' Unlike the earlier branch, this counts E/W tricks. Level 1 with 6 E/W tricks leaves 1
        ' and gives Y.
        If CardsMissingFromTrump > 0 Then
            'S/W still has trick possiblities and may play them, keep looking
            Ans = "Y"

            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Reply starts as Y and every rule below exits on its first match, so their order decides the
    ''' answer. A Suit other than S, H, C or D leaves Y.
    ''' </summary>
    Private Sub ValidateSuitSelection(ByRef Suit As String, ByRef Reply As String)
        ' see what table cards if any are only remaining in the suit

        Reply = "Y"
        'If this is the first play round then East and West have every suit open
        If DataVariables.PlayRound = 0 Then
            Exit Sub
        End If

        'If we are playing the Trump suit then don't worry about this suits status - exit sub
        If DataVariables.PlayTrumpSuit = "N" Then
            ' With trump suit N every suit stays Y before any suit rule runs.
            Exit Sub

        ElseIf Suit = "S" Then 'the suit is spades
            ' Because this is checked first, no spade rule below can blank the reply once both
            ' opponents are out of trump.
            If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                Exit Sub
            End If

            'did West play a trump on a previous spade counter
            If DataVariables.WestHasTrumpedSpades = "" And DataVariables.WestHasDiscardedSpades = "" Then
                If DataVariables.EastHasTrumpedSpades = "" And DataVariables.EastHasDiscardedSpades = "" Then
                    If DataVariables.SouthHasTrumpedSpades = "" And DataVariables.SouthHasDiscardedSpades = "" Then
                        ' North's five-card holding blocks the lead only when no one has trumped
                        ' or discarded on spades.
                        If DataVariables.NorthOriginalSpadeCount >= 5 Then 'and South didn't brake the counter - does north have 5 spades?
                            Reply = ""
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Only a blank EastOutOfTrump counts as East still holding trump here. A value that is
            ' neither blank nor Y passes neither this test nor the Y tests.
            If (DataVariables.EastOutOfSpades = "Y" Or DataVariables.EastHasDiscardedOnSpades = "Y") And DataVariables.EastOutOfTrump = "" Then
                'East is out of spades and played a trump or discarded and didn't play a trump - so East will either play a second trump or not play.
                Reply = ""
                Exit Sub
            End If

            ' A blank honour flag falls through to the West checks, and so does an honour with
            ' EastOutOfTrump Y. Only an honour while EastOutOfTrump is not Y blanks the reply.
            If DataVariables.EastPlayedHonorCardSpade = "" Then
                'East played a trump to a non high spade. As Long as East has a trump then East probably has no other highspades
            ElseIf DataVariables.EastOutOfTrump = "Y" Then
            Else 'East played a high card on spades before, but has no trumps now s player probably will forgoe the trump suit..
                Reply = ""
                Exit Sub
            End If

            If (DataVariables.WestOutOfSpades = "Y" Or DataVariables.WestHasDiscardedOnSpades = "Y") And DataVariables.WestOutOfTrump = "" Then
                'West is out of spades - and has discarded without playing a trump - he wil not play a second trump
                Reply = ""
                Exit Sub
            End If

            ' This settles the spade answer. No West honour leaves Y, and an honour gives Y only
            ' when West is out of trump.
            If DataVariables.WestPlayedHonorCardSpade = "" Then
                'he hasn't played a high card so there is a hgh card in the suit so we will wait for the high card to be played. proably 
                'means there is a high card count tht we can play at some time
            Else 'west has played a high card so is probably out of it
                If DataVariables.WestOutOfTrump = "Y" Then 'if they trumped back not that good a choice - but the only one we know about, should be more thought out.
                    Reply = "Y"
                    Exit Sub
                Else
                    Reply = ""
                    Exit Sub
                End If
            End If
            ' This is reached only when WestPlayedHonorCardSpade is blank, so Reply is still Y.
            Exit Sub
        ElseIf Suit = "H" Then

            ' Hearts follow the spade rules in the same order, so a change to one suit branch
            ' needs the same change in the others.
            If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                Exit Sub
            End If

            'did West play a trump on a previous heart counter
            If DataVariables.WestHasTrumpedHearts = "" And DataVariables.WestHasDiscardedHearts = "" Then
                If DataVariables.EastHasTrumpedHearts = "" And DataVariables.EastHasDiscardedHearts = "" Then
                    If DataVariables.SouthHasTrumpedHearts = "" And DataVariables.SouthHasDiscardedHearts = "" Then
                        If DataVariables.NorthOriginalHeartCount >= 5 Then 'and South didn't brake the counter - does north have 5 hearts?
                            Reply = ""
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If (DataVariables.EastOutOfHearts = "Y" Or DataVariables.EastHasDiscardedOnHearts = "Y") And DataVariables.EastOutOfTrump = "" Then

                'East is out of hearts and played a trump or discarded and didn't play a trump - so East will either play a second trump or not play.
                Reply = ""
                Exit Sub
            End If

            If DataVariables.EastPlayedHonorCardHeart = "" Then
                'East played a trump to a non high heart. As Long as East has a trump then East probably has no other highHearts
            ElseIf DataVariables.EastOutOfTrump = "Y" Then
            Else 'East played a high card on hearts before, but has no trumps now s player probably will forgoe the trump suit..
                Reply = ""
                Exit Sub
            End If

            If (DataVariables.WestOutOfHearts = "Y" Or DataVariables.WestHasDiscardedOnHearts = "Y") And DataVariables.WestOutOfTrump = "" Then
                'West is out of hearts - and has discarded without playing a trump - he wil not play a second trump
                Reply = ""
                Exit Sub
            End If

            If DataVariables.WestPlayedHonorCardHeart = "" Then
                'he hasn't played a high card so there is a hgh card in the suit so we will wait for the high card to be played. proably 
                'means there is a high card count that we can play at some time
            Else 'west has played a high card so is probably out of it
                If DataVariables.WestOutOfTrump = "Y" Then
                    Reply = "Y"
                    Exit Sub
                Else
                    Reply = ""
                    Exit Sub
                End If
            End If
            Exit Sub
        ElseIf Suit = "C" Then

            ' Clubs follow the spade rules in the same order.
            If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                Exit Sub
            End If

            'did West play a trump on a previous Clubs counter
            If DataVariables.WestHasTrumpedClubs = "" And DataVariables.WestHasDiscardedClubs = "" Then
                If DataVariables.EastHasTrumpedClubs = "" And DataVariables.EastHasDiscardedClubs = "" Then
                    If DataVariables.SouthHasTrumpedClubs = "" And DataVariables.SouthHasDiscardedClubs = "" Then
                        If DataVariables.NorthOriginalClubCount >= 5 Then 'and South didn't brake the counter - does north have 5 clubs?
                            Reply = ""
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If (DataVariables.EastOutOfClubs = "Y" Or DataVariables.EastHasDiscardedOnClubs = "Y") And DataVariables.EastOutOfTrump = "" Then

                'East is out of Clubs and played a trump or discarded and didn't play a trump - so East will either play a second trump or not play.
                Reply = ""
                Exit Sub
            End If

            If DataVariables.EastPlayedHonorCardClub = "" Then
                'East played a trump to a non high Club. As Long as East has a trump then East probably has no other highClubs
            ElseIf DataVariables.EastOutOfTrump = "Y" Then
            Else 'East played a high card on Clubs before, but has no trumps now s player probably will forgoe the trump suit..
                Reply = ""
                Exit Sub
            End If

            If (DataVariables.WestOutOfClubs = "Y" Or DataVariables.WestHasDiscardedOnClubs = "Y") And DataVariables.WestOutOfTrump = "" Then
                'West is out of Clubs - and has discarded without playing a trump - he wil not play a second trump
                Reply = ""
                Exit Sub
            End If

            If DataVariables.WestPlayedHonorCardClub = "" Then
                'he hasn't played a high card so there is a hgh card in the suit so we will wait for the high card to be played. proably 
                'means there is a high card count that we can play at some time
            Else 'west has played a high card so is probably out of it
                If DataVariables.WestOutOfTrump = "Y" Then
                    Reply = "Y"
                    Exit Sub
                Else
                    Reply = ""
                    Exit Sub
                End If
            End If
            Exit Sub

        ElseIf Suit = "D" Then

            ' Diamonds follow the spade rules in the same order.
            If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                Exit Sub
            End If

            'did West play a trump on a previous Diamonds counter
            If DataVariables.WestHasTrumpedDiamonds = "" And DataVariables.WestHasDiscardedDiamonds = "" Then
                If DataVariables.EastHasTrumpedDiamonds = "" And DataVariables.EastHasDiscardedDiamonds = "" Then
                    If DataVariables.SouthHasTrumpedDiamonds = "" And DataVariables.SouthHasDiscardedDiamonds = "" Then
                        If DataVariables.NorthOriginalDiamondCount >= 5 Then 'and South didn't brake the counter - does north have 5 diamonds?
                            Reply = ""
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If (DataVariables.EastOutOfDiamonds = "Y" Or DataVariables.EastHasDiscardedOnDiamonds = "Y") And DataVariables.EastOutOfTrump = "" Then

                'East is out of Diamonds and played a trump or discarded and didn't play a trump - so East will either play a second trump or not play.
                Reply = ""
                Exit Sub
            End If

            If DataVariables.EastPlayedHonorCardDiamond = "" Then
                'East played a trump to a non high Diamond. As Long as East has a trump then East probably has no other highDiamonds
            ElseIf DataVariables.EastOutOfTrump = "Y" Then
            Else 'East played a high card on Diamonds before, but has no trumps now s player probably will forgoe the trump suit..
                Reply = ""
                Exit Sub
            End If

            If (DataVariables.WestOutOfDiamonds = "Y" Or DataVariables.WestHasDiscardedOnDiamonds = "Y") And DataVariables.WestOutOfTrump = "" Then
                'West is out of Diamonds - and has discarded without playing a trump - he wil not play a second trump
                Reply = ""
                Exit Sub
            End If

            If DataVariables.WestPlayedHonorCardDiamond = "" Then
                'he hasn't played a high card so there is a hgh card in the suit so we will wait for the high card to be played. proably 
                'means there is a high card count that we can play at some time
            Else
                'west has played a high card so is probably out of it
                If DataVariables.WestOutOfTrump = "Y" Then
                    Reply = "Y"
                    Exit Sub
                Else
                    Reply = ""
                    Exit Sub
                End If
            End If
            Exit Sub
        End If
    End Sub
    End Module
