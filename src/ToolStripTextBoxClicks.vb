''' <summary>
''' The toolstrip options are ToolStripTextBoxes whose Click handlers carry each choice. Mono's
''' ToolStripTextBox does not raise its own Click when its text box is clicked, so the click is
''' passed on here; the .NET Framework raises it itself.
''' </summary>
Module ToolStripTextBoxClicks
    Public Sub PassOnTextBoxClicks(ByVal Strip As ToolStrip)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        For Each Item As ToolStripItem In Strip.Items
            Dim Box As ToolStripTextBox = TryCast(Item, ToolStripTextBox)
            If Box IsNot Nothing Then AddHandler Box.TextBox.Click, Sub() Box.PerformClick()
        Next
    End Sub
End Module
