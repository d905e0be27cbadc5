' Declares the form's state fields and controls, along with its construction and disposal. The
' fields are bitmaps, strings, integers and string and integer arrays. Nothing here assigns them,
' so each holds Nothing or zero until set. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form's own
' cleanup.
Imports System.Drawing.Graphics
Imports System
Imports Microsoft.Office.Interop.Outlook
Imports System.Drawing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These Bitmap fields start as Nothing; drawing with one before it is assigned would raise a
    ''' NullReferenceException.
    ''' </summary>
    Dim Spade As Bitmap
    Dim Heart As Bitmap
    Dim Club As Bitmap
    Dim Diamond As Bitmap
    Dim Player As Bitmap
    Dim Trash As Bitmap
    ''' <summary>
    ''' These String fields start as Nothing rather than an empty string, so comparisons or
    ''' concatenations must allow for that.
    ''' </summary>
    Dim ISAName As String
    Dim DisplayingTieBreaker As String
    Dim PassedAName As String
    Dim EastName As String
    Dim WestName As String
    Dim NorthName As String
    Dim SouthName As String
    Dim WinningTeam As String
    Dim BlueBoard As Integer
    Dim RedBoard As Integer
    Dim I As Integer
    ''' <summary>
    ''' These arrays are declared without a size, so each stays Nothing until it is assigned;
    ''' indexing one first would throw.
    ''' </summary>
    Dim CardArray As String()
    Dim SName As String()
    Dim SouthSuit As String()
    Dim NName As String()
    Dim NorthSuit As String()
    Dim EName As String()
    Dim EastSuit As String()
    Dim WName As String()
    Dim WestSuit As String()
    Dim Card As Integer()
    Dim LB As String()
    Dim WB As String()
    Dim LeadBy As String
    Dim Wonby As String
    Dim S As Integer
    Dim E As Integer
    Dim W As Integer
    Dim N As Integer
    Dim SCard As String
    Dim NCard As String
    Dim WCard As String
    Dim ECard As String
    Dim KCard As String
    Dim DCard As String
    Dim TrumpSuit As String
    Dim Direction As String
    Dim Bid As String
    ''' <summary>
    ''' The string arrays here are each followed by an integer array, forming three string and
    ''' integer pairs.
    ''' </summary>
    Dim SS As String()
    Dim SC As Integer()
    Dim KS As String()
    Dim KC As Integer()
    Dim DS As String()
    Dim DC As Integer()
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents txtBid4 As System.Windows.Forms.Label
    Friend WithEvents txtWinner4 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtReplayHand4 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtWH3 As System.Windows.Forms.Label
    Friend WithEvents txtWH2 As System.Windows.Forms.Label
    Friend WithEvents txtWH4 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent must run before any of the WithEvents controls are used, because they
    ''' stay Nothing until it creates them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's cleanup still runs if disposing the
        ' container throws.
        Try
            ' The container is disposed only during an explicit Dispose call, not during
            ' finalization, and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
