' Holds one account row and the shared routines that read, insert, update and rebuild accounts
' through DatabaseManagerClass. Each method runs inside the caller's transaction: on any exception
' it rolls back, writes the message to ErrorMSG, logs the full exception and returns False or
' Nothing; it commits only when Commit is True. UpdateInDatabase checks AccountVersion against the
' stored row, so an instance should come from one of the Load methods before being updated.
' RecalculateReceipts rebuilds balances from a start date by replaying receipts through
' ReceiptClass.
Imports System
Imports System.Data.OleDb
Imports System.Data
Imports System.IO

Public Class AccountsClass
    ''' <summary>
    ''' Stays -1 until a Load method or InsertIntoDatabase sets it; GetDataTable leaves out any row
    ''' whose id is -1.
    ''' </summary>
    Public AccountID As Long = -1
    Public AccountHolderName As String = ""
    Public AccountBalance As Decimal = 0
    Public AccountNotes As String = ""
    ''' <summary>
    ''' Concurrency counter; UpdateInDatabase compares it with the stored value and the stored value
    ''' goes up by one on each successful update.
    ''' </summary>
    Public AccountVersion As Long = 1
    ''' <summary>
    ''' Removes statement rows from StartDate onward and zeroes every balance. Each account then
    ''' takes the newbalance of its remaining statement row with the largest id, or stays at 0 if
    ''' none is left. Receipts from StartDate are then deleted and reinserted one by one, ordered by
    ''' date and then id. Any failure rolls back the whole run, including the deletes. Pass Commit
    ''' False to keep the work open in a larger transaction.
    ''' </summary>
    Public Shared Function RecalculateReceipts(ByVal DB As DatabaseManagerClass, ByVal StartDate As String, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try
            DB.ExecuteSQL("delete from accountsstatement where receiptdate>=@0", StartDate)
            DB.ExecuteSQL("update accounts set accountbalance=0")

            Dim i As Integer
            Dim AccID As Object
            Dim dt, dt2 As DataTable
            dt = DB.FillDataTable("select * from accounts")

            For i = 0 To dt.Rows.Count - 1
                AccID = dt.Rows(i).Item("accountid")
                ' Sorting by id descending puts the row with the largest id first, and only that
                ' row's newbalance is used.
                dt2 = DB.FillDataTable("select * from accountsstatement where accountid=@0 order by id desc ", AccID)
                If dt2.Rows.Count <> 0 Then
                    Dim NewAccountBalance As Decimal = dt2.Rows(0).Item("newbalance")
                    DB.ExecuteSQL("update accounts set accountbalance=@0 where accountid=@1", NewAccountBalance, AccID)
                End If
                dt2.Dispose()
            Next
            dt.Dispose()

            Dim ReceiptID As Object

            dt = DB.FillDataTable("select receiptid from receipts where receiptdate>=@0 order by receiptdate,receiptid", StartDate)
            For i = 0 To dt.Rows.Count - 1
                ReceiptID = dt.Rows(i).Item(0)

                Dim Receipt As New ReceiptClass
                ' The receipt is loaded before it is deleted, so its values survive the delete and
                ' can be inserted again.
                If Receipt.LoadReceiptByReceiptID(DB, ReceiptID, ErrorMSG) = False Then
                    dt.Dispose()
                    Throw New Exception(ErrorMSG)
                End If
                DB.ExecuteSQL("delete from receipts where receiptid=@0", ReceiptID)
                ' Commit is False here, so every reinsert stays in the same transaction as the
                ' deletes above.
                If Receipt.InsertIntoDatabase(DB, ErrorMSG, False) = False Then
                    dt.Dispose()
                    Throw New Exception(ErrorMSG)
                End If
            Next
            If Commit = True Then DB.Commit()
            Return True 'success
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return False
        End Try
    End Function


    Public Shared Function GetDataTable(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String) As DataTable
        Try

            Dim SQL As String
            ' Sorted by holder name for display.
            SQL = "Select accountid,accountholdername,accountbalance,accountnotes,accountversion from accounts where accountid <> -1 order by accountholdername"
            Return DB.FillDataTable(SQL)
        Catch ex As Exception
            ' Rolls back even on this read, so a failure also discards the caller's pending work.
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return Nothing
        End Try
    End Function


    Public Function InsertIntoDatabase(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try
            Dim SQL As String = "insert into Accounts(accountid,accountholdername,accountbalance,accountnotes, accountversion) values (@0,@1,@2,@3,@4)"
            ' The new id is assigned to the instance before the insert. If the insert fails,
            ' AccountID still holds that unused id.
            AccountID = DB.GetNextID()
            DB.ExecuteSQL(SQL, AccountID, AccountHolderName, AccountBalance, AccountNotes, AccountVersion)
            If Commit = True Then DB.Commit()
            Return True 'success
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return False
        End Try
    End Function


    Public Function UpdateInDatabase(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try

            'lock the selected record
            DB.ExecuteSQL("update accounts set accountid=accountid where accountid=@0", AccountID)

            'verify record not changed
            Dim ACC As New AccountsClass
            If ACC.LoadFromDatabaseByAccountID(DB, AccountID, ErrorMSG) = False Then
                ACC = Nothing
                Throw New Exception(ErrorMSG)
            End If
            ' Example: this instance was loaded at version 3 and another user has since saved
            ' version 4, so the mismatch throws and the transaction is rolled back.
            If AccountVersion <> ACC.AccountVersion Then
                Throw New Exception("Account record changed")
            End If


            ' AccountBalance is not written here; only the name and notes change, and the version
            ' is raised in the same statement.
            DB.ExecuteSQL("update accounts set accountholdername=@0,accountnotes=@1,accountversion=accountversion+1 where accountid=@2", AccountHolderName, AccountNotes, AccountID)
            If Commit = True Then DB.Commit()
            Return True 'success
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return False
        End Try
    End Function


    Public Function LoadFromDatabaseByAccountID(ByVal DB As DatabaseManagerClass, ByVal AccID As Long, ByRef ErrorMSG As String) As Boolean
        Try

            Dim dt As DataTable = DB.FillDataTable("select * from accounts where accountid=@0", AccID)
            If dt.Rows.Count = 0 Then
                dt.Dispose()
                ' The missing id is put into the message in place of @0.
                Throw New Exception("Account record with id number @0 not found.".Replace("@0", AccID))
            End If

            AccountID = dt.Rows(0).Item("accountid")
            ' Appending "" turns a DBNull column into an empty string rather than failing the
            ' assignment.
            AccountHolderName = dt.Rows(0).Item("accountholdername") & ""
            AccountBalance = dt.Rows(0).Item("accountbalance")
            AccountNotes = dt.Rows(0).Item("accountnotes") & ""
            AccountVersion = dt.Rows(0).Item("accountversion")
            dt.Dispose()
            Return True 'success
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return False
        End Try
    End Function


    Public Function LoadFromDatabaseByAccountHolderName(ByVal DB As DatabaseManagerClass, ByVal AccName As String, ByRef ErrorMSG As String) As Boolean
        Try

            ' Only the first matching row is used if several accounts share the name.
            Dim dt As DataTable = DB.FillDataTable("select * from  accounts where accountholdername=@0", AccName)
            If dt.Rows.Count = 0 Then
                dt.Dispose()
                Throw New Exception("Account record with the name @0 not found.".Replace("@0", AccName))
            End If
            AccountID = dt.Rows(0).Item("accountid")
            AccountHolderName = dt.Rows(0).Item("accountholdername") & ""
            AccountBalance = dt.Rows(0).Item("accountbalance")
            AccountNotes = dt.Rows(0).Item("accountnotes") & ""
            AccountVersion = dt.Rows(0).Item("accountversion")
            dt.Dispose()
            Return True 'success
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return False
        End Try
    End Function

End Class
