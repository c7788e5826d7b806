''' <summary>
''' Drives Form1's account fields through its controls, then checks both the account data files and
''' what the form shows. Each test runs on the UI thread in a fresh folder. SaveAccount and
''' StartWithTwoAccounts are the shared set-up; the second seeds two files and moves the form into
''' Set-up mode before any edit. Account files are numbered in creation order, AccountFile1.dat then
''' AccountFile2.dat, and a restart reads them back in that order.
''' </summary>
Public Class AccountTests

    ''' <summary>Set-up: fills in the account fields as a user would and presses Save.</summary>
    Private Function SaveAccount(ByVal Program As Form1, ByVal Name As String, ByVal Balance As String, Optional ByVal NewAccount As Boolean = False, Optional ByVal Remove As Boolean = False) As List(Of String)
        ' Both boxes are set on every call, not only when True, so a flag left checked by an
        ' earlier save in the same test cannot turn a rename into a removal or a new account.
        Program.NewAccountBox.Checked = NewAccount
        Program.RemoveAccountBox.Checked = Remove
        Program.AccountNames.Text = Name
        Program.OpeningBalances.Text = Balance
        ' The list holds the text of each dialog raised while Save runs, so an empty list means
        ' the save went through without a message.
        Return Dialogs(Sub() Program.SaveButton.PerformClick())
    End Function

    <Fact>
    Public Sub CreatedAccountsAreReadBackAtTheNextStart()
        OnUi(Sub()
                 NewFolder()
                 Dim Program = Start()
                 Assert.Empty(SaveAccount(Program, "Current", "250.00", NewAccount:=True))
                 Assert.Empty(SaveAccount(Program, "Savings", "500", NewAccount:=True))
                 ' Each record line comes back wrapped in quotes; "250.00" is kept as typed, while
                 ' "500" is stored as "500.00".
                 Assert.Equal({"""1,Current,250.00,"""}, ReadData("AccountFile1.dat"))
                 Assert.Equal({"""1,Savings,500.00,"""}, ReadData("AccountFile2.dat"))
                 Program.Close()

                 Dim Said As List(Of String) = Nothing
                 ' Restarting on the same folder is the second run, and the first dialog says so.
                 Program = Start(Said)
                 Assert.Contains("2nd time", Said(0))
                 Assert.Equal({"Current", "Savings"}, Program.AccountToggle.Items.Cast(Of String)())
                 Assert.Equal("Current", Program.AccountToggle.Text)
                 Assert.Equal("Display", Program.ModeIndicator.Text)
                 Program.Close()
             End Sub)
    End Sub

    ''' <summary>Two accounts on file; the program started on them, in Set-up mode.</summary>
    Private Function StartWithTwoAccounts() As Form1
        NewFolder()
        WriteData("AccountFile1.dat", "1,Current,250.00,")
        WriteData("AccountFile2.dat", "1,Savings,500.00,")
        Dim Program = Start()
        ' Two presses from the starting Display mode reach Set-up; the assert makes a change in
        ' that cycle fail here rather than inside each test.
        Program.VisualModeToggle.PerformClick()
        Program.VisualModeToggle.PerformClick()
        Assert.Equal("Set-up", Program.ModeIndicator.Text)
        Return Program
    End Function

    <Fact>
    Public Sub SwitchingAccountReadsItsFile()
        OnUi(Sub()
                 Dim Program = StartWithTwoAccounts()
                 Assert.Equal("250.00", Program.OpeningBalances.Text)
                 ' Changing the selection alone loads the chosen account's file into the fields,
                 ' with no dialog.
                 Assert.Empty(Dialogs(Sub() Program.AccountToggle.SelectedIndex = 1))
                 Assert.Equal("Savings", Program.AccountNames.Text)
                 Assert.Equal("500.00", Program.OpeningBalances.Text)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub RenamingAndRebalancingRewritesTheFile()
        OnUi(Sub()
                 Dim Program = StartWithTwoAccounts()
                 Program.AccountToggle.SelectedIndex = 1
                 ' With neither box checked, Save rewrites the selected account's own file: the
                 ' name changes in place and "750.5" is padded to "750.50".
                 Assert.Empty(SaveAccount(Program, "Deposit", "750.5"))
                 Assert.Equal({"""1,Deposit,750.50,"""}, ReadData("AccountFile2.dat"))
                 Assert.Equal({"Current", "Deposit"}, Program.AccountToggle.Items.Cast(Of String)())
                 Assert.Equal("Deposit", Program.AccountToggle.Text)
                 Assert.Equal("750.50", Program.OpeningBalances.Text)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub RemovingDeletesTheFileAndOpensTheNextAccount()
        OnUi(Sub()
                 Dim Program = StartWithTwoAccounts()
                 ' The first account is selected at start, so Remove acts on Current; its file is
                 ' deleted and the remaining account is loaded into the fields.
                 Assert.Empty(SaveAccount(Program, "Current", "250.00", Remove:=True))
                 Assert.False(File.Exists("AccountFile1.dat"))
                 Assert.Equal({"Savings"}, Program.AccountToggle.Items.Cast(Of String)())
                 Assert.Equal("Savings", Program.AccountNames.Text)
                 Assert.Equal("500.00", Program.OpeningBalances.Text)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyOpeningBalanceIsRefusedAndNothingIsWritten()
        OnUi(Sub()
                 NewFolder()
                 Dim Program = Start()
                 Dim Said = SaveAccount(Program, "Current", "", NewAccount:=True)
                 Assert.Equal({"Please enter an amount for the account's Opening Balance."}, Said)
                 Assert.False(File.Exists("AccountFile1.dat"))
                 Program.Close()
             End Sub)
    End Sub

End Class
