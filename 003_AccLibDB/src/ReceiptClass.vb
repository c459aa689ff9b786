''' <summary>
''' Holds one receipt, a transfer of ReceiptAmount from a source account to a destination account,
''' and writes it through a DatabaseManagerClass transaction. InsertIntoDatabase takes a new ID from
''' GetNextID, inserts the receipt, adjusts both account balances and writes one statement row for
''' each side. The shared insert and replace functions call it without committing, then have
''' AccountsClass.RecalculateReceipts rework the statements before an optional commit. Each method
''' catches its own errors, rolls back the whole shared transaction, reports through ErrorMSG and
''' returns False or Nothing. So even with Commit False, earlier uncommitted work on the same DB is
''' lost on failure.
''' </summary>
Public Class ReceiptClass
    Public ReceiptID As Long = 0
    Public ReceiptNumber As String = ""
    Public ReceiptDate As String = ""
    ''' <summary>
    ''' -2 marks an account ID that is not set. InsertIntoDatabase refuses to save until both
    ''' account IDs have been changed from it.
    ''' </summary>
    Public SourceAccountID As Long = -2
    Public DestinationAccountID As Long = -2
    Public ReceiptAmount As Decimal = 0.0

    ''' <summary>
    ''' Deletes the old receipt row and inserts the new one under a fresh ID from GetNextID. It then
    ''' recalculates from the earlier of the two dates; ReceiptDate is a String, so "earlier" means
    ''' the lower of the two in string order.
    ''' </summary>
    Public Shared Function ReplaceReceiptAndRecalculate(ByVal DB As DatabaseManagerClass, ByVal OldRCP As ReceiptClass, ByVal NewRCP As ReceiptClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try
            ' The delete, insert and recalculation all run in DB's one transaction. Passing False
            ' to the inner calls leaves the single commit decision to this function's Commit
            ' argument.
            DB.ExecuteSQL("delete from receipts where receiptid=@0", OldRCP.ReceiptID)
            If Not NewRCP.InsertIntoDatabase(DB, ErrorMSG, False) Then
                Throw New Exception(ErrorMSG)
            End If

            Dim RecalculateFromDate = OldRCP.ReceiptDate
            If RecalculateFromDate > NewRCP.ReceiptDate Then
                RecalculateFromDate = NewRCP.ReceiptDate
            End If
            If Not AccountsClass.RecalculateReceipts(DB, RecalculateFromDate, ErrorMSG, False) Then
                Throw New Exception(ErrorMSG)
            End If
            If Commit Then
                DB.Commit()
            End If
            Return True

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Follows the replace path without the delete: it inserts the receipt without committing, then
    ''' passes the receipt's own date to RecalculateReceipts, and commits only when asked.
    ''' </summary>
    Public Shared Function InsertReceiptAndRecalculate(ByVal DB As DatabaseManagerClass, ByVal RCP As ReceiptClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try

            If Not RCP.InsertIntoDatabase(DB, ErrorMSG, False) Then
                Throw New Exception(ErrorMSG)
            End If

            If Not AccountsClass.RecalculateReceipts(DB, RCP.ReceiptDate, ErrorMSG, False) Then
                Throw New Exception(ErrorMSG)
            End If

            If Commit Then
                DB.Commit()
            End If
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fills this object's fields from the row with that ID. A missing row is raised as an error,
    ''' so it takes the same rollback-and-log path as a database failure.
    ''' </summary>
    Public Function LoadReceiptByReceiptID(ByVal DB As DatabaseManagerClass, ByVal RID As Long, ByRef ErrorMSG As String) As Boolean

        Try
            Dim DT = DB.FillDataTable("select * from receipts where receiptid=@0", RID)
            If DT.Rows.Count = 0 Then
                DT.Dispose()
                Throw New Exception("Could not locate receipt record.")
            End If

            ReceiptID = DT.Rows(0)("receiptid")
            ReceiptNumber = DT.Rows(0)("receiptnumber")
            ReceiptDate = DT.Rows(0)("receiptdate")
            SourceAccountID = DT.Rows(0)("sourceaccountid")
            DestinationAccountID = DT.Rows(0)("destinationaccountid")
            ReceiptAmount = DT.Rows(0)("receiptamount")

            DT.Dispose()
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Joins receipts to accounts twice, once as source and once as destination, so each row shows
    ''' both holder names in columns s and d. Receipts whose account IDs match no account row are
    ''' dropped by the join. Ordering by date, then ID, lists same-day receipts in the order their
    ''' IDs were issued.
    ''' </summary>
    Public Shared Function GetDataTableForReceipts(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String) As DataTable
        Try

            Dim SQL = " select                                                             " & ControlChars.NewLine +
                      "	receiptid,                                                       " & ControlChars.NewLine +
                      "	ReceiptNumber,                                                   " & ControlChars.NewLine +
                      "	ReceiptDate,                                                     " & ControlChars.NewLine +
                      "	ReceiptAmount,                                                   " & ControlChars.NewLine +
                      "	source.AccountHoldername     s,                                  " & ControlChars.NewLine +
                      "	destination.AccountHoldername d                                  " & ControlChars.NewLine +
                      " from accounts source,                                              " & ControlChars.NewLine +
                      "     accounts destination,                                          " & ControlChars.NewLine +
                      "	 receipts                                                        " & ControlChars.NewLine +
                      " where                                                              " & ControlChars.NewLine +
                      "     source.AccountID=Receipts.SourceAccountID and                  " & ControlChars.NewLine +
                      "	 destination.AccountID=Receipts.DestinationAccountID             " & ControlChars.NewLine +
                      " order by                                                           " & ControlChars.NewLine +
                      "     ReceiptDate,ReceiptID "
            Return DB.FillDataTable(SQL)


        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The ID is taken before validation, from GetNextID's own committed connection, so a receipt
    ''' rejected here still uses up a counter value.
    ''' </summary>
    Public Function InsertIntoDatabase(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try
            ReceiptID = DB.GetNextID()
            If SourceAccountID = -2 Then
                Throw New Exception("Source account ID not set.")
            End If
            If DestinationAccountID = -2 Then
                Throw New Exception("Destination account ID not set.")
            End If

            DB.ExecuteSQL("insert into receipts(receiptid,receiptnumber,receiptdate,sourceaccountid,destinationaccountid,receiptamount) " +
                          " values (@0,@1,@2,@3,@4,@5) ", ReceiptID, ReceiptNumber, ReceiptDate, SourceAccountID, DestinationAccountID, ReceiptAmount)
            ' Accounts are loaded after the receipt insert but before the balance updates, so
            ' AccountBalance holds the balance before this receipt. The statements' old and new
            ' balances are computed from it.
            Dim SourceAccount = New AccountsClass
            If Not SourceAccount.LoadFromDatabaseByAccountID(DB, SourceAccountID, ErrorMSG) Then
                Throw New Exception(ErrorMSG)
            End If

            Dim DestinationAccount = New AccountsClass
            If Not DestinationAccount.LoadFromDatabaseByAccountID(DB, DestinationAccountID, ErrorMSG) Then
                Throw New Exception(ErrorMSG)
            End If

            ' Example: amount 50, source balance 200, destination balance 10 gives a source of 150
            ' and a destination of 60, and accountversion rises by one on each account.
            DB.ExecuteSQL("update accounts set accountbalance=accountbalance - @0 ,  accountversion=accountversion+1 where accountid=@1", ReceiptAmount, SourceAccountID)
            DB.ExecuteSQL("update accounts set accountbalance=accountbalance + @0 ,  accountversion=accountversion+1 where accountid=@1", ReceiptAmount, DestinationAccountID)

            ' In the same example, the source statement records a change of -50, from 200 to 150.
            ' The destination statement records +50, from 10 to 60.
            Dim SourceStatement = New AccountsStatementClass
            SourceStatement.AccountID = SourceAccount.AccountID
            SourceStatement.BalanceChange = -ReceiptAmount
            SourceStatement.OldBalance = SourceAccount.AccountBalance
            SourceStatement.NewBalance = SourceAccount.AccountBalance - ReceiptAmount
            SourceStatement.ReceiptDate = ReceiptDate
            SourceStatement.ReceiptID = ReceiptID

            If Not SourceStatement.InsertIntoDatabase(DB, ErrorMSG, False) Then
                Throw New Exception(ErrorMSG)
            End If

            Dim DestinationStatement = New AccountsStatementClass
            DestinationStatement.AccountID = DestinationAccount.AccountID
            DestinationStatement.BalanceChange = ReceiptAmount
            DestinationStatement.OldBalance = DestinationAccount.AccountBalance
            DestinationStatement.NewBalance = DestinationAccount.AccountBalance + ReceiptAmount
            DestinationStatement.ReceiptDate = ReceiptDate
            DestinationStatement.ReceiptID = ReceiptID

            If Not DestinationStatement.InsertIntoDatabase(DB, ErrorMSG, False) Then
                Throw New Exception(ErrorMSG)
            End If

            If Commit Then
                DB.Commit()
            End If
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + ControlChars.NewLine + ControlChars.NewLine)
            Return False
        End Try
    End Function

End Class
