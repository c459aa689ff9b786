' Writes one balance movement per receipt to the accountsstatement table and reads an account's
' movements back for a statement report. Each row records the balance before the receipt, the
' change and the balance after it, keyed by account and receipt. Errors roll back the open
' transaction, set ErrorMSG, are logged, and give False or Nothing.
Imports System
Imports System.Data.OleDb
Imports System.IO

Public Class AccountsStatementClass
    Public ID As Long = -1
    Public AccountID As Long = -1
    Public ReceiptID As Long = -1
    ''' <summary>
    ''' Kept as text. RecalculateReceipts compares this column with its start date using &gt;=.
    ''' </summary>
    Public ReceiptDate As String = ""
    Public OldBalance As Decimal = 0
    Public BalanceChange As Decimal = 0
    Public NewBalance As Decimal = 0
    Public Notes As String = ""

    Public Function InsertIntoDatabase(ByVal DB As DatabaseManagerClass, ByRef ErrorMSG As String, ByVal Commit As Boolean) As Boolean
        Try
            ' The id comes from GetNextID and is stored on the instance before the insert. This id
            ' is the tie-breaker when GenerateAccountStatement sorts rows that share a receipt
            ' date.
            ID = DB.GetNextID()
            DB.ExecuteSQL("insert into AccountsStatement(id,accountid,receiptid,receiptdate,oldbalance,balancechange,newbalance,notes) " + _
                           "                       values(@0,@1       ,@2       ,@3         ,@4        ,@5           ,@6        ,@7   )", _
                            ID, AccountID, ReceiptID, ReceiptDate, OldBalance, BalanceChange, NewBalance, Notes)
            If Commit = True Then DB.Commit()
            Return True
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The account's statement rows, oldest receipt date first, in the column order of the report's
    ''' AccountStatementDataTable. An account with no receipts gives an empty table.
    ''' </summary>
    Public Shared Function GenerateAccountStatement(ByVal DB As DatabaseManagerClass, ByVal AccID As Long, ByRef ErrorMSG As String) As DataTable
        Try
            ' These are inner joins, so a statement row whose account or receipt row is missing is
            ' left out. Rows on the same date keep their insert order through s.id.
            Return DB.FillDataTable("select s.id,s.accountid,s.receiptid,a.accountholdername,s.receiptdate,r.receiptnumber,s.oldbalance,s.balancechange,s.newbalance " + _
                                    "from accountsstatement s, accounts a, receipts r " + _
                                    "where s.accountid=@0 and a.accountid=s.accountid and r.receiptid=s.receiptid " + _
                                    "order by s.receiptdate,s.id", AccID)
        Catch ex As Exception
            DB.Rollback()
            ErrorMSG = ex.Message
            AppendToLog(ex.ToString + vbNewLine + vbNewLine)
            Return Nothing
        End Try
    End Function

End Class
