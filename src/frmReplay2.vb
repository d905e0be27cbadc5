Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' The tie-breaker hand (hand 5) of one replay set, laid out as one quadrant of frmReplay.
''' frmReplay sets DataVariables.ReplayPath to the set's hand-5 file before it shows this form.
''' </summary>
Partial Public Class frmReplay2
    Inherits System.Windows.Forms.Form

    Dim Spade As Bitmap, Heart As Bitmap, Club As Bitmap, Diamond As Bitmap, Trash As Bitmap
    Dim SouthName, WestName, NorthName, EastName As String
    ''' <summary>
    ''' Index 0 is a blank and 1 to 13 run from ace down to 2, as in frmReplay.
    ''' </summary>
    Dim CardArray() As String = {" ", "A", "K", "Q", "J", "10", "9", "8", "7", "6", "5", "4", "3", "2"}

    Private Sub frmReplay2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Row() As String
        Dim TrumpSuit As String = ""
        Dim Trick As Integer = -1
        Dim Seat As String
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM Tie Breaker Hand, Replay Set " & Iteration
        ' The seat names come from the same labels frmReplay reads.
        SouthName = frmPlayTable.txtSouthName.Text
        EastName = frmPlayTable.txtEastName.Text
        NorthName = frmPlayTable.txtNorthName.Text
        WestName = frmPlayTable.txtWestName.Text
        Spade = My.Resources.SPADE
        Heart = My.Resources.HEART
        Club = My.Resources.CLUB
        Diamond = My.Resources.DIAMOND
        Trash = My.Resources.TRASH
        Label2.Text = ReplayHand

        ' Trick grid: a suit image column and a card column per seat, then leader and winner.
        For Each Seat In New String() {"S", "W", "N", "E"}
            DataGridView1.Columns.Add(New DataGridViewImageColumn With {.Name = SeatWord(Seat) & " Suit", .HeaderText = PlayerName(Seat), .Width = 50})
            DataGridView1.Columns.Add(New DataGridViewTextBoxColumn With {.Name = SeatWord(Seat) & " Card", .HeaderText = " ", .Width = 30})
        Next
        DataGridView1.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Lead By", .HeaderText = "Lead", .Width = 50})
        DataGridView1.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Won By", .HeaderText = "Won", .Width = 50})
        For Each Grid As DataGridView In New DataGridView() {DataGridView1a, DataGridView1b, DataGridView1c}
            Grid.Columns.Add(New DataGridViewImageColumn With {.Width = 35})
            Grid.Columns.Add(New DataGridViewTextBoxColumn With {.Width = 30})
        Next

        ' Rows as SaveTournamentPlay writes them: B header, T boards, 12 tricks of S, N, E and W
        ' records, 6 O (kitty), 6 K (discards) and 12 H (South's hand). Field 6 is the suit and
        ' field 7 the card, 1 to 13 or A and B for the big and small joker.
        Using MyReader As New TextFieldParser(ReplayPath)
            MyReader.TextFieldType = FieldType.Delimited
            MyReader.SetDelimiters(",")
            While Not MyReader.EndOfData
                Row = MyReader.ReadFields()
                Select Case Row(0)
                    Case "B"
                        TrumpSuit = Row(3)
                        txtBid1.Text = Row(1) & " " & TrumpName(TrumpSuit) & IIf(Row(2) = "U", " Uptown", " Downtown")
                        ' O leaves the winner blank, E is Red and anything else Blue, as in frmReplay.
                        txtWH1.Text = IIf(Row(6) = "O", "", IIf(Row(6) = "E", "Red", "Blue"))
                    Case "T"
                        txtBlue1.Text = Row(1)
                        txtRed1.Text = Row(2)
                    Case "S", "N", "E", "W"
                        ' South's record opens each trick; all four records carry its leader and winner.
                        If Row(0) = "S" Then
                            Trick = Trick + 1
                            DataGridView1.Rows.Add()
                            DataGridView1.Rows(Trick).Cells("Lead By").Value = PlayerName(Row(4))
                            DataGridView1.Rows(Trick).Cells("Won By").Value = PlayerName(Row(5))
                            ' The bidder leads the first trick.
                            If Trick = 0 Then txtWinner1.Text = PlayerName(Row(4))
                        End If
                        DataGridView1.Rows(Trick).Cells(SeatWord(Row(0)) & " Suit").Value = Row(6)
                        DataGridView1.Rows(Trick).Cells(SeatWord(Row(0)) & " Card").Value = CardText(Row(6), Row(7))
                    Case "O"
                        DataGridView1b.Rows.Add(Row(6), CardText(Row(6), Row(7)))
                    Case "K"
                        DataGridView1c.Rows.Add(Row(6), CardText(Row(6), Row(7)))
                    Case "H"
                        ' A joker in South's hand is shown under the trump suit (trash in no trump).
                        If Row(7) = "A" Or Row(7) = "B" Then Row(6) = TrumpSuit
                        DataGridView1a.Rows.Add(Row(6), CardText(Row(6), Row(7)))
                End Select
            End While
        End Using
    End Sub

    Private Function SeatWord(ByVal Letter As String) As String
        Select Case Letter
            Case "S" : Return "South"
            Case "W" : Return "West"
            Case "N" : Return "North"
            Case Else : Return "East"
        End Select
    End Function

    Private Function PlayerName(ByVal Letter As String) As String
        Select Case Letter
            Case "S" : Return SouthName
            Case "W" : Return WestName
            Case "N" : Return NorthName
            Case "E" : Return EastName
            Case Else : Return ""
        End Select
    End Function

    Private Function TrumpName(ByVal Letter As String) As String
        Select Case Letter
            Case "S" : Return "Spades"
            Case "H" : Return "Hearts"
            Case "C" : Return "Clubs"
            Case "D" : Return "Diamonds"
            Case Else : Return "No"
        End Select
    End Function

    ''' <summary>
    ''' A joker is A (big) or B (small) in the card field, or in the suit field with card 0 when it
    ''' was played in no trump.
    ''' </summary>
    Private Function CardText(ByVal Suit As String, ByVal Value As String) As String
        If Value = "A" Or Suit = "A" Then Return "BJ"
        If Value = "B" Or Suit = "B" Then Return "SJ"
        Return CardArray(Val(Value))
    End Function

    ''' <summary>
    ''' The suit columns hold letters; each is drawn as its suit icon, and anything that is not S,
    ''' H, C or D (a joker's or no trump's letter) as the trash icon.
    ''' </summary>
    Private Sub Grid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
        Handles DataGridView1.CellFormatting, DataGridView1a.CellFormatting, DataGridView1b.CellFormatting, DataGridView1c.CellFormatting
        Dim Grid As DataGridView = CType(sender, DataGridView)
        Dim Letter As String = TryCast(e.Value, String)
        If Letter Is Nothing OrElse Not TypeOf Grid.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then
            Return
        End If
        Grid(e.ColumnIndex, e.RowIndex).ToolTipText = Letter
        Select Case Letter
            Case "S" : e.Value = Spade
            Case "H" : e.Value = Heart
            Case "C" : e.Value = Club
            Case "D" : e.Value = Diamond
            Case Else : e.Value = Trash
        End Select
    End Sub

End Class
