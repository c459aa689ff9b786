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
End Module
