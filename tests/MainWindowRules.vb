' The rules that the main window's jobs rest on.
Public Class MainWindowRules
    <Fact>
    Public Sub AnEmptyHolderNameOrAmountIsRefused()
        ' The account count is taken before the window opens, so the end can check that no row was
        ' added.
        Dim AccountsBefore = CInt(Scalar("select count(*) from accounts"))
        Using W = Shown(Of AddAccountWindow)()
            W.AccountHolderName.Text = "  "
            ' A name of only spaces must show exactly one message box and keep the window from
            ' closing with OK.
            Assert.Equal(1, ClickCountingMessages(W.Button1))
            Assert.NotEqual(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal(AccountsBefore, CInt(Scalar("select count(*) from accounts")))

        NewAccount("no amount")
        Dim ReceiptsBefore = CInt(Scalar("select count(*) from receipts"))
        Using W = Shown(Of DepositMoneyWindow)()
            W.ReceiptNumber.Text = "N1"
            W.DestinationAccount.SelectedItem = "no amount"
            ' A number and an account are set but no amount, so exactly one message must show and
            ' no receipt may be saved.
            Assert.Equal(1, ClickCountingMessages(W.Button1))
            Assert.NotEqual(DialogResult.OK, W.DialogResult)
        End Using
        Assert.Equal(ReceiptsBefore, CInt(Scalar("select count(*) from receipts")))
    End Sub

    <Fact>
    Public Sub AnotherUserLogsInWithNoMessageAndNoSystemUsersTabEvenWhenALoadFails()
        Dim DB = Open()
        Dim Er As String = ""
        ' Clerk is an enabled user other than admin.
        Assert.True(New UsersClass With {.UserName = "clerk", .UserPassword = "pw", .UserStatus = "enabled"}.InsertIntoDatabase(DB, Er, True), Er)
        DB.CloseDatabase()
        Using W As New ApplicationMainWindow
            ' Showing the window runs its Load, which brings up the login window that the timer
            ' fills in. With nothing failing, no message may show, and TabPage4 must not be among
            ' the tabs for clerk.
            Assert.Equal(0, LogInAsClerkCountingMessages(W))
            Assert.DoesNotContain(W.TabPage4, W.TabControl1.TabPages.Cast(Of TabPage))
        End Using
        Using W As New ApplicationMainWindow
            ' a grid bound to anything but a BindingSource makes its fill fail
            W.AccountsDataGridView.DataSource = New DataTable
            ' The failing accounts fill must show exactly one message, and TabPage4 must still be
            ' missing.
            Assert.Equal(1, LogInAsClerkCountingMessages(W))
            Assert.DoesNotContain(W.TabPage4, W.TabControl1.TabPages.Cast(Of TabPage))
        End Using
    End Sub

    ' Shows the main window, logs in as clerk through its login window, and closes each message box
    ' that its Load shows; returns how many it showed.
    Private Shared Function LogInAsClerkCountingMessages(ByVal W As ApplicationMainWindow) As Integer
        Dim Count = 0
        ' The timer ticks on the UI thread while the login window and any message box wait for
        ' input. Its handler can therefore fill and click the login window and close each message
        ' box. The timer is disposed once Show returns.
        Using Answer As New Timer With {.Interval = 50}
            AddHandler Answer.Tick, Sub()
                                        For Each Window In Application.OpenForms.Cast(Of Form).ToList()
                                            Dim Login = TryCast(Window, ApplicationLoginWindow)
                                            If Login IsNot Nothing Then
                                                Login.txUserName.Text = "clerk"
                                                Login.txPassword.Text = "pw"
                                                Login.Button1.PerformClick()
                                            ElseIf Window.GetType().Name.Contains("MessageBox") Then
                                                Count += 1
                                                Window.Close()
                                            End If
                                        Next
                                    End Sub
            Answer.Start()
            W.Show()
        End Using
        Return Count
    End Function

    <Fact>
    Public Sub AFailedGridFillIsReportedEvenWhenTheLogCanNotBeWritten()
        Using W As New ApplicationMainWindow
            W.UsersDGV.DataSource = New DataTable
            Dim DB = Open()
            Dim Er As String = ""
            ' With the log path blocked by a folder, the failing users fill must still return
            ' False and leave text in Er.
            WithUnwritableLog(Sub() Assert.False(GUIModule.FillDGVWithUsers(W.UsersDGV, DB, Er)))
            DB.CloseDatabase()
            Assert.NotEqual("", Er)
            ' After the failure the grid is left with no data source.
            Assert.Null(W.UsersDGV.DataSource)
        End Using
    End Sub
End Class
