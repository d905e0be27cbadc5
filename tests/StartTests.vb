Public Class StartTests

    Private Shared Function ReadOption(ByVal Name As String) As String
        Return File.ReadAllText("C:\BidwhistEvaluation\" & Name).Trim()
    End Function

    <Fact>
    Public Sub MainFormLoadWritesDefaultsAndKeepsAChangedOption()
        InFreshFolder()
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        Assert.True(Directory.Exists("C:\BidwhistEvaluation"))
        Assert.Equal("B", ReadOption("BidwhistGameOption.txt"))
        Assert.Equal("N", ReadOption("BidwhistHalfBidOption.txt"))
        Assert.Equal("N", ReadOption("BidwhistJokerOption.txt"))
        CloseMainTable()

        File.WriteAllText("C:\BidwhistEvaluation\BidwhistGameOption.txt", "G" & vbCrLf)
        MainTable().Show()
        Application.DoEvents()
        Assert.Equal("G", ReadOption("BidwhistGameOption.txt"))
        Assert.Equal("N", ReadOption("BidwhistJokerOption.txt"))
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub ClickOnAToolstripOptionsTextSavesTheChoice()
        InFreshFolder()
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        Table.ToolStrip1.Enabled = True
        ' Under Mono the click lands on the option's text box, not on the toolstrip item.
        PlainTableTests.Raise(Table.ToolStripTextBox8.TextBox, "OnClick", EventArgs.Empty)
        Assert.Equal("G", ReadOption("BidwhistGameOption.txt"))
        CloseMainTable()
    End Sub

End Class
