Option Strict Off
Option Explicit On

''' <summary>
''' Dim makes these private to West; each holds one shared value.
''' </summary>
Module West
    Dim Aces As Integer
    Dim Kings As Integer
    Dim Queens As Integer
    Dim Twos As Integer
    Dim Threes As Integer
    Dim ControlCount As Integer
    Dim R As Integer
    ' these used to estimate winners and losers.
    ' Winners are top tricks in suit and CC
    Dim Winners As Integer
    Dim Losers As Integer
End Module
