' Stand-in for the Outlook interop types (not served by the registry). The program only
' declares fields of these types and calls none of their members.
Namespace Microsoft.Office.Interop.Outlook

    Public Class [NameSpace]
    End Class

    Public Class Folder
    End Class

    Public Class MailItem
    End Class

End Namespace
