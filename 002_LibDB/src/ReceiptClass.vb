Imports System.IO
Public Class ReceiptClass
    Public ReceiptID As Long = 0
    Public ReceiptNumber As String = ""
    Public ReceiptDate As String = ""
    ''' <summary>
    ''' -2 marks an account ID as not yet set; InsertIntoDatabase rejects a receipt while either
    ''' account ID still holds it.
    ''' </summary>
    Public SourceAccountID As Long = -2
    Public DestinationAccountID As Long = -2
    Public ReceiptAmount As Decimal = 0

    ''' <summary>
    ''' Swaps one receipt for another inside the caller's transaction. Every inner call passes
    ''' Commit False, so the delete, the insert and the recalculation persist together or not at
    ''' all.
    ''' </summary>
    Public Shared Function ReplaceReceiptAndRecalculate(ByVal DB As DatabaseManagerClass, _
                                                        ByVal OldRCP As ReceiptClass, _
                                                        ByVal NewRCP As ReceiptClass, _
                                                        ByRef ErrorMSG As String, _
                                                        ByVal Commit As Boolean) As Boolean
        Dim RecalculateFromDate As String
        Dim ret As Boolean

        Try

            ' Only the receipt row is removed here; balances are not adjusted before the
            ' recalculation below.
            DB.ExecuteSQL("delete from receipts where receiptid=@0", OldRCP.ReceiptID)

            ' InsertIntoDatabase assigns NewRCP a fresh ID from GetNextID, so the replacement
            ' never reuses OldRCP's ID.
            ret = NewRCP.InsertIntoDatabase(DB, ErrorMSG, False)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If

            RecalculateFromDate = OldRCP.ReceiptDate
            ' Dates are compared as strings, so the earlier one is picked correctly only when the
            ' stored format sorts lexically, as a year-first layout does. The earlier date is
            ' passed on so the recalculation starts no later than either receipt.
            If RecalculateFromDate > NewRCP.ReceiptDate Then
                RecalculateFromDate = NewRCP.ReceiptDate
            End If

            ret = AccountsClass.RecalculateReceipts(DB, RecalculateFromDate, ErrorMSG, False)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If

            If Commit = True Then
                DB.Commit()
            End If

            Return True

        Catch ex As Exception
            ' When an inner call fails, it has already rolled back. This second Rollback then
            ' discards only the empty transaction that the first one opened, and it also undoes
            ' the delete when the insert was never reached.
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Inserts one receipt and recalculates from its date onward in a single transaction. The work
    ''' is committed only when Commit is True; otherwise the caller must commit on DB.
    ''' </summary>
    Public Shared Function InsertReceiptAndRecalculate(ByVal DB As DatabaseManagerClass, _
                                                        ByVal RCP As ReceiptClass, _
                                                        ByRef ErrorMSG As String, _
                                                       ByVal Commit As Boolean) As Boolean
        Dim ret As Boolean

        Try

            ret = RCP.InsertIntoDatabase(DB, ErrorMSG, False)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If

            ret = AccountsClass.RecalculateReceipts(DB, RCP.ReceiptDate, ErrorMSG, False)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If

            If Commit = True Then
                DB.Commit()
            End If

            Return True

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills this instance's fields from the row with the given ID.
    ''' </summary>
    Public Function LoadReceiptByReceiptID(ByVal DB As DatabaseManagerClass, _
                                          ByVal RID As Long, _
                                          ByRef ErrorMSG As String) As Boolean
        Dim Data As DataTable

        Try

            Data = DB.FillDataTable("select * from receipts where receiptid=@0", RID)
            If Data.Rows.Count = 0 Then
                Data.Dispose()
                ' Any failure, including a missing row, ends in the catch below, which rolls back
                ' DB. Work the caller has not yet committed is discarded along with it.
                Throw New Exception("Could not locate receipt record.")
            End If

            ReceiptID = Data.Rows(0)("receiptid")
            ReceiptNumber = Data.Rows(0)("receiptnumber")
            ReceiptDate = Data.Rows(0)("receiptdate")
            SourceAccountID = Data.Rows(0)("sourceaccountid")
            DestinationAccountID = Data.Rows(0)("destinationaccountid")
            ' Each value is converted implicitly from the column's object to the field's type; a
            ' DBNull in any column throws and takes the failure path.
            ReceiptAmount = Data.Rows(0)("receiptamount")
            Data.Dispose()

            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function

    Public Shared Function GetDataTableForReceipts(ByVal DB As DatabaseManagerClass, _
                                                   ByRef ErrorMSG As String) As DataTable
        Dim SQL As String

        Try

            ' The accounts table is joined twice, once as source and once as destination, through
            ' the where clause. A receipt whose source or destination account row is missing does
            ' not appear. The holder names come back as columns s and d.
            SQL = " select                                                             " & vbCrLf & _
                  vbTab & "receiptid,                                                       " & vbCrLf & _
                  vbTab & "ReceiptNumber,                                                   " & vbCrLf & _
                  vbTab & "ReceiptDate,                                                     " & vbCrLf & _
                  vbTab & "ReceiptAmount,                                                   " & vbCrLf & _
                  vbTab & "source.AccountHoldername     s,                                  " & vbCrLf & _
                  vbTab & "destination.AccountHoldername d                                  " & vbCrLf & _
                  " from accounts source,                                              " & vbCrLf & _
                  "     accounts destination,                                          " & vbCrLf & _
                  vbTab & " receipts                                                        " & vbCrLf & _
                  " where                                                              " & vbCrLf & _
                  "     source.AccountID=Receipts.SourceAccountID and                  " & vbCrLf & _
                  vbTab & " destination.AccountID=Receipts.DestinationAccountID             " & vbCrLf & _
                  " order by                                                           " & vbCrLf & _
                  "     ReceiptDate,ReceiptID "


            Return DB.FillDataTable(SQL)

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            ' Callers get Nothing on failure and must check for it before using the table.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Writes the receipt, moves ReceiptAmount from the source balance to the destination balance,
    ''' and records one statement row for each account. Everything stays in DB's transaction unless
    ''' Commit is True.
    ''' </summary>
    Public Function InsertIntoDatabase(ByVal DB As DatabaseManagerClass, _
                                       ByRef ErrorMSG As String, _
                                       ByVal Commit As Boolean) As Boolean

        Dim SourceAccount As AccountsClass
        Dim DestinationAccount As AccountsClass
        Dim SourceStatement As AccountsStatementClass
        Dim DestinationStatement As AccountsStatementClass
        Dim ret As Boolean

        Try

            ' The ID is taken before the checks below and is committed on its own connection by
            ' GetNextID, so a rejected receipt still uses up a number.
            ReceiptID = DB.GetNextID
            If SourceAccountID = -2 Then
                Throw New Exception("Source account ID not set.")
            End If

            If DestinationAccountID = -2 Then
                Throw New Exception("Destination account ID not set.")
            End If

            DB.ExecuteSQL("insert into receipts(receiptid,receiptnumber,receiptdate,sourceaccountid,destinationaccountid,receiptamount) " & _
                          " values (@0,@1,@2,@3,@4,@5) ", ReceiptID, ReceiptNumber, ReceiptDate, SourceAccountID, DestinationAccountID, ReceiptAmount)


            SourceAccount = New AccountsClass
            ' Both accounts are loaded before the balance updates, so AccountBalance still holds
            ' the balance from before this receipt. A missing account throws, and the rollback
            ' removes the receipt row inserted above.
            ret = SourceAccount.LoadFromDatabaseByAccountID(DB, SourceAccountID, ErrorMSG)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If

            DestinationAccount = New AccountsClass
            ret = DestinationAccount.LoadFromDatabaseByAccountID(DB, DestinationAccountID, ErrorMSG)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If


            ' Besides the balance, accountversion is increased by one on each account that the
            ' receipt changes.
            DB.ExecuteSQL("update accounts set accountbalance=accountbalance - @0 ,  accountversion=accountversion+1 where accountid=@1", ReceiptAmount, SourceAccountID)
            DB.ExecuteSQL("update accounts set accountbalance=accountbalance + @0 ,  accountversion=accountversion+1 where accountid=@1", ReceiptAmount, DestinationAccountID)

            SourceStatement = New AccountsStatementClass
            SourceStatement.AccountID = SourceAccount.AccountID
            SourceStatement.BalanceChange = -ReceiptAmount
            SourceStatement.OldBalance = SourceAccount.AccountBalance
            ' Statement values come from the balances read before the updates. For example, with a
            ' source balance of 100, a destination balance of 50 and an amount of 30, the source
            ' statement shows 100 to 70 with a change of -30, and the destination statement shows
            ' 50 to 80 with a change of +30.
            SourceStatement.NewBalance = SourceAccount.AccountBalance - ReceiptAmount
            SourceStatement.ReceiptDate = ReceiptDate
            SourceStatement.ReceiptID = ReceiptID
            ret = SourceStatement.InsertIntoDatabase(DB, ErrorMSG, False)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If


            DestinationStatement = New AccountsStatementClass
            DestinationStatement.AccountID = DestinationAccount.AccountID
            DestinationStatement.BalanceChange = ReceiptAmount
            DestinationStatement.OldBalance = DestinationAccount.AccountBalance
            DestinationStatement.NewBalance = DestinationAccount.AccountBalance + ReceiptAmount
            DestinationStatement.ReceiptDate = ReceiptDate
            DestinationStatement.ReceiptID = ReceiptID
            ret = DestinationStatement.InsertIntoDatabase(DB, ErrorMSG, False)
            If ret = False Then
                Throw New Exception(ErrorMSG)
            End If


            If Commit = True Then
                DB.Commit()
            End If


            Return True

        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString & vbCrLf & vbCrLf)
            Return False
        End Try

    End Function

End Class
