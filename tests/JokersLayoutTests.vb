''' <summary>
''' The table with jokers as "With Jokers" on the plain table opens it: the form is built by its
''' designer code, loads, and "Without Jokers" leads back to the plain table.
''' </summary>
Public Class JokersLayoutTests

    Private Shared Function JokerOption() As String
        Return File.ReadAllText("C:\BidwhistEvaluation\BidwhistJokerOption.txt").Trim()
    End Function

    <Fact>
    Public Sub WithJokersOpensTheJokersTableAndWithoutJokersGoesBack()
        InFreshFolder()
        AlreadyShowingJokers = ""
        ShowButtons = ""
        InTournament = ""
        ' A failing load is reported here instead of in an error dialog that would wait for a click.
        Dim Failure As Exception = Nothing
        Dim Catcher As New Threading.ThreadExceptionEventHandler(Sub(Sender, e) Failure = e.Exception)
        AddHandler Application.ThreadException, Catcher
        Dim Table = MainTable()
        Try
            Table.Show()
            Application.DoEvents()
            ' The title picture enables the toolstrip once the table has started.
            Table.ToolStrip1.Enabled = True
            Table.ToolStripTextBox11.PerformClick()
            Application.DoEvents()

            Dim JTable = frmJ
            Assert.Null(Failure)
            Assert.Equal("Y", JokerOption())
            Assert.True(JTable.Visible)
            Assert.False(Table.Visible)
            ' MainForm_Load ran to its end: its title, From4 cleared, the extra buttons hidden and the
            ' score boxes set onto the joker anchors.
            Assert.Equal("Bid 2 Go® Bidwhist - EVALUATION SYSTEM", JTable.Text)
            Assert.Equal("", From4)
            Assert.False(JTable.Button2.Visible)
            Assert.False(JTable.BTH.Visible)
            Assert.Equal(JTable.BJ4.Location, JTable.BTU.Location)
            Assert.Equal(JTable.RJ2.Location, JTable.txtRedBooks.Location)
            Assert.Equal(6, {JTable.D1, JTable.D2, JTable.D3, JTable.D4, JTable.D5, JTable.D6}.Count(Function(Box) JTable.Controls.Contains(Box)))

            JTable.ToolStripTextBox1.PerformClick()
            Application.DoEvents()
            Assert.Equal("N", JokerOption())
            Assert.Null(frmJ)
            Assert.True(JTable.IsDisposed)
            Assert.True(Table.Visible)
            Assert.Equal(4, MaxKittySize)
        Finally
            RemoveHandler Application.ThreadException, Catcher
            If frmJ IsNot Nothing AndAlso Not frmJ.IsDisposed Then frmJ.Close()
            CloseMainTable()
        End Try
    End Sub

End Class
