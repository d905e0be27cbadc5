' Declares the state of a Windows Forms window as a partial class, so other parts of the class
' create and lay out the controls and supply all behavior. The controls are numbered picture boxes
' grouped by a seat letter N, S, E or W, one extra picture box per direction, and assorted
' buttons, text boxes, labels and three timers. Below them sit private fields that every method of
' the class shares: counters, strings, two arrays, per-seat top and left integers for twelve
' slots, and a final position and increment per seat. Because all of it is instance state, any
' method reads whatever another method left behind.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-visual components so they can be disposed together with the form; it is Nothing
    ''' until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The groups differ in size: E has four boxes (E1–E4), W twelve, N and S eleven each.
    ''' WithEvents lets Handles clauses in any part of this partial class bind to these controls,
    ''' and assigning a new object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents E4 As System.Windows.Forms.PictureBox
    Friend WithEvents E3 As System.Windows.Forms.PictureBox
    Friend WithEvents E2 As System.Windows.Forms.PictureBox
    Friend WithEvents E1 As System.Windows.Forms.PictureBox
    Friend WithEvents W12 As System.Windows.Forms.PictureBox
    Friend WithEvents W11 As System.Windows.Forms.PictureBox
    Friend WithEvents W10 As System.Windows.Forms.PictureBox
    Friend WithEvents W9 As System.Windows.Forms.PictureBox
    Friend WithEvents W8 As System.Windows.Forms.PictureBox
    Friend WithEvents W7 As System.Windows.Forms.PictureBox
    Friend WithEvents W6 As System.Windows.Forms.PictureBox
    Friend WithEvents W5 As System.Windows.Forms.PictureBox
    Friend WithEvents W4 As System.Windows.Forms.PictureBox
    Friend WithEvents W3 As System.Windows.Forms.PictureBox
    Friend WithEvents W2 As System.Windows.Forms.PictureBox
    Friend WithEvents W1 As System.Windows.Forms.PictureBox
    Friend WithEvents S11 As System.Windows.Forms.PictureBox
    Friend WithEvents S10 As System.Windows.Forms.PictureBox
    Friend WithEvents S9 As System.Windows.Forms.PictureBox
    Friend WithEvents S8 As System.Windows.Forms.PictureBox
    Friend WithEvents S7 As System.Windows.Forms.PictureBox
    Friend WithEvents S6 As System.Windows.Forms.PictureBox
    Friend WithEvents S5 As System.Windows.Forms.PictureBox
    Friend WithEvents S4 As System.Windows.Forms.PictureBox
    Friend WithEvents S3 As System.Windows.Forms.PictureBox
    Friend WithEvents S2 As System.Windows.Forms.PictureBox
    Friend WithEvents S1 As System.Windows.Forms.PictureBox
    Friend WithEvents N11 As System.Windows.Forms.PictureBox
    Friend WithEvents N10 As System.Windows.Forms.PictureBox
    Friend WithEvents N9 As System.Windows.Forms.PictureBox
    Friend WithEvents N8 As System.Windows.Forms.PictureBox
    Friend WithEvents N7 As System.Windows.Forms.PictureBox
    Friend WithEvents N6 As System.Windows.Forms.PictureBox
    Friend WithEvents N5 As System.Windows.Forms.PictureBox
    Friend WithEvents N4 As System.Windows.Forms.PictureBox
    Friend WithEvents N3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' One picture box per direction, kept apart from the numbered slot boxes above.
    ''' </summary>
    Friend WithEvents EastCard As System.Windows.Forms.PictureBox
    Friend WithEvents SouthCard As System.Windows.Forms.PictureBox
    Friend WithEvents WestCard As System.Windows.Forms.PictureBox
    Friend WithEvents NorthCard As System.Windows.Forms.PictureBox
    Friend WithEvents N2 As System.Windows.Forms.PictureBox
    Friend WithEvents N1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button4, Button5 and Button13 are PictureBox controls despite their names, so only
    ''' PictureBox members such as Image and Click exist on them.
    ''' </summary>
    Friend WithEvents Button4 As System.Windows.Forms.PictureBox
    Friend WithEvents Button5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Button13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These are real Button controls, unlike the Button-named picture boxes above.
    ''' </summary>
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so handlers may touch controls directly,
    ''' but a long-running handler holds up painting and input until it returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer10 As System.Windows.Forms.Timer
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents BtnLet As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Class-level String fields start as Nothing until a method assigns them.
    ''' </summary>
    Dim JustStarting As String
    Dim ShowingKitty As String
    ''' <summary>
    ''' Class-level Integer fields start at 0 and keep their last value between calls.
    ''' </summary>
    Dim Respond As Integer
    Dim CardNo As Integer
    Dim UseRandomizer As Integer
    ''' <summary>
    ''' I, R, IX, IY, IZ and the like are shared by every method, so a method that loops on one of
    ''' them and calls another method using the same field will find its counter changed on return.
    ''' </summary>
    Dim I As Integer
    ''' <summary>
    ''' The array stays Nothing until it is dimensioned, so indexing it before a ReDim raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim Used() As String
    Dim R As Integer
    Dim s As Integer
    Dim h As Integer
    Dim c As Integer
    Dim d As Integer
    Dim DiscardCount As Integer
    Dim Low As Integer
    Dim High As Integer
    Dim KittyCardCount As Integer
    Dim Path As String
    Dim currentField As String        'to read the current field. 
    Dim currentRow() As String        'to keep the current row values in an array.  
    Dim FieldNo As Integer
    Dim Card As String
    Dim Suit As String
    Dim Pos As Integer
    Dim Desc As String
    Dim Answer As String
    Dim PickedDirection As String
    Dim PDirection As String
    Dim PSuit As String
    Dim SSuit As String
    Dim SHOWSUITS As String
    Dim PickedUptownCombination As String
    Dim PickedDowntownCombination As String
    Dim PickedUptownCombinationValue As String
    Dim PickedDowntownCombinationValue As String
    ''' <summary>
    ''' These counts are held as Strings, so numeric comparison or arithmetic on them depends on
    ''' converting them to a number first.
    ''' </summary>
    Dim Suit1TotalCount As String
    Dim Suit2TotalCount As String
    Dim Suit3TotalCount As String
    Dim FirstTime As String
    Dim CTL As Integer
    Dim NDX As Integer
    Dim IX As Integer
    Dim IY As Integer
    Dim IZ As Integer
    ''' <summary>
    ''' Each seat gets twelve numbered slots, with one Integer for top (T) and one for left (L) per
    ''' slot. All of them stay 0 until assigned, so a position taken from an unassigned slot is the
    ''' top-left corner of its container.
    ''' </summary>
    Dim NC1T As Integer 'NC= NORTH CARD, T=TOP 
    Dim NC2T As Integer 'NC= NORTH CARD
    Dim NC3T As Integer 'NC= NORTH CARD
    Dim NC4T As Integer 'NC= NORTH CARD
    Dim NC5T As Integer 'NC= NORTH CARD
    Dim NC6T As Integer 'NC= NORTH CARD
    Dim NC7T As Integer 'NC= NORTH CARD
    Dim NC8T As Integer 'NC= NORTH CARD
    Dim NC9T As Integer 'NC= NORTH CARD
    Dim NC10T As Integer 'NC= NORTH CARD
    Dim NC11T As Integer 'NC= NORTH CARD
    Dim NC12T As Integer 'NC= NORTH CARD

    ''' <summary>
    ''' The left-coordinate set for the same twelve N slots; slot k here pairs with NCkT above.
    ''' </summary>
    Dim NC1L As Integer
    Dim NC2L As Integer
    Dim NC3L As Integer
    Dim NC4L As Integer
    Dim NC5L As Integer
    Dim NC6L As Integer
    Dim NC7L As Integer
    Dim NC8L As Integer
    Dim NC9L As Integer
    Dim NC10L As Integer
    Dim NC11L As Integer
    Dim NC12L As Integer

    ''' <summary>
    ''' The S block mirrors the N block slot for slot.
    ''' </summary>
    Dim SC1T As Integer
    Dim SC2T As Integer
    Dim SC3T As Integer
    Dim SC4T As Integer
    Dim SC5T As Integer
    Dim SC6T As Integer
    Dim SC7T As Integer
    Dim SC8T As Integer
    Dim SC9T As Integer
    Dim SC10T As Integer
    Dim SC11T As Integer
    Dim SC12T As Integer

    Dim SC1L As Integer
    Dim SC2L As Integer
    Dim SC3L As Integer
    Dim SC4L As Integer
    Dim SC5L As Integer
    Dim SC6L As Integer
    Dim SC7L As Integer
    Dim SC8L As Integer
    Dim SC9L As Integer
    Dim SC10L As Integer
    Dim SC11L As Integer
    Dim SC12L As Integer

    ''' <summary>
    ''' The E block also has twelve slots, though only four E picture boxes are declared.
    ''' </summary>
    Dim EC1T As Integer
    Dim EC2T As Integer
    Dim EC3T As Integer
    Dim EC4T As Integer
    Dim EC5T As Integer
    Dim EC6T As Integer
    Dim EC7T As Integer
    Dim EC8T As Integer
    Dim EC9T As Integer
    Dim EC10T As Integer
    Dim EC11T As Integer
    Dim EC12T As Integer

    Dim EC1L As Integer
    Dim EC2L As Integer
    Dim EC3L As Integer
    Dim EC4L As Integer
    Dim EC5L As Integer
    Dim EC6L As Integer
    Dim EC7L As Integer
    Dim EC8L As Integer
    Dim EC9L As Integer
    Dim EC10L As Integer
    Dim EC11L As Integer
    Dim EC12L As Integer

    ''' <summary>
    ''' The W block mirrors the others and matches the twelve W picture boxes one to one.
    ''' </summary>
    Dim WC1T As Integer
    Dim WC2T As Integer
    Dim WC3T As Integer
    Dim WC4T As Integer
    Dim WC5T As Integer
    Dim WC6T As Integer
    Dim WC7T As Integer
    Dim WC8T As Integer
    Dim WC9T As Integer
    Dim WC10T As Integer
    Dim WC11T As Integer
    Dim WC12T As Integer

    Dim WC1L As Integer
    Dim WC2L As Integer
    Dim WC3L As Integer
    Dim WC4L As Integer
    Dim WC5L As Integer
    Dim WC6L As Integer
    Dim WC7L As Integer
    Dim WC8L As Integer
    Dim WC9L As Integer
    Dim WC10L As Integer
    Dim WC11L As Integer
    Dim WC12L As Integer


    ''' <summary>
    ''' For each seat letter there is a final top and left and a top and left increment. An
    ''' increment left at 0 leaves unchanged any value it is added to.
    ''' </summary>
    Dim FinalNT As Integer  '<-final top 
    Dim FinalNL As Integer
    Dim MoveNTIncrement As Integer
    Dim MoveNLIncrement As Integer
    Dim FinalST As Integer
    Dim FinalSL As Integer
    Dim MoveSTIncrement As Integer
    Dim MoveSLIncrement As Integer
    Dim FinalET As Integer
    Dim FinalEL As Integer
    Dim MoveETIncrement As Integer
    Dim MoveELIncrement As Integer
    Dim FinalWT As Integer
    Dim FinalWL As Integer
    Dim MoveWTIncrement As Integer
    Dim MoveWLIncrement As Integer

End Class
