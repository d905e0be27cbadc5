' Module-level private integer counters, reachable only from inside this module.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module North
	Private ControlCount As Integer
	Private R As Integer
	''' <summary>
	''' Both Winners and Losers are Integer, each starting at zero.
	''' </summary>
	Private Winners, Losers As Integer
End Module
