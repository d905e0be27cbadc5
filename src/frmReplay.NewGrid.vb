' Builds the replay display for one hand by choosing one of four sets of grids from
' DataVariables.ReplayHand (1 to 4) and filling them from per-seat arrays shared across the form.
' First it copies six picture-box images into form-level fields, and if that raises an
' ArgumentException it stops before any grid is touched. Each set has a ten-column main grid plus
' three two-column side grids suffixed a, b and c. The main grid has an image and text column pair
' for South, West, North and East, then Lead and Won name columns, and gets 12 rows; the side
' grids get 12, 6 and 6 rows. Card text comes from CardArray unless a suit or name code is "A" or
' "B", which gives the fixed texts "BJ" or "SJ". While building rows the method rewrites some
' entries of SName, WName, NName and EName to "T", so those arrays are changed after it runs.
Partial Public Class frmReplay

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments. Everything it reads must be populated before the call: ReplayHand,
    ''' TrumpSuit, the four seat names, the per-seat arrays and CardArray. Everything it produces
    ''' lands in the grids, plus the name-array entries it rewrites.
    ''' </summary>
    Public Sub NewGrid()
        ' The images are read before any grid exists, so a failure here cannot leave a grid half
        ' built.
        Try

            ' Spade, Heart, Club, Diamond, Player and Trash are set from the picture boxes here,
            ' and nothing later in this method reads them back.
            Spade = PicSpade.Image
            Heart = PicHeart.Image
            Club = PicClub.Image
            Diamond = PicDiamond.Image
            Player = PicPlayer.Image
            ' Only an ArgumentException is caught below; any other exception from these six reads
            ' propagates to the caller.
            Trash = PicTrash.Image
        Catch ex As ArgumentException
            MessageBox.Show("The Suit column requires Bitmap images which are missing from the system.   This display is terminated.")
            ' Returning here leaves every grid for every hand without columns or rows.
            Exit Sub
        End Try

        ' For a ReplayHand outside 1 to 4 no branch runs, and the method ends with all grids
        ' untouched apart from the six image fields set above.
        If DataVariables.ReplayHand = 1 Then
            ' The main grid for hand 1 alternates image and text columns for the four seats, then
            ' adds two text columns for the lead and winner names.
            With DataGridView1
                ' AddRange appends rather than replaces, so the grid is expected to have no
                ' columns yet. A second call on the same grid would add ten more columns behind
                ' these and leave the rows with only ten values.
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn()})
                ' Columns are addressed by position, so the order of the Columns(n) settings must
                ' match the AddRange list and the ten values of every row added below. Each seat's
                ' image column shows that player's name as its header.
                .Columns(0).Name = "South Suit"
                ' The header takes the string SouthName holds at this moment, so later changes to
                ' SouthName do not update the header.
                .Columns(0).HeaderText = SouthName
                .Columns(0).Width = 50
                ' Each seat's card column gets a single-space header and a 30-pixel width, against
                ' 50 for the image column.
                .Columns(1).Name = "South Card"
                .Columns(1).HeaderText = " "
                .Columns(1).Width = 30
                .Columns(2).Name = "West Suit"
                .Columns(2).HeaderText = WestName
                .Columns(2).Width = 50
                .Columns(3).Name = "West Card"
                .Columns(3).HeaderText = " "
                .Columns(3).Width = 30
                .Columns(4).Name = "North Suit"
                .Columns(4).HeaderText = NorthName
                .Columns(4).Width = 50
                .Columns(5).Name = "North Card"
                .Columns(5).HeaderText = " "
                .Columns(5).Width = 30
                .Columns(6).Name = "East Suit"
                .Columns(6).HeaderText = EastName
                .Columns(6).Width = 50
                .Columns(7).Name = "East Card"
                .Columns(7).HeaderText = " "
                .Columns(7).Width = 30
                ' The Lead and Won columns hold player-name text, resolved in the loop from
                ' single-letter seat codes.
                .Columns(8).Name = "Lead By"
                .Columns(8).HeaderText = "Lead"
                .Columns(8).Width = 50
                .Columns(9).Name = "Won By"
                .Columns(9).HeaderText = "Won"
                .Columns(9).Width = 50
                ' Exactly 12 rows are built. SouthSuit, WestSuit, NorthSuit, EastSuit, SName,
                ' WName, NName, EName, LB and WB each need indices 0 to 11; otherwise an
                ' IndexOutOfRangeException stops the method with some rows already added.
                For I = 0 To 11
                    ' South's card text is chosen in three tiers. A suit code of "A" or "B" gives
                    ' "BJ" or "SJ" outright. Otherwise, only when TrumpSuit is "N", SName is
                    ' tested for "A" or "B" the same way. Anything else is looked up in CardArray
                    ' using the SouthSuit value itself.
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        ' This writes "T" into the shared SName array, not into a copy, so the row
                        ' shows "T" in the image column and the change outlasts this call.
                        ' Example: with TrumpSuit "N", SouthSuit(2) neither "A" nor "B" and
                        ' SName(2) "B", SCard becomes "SJ" and SName(2) becomes "T".
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            SName(I) = "T"
                        ElseIf SName(I) = "B" Then
                            SCard = "SJ"
                            SName(I) = "T"
                        Else
                            ' When neither code is "A" or "B", the card text still comes from the
                            ' suit array's value, not from SName.
                            S = SouthSuit(I)
                            SCard = CardArray(S)
                        End If
                    Else
                        ' When TrumpSuit is anything but "N", an "A" or "B" in SName is never
                        ' examined and reaches the row unchanged.
                        S = SouthSuit(I)
                        SCard = CardArray(S)
                    End If

                    ' West repeats the South tiers against WestSuit and WName, writing its own
                    ' card variable so that all four card texts for the row exist together when
                    ' the row is added.
                    If WestSuit(I) = "A" Then
                        WCard = "BJ"
                    ElseIf WestSuit(I) = "B" Then
                        WCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If WName(I) = "A" Then
                            WCard = "BJ"
                            WName(I) = "T"
                        ElseIf WName(I) = "B" Then
                            WCard = "SJ"
                            WName(I) = "T"
                        Else
                            W = WestSuit(I)
                            WCard = CardArray(W)
                        End If
                    Else
                        W = WestSuit(I)
                        WCard = CardArray(W)
                    End If

                    ' North follows the same three tiers with NorthSuit and NName.
                    If NorthSuit(I) = "A" Then
                        NCard = "BJ"
                    ElseIf NorthSuit(I) = "B" Then
                        NCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If NName(I) = "A" Then
                            NCard = "BJ"
                            NName(I) = "T"
                        ElseIf NName(I) = "B" Then
                            NCard = "SJ"
                            NName(I) = "T"
                        Else
                            N = NorthSuit(I)
                            NCard = CardArray(N)
                        End If
                    Else
                        N = NorthSuit(I)
                        NCard = CardArray(N)
                    End If

                    ' East follows the same three tiers with EastSuit and EName, completing the
                    ' four card texts for this row.
                    If EastSuit(I) = "A" Then
                        ECard = "BJ"
                    ElseIf EastSuit(I) = "B" Then
                        ECard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If EName(I) = "A" Then
                            ECard = "BJ"
                            EName(I) = "T"
                        ElseIf EName(I) = "B" Then
                            ECard = "SJ"
                            EName(I) = "T"
                        Else
                            E = EastSuit(I)
                            ECard = CardArray(E)
                        End If
                    Else
                        E = EastSuit(I)
                        ECard = CardArray(E)
                    End If

                    ' These are separate Ifs on distinct letters, so at most one assigns. If LB(I)
                    ' holds none of "S", "W", "E" or "N", LeadBy is not reset: it keeps the
                    ' previous row's name, or on row 0 whatever it held before the loop.
                    If LB(I) = "S" Then
                        LeadBy = SouthName
                    End If
                    If LB(I) = "W" Then
                        LeadBy = WestName
                    End If
                    If LB(I) = "E" Then
                        LeadBy = EastName
                    End If
                    If LB(I) = "N" Then
                        LeadBy = NorthName
                    End If

                    ' Wonby resolves from WB(I) in the same way, with the same carry-over of the
                    ' previous value when no letter matches.
                    If WB(I) = "S" Then
                        Wonby = SouthName
                    End If
                    If WB(I) = "W" Then
                        Wonby = WestName
                    End If
                    If WB(I) = "E" Then
                        Wonby = EastName
                    End If
                    If WB(I) = "N" Then
                        Wonby = NorthName
                    End If
                    ' A name code of "N" becomes "T" in each of the four shared arrays whatever
                    ' TrumpSuit is. This runs after the card tiers above, which test only for "A"
                    ' and "B", so it cannot change which card text was chosen.
                    If SName(I) = "N" Then
                        SName(I) = "T"
                    End If
                    If WName(I) = "N" Then
                        WName(I) = "T"
                    End If
                    If NName(I) = "N" Then
                        NName(I) = "T"
                    End If
                    If EName(I) = "N" Then
                        EName(I) = "T"
                    End If


                    ' Row values are positional: for each seat in South, West, North, East order,
                    ' its name code in the image column and its card text, then the lead and
                    ' winner names. For example, ("T", "SJ", ...) starts a row whose South entry
                    ' was rewritten above.
                    .Rows.Add(New Object() {SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby})

                Next

            End With

            ' Grid 1a gets an image column and a text column, with 12 rows built from SS(I) and
            ' SC(I).
            With DataGridView1a
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                ' The side-grid columns get names but no header text, and the image column is
                ' narrower here at 35 pixels.
                .Columns(0).Name = "SS"
                .Columns(0).Width = 35

                .Columns(1).Name = "SC"
                .Columns(1).Width = 30

                ' Unlike the main grid, the card lookup uses SC(I) rather than the value tested
                ' for "A" or "B", and TrumpSuit plays no part.
                For I = 0 To 11
                    If SS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = SC(I)
                        SCard = CardArray(S)
                    End If


                    ' An "A" or "B" is shown as "T" in the row only, and SS itself is left
                    ' unchanged, unlike the main-grid name arrays. Example: SS(4) "A" adds ("T",
                    ' "BJ"); any other SS(4) adds (SS(4), CardArray(SC(4))).
                    If SS(I) = "A" Or SS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {SS(I), SCard})
                    End If
                Next
            End With

            ' Grid 1b follows the 1a pattern with KS and KC but builds just 6 rows, so those
            ' arrays need indices 0 to 5.
            With DataGridView1b
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "KS"
                .Columns(0).Width = 35

                .Columns(1).Name = "KC"
                .Columns(1).Width = 30

                ' Six iterations, 0 through 5; entries past index 5 in KS or KC are not shown.
                For I = 0 To 5
                    If KS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf KS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = KC(I)
                        SCard = CardArray(S)
                    End If


                    ' As in grid 1a, "A" or "B" becomes "T" only in the row being added; KS keeps
                    ' its value.
                    If KS(I) = "A" Or KS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {KS(I), SCard})
                    End If
                Next
            End With


            ' Grid 1c does the same with DS and DC, again for 6 rows.
            With DataGridView1c
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "DS"
                .Columns(0).Width = 35

                .Columns(1).Name = "DC"
                .Columns(1).Width = 30

                For I = 0 To 5
                    If DS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf DS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = DC(I)
                        SCard = CardArray(S)
                    End If


                    ' Example: DS(1) "B" adds ("T", "SJ"), while DS(1) of any other value adds
                    ' DS(1) with the text CardArray returns for DC(1).
                    If DS(I) = "A" Or DS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {DS(I), SCard})
                    End If
                Next
            End With
            ' Returns once the four hand 1 grids are filled, leaving the grids of hands 2 to 4
            ' without columns.
            Exit Sub

        ElseIf DataVariables.ReplayHand = 2 Then
            ' Hand 2 builds the same ten-column layout on DataGridView2. A change to column order,
            ' names or widths in one hand has to be repeated in the other three for the displays
            ' to match.
            With DataGridView2
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn()})
                ' Positions 0 to 9 here must again agree with the AddRange list above and with the
                ' ten values added per row.
                .Columns(0).Name = "South Suit"
                .Columns(0).HeaderText = SouthName
                .Columns(0).Width = 50
                .Columns(1).Name = "South Card"
                .Columns(1).HeaderText = " "
                .Columns(1).Width = 30
                .Columns(2).Name = "West Suit"
                .Columns(2).HeaderText = WestName
                .Columns(2).Width = 50
                .Columns(3).Name = "West Card"
                .Columns(3).HeaderText = " "
                .Columns(3).Width = 30
                .Columns(4).Name = "North Suit"
                .Columns(4).HeaderText = NorthName
                .Columns(4).Width = 50
                .Columns(5).Name = "North Card"
                .Columns(5).HeaderText = " "
                .Columns(5).Width = 30
                .Columns(6).Name = "East Suit"
                .Columns(6).HeaderText = EastName
                .Columns(6).Width = 50
                .Columns(7).Name = "East Card"
                .Columns(7).HeaderText = " "
                .Columns(7).Width = 30
                .Columns(8).Name = "Lead By"
                .Columns(8).HeaderText = "Lead"
                .Columns(8).Width = 50
                .Columns(9).Name = "Won By"
                .Columns(9).HeaderText = "Won"
                .Columns(9).Width = 50


                ' The loop reads the same shared arrays as hand 1, so ReplayHand changes only the
                ' target grids, not the data source.
                For I = 0 To 11
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        ' Earlier passes rewrite these entries to "T". A later build from the same
                        ' arrays without reloading them would therefore send entries that were "A"
                        ' or "B" to the CardArray branch instead.
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            SName(I) = "T"
                        ElseIf SName(I) = "B" Then
                            SCard = "SJ"
                            SName(I) = "T"
                        Else
                            S = SouthSuit(I)
                            SCard = CardArray(S)
                        End If

                    Else
                        S = SouthSuit(I)
                        SCard = CardArray(S)
                    End If

                    ' Worked example for West: WestSuit(I) "B" sets WCard to "SJ" without looking
                    ' at WName(I) or TrumpSuit.
                    If WestSuit(I) = "A" Then
                        WCard = "BJ"
                    ElseIf WestSuit(I) = "B" Then
                        WCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        ' With TrumpSuit "N", WName(I) "A" gives WCard "BJ" and overwrites
                        ' WName(I) with "T" in the shared array.
                        If WName(I) = "A" Then
                            WCard = "BJ"
                            WName(I) = "T"
                        ElseIf WName(I) = "B" Then
                            WCard = "SJ"
                            WName(I) = "T"
                        Else
                            W = WestSuit(I)
                            WCard = CardArray(W)
                        End If
                    Else
                        W = WestSuit(I)
                        WCard = CardArray(W)
                    End If

                    ' North and East below follow the identical tiers, each with its own suit and
                    ' name arrays.
                    If NorthSuit(I) = "A" Then
                        NCard = "BJ"
                    ElseIf NorthSuit(I) = "B" Then
                        NCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If NName(I) = "A" Then
                            NCard = "BJ"
                            NName(I) = "T"
                        ElseIf NName(I) = "B" Then
                            NCard = "SJ"
                            NName(I) = "T"
                        Else
                            N = NorthSuit(I)
                            NCard = CardArray(N)
                        End If
                    Else
                        N = NorthSuit(I)
                        NCard = CardArray(N)
                    End If

                    If EastSuit(I) = "A" Then
                        ECard = "BJ"
                    ElseIf EastSuit(I) = "B" Then
                        ECard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If EName(I) = "A" Then
                            ECard = "BJ"
                            EName(I) = "T"
                        ElseIf EName(I) = "B" Then
                            ECard = "SJ"
                            EName(I) = "T"
                        Else
                            E = EastSuit(I)
                            ECard = CardArray(E)
                        End If
                    Else
                        E = EastSuit(I)
                        ECard = CardArray(E)
                    End If
                    ' The lead and winner names resolve as in hand 1, including keeping the prior
                    ' value when the code matches no seat letter.
                    If LB(I) = "S" Then
                        LeadBy = SouthName
                    End If
                    If LB(I) = "W" Then
                        LeadBy = WestName
                    End If
                    If LB(I) = "E" Then
                        LeadBy = EastName
                    End If
                    If LB(I) = "N" Then
                        LeadBy = NorthName
                    End If


                    If WB(I) = "S" Then
                        Wonby = SouthName
                    End If
                    If WB(I) = "W" Then
                        Wonby = WestName
                    End If
                    If WB(I) = "E" Then
                        Wonby = EastName
                    End If
                    If WB(I) = "N" Then
                        Wonby = NorthName
                    End If
                    ' These rewrites happen after LB and WB were read and touch only the four name
                    ' arrays, so the lead and winner names are unaffected.
                    If SName(I) = "N" Then
                        SName(I) = "T"
                    End If
                    If WName(I) = "N" Then
                        WName(I) = "T"
                    End If
                    If NName(I) = "N" Then
                        NName(I) = "T"
                    End If
                    If EName(I) = "N" Then
                        EName(I) = "T"
                    End If



                    ' The same ten positional values as hand 1's rows, now added to DataGridView2.
                    .Rows.Add(New Object() {SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby})

                Next

            End With

            ' The hand 2 side grids repeat the a, b and c builds from SS/SC, KS/KC and DS/DC; only
            ' the target controls differ.
            With DataGridView2a
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "SS"
                .Columns(0).Width = 35

                .Columns(1).Name = "SC"
                .Columns(1).Width = 30

                ' Twelve rows again, so SS and SC need indices 0 to 11.
                For I = 0 To 11
                    If SS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = SC(I)
                        SCard = CardArray(S)
                    End If


                    If SS(I) = "A" Or SS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {SS(I), SCard})
                    End If
                Next
            End With

            With DataGridView2b
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "KS"
                .Columns(0).Width = 35

                .Columns(1).Name = "KC"
                .Columns(1).Width = 30

                ' KS and KC are read for indices 0 to 5.
                For I = 0 To 5
                    If KS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf KS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = KC(I)
                        SCard = CardArray(S)
                    End If


                    If KS(I) = "A" Or KS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {KS(I), SCard})
                    End If
                Next
            End With


            With DataGridView2c
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "DS"
                .Columns(0).Width = 35

                .Columns(1).Name = "DC"
                .Columns(1).Width = 30

                ' DS and DC are read for indices 0 to 5, giving the 6 rows of grid 2c.
                For I = 0 To 5
                    If DS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf DS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = DC(I)
                        SCard = CardArray(S)
                    End If


                    If DS(I) = "A" Or DS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {DS(I), SCard})
                    End If
                Next
            End With
            ' Returns after the hand 2 grids are filled.
            Exit Sub


        ElseIf DataVariables.ReplayHand = 3 Then
            ' Hand 3 fills DataGridView3 with the same layout and the same source arrays.
            With DataGridView3
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "South Suit"
                .Columns(0).HeaderText = SouthName
                .Columns(0).Width = 50
                .Columns(1).Name = "South Card"
                .Columns(1).HeaderText = " "
                .Columns(1).Width = 30
                .Columns(2).Name = "West Suit"
                .Columns(2).HeaderText = WestName
                .Columns(2).Width = 50
                .Columns(3).Name = "West Card"
                .Columns(3).HeaderText = " "
                .Columns(3).Width = 30
                .Columns(4).Name = "North Suit"
                .Columns(4).HeaderText = NorthName
                .Columns(4).Width = 50
                .Columns(5).Name = "North Card"
                .Columns(5).HeaderText = " "
                .Columns(5).Width = 30
                .Columns(6).Name = "East Suit"
                .Columns(6).HeaderText = EastName
                .Columns(6).Width = 50
                .Columns(7).Name = "East Card"
                .Columns(7).HeaderText = " "
                .Columns(7).Width = 30
                .Columns(8).Name = "Lead By"
                .Columns(8).HeaderText = "Lead"
                .Columns(8).Width = 50
                .Columns(9).Name = "Won By"
                .Columns(9).HeaderText = "Won"
                .Columns(9).Width = 50


                ' Twelve rows again, read from the same per-seat arrays as the other hands.
                For I = 0 To 11
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        ' With TrumpSuit "N" and SouthSuit(I) not "A" or "B", an SName of "A" or
                        ' "B" picks the card text and is then replaced by "T".
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            SName(I) = "T"
                        ElseIf SName(I) = "B" Then
                            SCard = "SJ"
                            SName(I) = "T"
                        Else
                            S = SouthSuit(I)
                            SCard = CardArray(S)
                        End If
                    Else
                        S = SouthSuit(I)
                        SCard = CardArray(S)
                    End If

                    If WestSuit(I) = "A" Then
                        WCard = "BJ"
                    ElseIf WestSuit(I) = "B" Then
                        WCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If WName(I) = "A" Then
                            WCard = "BJ"
                            WName(I) = "T"
                        ElseIf WName(I) = "B" Then
                            WCard = "SJ"
                            WName(I) = "T"
                        Else
                            W = WestSuit(I)
                            WCard = CardArray(W)
                        End If
                    Else
                        W = WestSuit(I)
                        WCard = CardArray(W)
                    End If

                    If NorthSuit(I) = "A" Then
                        NCard = "BJ"
                    ElseIf NorthSuit(I) = "B" Then
                        NCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        ' Worked example for North: TrumpSuit "N", NorthSuit(5) neither "A" nor
                        ' "B" and NName(5) "A" give NCard "BJ", and NName(5) is stored back as
                        ' "T".
                        If NName(I) = "A" Then
                            NCard = "BJ"
                            NName(I) = "T"
                        ElseIf NName(I) = "B" Then
                            NCard = "SJ"
                            NName(I) = "T"
                        Else
                            N = NorthSuit(I)
                            NCard = CardArray(N)
                        End If
                    Else
                        N = NorthSuit(I)
                        NCard = CardArray(N)
                    End If

                    ' East follows suit; with TrumpSuit other than "N", ECard comes from CardArray
                    ' for any EastSuit other than "A" or "B".
                    If EastSuit(I) = "A" Then
                        ECard = "BJ"
                    ElseIf EastSuit(I) = "B" Then
                        ECard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If EName(I) = "A" Then
                            ECard = "BJ"
                            EName(I) = "T"
                        ElseIf EName(I) = "B" Then
                            ECard = "SJ"
                            EName(I) = "T"
                        Else
                            E = EastSuit(I)
                            ECard = CardArray(E)
                        End If
                    Else
                        E = EastSuit(I)
                        ECard = CardArray(E)
                    End If
                    ' LeadBy and Wonby keep whatever they last held when the code matches no seat
                    ' letter, so row 0 can show a value left over from before this loop.
                    If LB(I) = "S" Then
                        LeadBy = SouthName
                    End If
                    If LB(I) = "W" Then
                        LeadBy = WestName
                    End If
                    If LB(I) = "E" Then
                        LeadBy = EastName
                    End If
                    If LB(I) = "N" Then
                        LeadBy = NorthName
                    End If


                    If WB(I) = "S" Then
                        Wonby = SouthName
                    End If
                    If WB(I) = "W" Then
                        Wonby = WestName
                    End If
                    If WB(I) = "E" Then
                        Wonby = EastName
                    End If
                    If WB(I) = "N" Then
                        Wonby = NorthName
                    End If


                    ' These run after the card tiers, so a name code of "N" changes only what the
                    ' row displays, not the card text chosen above.
                    If SName(I) = "N" Then
                        SName(I) = "T"
                    End If
                    If WName(I) = "N" Then
                        WName(I) = "T"
                    End If

                    If NName(I) = "N" Then
                        NName(I) = "T"
                    End If

                    If EName(I) = "N" Then
                        EName(I) = "T"
                    End If

                    ' Row values stay positional, matching the ten columns just configured on
                    ' DataGridView3.
                    .Rows.Add(New Object() {SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby})

                Next

            End With

            ' Grid 3a repeats the SS/SC build; the rows are "T" plus "BJ" or "SJ" for an "A" or
            ' "B" code, otherwise the SS value plus the CardArray text for SC.
            With DataGridView3a
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "SS"
                .Columns(0).Width = 35

                .Columns(1).Name = "SC"
                .Columns(1).Width = 30

                For I = 0 To 11
                    If SS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = SC(I)
                        SCard = CardArray(S)
                    End If


                    If SS(I) = "A" Or SS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {SS(I), SCard})

                    End If
                Next
            End With

            ' Grid 3b repeats the KS/KC build for indices 0 to 5.
            With DataGridView3b
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "KS"
                .Columns(0).Width = 35

                .Columns(1).Name = "KC"
                .Columns(1).Width = 30

                For I = 0 To 5
                    If KS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf KS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = KC(I)
                        SCard = CardArray(S)
                    End If


                    If KS(I) = "A" Or KS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {KS(I), SCard})
                    End If
                Next
            End With


            ' Grid 3c repeats the DS/DC build for indices 0 to 5.
            With DataGridView3c
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "DS"
                .Columns(0).Width = 35

                .Columns(1).Name = "DC"
                .Columns(1).Width = 30

                For I = 0 To 5
                    If DS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf DS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = DC(I)
                        SCard = CardArray(S)
                    End If


                    If DS(I) = "A" Or DS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {DS(I), SCard})
                    End If
                Next
            End With
            ' Returns after the hand 3 grids are filled.
            Exit Sub

        ElseIf DataVariables.ReplayHand = 4 Then
            ' Hand 4 fills DataGridView4 with the same ten-column layout as the other hands.
            With DataGridView4
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "South Suit"
                .Columns(0).HeaderText = SouthName
                .Columns(0).Width = 50
                .Columns(1).Name = "South Card"
                .Columns(1).HeaderText = " "
                .Columns(1).Width = 30
                .Columns(2).Name = "West Suit"
                .Columns(2).HeaderText = WestName
                .Columns(2).Width = 50
                .Columns(3).Name = "West Card"
                .Columns(3).HeaderText = " "
                .Columns(3).Width = 30
                .Columns(4).Name = "North Suit"
                .Columns(4).HeaderText = NorthName
                .Columns(4).Width = 50
                .Columns(5).Name = "North Card"
                .Columns(5).HeaderText = " "
                .Columns(5).Width = 30
                .Columns(6).Name = "East Suit"
                .Columns(6).HeaderText = EastName
                .Columns(6).Width = 50
                .Columns(7).Name = "East Card"
                .Columns(7).HeaderText = " "
                .Columns(7).Width = 30
                .Columns(8).Name = "Lead By"
                .Columns(8).HeaderText = "Lead"
                .Columns(8).Width = 50
                .Columns(9).Name = "Won By"
                .Columns(9).HeaderText = "Won"
                .Columns(9).Width = 50


                ' Twelve rows from the shared arrays; entries earlier rows rewrote stay rewritten
                ' for any later reader of these arrays.
                For I = 0 To 11
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            SName(I) = "T"
                        ElseIf SName(I) = "B" Then
                            SCard = "SJ"
                            SName(I) = "T"
                        Else
                            S = SouthSuit(I)
                            SCard = CardArray(S)
                        End If
                    Else
                        S = SouthSuit(I)
                        SCard = CardArray(S)
                    End If

                    If WestSuit(I) = "A" Then
                        WCard = "BJ"
                    ElseIf WestSuit(I) = "B" Then
                        WCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If WName(I) = "A" Then
                            WCard = "BJ"
                            WName(I) = "T"
                        ElseIf WName(I) = "B" Then
                            WCard = "SJ"
                            WName(I) = "T"
                        Else
                            W = WestSuit(I)
                            WCard = CardArray(W)
                        End If
                    Else
                        W = WestSuit(I)
                        WCard = CardArray(W)
                    End If

                    If NorthSuit(I) = "A" Then
                        NCard = "BJ"
                    ElseIf NorthSuit(I) = "B" Then
                        NCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If NName(I) = "A" Then
                            NCard = "BJ"
                            NName(I) = "T"
                        ElseIf NName(I) = "B" Then
                            NCard = "SJ"
                            NName(I) = "T"
                        Else
                            N = NorthSuit(I)
                            NCard = CardArray(N)
                        End If

                    Else
                        N = NorthSuit(I)
                        NCard = CardArray(N)
                    End If

                    ' Worked example for East: EastSuit(0) "A" sets ECard to "BJ", and EName(0) is
                    ' left as it is unless it is "N", which the later check turns into "T".
                    If EastSuit(I) = "A" Then
                        ECard = "BJ"
                    ElseIf EastSuit(I) = "B" Then
                        ECard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If EName(I) = "A" Then
                            ECard = "BJ"
                            EName(I) = "T"
                        ElseIf EName(I) = "B" Then
                            ECard = "SJ"
                            EName(I) = "T"
                        Else
                            E = EastSuit(I)
                            ECard = CardArray(E)
                        End If
                    Else
                        E = EastSuit(I)
                        ECard = CardArray(E)
                    End If
                    ' Lead resolves by letter: LB(I) "W" gives WestName, "E" gives EastName.
                    If LB(I) = "S" Then
                        LeadBy = SouthName
                    End If
                    If LB(I) = "W" Then
                        LeadBy = WestName
                    End If
                    If LB(I) = "E" Then
                        LeadBy = EastName
                    End If
                    If LB(I) = "N" Then
                        LeadBy = NorthName
                    End If


                    If WB(I) = "S" Then
                        Wonby = SouthName
                    End If
                    If WB(I) = "W" Then
                        Wonby = WestName
                    End If
                    If WB(I) = "E" Then
                        Wonby = EastName
                    End If
                    If WB(I) = "N" Then
                        Wonby = NorthName
                    End If


                    ' All four name arrays get the "N" to "T" rewrite, whichever seat the row is
                    ' about.
                    If SName(I) = "N" Then
                        SName(I) = "T"
                    End If
                    If WName(I) = "N" Then
                        WName(I) = "T"
                    End If

                    If NName(I) = "N" Then
                        NName(I) = "T"
                    End If

                    If EName(I) = "N" Then
                        EName(I) = "T"
                    End If

                    ' The final row for each trick of hand 4, in the same South, West, North, East
                    ' order.
                    .Rows.Add(New Object() {SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby})

                Next

            End With

            ' Grid 4a repeats the SS/SC build; SS is read but never written, unlike the main-grid
            ' name arrays.
            With DataGridView4a
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "SS"
                .Columns(0).Width = 35

                .Columns(1).Name = "SC"
                .Columns(1).Width = 30

                For I = 0 To 11
                    If SS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = SC(I)
                        SCard = CardArray(S)
                    End If

                    If SS(I) = "A" Or SS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {SS(I), SCard})
                    End If

                Next
            End With

            ' Grid 4b repeats the KS/KC build for 6 rows.
            With DataGridView4b
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "KS"
                .Columns(0).Width = 35

                .Columns(1).Name = "KC"
                .Columns(1).Width = 30

                For I = 0 To 5
                    If KS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf KS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = KC(I)
                        SCard = CardArray(S)
                    End If


                    If KS(I) = "A" Or KS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {KS(I), SCard})
                    End If
                Next
            End With


            ' Grid 4c repeats the DS/DC build for 6 rows.
            With DataGridView4c
                .Columns.AddRange(New DataGridViewColumn() _
                {New DataGridViewImageColumn(), _
                New DataGridViewTextBoxColumn()})
                .Columns(0).Name = "DS"
                .Columns(0).Width = 35

                .Columns(1).Name = "DC"
                .Columns(1).Width = 30

                For I = 0 To 5
                    If DS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf DS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = DC(I)
                        SCard = CardArray(S)
                    End If


                    ' The "T" substitution here goes only into the row; DS keeps its "A" or "B".
                    If DS(I) = "A" Or DS(I) = "B" Then
                        .Rows.Add(New Object() {"T", SCard})
                    Else
                        .Rows.Add(New Object() {DS(I), SCard})
                    End If
                Next
            End With
            ' Returns after the hand 4 grids are filled; other ReplayHand values fall through to
            ' End Sub.
            Exit Sub

        End If

    End Sub

End Class
