' Loads one account's encrypted record file into the form's shared arrays and keeps those arrays
' in order. ReadAccountFile reads the file twice: first it counts transaction records to size
' TransactionArray and DisplayArray, then it parses account, direct-debit and transaction lines
' into them; with no accounts it only clears the screen fields and blanks the arrays. Both arrays
' start as identical copies. SortUpdateArray then reorders TransactionArray by date, while
' SortDisplayArray reorders DisplayArray by the column OrderIndex selects and fills its Balance
' fields. The sorts read the row layout ReadAccountFile sets up: NoOfTransactions filled rows from
' FirstTransactionRow inside arrays ending at LastRow. Every record is comma-separated text, so no
' field may contain a comma.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the account's working state from scratch: resets counts, sizes TransactionArray,
    ''' DisplayArray and DirectDebitArray, and, when accounts exist, fills them from the active
    ''' account's file in two passes. The first pass only counts type-3 lines, because that count
    ''' fixes LastRow and FirstTransactionRow before any row can be written; the second pass parses
    ''' every line. TransactionArray and DisplayArray receive the same transaction values in file
    ''' order.
    ''' </summary>
    Private Sub ReadAccountFile()

        Dim TransactionInputString As String
        Dim Index As Integer

        Dim TempString As String
        Dim RecordType As Char
        Dim StringRecordType As String
        Dim Counter As Integer
        Dim RowIndex As Integer

        ' Save is hidden first, while the arrays still hold the last sorted account: hiding it
        ' repaints the form.
        SaveButton.Visible = False
        ' Both counts are rebuilt from the file below; NoOfDirectDebits also serves as the index
        ' of the next free DirectDebitArray slot, so it has to start at 0.
        NoOfTransactions = 0
        NoOfDirectDebits = 0

        ' With no accounts there is no file to read, so only the screen fields are cleared and the
        ' arrays are sized to MaxNewTransactions blank rows.
        If NoOfAccounts = 0 Then

            OpeningBalances.Text = ""
            AccountNames.Text = ""
            AccountToggle.Text = ""
            ActiveAccountName = ""
            ActiveOpeningBalance = 0

            ' NoOfTransactions stays 0 on this branch, so neither sort nor the balance loop reads
            ' any row from FirstTransactionRow onward.
            StartRow = ScreenSize
            FirstTransactionRow = StartRow
            LastRow = MaxNewTransactions - 1

            G2StartColumn = FirstTransactionRow
            G3StartColumn = FirstTransactionRow
            ' ReDim without Preserve creates fresh arrays; the loops below then put "" or "n" in
            ' every field, so later tests against "", "y" and "n" meet set values.
            ReDim TransactionArray(LastRow)
            ReDim DisplayArray(LastRow)
            ReDim DirectDebitArray(MaxDirectDebits - 1)

            'Initialize Arrays
            For Index = 0 To LastRow
                TransactionArray(Index).DateYYYYMMDD = ""
                TransactionArray(Index).Description = ""
                TransactionArray(Index).Choice = ""
                TransactionArray(Index).Amount = ""
                TransactionArray(Index).Cleared = "n"
                TransactionArray(Index).Deleted = "n"
                TransactionArray(Index).DateYear = ""
                TransactionArray(Index).DateMonth = ""
                TransactionArray(Index).DateDay = ""
                TransactionArray(Index).Balance = ""
                DisplayArray(Index).DateYYYYMMDD = ""
                DisplayArray(Index).Description = ""
                DisplayArray(Index).Choice = ""
                DisplayArray(Index).Amount = ""
                DisplayArray(Index).Cleared = "n"
                DisplayArray(Index).Deleted = "n"
                DisplayArray(Index).DateYear = ""
                DisplayArray(Index).DateMonth = ""
                DisplayArray(Index).DateDay = ""
                DisplayArray(Index).Balance = ""
            Next Index

            For Index = 0 To MaxDirectDebits - 1
                DirectDebitArray(Index).Description = ""
                DirectDebitArray(Index).Choice = ""
                DirectDebitArray(Index).Amount = ""
                DirectDebitArray(Index).DayWeekNo = ""
                DirectDebitArray(Index).Period = ""
                DirectDebitArray(Index).DayNo = ""
                DirectDebitArray(Index).WeekNo = ""
                DirectDebitArray(Index).Deleted = "n"
            Next Index

        Else

            ' ActiveAccountNo counts from zero but file names count from one: ActiveAccountNo 0
            ' reads RootFileDirectory & "AccountFile1.dat".
            AccountFileName = RootFileDirectory & "AccountFile" & Convert.ToString(ActiveAccountNo + 1) & ".dat"

            Try
                ' First pass: only type-3 (transaction) lines are counted, since NoOfTransactions
                ' decides LastRow and FirstTransactionRow before the arrays are created.
                FileOpen(1, AccountFileName, OpenMode.Input)
                While EOF(1) = False
                    ' Each line is decrypted, then stripped of its first and last characters; what
                    ' remains starts with the record-type digit, which CChar takes as the string's
                    ' first character.
                    TransactionInputString = DecryptString(LineInput(1))
                    TransactionInputString = TransactionInputString.Remove(0, 1)
                    TransactionInputString = TransactionInputString.Remove(TransactionInputString.Length - 1, 1)
                    RecordType = CChar(TransactionInputString)
                    If RecordType = "3" Then
                        NoOfTransactions = NoOfTransactions + 1
                    End If

                End While
                FileClose(1)

                ' Three layouts. With at least ScreenSize transactions, FirstTransactionRow is
                ' MaxNewTransactions, rows 0 to MaxNewTransactions - 1 stay blank, and the
                ' transactions end exactly at LastRow. With fewer, the array still has
                ' NoOfTransactions + MaxNewTransactions rows and FirstTransactionRow sits
                ' ScreenSize - 1 rows above LastRow, so with 4 transactions it is
                ' MaxNewTransactions + 4 - ScreenSize and the transactions take the 4 rows from
                ' there. With none, the array has only MaxNewTransactions rows.
                If NoOfTransactions >= ScreenSize Then
                    LastRow = NoOfTransactions + MaxNewTransactions - 1
                    StartRow = MaxNewTransactions
                ElseIf NoOfTransactions > 0 Then 'Fill up with 15 slots regardless
                    LastRow = NoOfTransactions + MaxNewTransactions - 1
                    StartRow = LastRow - ScreenSize + 1
                Else
                    LastRow = MaxNewTransactions - 1
                    StartRow = LastRow - ScreenSize + 1
                End If

                ' Both start columns follow FirstTransactionRow, so they match the first filled
                ' row after every load.
                FirstTransactionRow = StartRow
                G2StartColumn = FirstTransactionRow
                G3StartColumn = FirstTransactionRow
                ' The sizes depend on the count just taken; the fresh arrays are blanked the same
                ' way as on the no-account branch.
                ReDim TransactionArray(LastRow)
                ReDim DisplayArray(LastRow)
                ReDim DirectDebitArray(MaxDirectDebits - 1)

                'Initialize Arrays
                For Index = 0 To LastRow
                    TransactionArray(Index).DateYYYYMMDD = ""
                    TransactionArray(Index).Description = ""
                    TransactionArray(Index).Choice = ""
                    TransactionArray(Index).Amount = ""
                    TransactionArray(Index).Cleared = "n"
                    TransactionArray(Index).Deleted = "n"
                    TransactionArray(Index).DateYear = ""
                    TransactionArray(Index).DateMonth = ""
                    TransactionArray(Index).DateDay = ""
                    TransactionArray(Index).Balance = ""
                    DisplayArray(Index).DateYYYYMMDD = ""
                    DisplayArray(Index).Description = ""
                    DisplayArray(Index).Choice = ""
                    DisplayArray(Index).Amount = ""
                    DisplayArray(Index).Cleared = "n"
                    DisplayArray(Index).Deleted = "n"
                    DisplayArray(Index).DateYear = ""
                    DisplayArray(Index).DateMonth = ""
                    DisplayArray(Index).DateDay = ""
                    DisplayArray(Index).Balance = ""
                Next Index

                For Index = 0 To MaxDirectDebits - 1
                    DirectDebitArray(Index).Description = ""
                    DirectDebitArray(Index).Choice = ""
                    DirectDebitArray(Index).Amount = ""
                    DirectDebitArray(Index).DayWeekNo = ""
                    DirectDebitArray(Index).Period = ""
                    DirectDebitArray(Index).DayNo = ""
                    DirectDebitArray(Index).WeekNo = ""
                    DirectDebitArray(Index).Deleted = "n"
                Next Index

                ' Transactions fill consecutive rows from FirstTransactionRow in file order; rows
                ' before it stay blank.
                RowIndex = FirstTransactionRow
                NoOfDirectDebits = 0

                ' The second pass reopens file number 1 from the start, which relies on the
                ' FileClose above having released that number.
                FileOpen(1, AccountFileName, OpenMode.Input)
                While EOF(1) = False
                    TransactionInputString = DecryptString(LineInput(1))
                    TransactionInputString = TransactionInputString.Remove(0, 1)
                    TransactionInputString = TransactionInputString.Remove(TransactionInputString.Length - 1, 1)
                    RecordType = CChar(TransactionInputString)
                    StringRecordType = CStr(RecordType)

                    ' The one-character type is matched against the numbers 1, 2 and 3; a line
                    ' with any other digit matches no case and is skipped.
                    Select Case StringRecordType
                        Case 1 'Account Details
                            ' Each field is cut out the same way: Index is where the field starts
                            ' in the full line and Counter is the field's length up to its closing
                            ' comma. For "1,Savings,100.00," Index is 2 and Counter 7, giving
                            ' "Savings"; then Index becomes 2 + 7 + 1 = 10 and Counter 6, giving
                            ' "100.00". Every field read, the last included, needs a comma after
                            ' it, or IndexOf returns -1, Remove throws and the Catch aborts.
                            TempString = TransactionInputString
                            'Account Name
                            Index = TempString.IndexOf(",") + 1
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            Accounts(ActiveAccountNo).Name = TempString

                            'Opening Balance
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            Accounts(ActiveAccountNo).OpeningBalance = TempString

                            Accounts(ActiveAccountNo).NewAccount = False
                            Accounts(ActiveAccountNo).RemoveAccount = False
                            Accounts(ActiveAccountNo).Exists = True

                            ' ActiveAccountName is set first, so AccountNames_TextChanged does not
                            ' count the read as a change.
                            OpeningBalances.Text = Accounts(ActiveAccountNo).OpeningBalance
                            ActiveAccountName = Accounts(ActiveAccountNo).Name
                            AccountNames.Text = Accounts(ActiveAccountNo).Name
                            ' ActiveOpeningBalance is the value SortDisplayArray's running balance
                            ' starts from.
                            ActiveOpeningBalance = Accounts(ActiveAccountNo).OpeningBalance

                        Case 2
                            ' Direct-debit record: description, choice, amount, day-or-week number
                            ' and period, stored in slot NoOfDirectDebits. More type-2 lines than
                            ' MaxDirectDebits take the index past the array's end, and that
                            ' exception lands in the Catch.
                            TempString = TransactionInputString
                            'Standing Order Name
                            Index = TempString.IndexOf(",") + 1
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            DirectDebitArray(NoOfDirectDebits).Description = TempString

                            'Choice
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            DirectDebitArray(NoOfDirectDebits).Choice = TempString

                            'Amount
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            DirectDebitArray(NoOfDirectDebits).Amount = TempString

                            'Day / Week No
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            DirectDebitArray(NoOfDirectDebits).DayWeekNo = TempString

                            'Period
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            DirectDebitArray(NoOfDirectDebits).Period = TempString

                            'Set DayNo / WeekNo strings according to Period
                            If DirectDebitArray(NoOfDirectDebits).Period = "m" Then
                                DirectDebitArray(NoOfDirectDebits).DayNo = DayArray(CInt(DirectDebitArray(NoOfDirectDebits).DayWeekNo))
                                DirectDebitArray(NoOfDirectDebits).WeekNo = ""
                            Else
                                DirectDebitArray(NoOfDirectDebits).DayNo = ""
                                DirectDebitArray(NoOfDirectDebits).WeekNo = DirectDebitArray(NoOfDirectDebits).DayWeekNo
                            End If

                            ' Incremented only after the slot is filled, so after the loop it
                            ' equals the number of direct debits read.
                            NoOfDirectDebits = NoOfDirectDebits + 1

                        Case 3 'Transaction
                            ' Transaction record: date, description, choice, amount and cleared
                            ' flag, written alike into TransactionArray and DisplayArray.
                            ' DateYear, DateMonth, DateDay and Balance stay "" here; the sort
                            ' routines derive the date parts, SortDisplayArray computes the
                            ' balance, and Deleted keeps its initial "n".
                            TempString = TransactionInputString
                            'Date
                            Index = TempString.IndexOf(",") + 1
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            TransactionArray(RowIndex).DateYYYYMMDD = TempString
                            DisplayArray(RowIndex).DateYYYYMMDD = TempString

                            'Description
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            TransactionArray(RowIndex).Description = TempString
                            DisplayArray(RowIndex).Description = TempString

                            'Choice
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            TransactionArray(RowIndex).Choice = TempString
                            DisplayArray(RowIndex).Choice = TempString

                            'Amount
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            TransactionArray(RowIndex).Amount = TempString
                            DisplayArray(RowIndex).Amount = TempString

                            'Cleared
                            Index = Index + Counter + 1
                            TempString = TransactionInputString
                            TempString = TempString.Remove(0, Index)
                            Counter = TempString.IndexOf(",")
                            TempString = TempString.Remove(Counter, TempString.Length - Counter)
                            ' Any value other than "y", including an empty field, is stored as
                            ' "n".
                            If TempString = "y" Then
                                TransactionArray(RowIndex).Cleared = "y"
                                DisplayArray(RowIndex).Cleared = "y"
                            Else
                                TransactionArray(RowIndex).Cleared = "n"
                                DisplayArray(RowIndex).Cleared = "n"
                            End If

                            ' Only transaction lines advance RowIndex, so account and direct-debit
                            ' lines may appear anywhere in the file without leaving gaps.
                            RowIndex = RowIndex + 1
                    End Select
                End While
                FileClose(1)

            Catch
                Abort("A system file is either missing or corrupted.")
            End Try

        End If

        ' A freshly loaded account has no unsaved edits, so the change flags are cleared and
        ' SaveButton stays hidden on both branches.
        DDStartRow = 0
        ChangeMade = False
        DDChangeMade = False
        SaveButton.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds DisplayArray in the order OrderIndex selects (1 date, 2 amount, anything else
    ''' description), then fills each filled row's Balance. Each non-blank row is flattened into a
    ''' comma-separated string led by a sort key, the strings are sorted with Array.Sort, and each
    ''' is split back into a row of a freshly created DisplayArray. TransactionArray is left as it
    ''' was.
    ''' </summary>
    Private Sub SortDisplayArray()

        Dim ArrayStartRow As Integer
        Dim ArrayEndRow As Integer
        Dim Index As Integer
        Dim TempBalance As Single
        Dim RowIndex As Integer
        Dim BalanceInCents As Integer
        Dim TransactionDay As System.Char()
        Dim ArrayIndex As Integer
        Dim StringArray As String()
        Dim StripString As String
        Dim sIndex As Integer
        Dim FieldSeperatorCount As Integer
        Dim NextRow As Integer
        ReDim TransactionDay(7)

        'Re-Order transactions according to whether Date, Description or Amount
        If NoOfTransactions > 0 Then

            ' One entry per counted transaction; rows with an empty Description get none, so their
            ' entries stay Nothing, and Array.Sort puts null entries first.
            ReDim StringArray(NoOfTransactions - 1)
            ArrayIndex = 0
            For RowIndex = FirstTransactionRow To FirstTransactionRow + NoOfTransactions - 1
                If DisplayArray(RowIndex).Description <> "" Then
                    StripString = ""
                    ' The sort key goes first so Array.Sort orders by it; with OrderIndex 1 the
                    ' key is the date in YYYYMMDD form, which sorts in date order as plain text.
                    If OrderIndex = 1 Then
                        StripString = StripString & DisplayArray(RowIndex).DateYYYYMMDD & ","
                    ElseIf OrderIndex = 2 Then
                        If DisplayArray(RowIndex).Choice = "Credit" Then
                            StripString = StripString & "c"
                            ' Credits get the prefix "c", so they all sort before debits ("d"),
                            ' and their key is 10000000 minus the amount, so larger credits sort
                            ' first: 250 gives "9999750", ahead of 50's "9999950".
                            StripString = StripString & Convert.ToString(10000000 - CDbl(DisplayArray(RowIndex).Amount)) & ","
                        Else
                            StripString = StripString & "d"
                            ' Debit amounts are left-padded with zeros to nine characters, as
                            ' long as 999999.99, so string order follows numeric order. "12.50"
                            ' becomes "d000012.50", which sorts before "d000150.00".
                            For Index = DisplayArray(RowIndex).Amount.Length To 8
                                StripString = StripString & "0"
                            Next Index
                            StripString = StripString & DisplayArray(RowIndex).Amount & ","
                        End If
                    Else
                        ' For any other OrderIndex the description is the key, and equal
                        ' descriptions are then ordered by the date that follows.
                        StripString = StripString & DisplayArray(RowIndex).Description & ","
                    End If

                    ' The whole row follows the key as six comma-ended fields, which the split
                    ' below reads back by position.
                    StripString = StripString & DisplayArray(RowIndex).DateYYYYMMDD & ","
                    StripString = StripString & DisplayArray(RowIndex).Description & ","
                    StripString = StripString & DisplayArray(RowIndex).Choice & ","
                    StripString = StripString & DisplayArray(RowIndex).Amount & ","
                    StripString = StripString & CStr(DisplayArray(RowIndex).Cleared) & ","
                    StripString = StripString & DisplayArray(RowIndex).Deleted & ","
                    StringArray(ArrayIndex) = StripString
                    ArrayIndex = ArrayIndex + 1
                End If
            Next RowIndex

            ' Strings are compared as a whole, so rows with equal keys are ordered by the fields
            ' after the key.
            Array.Sort(StringArray)

            ' ReDim without Preserve discards every old row; from here only the rows the loop
            ' below writes hold data.
            ReDim DisplayArray(LastRow)

            ' Date order fills rows from the bottom up, so the earliest date lands in the last
            ' transaction row and the latest at FirstTransactionRow; other orders fill top down,
            ' putting the smallest key at FirstTransactionRow.
            If OrderIndex = 1 Then
                ArrayStartRow = FirstTransactionRow + NoOfTransactions - 1
                ArrayEndRow = FirstTransactionRow
                NextRow = -1
            Else
                ArrayStartRow = FirstTransactionRow
                ArrayEndRow = FirstTransactionRow + NoOfTransactions - 1
                NextRow = 1
            End If

            ' ArrayIndex walks the sorted strings in step with RowIndex, one per row, and a row
            ' whose entry comes back from StripSpaces as "" is left unwritten.
            ArrayIndex = 0
            For RowIndex = ArrayStartRow To ArrayEndRow Step NextRow
                StripString = StringArray(ArrayIndex)
                StripString = StripSpaces(StripString)
                If StripString <> "" Then

                    ' The first comma, found in the StripSpaces result, ends the sort key; its
                    ' position + 1 is then cut from the original entry, which leaves the date as
                    ' the next field.
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    FieldSeperatorCount = sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    DisplayArray(RowIndex).DateYYYYMMDD = StripString
                    ' The date text becomes a Char array, so it must have at least eight
                    ' characters: positions 0-3 are the year, 4-5 the month and 6-7 the day.
                    TransactionDay = DisplayArray(RowIndex).DateYYYYMMDD
                    DisplayArray(RowIndex).DateYear = CStr(TransactionDay(0)) & CStr(TransactionDay(1)) & CStr(TransactionDay(2)) & CStr(TransactionDay(3))

                    ' A leading zero is dropped from month and day: characters "0305" in positions
                    ' 4-7 give month "3" and day "5", while "1120" gives "11" and "20".
                    If TransactionDay(4) = "0" Then
                        DisplayArray(RowIndex).DateMonth = CStr(TransactionDay(5))
                    Else
                        DisplayArray(RowIndex).DateMonth = CStr(TransactionDay(4)) & CStr(TransactionDay(5))
                    End If

                    If TransactionDay(6) = "0" Then
                        DisplayArray(RowIndex).DateDay = CStr(TransactionDay(7))
                    Else
                        DisplayArray(RowIndex).DateDay = CStr(TransactionDay(6)) & CStr(TransactionDay(7))
                    End If

                    ' FieldSeperatorCount adds each field's length plus its comma, so it holds the
                    ' offset of the next field in the original entry.
                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    DisplayArray(RowIndex).Description = StripString

                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    DisplayArray(RowIndex).Choice = StripString

                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    DisplayArray(RowIndex).Amount = StripString

                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    DisplayArray(RowIndex).Cleared = CChar(StripString)

                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    DisplayArray(RowIndex).Deleted = CChar(StripString)

                End If
                ArrayIndex = ArrayIndex + 1
            Next RowIndex
        End If

        'Now Calculate Balances
        If NoOfTransactions > 0 Then
            TempBalance = ActiveOpeningBalance
            ' Balances run from the last transaction row up to FirstTransactionRow, starting at
            ' ActiveOpeningBalance, so each row shows the balance after itself and every row below
            ' it. With an opening balance of 100, a bottom Credit of 25.50 makes TempBalance
            ' 125.5, and a Debit of 10 in the row above makes it 115.5.
            For RowIndex = FirstTransactionRow + NoOfTransactions - 1 To FirstTransactionRow Step -1
                ' Rows with no description are skipped; in Visual Basic a Nothing string also
                ' equals "", so rows the rebuild left unwritten are skipped too.
                If DisplayArray(RowIndex).Description <> "" Then
                    ' Only the choice "Credit" adds; any other choice subtracts.
                    If DisplayArray(RowIndex).Choice = "Credit" Then
                        TempBalance = TempBalance + CDbl(DisplayArray(RowIndex).Amount)
                    Else
                        TempBalance = TempBalance - CDbl(DisplayArray(RowIndex).Amount)
                    End If
                    ' BalanceInCents holds the balance in cents. This rounds to two
                    ' decimals at every step, so 3.14159 becomes 314 cents, then 3.14. CInt rounds
                    ' halves to the nearest even number.
                    BalanceInCents = CInt(TempBalance * 100)
                    TempBalance = BalanceInCents / 100
                    DisplayArray(RowIndex).Balance = ConvertAmount(Convert.ToString(TempBalance))
                End If
            Next RowIndex
        Else
            TempBalance = 0
        End If

    End Sub

    ''' <summary>
    ''' Reorders TransactionArray by date alone, latest first from FirstTransactionRow, with the
    ''' same flatten-sort-split steps as SortDisplayArray but no key prefix: the date is itself the
    ''' first field. Unlike SortDisplayArray, it stores month and day as MonthArray and DayArray
    ''' entries rather than digits, and it computes no balances. DisplayArray is not touched.
    ''' </summary>
    Private Sub SortUpdateArray()

        Dim ArrayStartRow As Integer
        Dim ArrayEndRow As Integer
        Dim RowIndex As Integer
        Dim ArrayIndex As Integer
        Dim TransactionDay As System.Char()
        Dim StringArray As String()
        Dim StripString As String
        Dim sIndex As Integer
        Dim FieldSeperatorCount As Integer
        Dim NextRow As Integer
        ReDim TransactionDay(7)

        'Re-Arrange Rows according to Date
        If NoOfTransactions > 0 Then
            ReDim StringArray(NoOfTransactions - 1)
            ArrayIndex = 0
            For RowIndex = FirstTransactionRow To FirstTransactionRow + NoOfTransactions - 1
                ' Rows with an empty Description get no entry; entries with the same date are
                ' ordered by description, then by the remaining fields.
                If TransactionArray(RowIndex).Description <> "" Then
                    StripString = ""
                    StripString = StripString & TransactionArray(RowIndex).DateYYYYMMDD & ","
                    StripString = StripString & TransactionArray(RowIndex).Description & ","
                    StripString = StripString & TransactionArray(RowIndex).Choice & ","
                    StripString = StripString & TransactionArray(RowIndex).Amount & ","
                    StripString = StripString & CStr(TransactionArray(RowIndex).Cleared) & ","
                    StripString = StripString & TransactionArray(RowIndex).Deleted & ","
                    StringArray(ArrayIndex) = StripString
                    ArrayIndex = ArrayIndex + 1
                End If
            Next RowIndex
            Array.Sort(StringArray)

            ' ReDim without Preserve resets every row. Only the rows written back below hold data
            ' afterwards; blank rows start with Cleared and Deleted "n", as ReadAccountFile sets them.
            ReDim TransactionArray(LastRow)
            For RowIndex = 0 To LastRow
                TransactionArray(RowIndex).Cleared = "n"
                TransactionArray(RowIndex).Deleted = "n"
            Next RowIndex

            ' Written from the bottom up, so the earliest date ends in the last transaction row
            ' and the latest at FirstTransactionRow, matching SortDisplayArray's date order.
            ArrayStartRow = FirstTransactionRow + NoOfTransactions - 1
            ArrayEndRow = FirstTransactionRow
            NextRow = -1

            ArrayIndex = 0
            For RowIndex = ArrayStartRow To ArrayEndRow Step NextRow
                StripString = StringArray(ArrayIndex)
                StripString = StripSpaces(StripString)
                If StripString <> "" Then
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    TransactionArray(RowIndex).DateYYYYMMDD = StripString
                    TransactionDay = TransactionArray(RowIndex).DateYYYYMMDD
                    TransactionArray(RowIndex).DateYear = CStr(TransactionDay(0)) & CStr(TransactionDay(1)) & CStr(TransactionDay(2)) & CStr(TransactionDay(3))
                    ' Month and day digits are converted to numbers and used as indexes: "03"
                    ' gives MonthArray(3) and "05" gives DayArray(5), so both must lie within
                    ' those arrays' bounds.
                    TransactionArray(RowIndex).DateMonth = MonthArray(CInt(CStr(TransactionDay(4)) & CStr(TransactionDay(5))))
                    TransactionArray(RowIndex).DateDay = DayArray(CInt(CStr(TransactionDay(6)) & CStr(TransactionDay(7))))
                    ' The date is the first field, so the description's offset is the date's
                    ' length plus its comma, measured on the StripSpaces result.
                    FieldSeperatorCount = sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    TransactionArray(RowIndex).Description = StripString
                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    TransactionArray(RowIndex).Choice = StripString
                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    TransactionArray(RowIndex).Amount = StripString
                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    TransactionArray(RowIndex).Cleared = CChar(StripString)
                    FieldSeperatorCount = FieldSeperatorCount + sIndex + 1
                    StripString = StringArray(ArrayIndex)
                    StripString = StripString.Remove(0, FieldSeperatorCount)
                    sIndex = StripString.IndexOf(",")
                    StripString = StripString.Remove(sIndex, StripString.Length - sIndex)
                    TransactionArray(RowIndex).Deleted = CChar(StripString)
                End If
                ArrayIndex = ArrayIndex + 1
            Next RowIndex

        End If

    End Sub

End Class
