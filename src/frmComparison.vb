' Declares a form's private state (six bitmaps, name strings, per-direction string and integer
' arrays, file and board counters), builds the form through InitializeComponent, and releases the
' designer's component container when the form is disposed.
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmComparison
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Variables and Items"
    Private Spade As Bitmap, Heart As Bitmap, Club As Bitmap, Diamond As Bitmap, Player As Bitmap, Trash As Bitmap
    ''' <summary>
    ''' Untyped names in a VB declaration list take the next As clause, so ISAName through SouthName
    ''' are all String, while Response is Object.
    ''' </summary>
    Private FirstTime As String, Response As Object, ISAName, PassedAName, EastName, WestName, NorthName, SouthName As String
    Dim I As Integer, CardArray() As String
    Dim SName() As String, SouthSuit() As String, NName() As String, NorthSuit() As String, EName() As String, EastSuit() As String, WName() As String, WestSuit() As String
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until ReDim or assignment gives them storage.
    ''' </summary>
    Private Card() As Integer, LB() As String, WB() As String, LeadBy, Wonby As String
    Dim S As Integer, E As Integer, W As Integer, N As Integer, SCard, NCard, WCard, ECard, KCard, DCard As String
    Private FileNo As Integer, TrumpSuit, SetComparativeHand, OriginalWinner, Direction, WinningTeam As String, BlueBoard As Integer, RedBoard As Integer, Bid As String
    Dim SS() As String, SC() As Integer, KS() As String, KC() As Integer, DS() As String, DC() As Integer, KeepGrid1 As String, StartComparativeAnalysis As String
    Dim ComparativeFileMaster As Integer, ComparativeReplayHand As Integer
    Private HandFiveFiles() As String, HandFiveHandNumber() As String
    Private N5 As Integer, NextN5 As Integer

#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose and only when the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base cleanup still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
