' Judges whether a chosen suit (S, H, C or D) is acceptable by setting Reply to "Y" to accept or
' "" to reject, reading only flags held in DataVariables. Each of the four suit branches runs the
' same sequence of tests on that suit's own flags. If North and South are both flagged out of
' trump, the suit is accepted. If no trump or discard has been recorded in the suit and West
' originally held five or more of it, the suit is rejected; otherwise North's and then South's
' void, discard, honor and trump flags decide. Nothing in DataVariables is written here, so
' callers must update those flags before calling.
Partial Module WestSharedCode

   Private Sub ValidateSuitSelection(ByRef Suit As String, ByRef Reply As String)

      ' Reply defaults to "Y", so the early exits, any Suit value other than S, H, C or D, and
      ' every path that assigns nothing all accept the suit.
      Reply = "Y"

      ' Round 0, or a PlayTrumpSuit of "N", accepts any suit without reading a single per-suit
      ' flag.
      If DataVariables.PlayRound = 0 Then
         Exit Sub
      ElseIf DataVariables.PlayTrumpSuit = "N" Then
         Exit Sub
      End If

      If Suit = "S" Then
         ' This check comes before any spade flag is read, so when both sides are out of trump,
         ' neither the length test nor the honor tests can reject.
         If (DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y") Then
            Exit Sub
         Else
            ' Flags are compared to "", so any non-empty value counts as set. For example, with no
            ' spade trump or discard recorded for North, East or South, a WestOriginalSpadeCount
            ' of 5 rejects, while 4 falls through to the North and South tests below.
            If DataVariables.NorthHasTrumpedSpades = "" And DataVariables.NorthHasDiscardedSpades = "" Then
               If (DataVariables.EastHasTrumpedSpades = "" And DataVariables.EastHasDiscardedSpades = "") Then
                  If (DataVariables.SouthHasTrumpedSpades = "" And DataVariables.SouthHasDiscardedSpades = "") Then
                     If DataVariables.WestOriginalSpadeCount >= 5 Then
                        Reply = ""
                        Exit Sub
                     End If
                  End If
               End If
            End If
            ' A void in, or a discard on, the suit by North rejects only while North is not out of
            ' trump. If North is out of trump, the decision passes to the South tests instead.
            If (DataVariables.NorthOutOfSpades = "Y" Or DataVariables.NorthHasDiscardedOnSpades = "Y") And DataVariables.NorthOutOfTrump = "" Then
               Reply = ""
               Exit Sub
            ElseIf DataVariables.NorthPlayedHonorCardSpade = "" OrElse DataVariables.NorthOutOfTrump = "Y" Then
               ' Repeats the North test for South. If South has played no honor in the suit, the
               ' empty ElseIf branch leaves Reply at "Y".
               If (DataVariables.SouthOutOfSpades = "Y" Or DataVariables.SouthHasDiscardedOnSpades = "Y") And DataVariables.SouthOutOfTrump = "" Then
                  Reply = ""
                  Exit Sub
               ElseIf DataVariables.SouthPlayedHonorCardSpade = "" Then
               Else
                  ' Reached only when South has played an honor in the suit. The result then
                  ' follows South's trump flag: out of trump accepts, otherwise the suit is
                  ' rejected.
                  If DataVariables.SouthOutOfTrump = "Y" Then
                     Reply = "Y"
                  Else
                     Reply = ""
                  End If
               End If
            Else
               ' Reached when North has played an honor in the suit and is not out of trump. This
               ' rejects without consulting any South flag.
               Reply = ""
            End If
         End If
      ElseIf Suit = "H" Then
         ' Hearts repeats the spade tests using the heart flags and WestOriginalHeartCount.
         If (DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y") Then
            Exit Sub
         Else
            If DataVariables.NorthHasTrumpedHearts = "" And DataVariables.NorthHasDiscardedHearts = "" Then
               If (DataVariables.EastHasTrumpedHearts = "" And DataVariables.EastHasDiscardedHearts = "") Then
                  If (DataVariables.SouthHasTrumpedHearts = "" And DataVariables.SouthHasDiscardedHearts = "") Then
                     If DataVariables.WestOriginalHeartCount >= 5 Then
                        Reply = ""
                        Exit Sub
                     End If
                  End If
               End If
            End If
            If (DataVariables.NorthOutOfHearts = "Y" Or DataVariables.NorthHasDiscardedOnHearts = "Y") And DataVariables.NorthOutOfTrump = "" Then
               Reply = ""
               Exit Sub
            ElseIf DataVariables.NorthPlayedHonorCardHeart = "" OrElse DataVariables.NorthOutOfTrump = "Y" Then
               If (DataVariables.SouthOutOfHearts = "Y" Or DataVariables.SouthHasDiscardedOnHearts = "Y") And DataVariables.SouthOutOfTrump = "" Then
                  Reply = ""
                  Exit Sub
               ElseIf DataVariables.SouthPlayedHonorCardHeart = "" Then
               Else
                  If DataVariables.SouthOutOfTrump = "Y" Then
                     Reply = "Y"
                  Else
                     Reply = ""
                  End If
               End If
            Else
               Reply = ""
            End If
         End If
      ElseIf Suit = "C" Then
         ' Clubs repeats the spade tests using the club flags and WestOriginalClubCount.
         If (DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y") Then
            Exit Sub
         Else
            If DataVariables.NorthHasTrumpedClubs = "" And DataVariables.NorthHasDiscardedClubs = "" Then
               If (DataVariables.EastHasTrumpedClubs = "" And DataVariables.EastHasDiscardedClubs = "") Then
                  If (DataVariables.SouthHasTrumpedClubs = "" And DataVariables.SouthHasDiscardedClubs = "") Then
                     If DataVariables.WestOriginalClubCount >= 5 Then
                        Reply = ""
                        Exit Sub
                     End If
                  End If
               End If
            End If
            If (DataVariables.NorthOutOfClubs = "Y" Or DataVariables.NorthHasDiscardedOnClubs = "Y") And DataVariables.NorthOutOfTrump = "" Then
               Reply = ""
               Exit Sub
            ElseIf DataVariables.NorthPlayedHonorCardClub = "" OrElse DataVariables.NorthOutOfTrump = "Y" Then
               If (DataVariables.SouthOutOfClubs = "Y" Or DataVariables.SouthHasDiscardedOnClubs = "Y") And DataVariables.SouthOutOfTrump = "" Then
                  Reply = ""
                  Exit Sub
               ElseIf DataVariables.SouthPlayedHonorCardClub = "" Then
               Else
                  If DataVariables.SouthOutOfTrump = "Y" Then
                     Reply = "Y"
                  Else
                     Reply = ""
                  End If
               End If
            Else
               Reply = ""
            End If
         End If
      ElseIf Suit = "D" Then
         ' Diamonds repeats the spade tests using the diamond flags and WestOriginalDiamondCount.
         If (DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y") Then
            Exit Sub
         Else
            If DataVariables.NorthHasTrumpedDiamonds = "" And DataVariables.NorthHasDiscardedDiamonds = "" Then
               If (DataVariables.EastHasTrumpedDiamonds = "" And DataVariables.EastHasDiscardedDiamonds = "") Then
                  If (DataVariables.SouthHasTrumpedDiamonds = "" And DataVariables.SouthHasDiscardedDiamonds = "") Then
                     If DataVariables.WestOriginalDiamondCount >= 5 Then
                        Reply = ""
                        Exit Sub
                     End If
                  End If
               End If
            End If
            If (DataVariables.NorthOutOfDiamonds = "Y" Or DataVariables.NorthHasDiscardedOnDiamonds = "Y") And DataVariables.NorthOutOfTrump = "" Then
               Reply = ""
               Exit Sub
            ElseIf DataVariables.NorthPlayedHonorCardDiamond = "" OrElse DataVariables.NorthOutOfTrump = "Y" Then
               If (DataVariables.SouthOutOfDiamonds = "Y" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y") And DataVariables.SouthOutOfTrump = "" Then
                  Reply = ""
                  Exit Sub
               ElseIf DataVariables.SouthPlayedHonorCardDiamond = "" Then
               Else
                  If DataVariables.SouthOutOfTrump = "Y" Then
                     Reply = "Y"
                  Else
                     Reply = ""
                  End If
               End If
            Else
               Reply = ""
            End If
         End If
      End If

   End Sub

End Module
