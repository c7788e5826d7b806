' Validates the transaction grid and the setup data (the active account, then the direct debit
' rows) and draws the statement chart while filling the statement listbox. Both validators clear
' FaultFound first and stop at the first failing field. Some faults are reported with their own
' MsgBox. The failing field's code goes into SelectedField as a column digit, a grid letter (t for
' transactions, c for the account, d for direct debits) and the row or account index. After a
' call, FaultFound and SelectedField are left set for whatever runs next. DisplayGraph1 reads
' DisplayArray, OrderIndex and the account and transaction counters as they already stand, and
' rebuilds DisplayBox from empty on every call.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks transaction rows 0 through LastRow and stops at the first row that fails, so at most
    ''' one fault is recorded per call. Checks run in field order: description, amount, choice, day,
    ''' month, year, then the whole date. When ChangeMade is False nothing is examined and
    ''' FaultFound stays False.
    ''' </summary>
    Private Sub ValidateUpdateArray()

        'Set faults to false
        FaultFound = False
        Dim i As Integer
        i = 0
        'Change flag is set to true on leaving the description, amount, choice or cleared fields when a change is made.
        If ChangeMade Then

            'Examine each entry in the array
            While i <= LastRow And FaultFound = False

                'If the transaction is marked as deleted then it is not validated
                If Not TransactionArray(i).Deleted = "y" Then

                    'If any field is populated then the description will be mandatory
                    If TransactionArray(i).Description = "" And _
                    TransactionArray(i).Amount <> "" And _
                    TransactionArray(i).Choice <> "" And _
                    TransactionArray(i).DateDay <> "" And _
                    TransactionArray(i).DateMonth <> "" And _
                    TransactionArray(i).DateYear <> "" And _
                    Not TransactionArray(i).Cleared = "n" Then

                        ' This prompt appears only when every other field is filled and Cleared is
                        ' anything but "n". A row with a blank description and any blank field
                        ' falls through to ValidDescription instead.
                        MsgBox("Please identify the transaction with a description.")
                        ' Codes are column digit, "t" for the transaction grid, then the row
                        ' index, so a description fault on row 12 gives "1t12".
                        SelectedField = "1t" & Convert.ToString(i)
                        FaultFound = True
                    Else
                        'Check Description
                        If ValidDescription(TransactionArray(i).Description) = False Then
                            SelectedField = "1t" & Convert.ToString(i)
                            FaultFound = True
                        Else
                            'Check Amount
                            If ValidAmount(TransactionArray(i).Description, TransactionArray(i).Amount) = False Then
                                ' Each later helper receives the row's description as well as the
                                ' value it checks.
                                SelectedField = "2t" & Convert.ToString(i)
                                FaultFound = True
                            Else
                                'Check Credit / Debit
                                If ValidCreditDebit(TransactionArray(i).Description, TransactionArray(i).Choice) = False Then
                                    SelectedField = "3t" & Convert.ToString(i)
                                    FaultFound = True
                                Else
                                    'Check Day
                                    If ValidDay(TransactionArray(i).Description, TransactionArray(i).DateDay) = False Then
                                        SelectedField = "4t" & Convert.ToString(i)
                                        FaultFound = True
                                    Else
                                        'Check Month
                                        If ValidMonth(TransactionArray(i).Description, TransactionArray(i).DateMonth) = False Then
                                            SelectedField = "5t" & Convert.ToString(i)
                                            FaultFound = True
                                        Else
                                            'Check Year
                                            If ValidYear(TransactionArray(i).Description, TransactionArray(i).DateYear) = False Then
                                                SelectedField = "6t" & Convert.ToString(i)
                                                FaultFound = True
                                            Else
                                                'Check Date
                                                If ValidDate(TransactionArray(i).Description, TransactionArray(i).DateYear & TransactionArray(i).DateMonth & TransactionArray(i).DateDay) = False Then
                                                    ' ValidDate gets the year, month and day strings
                                                    ' joined in that order. A failure here puts the
                                                    ' cursor back on the day column, code 4, since the
                                                    ' date has no column of its own.
                                                    SelectedField = "4t" & Convert.ToString(i)
                                                    FaultFound = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' The index advances even after a fault, so when the loop ends i is one past the
                ' failing row. SelectedField, not i, identifies that row.
                i = i + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Checks the active account first and the direct debit rows only if the account passed,
    ''' stopping at the first fault. The account checks branch on the NewAccount and RemoveAccount
    ''' flags. Neither flag set means an existing account is being edited, NewAccount alone an
    ''' addition, RemoveAccount alone a deletion, and both together is rejected.
    ''' </summary>
    Private Sub ValidateSetupArray()
        ' The first duplicate scan does not reset i and relies on a VB local Integer starting at
        ' 0.
        Dim i As Integer

        'Set flags
        FaultFound = False

        'Validate Accounts
        If ActiveAccountName = "" Then

            MsgBox("Please enter an account description.")
            ' An empty name is caught here, before ValidDescription sees it.
            SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
            FaultFound = True
        Else

            'Validate the account description
            If ValidDescription(ActiveAccountName) = False Then

                SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                FaultFound = True
            Else

                'Validate Opening Balance
                If ValidOpeningBalance(Accounts(ActiveAccountNo).OpeningBalance) = False Then
                    ' Account codes use "c" and the account number instead of a row, so a bad
                    ' opening balance on account 3 gives "2c3".
                    SelectedField = "2c" & Convert.ToString(ActiveAccountNo)
                    FaultFound = True
                Else

                    'An account that is neither new nor being removed must not share its description with another account
                    If Not Accounts(ActiveAccountNo).NewAccount And Not Accounts(ActiveAccountNo).RemoveAccount Then

                        'If it exists and is not flagged as new then flag it as new - error
                        If NoOfAccounts = 0 Then
                            MsgBox("To add a new account please tick the New Account Tick Box.")
                            SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                            FaultFound = True
                            i = 0

                            'Check existing account descriptions
                        Else
                            ' Scans every slot up to MaxAccounts - 1, not just NoOfAccounts of
                            ' them. It skips the active slot so an unchanged name does not clash
                            ' with its own entry.
                            While i <= MaxAccounts - 1 And FaultFound = False
                                'Compare the description with all other descriptions
                                If ActiveAccountName = Accounts(i).Name And i <> ActiveAccountNo Then
                                    MsgBox("An account with this description already exists.")
                                    SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                                    FaultFound = True
                                End If
                                i = i + 1
                            End While
                        End If

                    Else
                        'if the account is flagged as new then check that it is indeed new!
                        If Accounts(ActiveAccountNo).NewAccount Then
                            If Accounts(ActiveAccountNo).RemoveAccount Then
                                MsgBox("An account can not be created and removed at the same time.")
                                SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                                FaultFound = True

                            Else
                                ' For a new account, the active slot's stored Name equalling the
                                ' entered name already counts as a duplicate, before any other
                                ' slot is scanned.
                                If Accounts(ActiveAccountNo).Name = ActiveAccountName Then
                                    MsgBox("An account with this description already exists.")
                                    SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                                    FaultFound = True
                                Else
                                    i = 0
                                    ' Same scan as for an edited account: every other slot is
                                    ' compared, and the first match ends the loop.
                                    While i <= MaxAccounts - 1 And FaultFound = False
                                        'Compare the description with all other descriptions
                                        'Checking for new account descriptions
                                        If ActiveAccountName = Accounts(i).Name And i <> ActiveAccountNo Then
                                            MsgBox("An account with this description already exists.")
                                            SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                                            FaultFound = True
                                        End If
                                        i = i + 1
                                    End While
                                End If
                            End If

                            'This is new account delete routine
                        Else
                            If Accounts(ActiveAccountNo).RemoveAccount Then
                                'Do not delete an account that has not been saved to the Database - otherwise it could be inserted during the save routine
                                If Not Accounts(ActiveAccountNo).Exists Then
                                    MsgBox("An account can not be removed before it has been saved.")
                                    SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                                    FaultFound = True
                                Else
                                    Dim AccountExists As Boolean
                                    AccountExists = False
                                    ' Unlike the duplicate scans, this search includes the active
                                    ' slot, so a matching name stored in that slot is enough to
                                    ' pass. It stops at the first match.
                                    i = 0
                                    'Scroll through the existing account descriptions
                                    'If the name exists then the account is valid
                                    While i <= MaxAccounts - 1 And AccountExists = False
                                        'Compare the description with all other descriptions
                                        If ActiveAccountName = Accounts(i).Name Then
                                            AccountExists = True
                                        End If
                                        i = i + 1
                                    End While
                                    If AccountExists = False Then
                                        MsgBox("An account with this description does not exist.")
                                        SelectedField = "1c" & Convert.ToString(ActiveAccountNo)
                                        FaultFound = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If

        End If


        'Validate Direct Debits
        If FaultFound = False Then
            ' Direct debit rows are checked only if the account passed. All MaxDirectDebits slots
            ' are visited, filled or not, and rows marked deleted are skipped.
            i = 0
            While i <= MaxDirectDebits - 1 And FaultFound = False
                If Not DirectDebitArray(i).Deleted = "y" Then
                    ' The prompt needs Amount, Choice, DayNo and WeekNo all filled. A row with
                    ' both DayNo and WeekNo given and no description therefore stops here, before
                    ' the later rule that allows only one of them.
                    If DirectDebitArray(i).Description = "" And _
                    DirectDebitArray(i).Amount <> "" And _
                    DirectDebitArray(i).Choice <> "" And _
                    DirectDebitArray(i).DayNo <> "" And _
                    DirectDebitArray(i).WeekNo <> "" Then

                        MsgBox("Please identify the transaction with a description.")
                        SelectedField = "1d" & Convert.ToString(i)
                        FaultFound = True
                    Else

                        ' Direct debit descriptions go through the same ValidDescription used for
                        ' transactions and account names.
                        If ValidDescription(DirectDebitArray(i).Description) = False Then
                            SelectedField = "1d" & Convert.ToString(i)
                            FaultFound = True
                        Else

                            ' When two live rows share a description, the earlier row is reported.
                            ' For rows 2 and 5 the outer loop reaches row 2 first, giving "1d2".
                            Dim j As Integer
                            'Check Description
                            j = 0
                            While j <= MaxDirectDebits - 1 And FaultFound = False
                                ' This compares against the other rows not marked deleted, as
                                ' those are left out of the file. Blank descriptions never count
                                ' as duplicates.
                                If DirectDebitArray(i).Description = DirectDebitArray(j).Description And Not DirectDebitArray(i).Description = "" And Not i = j And Not DirectDebitArray(j).Deleted = "y" Then
                                    MsgBox("The description " & DirectDebitArray(i).Description & " already exists.")
                                    SelectedField = "1d" & Convert.ToString(i)
                                    FaultFound = True
                                End If
                                j = j + 1
                            End While

                            'Check Amount
                            If FaultFound = False Then
                                ' Amount and the checks after it run only if the duplicate scan,
                                ' which shares FaultFound, found nothing.
                                If ValidAmount(DirectDebitArray(i).Description, DirectDebitArray(i).Amount) = False Then
                                    SelectedField = "2d" & Convert.ToString(i)
                                    FaultFound = True
                                Else
                                    'Check Credit / Debit
                                    If ValidCreditDebit(DirectDebitArray(i).Description, DirectDebitArray(i).Choice) = False Then
                                        SelectedField = "3d" & Convert.ToString(i)
                                        FaultFound = True
                                    Else
                                        'Check Days
                                        If ValidDays(DirectDebitArray(i).Description, DirectDebitArray(i).DayNo) = False Then
                                            ' In the "d" grid, the day and week columns use codes
                                            ' 7 and 8.
                                            SelectedField = "7d" & Convert.ToString(i)
                                            FaultFound = True
                                        Else

                                            'Check Weeks
                                            If ValidWeeks(DirectDebitArray(i).Description, DirectDebitArray(i).WeekNo) = False Then
                                                SelectedField = "8d" & Convert.ToString(i)
                                                FaultFound = True

                                                'Check the date 

                                            Else
                                                ' ValidDays and ValidWeeks judge each field alone.
                                                ' This rule makes the two mutually exclusive and
                                                ' flags the weeks field when both are given.
                                                If Not DirectDebitArray(i).DayNo = "" And Not DirectDebitArray(i).WeekNo = "" Then
                                                    MsgBox("Please specify only the day of the month or the number of weeks.")
                                                    SelectedField = "8d" & Convert.ToString(i)
                                                    FaultFound = True
                                                Else
                                                    ' A described row needs one of the two fields, and
                                                    ' this fault points at the day field. A row with a
                                                    ' blank description and neither field passes.
                                                    If Not DirectDebitArray(i).Description = "" And DirectDebitArray(i).DayNo = "" And DirectDebitArray(i).WeekNo = "" Then
                                                        MsgBox("Please specify either the day of the month or the number of weeks.")
                                                        SelectedField = "7d" & Convert.ToString(i)
                                                        FaultFound = True
                                                    End If
                                                End If
                                            End If

                                        End If
                                    End If

                                End If

                            End If

                        End If

                    End If

                End If
                i = i + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Clears the chart, draws a rectangular frame and a title naming the sort order, then refills
    ''' DisplayBox. It adds one tab-separated line per described transaction, then an opening
    ''' balance line. When NoOfAccounts is 0 no lines are listed, but the frame and title are still
    ''' drawn.
    ''' </summary>
    Private Sub DisplayGraph1()

        Dim blackBrush As New SolidBrush(Color.Black)
        Dim drawFont As New Font("Arial", 10)

        'Draw the Axis
        ClearChart()

        ' Four 2-pixel bars form the frame from (24,40) to (890,470): left, top, right at x 888,
        ' and bottom. The bottom bar is 866 wide so it also covers the right bar's width.
        GraphicsChart.FillRectangle(blackBrush, 24, 40, 2, 428)
        GraphicsChart.FillRectangle(blackBrush, 24, 40, 864, 2)
        GraphicsChart.FillRectangle(blackBrush, 888, 40, 2, 428)
        GraphicsChart.FillRectangle(blackBrush, 24, 468, 866, 2)

        ' OrderIndex 1 and 2 select the date and amount titles; any other value falls through to
        ' the alphabetical one. Each title has its own x position, and all sit at y 434, inside
        ' the bottom of the frame.
        If OrderIndex = 1 Then
            GraphicsChart.DrawString("Statement - ordered by Date", drawFont, blackBrush, 378, 434)
        Else
            If OrderIndex = 2 Then
                GraphicsChart.DrawString("Statement - ordered by Amount", drawFont, blackBrush, 373, 434)
            Else
                GraphicsChart.DrawString("Statement - ordered Alphabetically", drawFont, blackBrush, 363, 434)
            End If
        End If

        'Clear the listbox
        DisplayBox.Items.Clear()

        Dim LineOfText As String

        'Check that there is an account set up before anything else happens
        If NoOfAccounts > 0 Then
            Dim i As Integer
            ' Lists only the NoOfTransactions rows starting at FirstTransactionRow. For example, a
            ' first row of 5 with 3 transactions gives rows 5, 6 and 7, and rows with an empty
            ' description are skipped. With NoOfTransactions 0 the body never runs.
            For i = FirstTransactionRow To FirstTransactionRow + NoOfTransactions - 1
                If Not DisplayArray(i).Description = "" Then
                    ' A cleared row starts with the word Cleared, and any other row with the same
                    ' two tabs but no text.
                    If DisplayArray(i).Cleared = "y" Then
                        LineOfText = "   Cleared" & vbTab & vbTab
                    Else
                        LineOfText = vbTab & vbTab
                    End If
                    ' A credit puts its amount right after the prefix, then three tabs. Any Choice
                    ' other than exactly "Credit" is treated as a debit: two tabs, the amount,
                    ' then one tab. The debit amount thus moves one column right, and both kinds
                    ' keep five tabs before the balance.
                    If DisplayArray(i).Choice = "Credit" Then
                        LineOfText = LineOfText & DisplayCashValue(DisplayArray(i).Amount) & vbTab & vbTab & vbTab
                    Else
                        LineOfText = LineOfText & vbTab & vbTab & DisplayCashValue(DisplayArray(i).Amount) & vbTab
                    End If
                    LineOfText = LineOfText & DisplayCashValue(DisplayArray(i).Balance) & vbTab
                    ' The balance is followed by the full date, formatted from DateYYYYMMDD, and
                    ' the description comes last.
                    LineOfText = LineOfText & DisplayFullDate(DisplayArray(i).DateYYYYMMDD) & vbTab & vbTab & DisplayArray(i).Description
                    DisplayBox.Items.Add(LineOfText)
                End If
            Next
            ' The opening balance line is added after the loop, so it sits at the bottom of the
            ' list even with no transactions. It is built from ActiveOpeningBalance, not from any
            ' DisplayArray row.
            LineOfText = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & DisplayCashValue(Convert.ToString(ActiveOpeningBalance)) & vbTab & vbTab & vbTab & vbTab & vbTab & "Opening Balance"
            DisplayBox.Items.Add(LineOfText)
        End If
        ' The brush and font are created on each call and disposed here once drawing and list
        ' filling are done.
        blackBrush.Dispose()
        drawFont.Dispose()
    End Sub

End Class
