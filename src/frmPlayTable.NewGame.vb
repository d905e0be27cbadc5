' Clicking Button1 clears the trick and board counters, the bump flags and four text boxes, then
' repaints the form before dealing the next round.
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        SouthNorthBoard = 0
        EastWestBoard = 0
        EastWestHasBump = ""
        SouthNorthHasBump = ""
        PlayNextGame = ""
        BTB.Text = "No"
        RTB.Text = "No"
        BTU.Text = ""
        RTU.Text = ""

        'Start a new round
        Me.Refresh()
        ' The form is repainted first so the reset boxes show before the new deal begins.
        NextDeal()
    End Sub

End Class
