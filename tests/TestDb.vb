' Helpers shared by the tests: connections and plain reads of the database the stand-in serves.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestDb
    Function Open() As DatabaseManagerClass
        Dim DB As New DatabaseManagerClass
        Dim Er As String = ""
        Assert.True(DB.OpenDatabaseConnection(Er), Er)
        Return DB
    End Function

    Function Scalar(ByVal SQL As String, ByVal ParamArray PRM() As Object) As Object
        Dim DB = Open()
        Try
            Dim DT = DB.FillDataTable(SQL, PRM)
            Return If(DT.Rows.Count = 0, Nothing, DT.Rows(0)(0))
        Finally
            DB.CloseDatabase()
        End Try
    End Function

    Function NewAccount(ByVal Name As String) As AccountsClass
        Dim DB = Open()
        Dim Acc As New AccountsClass With {.AccountHolderName = Name}
        Dim Er As String = ""
        Assert.True(Acc.InsertIntoDatabase(DB, Er, True), Er)
        DB.CloseDatabase()
        Return Acc
    End Function

    Function Receipt(ByVal Source As Long, ByVal Destination As Long, ByVal Amount As Decimal, ByVal ReceiptDate As String) As ReceiptClass
        Return New ReceiptClass With {.SourceAccountID = Source, .DestinationAccountID = Destination, .ReceiptAmount = Amount, .ReceiptDate = ReceiptDate, .ReceiptNumber = "T"}
    End Function

    Function Balance(ByVal AccountID As Long) As Decimal
        Return CDec(Scalar("select accountbalance from accounts where accountid=@0", AccountID))
    End Function

    ' Runs Body while the error log, c:\log\log.txt in the working folder, can not be written: a
    ' folder stands at its path. The log written before comes back afterwards.
    Sub WithUnwritableLog(ByVal Body As Action)
        Const LogPath = "c:\log\log.txt"
        Const KeptPath = LogPath & ".kept"
        If IO.File.Exists(LogPath) Then IO.File.Move(LogPath, KeptPath)
        IO.Directory.CreateDirectory(LogPath)
        Try
            Body()
        Finally
            IO.Directory.Delete(LogPath)
            If IO.File.Exists(KeptPath) Then IO.File.Move(KeptPath, LogPath)
        End Try
    End Sub
End Module
