' Declares the designer-side half of a Windows Forms form: the components container, the buttons,
' labels, tool strip label and picture box it shows, and many private fields that hold state
' between the form's event handlers. No methods appear here. Every field starts at its default (0
' for Integer, Nothing for String and arrays) until other code in the partial class assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in the partial class attach to these controls' events through
    ''' Handles clauses, and reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents BJ4 As System.Windows.Forms.Button
    Friend WithEvents BJ1 As System.Windows.Forms.Button
    Friend WithEvents BJ2 As System.Windows.Forms.Button
    Friend WithEvents RJ3 As System.Windows.Forms.Button
    Friend WithEvents RJ4 As System.Windows.Forms.Button
    Friend WithEvents RJ1 As System.Windows.Forms.Button
    Friend WithEvents RJ2 As System.Windows.Forms.Button
    Friend WithEvents BtnLet As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents lblTournament As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox

    Private tNumbers() As Integer
    Private ShowingKitty As String
    Private FirstTRound As String
    Private Response As Integer
    Private CardNo As Integer
    Private Respond As Integer
    Private UseRandomizer As Integer
    Private I As Integer
    Private Used() As String
    Private R As Integer
    Private S As Integer
    Private H As Integer
    Private C As Integer
    Private D As Integer
    Private DiscardCount As Integer
    Private Low As Integer
    Private High As Integer
    Private KittyCardCount As Integer
    Private Path As String
    Private DealPath As String
    Private currentField As String
    Private currentRow() As String
    Private FieldNo As Integer
    Private GoingBack As String
    Private Card As String
    Private Suit As String
    Private Pos As Integer
    Private Desc As String
    Private Answer As String
    Private PickedDirection As String
    Private PDirection As String
    Private PSuit As String
    Private SSuit As String
    Private SHOWSUITS As String
    Private RName As String
    Private PickedUptownCombination As String
    Private PickedDowntownCombination As String
    Private PickedUptownCombinationValue As String
    Private PickedDowntownCombinationValue As String
    Private Suit1TotalCount As String
    Private Suit2TotalCount As String
    Private Suit3TotalCount As String
    Private FirstTime As String
    Private CTL As Integer
    Private NDX As Integer
    ''' <summary>
    ''' In VB a single As clause applies to every name in the list, so IX, IY and IZ are all
    ''' Integer.
    ''' </summary>
    Private IX, IY, IZ As Integer

    ''' <summary>
    ''' Prefixes N, S, E and W each get twelve numbered T and L fields, 24 per prefix. They are
    ''' separate fields, not arrays, so code must name each one and cannot reach them with an index.
    ''' </summary>
    Private NC1T, NC2T, NC3T, NC4T, NC5T As Integer
    Private NC6T, NC7T, NC8T, NC9T, NC10T, NC11T, NC12T As Integer
    Private NC1L, NC2L, NC3L, NC4L, NC5L As Integer
    Private NC6L, NC7L, NC8L, NC9L, NC10L, NC11L, NC12L As Integer

    Private SC1T, SC2T, SC3T, SC4T, SC5T As Integer
    Private SC6T, SC7T, SC8T, SC9T, SC10T, SC11T, SC12T As Integer
    Private SC1L, SC2L, SC3L, SC4L, SC5L As Integer
    Private SC6L, SC7L, SC8L, SC9L, SC10L, SC11L, SC12L As Integer

    Private EC1T, EC2T, EC3T, EC4T, EC5T As Integer
    Private EC6T, EC7T, EC8T, EC9T, EC10T, EC11T, EC12T As Integer
    Private EC1L, EC2L, EC3L, EC4L, EC5L As Integer
    Private EC6L, EC7L, EC8L, EC9L, EC10L, EC11L, EC12L As Integer

    Private WC1T, WC2T, WC3T, WC4T, WC5T As Integer
    Private WC6T, WC7T, WC8T, WC9T, WC10T, WC11T, WC12T As Integer
    Private WC1L, WC2L, WC3L, WC4L, WC5L As Integer
    Private WC6L, WC7L, WC8L, WC9L, WC10L, WC11L, WC12L As Integer

    ''' <summary>
    ''' Each of the four prefixes also has a Final T/L pair and two Move increments. Like the
    ''' numbered fields, they start at 0 until assigned.
    ''' </summary>
    Private FinalNT, FinalNL As Integer
    Private MoveNTIncrement As Integer
    Private MoveNLIncrement As Integer

    Private FinalST, FinalSL As Integer
    Private MoveSTIncrement As Integer
    Private MoveSLIncrement As Integer

    Private FinalET, FinalEL As Integer
    Private MoveETIncrement As Integer
    Private MoveELIncrement As Integer

    Private FinalWT, FinalWL As Integer
    Private MoveWTIncrement As Integer
    Private MoveWLIncrement As Integer
End Class
