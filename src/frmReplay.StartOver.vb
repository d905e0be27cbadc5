' Fills the replay screen's grids for one hand of a card game played with jokers, picking the hand
' from the shared ReplayHand value. For hands 1 to 4 it builds four grids whose names carry that
' digit: a ten-column trick table with one row per trick, and three small two-column lists. All
' four hands read the same shared arrays (SouthSuit, SName, LB, WB, SS, SC, KS, KC, DS, DC and so
' on), so those arrays must hold the wanted hand's data before the call. Any other ReplayHand
' value becomes 5, and a second form opens only if a matching replay file exists on disk.
Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads ReplayHand once at entry and takes exactly one branch, so each call fills at most one
    ''' hand's grids. The per-player arrays, LB, WB, SS and SC are read at indexes 0 to 11, and KS,
    ''' KC, DS and DC at indexes 0 to 5, so each must have at least that many elements. Several
    ''' arrays are rewritten in place along the way, so a second call over the same data sees the
    ''' rewritten values.
    ''' </summary>
    Sub StartOver()

        ' Hand 1 writes to DataGridView1 and its a, b and c companion grids; hands 2 to 4 repeat
        ' this block on their own grids.
        If ReplayHand = 1 Then
            With DataGridView1
                With .Columns
                    ' AddRange appends columns and does not replace existing ones, so the
                    ' index-based setup below assumes the grid starts with no columns. A second
                    ' run on the same grid would add ten more columns, while indexes 0 to 9 would
                    ' still name and size only the first ten. The columns alternate as an
                    ' image/text pair for each of South, West, North and East, followed by two
                    ' text columns.
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn})
                End With
                ' Name is the key for looking up a column by name, while HeaderText is what the
                ' user sees. The suit column shows the player's name as its header, and the card
                ' column beside it gets a single space, so each player's two columns read as one
                ' labelled pair.
                .Columns(0).Name = "South Suit"
                .Columns(0).HeaderText = SouthName
                ' A player's pair is 50 + 30 = 80 pixels wide. Four players plus the two 50-pixel
                ' trailing columns add up to 4 × 80 + 100 = 420 pixels of column width for the
                ' table.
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
                ' The last two columns hold player names, not codes, because LB and WB letters are
                ' turned into names before each row is added.
                .Columns(8).Name = "Lead By"
                .Columns(8).HeaderText = "Lead"
                .Columns(8).Width = 50
                .Columns(9).Name = "Won By"
                .Columns(9).HeaderText = "Won"
                .Columns(9).Width = 50
                For I = 0 To 11
                    ' South's card text is chosen in a fixed order: an "A" or "B" in SouthSuit(I)
                    ' gives "BJ" or "SJ". Otherwise, only when TrumpSuit is "N", SName(I) is
                    ' checked for "A" or "B" in the same way. Any other case falls through to the
                    ' CardArray lookup.
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            ' Changes the shared SName array itself, not a copy made for display,
                            ' so the "A" or "B" is gone from SName after this method runs.
                            SName(I) = "T"
                        ElseIf SName(I) = "B" Then
                            SCard = "SJ"
                            SName(I) = "T"
                        Else
                            ' CardArray is indexed by the value held in SouthSuit(I), and S is a
                            ' shared scratch variable that keeps the last value used. For example,
                            ' if SouthSuit(I) holds some value v, SCard becomes CardArray(v) while
                            ' the image cell shows SName(I).
                            S = SouthSuit(I)
                            SCard = CardArray(S)
                        End If
                    Else
                        S = SouthSuit(I)
                        SCard = CardArray(S)
                    End If
                    ' West follows the same three-way choice as South, using WestSuit, WName, the
                    ' scratch W and the result WCard.
                    If WestSuit(I) = "A" Then
                        WCard = "BJ"
                    ElseIf WestSuit(I) = "B" Then
                        WCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        ' Just as with South, a joker mark in WName(I) is replaced by "T" in the
                        ' shared array when TrumpSuit is "N".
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
                    ' North uses NorthSuit, NName, N and NCard in the same order of checks.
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
                    ' East uses EastSuit, EName, E and ECard in the same order of checks, which
                    ' completes the four card texts for row I.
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
                    ' Maps the seat letter in LB(I) to that seat's name, and the four tests do not
                    ' exclude each other. A letter outside S, W, E and N leaves LeadBy unchanged,
                    ' so the row repeats the previous row's leader, or on row 0 whatever LeadBy
                    ' held before the call.
                    If LB(I) = "S" Then LeadBy = SouthName
                    If LB(I) = "W" Then LeadBy = WestName
                    If LB(I) = "E" Then LeadBy = EastName
                    If LB(I) = "N" Then LeadBy = NorthName
                    ' WB(I) is mapped the same way. An unmatched letter leaves Wonby holding the
                    ' earlier value, as with LeadBy.
                    If WB(I) = "S" Then Wonby = SouthName
                    If WB(I) = "W" Then Wonby = WestName
                    If WB(I) = "E" Then Wonby = EastName
                    If WB(I) = "N" Then Wonby = NorthName
                    ' An "N" in a player's suit code is shown as "T", just like the joker marks
                    ' rewritten above. These rewrites run after the card lookups, so they cannot
                    ' change SCard, WCard, NCard or ECard for this row, but they do change the
                    ' shared arrays for later callers.
                    If SName(I) = "N" Then SName(I) = "T"
                    If WName(I) = "N" Then WName(I) = "T"
                    If NName(I) = "N" Then NName(I) = "T"
                    If EName(I) = "N" Then EName(I) = "T"
                    ' The ten values are passed in column order: the suit code and card text for
                    ' South, West, North and East, then the leader's and winner's names. The image
                    ' columns receive the string code itself.
                    .Rows.Add(SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby)
                Next I
            End With
            ' The first small grid has one image column and one text column, 35 + 30 = 65 pixels
            ' wide, with no header text set, and it takes twelve rows from SS and SC.
            With DataGridView1a
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
                .Columns(0).Name = "SS"
                .Columns(0).Width = 35
                .Columns(1).Name = "SC"
                .Columns(1).Width = 30
                For I = 0 To 11
                    ' The joker check here uses only SS(I), with no TrumpSuit test. A non-joker
                    ' card text comes from CardArray indexed by SC(I), and the shared SCard and S
                    ' are reused as scratch values.
                    If SS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = SC(I)
                        SCard = CardArray(S)
                    End If
                    ' Unlike the b and c grids, the suit value goes in unchanged, so a joker row
                    ' carries SS(I) itself ("A" or "B") rather than "T".
                    .Rows.Add(SS(I), SCard)
                Next I
            End With
            ' The second small grid takes six rows from KS and KC and uses the same 35/30 column
            ' layout as the a grid.
            With DataGridView1b
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
                .Columns(0).Name = "KS"
                .Columns(0).Width = 35
                .Columns(1).Name = "KC"
                .Columns(1).Width = 30
                For I = 0 To 5
                    ' A joker in KS(I) gets its card text directly, and only other entries look up
                    ' CardArray by KC(I).
                    If KS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf KS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = KC(I)
                        SCard = CardArray(S)
                    End If
                    ' Joker entries are shown with suit "T", matching how the trick table shows
                    ' jokers, while other entries keep KS(I). KS itself is not changed here.
                    If KS(I) = "A" Or KS(I) = "B" Then
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(KS(I), SCard)
                    End If
                Next I
            End With
            ' The third small grid handles DS and DC in the same way as the KS/KC grid, over six
            ' rows.
            With DataGridView1c
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
                .Columns(0).Name = "DS"
                .Columns(0).Width = 35
                .Columns(1).Name = "DC"
                .Columns(1).Width = 30
                For I = 0 To 5
                    ' A joker in DS(I) is written as "BJ" or "SJ", and other entries look up
                    ' CardArray by DC(I).
                    If DS(I) = "A" Then
                        SCard = "BJ"
                    ElseIf DS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = DC(I)
                        SCard = CardArray(S)
                    End If
                    ' As with KS, an "A" or "B" suit is shown as "T", and the DS array is left
                    ' unchanged.
                    If DS(I) = "A" Or DS(I) = "B" Then
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(DS(I), SCard)
                    End If
                Next I
            End With
            ' Returns at once, so a hand-1 call fills only DataGridView1 and its a, b and c grids.
            Exit Sub
        ElseIf ReplayHand = 2 Then
            ' Hand 2 builds the same layout on DataGridView2. It reads the same shared arrays as
            ' hand 1, so its rows match hand 1's unless those arrays were reloaded between calls.
            With DataGridView2
                With .Columns
                    ' As with every AddRange here, this appends ten columns, and the settings that
                    ' follow assume they are the only ones in DataGridView2.
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                ' Twelve trick rows follow the same card-text rules as hand 1. Any "A", "B" or "N"
                ' already turned into "T" by an earlier call over the same arrays now shows as "T"
                ' straight away.
                For I = 0 To 11
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            SName(I) = "T"
                            ' A joker keeps its card text; only the CardArray lookup below is
                            ' passed over.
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
                    ' The West card for hand 2 is chosen by the same ordered checks, WestSuit
                    ' first and then WName only when TrumpSuit is "N".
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
                    ' Leader and winner names come from LB and WB, and any unmatched letter
                    ' carries over the name from the previous row.
                    If LB(I) = "S" Then LeadBy = SouthName
                    If LB(I) = "W" Then LeadBy = WestName
                    If LB(I) = "E" Then LeadBy = EastName
                    If LB(I) = "N" Then LeadBy = NorthName
                    If WB(I) = "S" Then Wonby = SouthName
                    If WB(I) = "W" Then Wonby = WestName
                    If WB(I) = "E" Then Wonby = EastName
                    If WB(I) = "N" Then Wonby = NorthName
                    ' Rewrites "N" to "T" in the shared suit arrays after this row's card texts
                    ' are fixed.
                    If SName(I) = "N" Then SName(I) = "T"
                    If WName(I) = "N" Then WName(I) = "T"
                    If NName(I) = "N" Then NName(I) = "T"
                    If EName(I) = "N" Then EName(I) = "T"
                    .Rows.Add(SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby)
                Next I
            End With
            ' The hand-2 SS/SC list has twelve rows, with joker suits added unchanged.
            With DataGridView2a
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                    .Rows.Add(SS(I), SCard)
                Next I
            End With
            ' The hand-2 KS/KC list has six rows, and joker suits are shown as "T".
            With DataGridView2b
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(KS(I), SCard)
                    End If
                Next I
            End With
            ' The hand-2 DS/DC list has six rows, and joker suits are shown as "T".
            With DataGridView2c
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(DS(I), SCard)
                    End If
                Next I
            End With
            ' Returns after hand 2's four grids so the later branches are never tested.
            Exit Sub
        ElseIf ReplayHand = 3 Then
            ' Hand 3 fills DataGridView3 and its companions with the same column setup and data
            ' rules as hands 1 and 2.
            With DataGridView3
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn})
                End With
                ' The header texts are read from SouthName, WestName, NorthName and EastName at
                ' the moment this runs. A later change to those names does not update the headers.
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
                ' Each of the twelve rows again takes its suit codes from SName, WName, NName and
                ' EName, and its card texts from CardArray or a joker code.
                For I = 0 To 11
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            SName(I) = "T"
                            ' A joker keeps its card text; only the CardArray lookup below is
                            ' passed over.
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
                    ' If LB(I) and WB(I) do not match any seat letter, the names carried over may
                    ' come from hand 2's last row when the same variables were set there.
                    If LB(I) = "S" Then LeadBy = SouthName
                    If LB(I) = "W" Then LeadBy = WestName
                    If LB(I) = "E" Then LeadBy = EastName
                    If LB(I) = "N" Then LeadBy = NorthName
                    If WB(I) = "S" Then Wonby = SouthName
                    If WB(I) = "W" Then Wonby = WestName
                    If WB(I) = "E" Then Wonby = EastName
                    If WB(I) = "N" Then Wonby = NorthName
                    ' Turns "N" into "T" in the arrays, in the same post-lookup order as the other
                    ' hands.
                    If SName(I) = "N" Then SName(I) = "T"
                    If WName(I) = "N" Then WName(I) = "T"
                    If NName(I) = "N" Then NName(I) = "T"
                    If EName(I) = "N" Then EName(I) = "T"
                    .Rows.Add(SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby)
                Next I
            End With
            ' Twelve rows come from SS and SC, and jokers keep their raw "A" or "B" suit here.
            With DataGridView3a
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                    .Rows.Add(SS(I), SCard)
                Next I
            End With
            ' Six rows come from KS and KC, and jokers are shown as "T".
            With DataGridView3b
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                    ' Only the displayed suit changes for jokers, and KS(I) keeps its "A" or "B".
                    If KS(I) = "A" Or KS(I) = "B" Then
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(KS(I), SCard)
                    End If
                Next I
            End With
            ' Six rows come from DS and DC, using the same joker display as the KS grid.
            With DataGridView3c
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(DS(I), SCard)
                    End If
                Next I
            End With
            ' Returns once hand 3's grids are filled.
            Exit Sub
        ElseIf ReplayHand = 4 Then
            ' Hand 4 is the last grid-filling branch and uses DataGridView4 and its a, b and c
            ' grids with unchanged rules.
            With DataGridView4
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn,
                    New DataGridViewTextBoxColumn})
                End With
                ' The same names and 50/30 widths as the other hands give this table the same
                ' 420-pixel column width.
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
                ' Twelve trick rows are built with the same precedence: a joker in the suit array,
                ' then a joker in the name array when TrumpSuit is "N", then the CardArray lookup.
                For I = 0 To 11
                    If SouthSuit(I) = "A" Then
                        SCard = "BJ"
                    ElseIf SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    ElseIf TrumpSuit = "N" Then
                        If SName(I) = "A" Then
                            SCard = "BJ"
                            SName(I) = "T"
                            ' A joker keeps its card text; only the CardArray lookup below is
                            ' passed over.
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
                    ' Maps seat letters to player names, and with no match the previous value is
                    ' kept.
                    If LB(I) = "S" Then LeadBy = SouthName
                    If LB(I) = "W" Then LeadBy = WestName
                    If LB(I) = "E" Then LeadBy = EastName
                    If LB(I) = "N" Then LeadBy = NorthName
                    If WB(I) = "S" Then Wonby = SouthName
                    If WB(I) = "W" Then Wonby = WestName
                    If WB(I) = "E" Then Wonby = EastName
                    If WB(I) = "N" Then Wonby = NorthName
                    ' Rewriting "N" to "T" here still changes the shared arrays that every hand
                    ' reads.
                    If SName(I) = "N" Then SName(I) = "T"
                    If WName(I) = "N" Then WName(I) = "T"
                    If NName(I) = "N" Then NName(I) = "T"
                    If EName(I) = "N" Then EName(I) = "T"
                    .Rows.Add(SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby)
                Next I
            End With
            ' Hand 4's SS/SC list has twelve rows.
            With DataGridView4a
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                    .Rows.Add(SS(I), SCard)
                Next I
            End With
            ' Hand 4's KS/KC list has six rows.
            With DataGridView4b
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                    ' KS(I) values "A" and "B" are shown as "T" together with their joker card
                    ' text.
                    If KS(I) = "A" Or KS(I) = "B" Then
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(KS(I), SCard)
                    End If
                Next I
            End With
            ' Hand 4's DS/DC list has six rows.
            With DataGridView4c
                With .Columns
                    .AddRange(New DataGridViewColumn() {
                    New DataGridViewImageColumn,
                    New DataGridViewTextBoxColumn})
                End With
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
                    ' DS(I) values "A" and "B" are shown as "T" together with their joker card
                    ' text.
                    If DS(I) = "A" Or DS(I) = "B" Then
                        .Rows.Add("T", SCard)
                    Else
                        .Rows.Add(DS(I), SCard)
                    End If
                Next I
            End With
            ' Returns after the last grid-filling branch.
            Exit Sub
        Else
            ' Any ReplayHand outside 1 to 4, including 0, negative values and numbers above 4, is
            ' set to 5. The shared value stays 5 after the call whether or not the file below
            ' exists.
            ReplayHand = 5

            ' The file name is made from the folder, the fixed prefix, Iteration and the now-fixed
            ' hand number 5. For example, with Iteration equal to 3 it ends in
            ' "\HandReplayWithJokersRound-3-5.txt". CheckDirectory is used as given, with the
            ' backslash added here.
            ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & Iteration & "-" & ReplayHand & ".txt"
            ' The second form opens only when this file is already on disk, and nothing is read
            ' from it here.
            If My.Computer.FileSystem.FileExists(ReplayPath) Then
                ' The shared flag is set before the new form is created and shown, so it already
                ' holds "Y" when that form is built and loaded.
                DisplayingTieBreaker = "Y"
                ' The new form instance is kept in the shared FR5 reference, replacing any earlier
                ' instance held there. Show opens it without waiting, so this method returns while
                ' the form stays open.
                FR5 = New frmReplay2
                FR5.Show()
                Exit Sub
            Else
                ' With no replay file, the call ends with no grid or form change, and its only
                ' lasting effect is ReplayHand now being 5.
                Exit Sub
            End If
        End If

    End Sub

End Class
