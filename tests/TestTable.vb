Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Helpers shared by the tests: a fresh working folder and a message pump.</summary>
Friend Module TestTable

    ''' <summary>
    ''' Makes a new empty working folder current. Without MONO_IOMAP the program's C:\... paths
    ''' are plain names in the working folder, so each test gets its own data files.
    ''' </summary>
    Friend Function InFreshFolder() As String
        Dim Folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "bid2go-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Return Folder
    End Function

    ''' <summary>Pumps Windows messages (timers included) until Done is true or the time runs out.</summary>
    Friend Function PumpUntil(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 30) As Boolean
        Dim Limit As DateTime = DateTime.Now.AddSeconds(Seconds)
        Do Until Done()
            If DateTime.Now > Limit Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>The program's main form as the program makes it: the My.Forms default instance.</summary>
    Friend Function MainTable() As Global.Bid2GoEval.frmPlayTable
        Return Global.Bid2GoEval.My.MyProject.Forms.frmPlayTable
    End Function

    ''' <summary>Drops the default instance so that the next MainTable is a new form.</summary>
    Friend Sub CloseMainTable()
        Dim Table = Global.Bid2GoEval.My.MyProject.Forms.frmPlayTable
        Table.Hide()
        Global.Bid2GoEval.My.MyProject.Forms.frmPlayTable = Nothing
    End Sub

End Module
