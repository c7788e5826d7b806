Option Strict Off

''' <summary>
''' Option Strict Off is relied on throughout. Strings are assigned straight to Char arrays and
''' Singles, and text fields are compared with numbers, all converted at run time.
''' </summary>
Module Module1
    'decalre public constants
    Public Const ValidLicenceKey As String = "w4hcf7"
    Public Const MaxAccounts As Integer = 10
    ''' <summary>
    ''' Two screens of ScreenSize; FindNextSlot starts its backward search just below this index.
    ''' </summary>
    Public Const MaxNewTransactions As Integer = 30 '15 on paging screen and 15 offscreen
    Public Const MaxDirectDebits As Integer = 20
    Public Const ScreenSize As Integer = 15
    'delare the structures for reading in and writing to data files
    Public Structure AccountDetails
        Dim Name As String
        Dim OpeningBalance As String
        Dim Exists As Boolean
        Dim NewAccount As Boolean
        Dim RemoveAccount As Boolean
    End Structure
    ''' <summary>
    ''' DateYYYYMMDD is fixed 8-digit text so that string comparison orders dates. An empty
    ''' Description marks a free or deleted row, which FindNextSlot reuses.
    ''' </summary>
    Public Structure TransactionDetails
        Dim DateYYYYMMDD As String  'dateformat YYYYMMDD e.g. 20010229
        Dim Description As String   'Requires 50 characters
        Dim Choice As String        'Credit or Debit
        Dim Amount As String        'Amount in dollars
        Dim Cleared As Char         'tick or blank
        Dim Deleted As Char         'D or blank
        Dim DateYear As String      'Extra field for screen printing
        Dim DateMonth As String     'Extra field for screen printing
        Dim DateDay As String       'Extra field for screen printing
        Dim Balance As String       'Extra field for screen printing
    End Structure
    ''' <summary>
    ''' In CalculateNoOfActualDD, Period "m" counts as one payment. Otherwise DayWeekNo is read as a
    ''' number: above 4 is one payment, and 1 to 4 is a step in weeks. A blank Description marks an
    ''' empty slot.
    ''' </summary>
    Public Structure DirectDebitDetails
        Dim Description As String   'Requires 50 characters
        Dim Choice As String        'Credit or Debit
        Dim Amount As String        'Amount in dollars
        Dim DayWeekNo As String     'To specify days/weeks of frequency
        Dim Period As String        'e.g monthly/days/weeks
        Dim DayNo As String         'Conditional entry of particular month
        Dim WeekNo As String        'Conditional entry of particular month
        Dim Deleted As Char         'D or blank
    End Structure
    Public TransactionArray() As TransactionDetails 'Array position 0 will not be used
    Public DisplayArray() As TransactionDetails
    Public Accounts(MaxAccounts - 1) As AccountDetails   'Array position 0 will not be used
    Public DirectDebitArray() As DirectDebitDetails
    Public DayArray(31) As String       'Used in drop down list on Add a Transaction screen
    Public MonthArray(12) As String     'Used in drop down list on Add a Transaction screen
    Public CreditDebitArray(2) As String 'Used in drop down list on Add a Transaction screen
    'declare public variables
    Public RootFileDirectory As String          'Location of root file i.e. for the distribution directory
    Public AccountFileName As String            'Name of account data file for active account
    Public ActiveAccountNo As Integer           'Number designation for active account file
    Public ActiveAccountName As String          'Name of active account
    Public NoOfAccounts As Integer              'Number of registered accounts
    Public NoOfTransactions As Integer          'Number of transactions + any blank ones from delete
    Public NoOfDirectDebits As Integer          'Number of direct debits
    Public LicenceButtonPressed As Boolean      'Register button pressed
    Public ValidLicence As Boolean              'Licence key ok?
    Public ActiveOpeningBalance As Single       'Active Account Opening Balance
    Public FirstTransactionRow As Integer       'First transaction date in ArrayIndex
    Public StartRow As Integer                  'First row of paging screen
    Public LastRow As Integer                   'Last transaction in ArrayIndex
    Public DDStartRow As Integer                'First row of paging screen
    Public ChangeMade As Boolean                'Is the user wanting to exit without saving
    Public DDChangeMade As Boolean              'Is the user wanting to exit DD's without saving
    Public FaultFound As Boolean                'A file is miss e.g. help file.
    Public ModeIndex As Integer                 'Mode of display screen between MONTHLY and  WEEKLY
    Public OrderIndex As Integer                'Order of display screen between RECENT and CHRONOLOGICAL
    Public GraphIndex As Integer                'Order of display screen between SUMMARY and ANNUAL
    Public SaveDisabled As Boolean              'When the recent/transaction is abort the save button and the menu save option
    Public AbortMessage As String               'The variable that is assigned when abort is needed
    Public SelectedField As String
    Public AccessNo As Integer                  'Counter to record number of accesses to program
    Public GraphicsChart As Graphics            'The graphics port for the graph screen
    Public G2StartColumn As Integer             'The column number from which data begins on the annual graph
    Public G3StartColumn As Integer             'The column number from which data begins on the summary graph

    Public PrinterInstalled As Boolean                    'Is a printer installed?

    Public Sub Abort(ByVal ErrorMessage As String)
        'lets the user know that the program is experiencing fault, assigns the error message to the public variable
        'AbortMessage, shows the abort form then terminates the program for safety
        Try
            ' Set before the form is created, so it already holds the message while the modal form
            ' is open.
            AbortMessage = ErrorMessage
            Dim AbortFormObject As New AbortForm
            AbortFormObject.ShowDialog()
        Catch
            ' End, which stops the program at once, runs only on this path, when the abort form
            ' cannot be created or shown.
            MsgBox("A system file is either missing or corrupted. The Money Tracker is having to stop.")
            End
        End Try

    End Sub

    ''' <summary>
    ''' DateYYYYMMDD needs at least 8 characters, because assigning the string replaces the declared
    ''' array with its characters. Days 11 to 13 take "th". For example, "20010203" gives "3rd
    ''' February 2001" and "20011112" gives "12th November 2001". Any month number other than 1 to
    ''' 11 prints December.
    ''' </summary>
    Public Function DisplayFullDate(ByVal DateYYYYMMDD As String) As String
        'Returns a string that formats the date for display purposes e.g. 15th January 2000 from 20000115
        'Non data storage
        Dim Day As Integer
        Dim Month As Integer
        Dim Year As Integer
        Dim Message As String
        Dim DateArray(7) As Char 'When assigning individual characters then look for the day (i.e. 31) the array diesnt recognise an eight charcter string
        DateArray = DateYYYYMMDD
        Dim YearString As String
        Dim MonthString As String
        Dim DayString As String
        YearString = DateArray(0) & DateArray(1) & DateArray(2) & DateArray(3)
        MonthString = DateArray(4) & DateArray(5)
        If DateArray(6) = "0" Then 'If the date is before the 10th then you need to remove the 0 before the day number but convert to INT you need to remove 0
            DayString = DateArray(7)
        Else
            DayString = DateArray(6) & DateArray(7)
        End If
        Day = CInt(DayString)
        Month = CInt(MonthString)
        Year = CInt(YearString)

        Message = DayString
        'Insert the correct suffix of "th" or other
        If Day = 1 Or Day = 21 Or Day = 31 Then
            Message = Message & "st "
        ElseIf Day = 2 Or Day = 22 Then
            Message = Message & "nd "
        ElseIf Day = 3 Or Day = 23 Then
            Message = Message & "rd "
        Else
            Message = Message & "th "
        End If
        'Re-insert the month name
        If Month = 1 Then
            Message = Message & "January"
        ElseIf Month = 2 Then
            Message = Message & "February"
        ElseIf Month = 3 Then
            Message = Message & "March"
        ElseIf Month = 4 Then
            Message = Message & "April"
        ElseIf Month = 5 Then
            Message = Message & "May"
        ElseIf Month = 6 Then
            Message = Message & "June"
        ElseIf Month = 7 Then
            Message = Message & "July"
        ElseIf Month = 8 Then
            Message = Message & "August"
        ElseIf Month = 9 Then
            Message = Message & "September"
        ElseIf Month = 10 Then
            Message = Message & "October"
        ElseIf Month = 11 Then
            Message = Message & "November"
        Else
            Message = Message & "December"
        End If
        'Return the year number
        Message = Message & " " & YearString

        Return Message
    End Function

    ''' <summary>
    ''' Same rules as DisplayFullDate without the year; for example, "20010221" gives "21st
    ''' February".
    ''' </summary>
    Public Function DisplayPartDate(ByVal DateYYYYMMDD As String) As String
        'Returns a string representing just day and month in text format e.g. 15th January
        'Non data storage
        Dim Day As Integer
        Dim Month As Integer
        Dim Message As String
        Dim DateArray(7) As Char 'When assigning individual characters then look for the day (i.e. 31) the array diesnt recognise an eight charcter string
        DateArray = DateYYYYMMDD
        Dim MonthString As String
        Dim DayString As String
        MonthString = DateArray(4) & DateArray(5)
        If DateArray(6) = "0" Then 'If the date is before the 10th then you need to remove the 0 before the day number but convert to INT you need to remove 0
            DayString = DateArray(7)
        Else
            DayString = DateArray(6) & DateArray(7)
        End If
        Day = CInt(DayString)
        Month = CInt(MonthString)

        Message = DayString
        'Insert the correct suffix of "th" or other
        If Day = 1 Or Day = 21 Or Day = 31 Then
            Message = Message & "st "
        ElseIf Day = 2 Or Day = 22 Then
            Message = Message & "nd "
        ElseIf Day = 3 Or Day = 23 Then
            Message = Message & "rd "
        Else
            Message = Message & "th "
        End If
        'Re-insert the month name
        If Month = 1 Then
            Message = Message & "January"
        ElseIf Month = 2 Then
            Message = Message & "February"
        ElseIf Month = 3 Then
            Message = Message & "March"
        ElseIf Month = 4 Then
            Message = Message & "April"
        ElseIf Month = 5 Then
            Message = Message & "May"
        ElseIf Month = 6 Then
            Message = Message & "June"
        ElseIf Month = 7 Then
            Message = Message & "July"
        ElseIf Month = 8 Then
            Message = Message & "August"
        ElseIf Month = 9 Then
            Message = Message & "September"
        ElseIf Month = 10 Then
            Message = Message & "October"
        ElseIf Month = 11 Then
            Message = Message & "November"
        Else
            Message = Message & "December"
        End If

        Return Message
    End Function

    ''' <summary>
    ''' Keeps only the first two decimals, without rounding, and shows a negative amount in
    ''' brackets. The result is padded on the left with two spaces for each character short of 12.
    ''' For example, "-50.5" gives "(50.50)", which is 7 characters, so 10 spaces go in front;
    ''' "1234567.129" gives "1,234,567.12" with no padding.
    ''' </summary>
    Public Function DisplayCashValue(ByVal Amount As String) As String
        'Returns a money value as a string but with the comma representing every thousand
        'Input format must be XXXXX.XX e.g. 1234567.12
        'Output format X,XXX,XXX.XX e.g. 1,234,567.12
        Dim Result As String
        Dim DecimalPointLocation As Integer
        Dim strAfterDecimalPoint As String
        Dim strBeforeDecimalPoint1 As String
        Dim strBeforeDecimalPoint2 As String
        Dim strBeforeDecimalPoint3 As String
        Dim strBeforeDecimalPoint4 As String
        Dim strBeforeDecimalPoint5 As String
        Dim strBeforeDecimalPoint6 As String
        Dim strBeforeDecimalPoint7 As String
        Dim strBeforeDecimalPoint As String
        Dim TempAmount As Single
        Dim i As Integer
        Dim FormattedAmount As String
        Dim Neg As Boolean

        'Assign amount to working variable
        TempAmount = Amount

        ' Amount is converted to Single only to read its sign, and text that is not a number
        ' throws here. The minus sign must be the first character, because exactly one character
        ' is removed.
        If TempAmount < 0 Then
            Neg = True
            'Strip the minus sign off the amount
            Amount = Amount.Remove(0, 1)
        Else
            Neg = False
        End If

        'Find decimal point location
        DecimalPointLocation = Amount.IndexOf(".")

        'Strip off everthing after and including decimal point
        If DecimalPointLocation >= 0 Then
            ' A single decimal digit is padded with 0; any beyond two are dropped.
            strAfterDecimalPoint = Amount
            strAfterDecimalPoint = strAfterDecimalPoint.Remove(0, DecimalPointLocation + 1)
            If strAfterDecimalPoint.Length > 2 Then
                strAfterDecimalPoint = strAfterDecimalPoint.Remove(2, strAfterDecimalPoint.Length - 2)
            ElseIf strAfterDecimalPoint.Length = 1 Then
                strAfterDecimalPoint = strAfterDecimalPoint & "0"
            End If
            Amount = Amount.Remove(DecimalPointLocation, Amount.Length - DecimalPointLocation)
        Else
            'Round off
            strAfterDecimalPoint = "00"
        End If

        'Format string with commas and a 0 when it is empty
        Select Case Amount.Length
            ' Each case splits the whole-number part into digits and puts a comma before each
            ' group of three, counting from the right. Parts of up to seven digits are handled. An
            ' empty part, as from ".5", becomes 0, giving "0.50".
            Case 0
                strBeforeDecimalPoint1 = "0"
                strBeforeDecimalPoint = strBeforeDecimalPoint1
            Case 1
                strBeforeDecimalPoint1 = Amount
                strBeforeDecimalPoint = strBeforeDecimalPoint1
            Case 2
                strBeforeDecimalPoint1 = Amount.Remove(0, 1)
                strBeforeDecimalPoint2 = Amount.Remove(1, 1)
                strBeforeDecimalPoint = strBeforeDecimalPoint2 & strBeforeDecimalPoint1
            Case 3
                strBeforeDecimalPoint1 = Amount.Remove(0, 2)
                strBeforeDecimalPoint2 = Amount.Remove(0, 1)
                strBeforeDecimalPoint2 = strBeforeDecimalPoint2.Remove(1, 1)
                strBeforeDecimalPoint3 = Amount.Remove(1, 2)
                strBeforeDecimalPoint = strBeforeDecimalPoint3 & strBeforeDecimalPoint2 & strBeforeDecimalPoint1
            Case 4
                strBeforeDecimalPoint1 = Amount.Remove(0, 3)
                strBeforeDecimalPoint2 = Amount.Remove(0, 2)
                strBeforeDecimalPoint2 = strBeforeDecimalPoint2.Remove(1, 1)
                strBeforeDecimalPoint3 = Amount.Remove(0, 1)
                strBeforeDecimalPoint3 = strBeforeDecimalPoint3.Remove(1, 2)
                strBeforeDecimalPoint4 = Amount.Remove(1, 3)
                strBeforeDecimalPoint = strBeforeDecimalPoint4 & "," & strBeforeDecimalPoint3 & strBeforeDecimalPoint2 & strBeforeDecimalPoint1
            Case 5
                strBeforeDecimalPoint1 = Amount.Remove(0, 4)
                strBeforeDecimalPoint2 = Amount.Remove(0, 3)
                strBeforeDecimalPoint2 = strBeforeDecimalPoint2.Remove(1, 1)
                strBeforeDecimalPoint3 = Amount.Remove(0, 2)
                strBeforeDecimalPoint3 = strBeforeDecimalPoint3.Remove(1, 2)
                strBeforeDecimalPoint4 = Amount.Remove(0, 1)
                strBeforeDecimalPoint4 = strBeforeDecimalPoint4.Remove(1, 3)
                strBeforeDecimalPoint5 = Amount.Remove(1, 4)
                strBeforeDecimalPoint = strBeforeDecimalPoint5 & strBeforeDecimalPoint4 & "," & strBeforeDecimalPoint3 & strBeforeDecimalPoint2 & strBeforeDecimalPoint1
            Case 6
                strBeforeDecimalPoint1 = Amount.Remove(0, 5)
                strBeforeDecimalPoint2 = Amount.Remove(0, 4)
                strBeforeDecimalPoint2 = strBeforeDecimalPoint2.Remove(1, 1)
                strBeforeDecimalPoint3 = Amount.Remove(0, 3)
                strBeforeDecimalPoint3 = strBeforeDecimalPoint3.Remove(1, 2)
                strBeforeDecimalPoint4 = Amount.Remove(0, 2)
                strBeforeDecimalPoint4 = strBeforeDecimalPoint4.Remove(1, 3)
                strBeforeDecimalPoint5 = Amount.Remove(0, 1)
                strBeforeDecimalPoint5 = strBeforeDecimalPoint5.Remove(1, 4)
                strBeforeDecimalPoint6 = Amount.Remove(1, 5)
                strBeforeDecimalPoint = strBeforeDecimalPoint6 & strBeforeDecimalPoint5 & strBeforeDecimalPoint4 & "," & strBeforeDecimalPoint3 & strBeforeDecimalPoint2 & strBeforeDecimalPoint1
            Case 7
                strBeforeDecimalPoint1 = Amount.Remove(0, 6)
                strBeforeDecimalPoint2 = Amount.Remove(0, 5)
                strBeforeDecimalPoint2 = strBeforeDecimalPoint2.Remove(1, 1)
                strBeforeDecimalPoint3 = Amount.Remove(0, 4)
                strBeforeDecimalPoint3 = strBeforeDecimalPoint3.Remove(1, 2)
                strBeforeDecimalPoint4 = Amount.Remove(0, 3)
                strBeforeDecimalPoint4 = strBeforeDecimalPoint4.Remove(1, 3)
                strBeforeDecimalPoint5 = Amount.Remove(0, 2)
                strBeforeDecimalPoint5 = strBeforeDecimalPoint5.Remove(1, 4)
                strBeforeDecimalPoint6 = Amount.Remove(0, 1)
                strBeforeDecimalPoint6 = strBeforeDecimalPoint6.Remove(1, 5)
                strBeforeDecimalPoint7 = Amount.Remove(1, 6)
                strBeforeDecimalPoint = strBeforeDecimalPoint7 & "," & strBeforeDecimalPoint6 & strBeforeDecimalPoint5 & strBeforeDecimalPoint4 & "," & strBeforeDecimalPoint3 & strBeforeDecimalPoint2 & strBeforeDecimalPoint1
        End Select

        Result = ""

        If Neg = True Then
            FormattedAmount = "(" & strBeforeDecimalPoint & "." & strAfterDecimalPoint & ")"
        Else
            FormattedAmount = strBeforeDecimalPoint & "." & strAfterDecimalPoint
        End If

        'Prefix with spaces until fixed length string e.g. fixed length of 12
        If FormattedAmount.Length < 12 Then
            For i = 1 To (12 - FormattedAmount.Length)
                Result = Result & "  "
            Next
        End If

        Result = Result & FormattedAmount

        'Return the amount
        Return Result
    End Function

    ''' <summary>
    ''' A blank description passes, as blank rows are allowed; otherwise it must be at most 50
    ''' characters with no commas.
    ''' </summary>
    Public Function ValidDescription(ByVal Description As String) As Boolean
        'Checks that the description field is valid i.e. it isnt significantly long and doesnt contain commas
        ValidDescription = True
        Description = StripSpaces(Description)
        If Description <> "" Then
            If Description.Length > 50 Then
                MsgBox("The " & Description & " description must not be over 50 characters long.")
                ValidDescription = False
            ElseIf (Description.IndexOf(",")) >= 0 Then
                MsgBox("The " & Description & " description must not contain commas.")
                ValidDescription = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Unlike the other amount checks, a blank opening balance always fails, and the decimals are
    ''' kept for the range check.
    ''' </summary>
    Public Function ValidOpeningBalance(ByVal Field As String) As Boolean
        'Checks that the opening balance is valid
        Dim AmountTest As Single
        ValidOpeningBalance = True
        If Field = "" Then
            MsgBox("Please enter an amount for the account's Opening Balance.")
            ValidOpeningBalance = False
        Else
            Try
                AmountTest = CSng(Field)
                If (AmountTest > 999999.99) Or (AmountTest < -999999.99) Then
                    MsgBox("The Opening Balance must be in the range of +/- 999,999.99")
                    ValidOpeningBalance = False
                End If
            Catch
                MsgBox("Please enter a valid amount for the account's Opening Balance.")
                ValidOpeningBalance = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' A blank description with a blank amount is a blank row and passes; either one without the
    ''' other fails. Each check shows its own message, so callers only need the result.
    ''' </summary>
    Public Function ValidAmount(ByVal Description As String, ByVal Field As String) As Boolean
        'Checks that the amount field is valid i.e. it isnt significantly large or negative but has a number (as a valid amount should)
        Dim AmountTest As Single
        Dim DecimalPointLocation As Integer
        ValidAmount = True
        If Field = "" Then
            'Checks that the user does not try to enter a description WITHOUT an amount, but doesn't require an amount for a blank line
            If Description <> "" Then
                MsgBox("Please enter an amount for " & Description & ".")
                ValidAmount = False
            End If
        Else
            If Description = "" Then
                MsgBox("Please enter a description.")
                ValidAmount = False
            Else
                Try
                    'Remove everything after the decimal point, allows user to accidently use decimal point with no figures to round up or down
                    '13. wont return value 13.00 nor a reduced VALAMT (0.00 not 13.00) will still be entered as zero.
                    DecimalPointLocation = Field.IndexOf(".")
                    ' A point at index 0, as in ".5", is left in place and converted as it stands.
                    If DecimalPointLocation > 0 Then
                        Field = Field.Remove(DecimalPointLocation, Field.Length - DecimalPointLocation)
                    End If
                    AmountTest = CSng(Field)
                    ' Only the whole-number part is range checked, so 999999.99 passes as 999999
                    ' and 1000000 fails.
                    If (AmountTest > 999999.0) Or (AmountTest < -999999.0) Then
                        MsgBox("The amount must be in the range of +/- 999,999.99 for " & Description & ".")
                        ValidAmount = False
                    End If
                Catch
                    MsgBox("Please enter a valid amount for " & Description & ".")
                    ValidAmount = False
                End Try
            End If
        End If

    End Function

    ''' <summary>
    ''' Same blank-row rule as ValidAmount; a filled field must equal Credit or Debit exactly.
    ''' </summary>
    Public Function ValidCreditDebit(ByVal Description As String, ByVal Field As String) As Boolean
        'Checks that the credit/debit field is valid, has either "Credit" or "Debit" in the field as required
        ValidCreditDebit = True
        If Field = "" Then
            If Description <> "" Then
                MsgBox("Please select Credit or Debit for " & Description & ".")
                ValidCreditDebit = False
            End If
        ElseIf Description = "" Then
            MsgBox("Please enter a description.")
            ValidCreditDebit = False
        Else
            If (Field <> "Credit") And (Field <> "Debit") Then
                MsgBox("Please select Credit or Debit for " & Description & ".")
                ValidCreditDebit = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Unlike ValidDays, a blank day with a description fails here.
    ''' </summary>
    Public Function ValidDay(ByVal Description As String, ByVal Field As String) As Boolean
        'Checks that what has been entered as a day is valid as required
        Dim TempString As String
        Dim LocationFound As Integer
        Dim intDay As Integer
        ValidDay = True
        If Field = "" Then
            If Description <> "" Then
                MsgBox("Please select a valid number of days for " & Description & ".")
                ValidDay = False
            End If
        ElseIf Description = "" Then
            MsgBox("Please enter a description.")
            ValidDay = False
        Else
            Try
                'The fields entered are converted to properly reflect an integer, if this is not possible then the field should be rejected
                LocationFound = Field.IndexOf("s")
                ' Cuts an ordinal suffix at its first letter: s for st, n for nd, r for rd, t for
                ' th. For example, "22nd" becomes "22". Text that is still not a number after the
                ' cut is caught below and fails.
                If LocationFound > 0 Then
                    TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                Else
                    LocationFound = Field.IndexOf("n")
                    If LocationFound > 0 Then
                        TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                    Else
                        LocationFound = Field.IndexOf("r")
                        If LocationFound > 0 Then
                            TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                        Else
                            LocationFound = Field.IndexOf("t")
                            If LocationFound > 0 Then
                                TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                            Else
                                TempString = Field
                            End If
                        End If
                    End If
                End If
                intDay = CInt(TempString)
                If (intDay < 1) Or (intDay > 31) Then
                    MsgBox("Please select a valid number of days for " & Description & ".")
                    ValidDay = False
                End If
            Catch
                MsgBox("Please select a valid number of days for " & Description & ".")
                ValidDay = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' A blank field always passes, so the number of days is optional. A filled field must be 1 to
    ''' 31 after any ordinal suffix is cut, as in ValidDay.
    ''' </summary>
    Public Function ValidDays(ByVal Description As String, ByVal Field As String) As Boolean
        'Checks that what has been entered as a number of days is valid as required
        Dim TempString As String
        Dim LocationFound As Integer
        Dim intDay As Integer
        ValidDays = True
        If Field <> "" Then
            If Description = "" Then
                MsgBox("Please enter a description.")
                ValidDays = False
            Else
                Try
                    'The fields entered are converted to properly reflect an integer, if this is not possible then the field should be rejected
                    LocationFound = Field.IndexOf("s")
                    If LocationFound > 0 Then
                        TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                    Else
                        LocationFound = Field.IndexOf("n")
                        If LocationFound > 0 Then
                            TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                        Else
                            LocationFound = Field.IndexOf("r")
                            If LocationFound > 0 Then
                                TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                            Else
                                LocationFound = Field.IndexOf("t")
                                If LocationFound > 0 Then
                                    TempString = Field.Remove(LocationFound, Field.Length - LocationFound)
                                Else
                                    TempString = Field
                                End If
                            End If
                        End If
                    End If
                    intDay = CInt(TempString)
                    If (intDay < 1) Or (intDay > 31) Then
                        MsgBox("Please select a valid number of days for " & Description & ".")
                        ValidDays = False
                    End If
                Catch
                    MsgBox("Please select a valid number of days for " & Description & ".")
                    ValidDays = False
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' A blank field always passes; otherwise it must be a whole number from 1 to 52.
    ''' </summary>
    Public Function ValidWeeks(ByVal Description As String, ByVal Field As String) As Boolean
        'Checks that what has been entered as a number of weeks is valid as required
        Dim intWeek As Integer
        ValidWeeks = True
        If Field <> "" Then
            If Description = "" Then
                MsgBox("Please enter a description.")
                ValidWeeks = False
            Else
                Try
                    'The fields entered are converted to properly reflect an integer, if this is not possible then the field should be rejected
                    intWeek = CInt(Field)
                    If (intWeek < 1) Or (intWeek > 52) Then
                        MsgBox("Please select a valid number of weeks for " & Description & ".")
                        ValidWeeks = False
                    End If
                Catch
                    MsgBox("Please select a valid number of weeks for " & Description & ".")
                    ValidWeeks = False
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' The field must equal one of MonthArray(0) to MonthArray(12) exactly, so the loop bound has
    ''' to follow the array's size.
    ''' </summary>
    Public Function ValidMonth(ByVal Description As String, ByVal Field As String) As Boolean
        'Checks that the month field has been filled with a valid selection
        Dim i As Integer
        Dim found As Boolean
        ValidMonth = True
        If Field = "" Then
            If Description <> "" Then
                MsgBox("Please select a month for " & Description & ".")
                ValidMonth = False
            End If
        ElseIf Description = "" Then
            MsgBox("Please enter a description.")
            ValidMonth = False
        Else
            Try
                i = 0
                found = False
                'Loop compares the field entered with the array of months and returns true if a match is found.
                Do Until (i > 12) Or (found)
                    If Field = MonthArray(i) Then
                        found = True
                    End If
                    i = i + 1
                Loop
                'If no match is found then there is a problem
                If Not (found) Then
                    MsgBox("Please select a month for " & Description & ".")
                    ValidMonth = False
                End If
            Catch
                MsgBox("Please select a month for " & Description & ".")
                ValidMonth = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' ValidDate and AddMonth hold the same fixed leap years as AddWeeks, so they must change with
    ''' this range too.
    ''' </summary>
    Public Function ValidYear(ByVal Description As String, ByVal Field As String) As Boolean
        'Checks that the year field is valid between the values 2001-2025
        'When range increases, Subroutine AddWeeks will have to be changed to calculate leapdays            
        Dim intYear As Integer
        ValidYear = True
        If Field = "" Then
            If Description <> "" Then
                MsgBox("Please select a valid year for " & Description & ".")
                ValidYear = False
            End If
        ElseIf Description = "" Then
            MsgBox("Please enter a description.")
            ValidYear = False
        Else
            Try
                'The fields entered are converted to properly reflect an integer, if this is not possible then the field should be rejected
                intYear = CInt(Field)
                If (intYear < 2001) Or (intYear > 2025) Then
                    MsgBox("Please select a valid year for " & Description & ".")
                    ValidYear = False
                End If
            Catch
                MsgBox("Please select a valid year for " & Description & ".")
                ValidYear = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' FullDate is in the form ConvertYYYYMMDD reads, for example "2001November31st". A blank
    ''' description skips every check, and only the fit of the day within the month is tested.
    ''' </summary>
    Public Function ValidDate(ByVal Description As String, ByVal FullDate As String) As Boolean
        'Cross checks the day/month/year entered and matches the correct number of days with the month entered e.g. november only has 30 days
        ValidDate = True
        Dim strDay As String
        Dim strMonth As String
        If Description <> "" Then
            Dim TempDate As String = ConvertYYYYMMDD(FullDate)
            Dim strYear As String = TempDate
            strYear = strYear.Remove(4, 4)
            strMonth = TempDate
            strMonth = strMonth.Remove(0, 4)
            strDay = strMonth
            strMonth = strMonth.Remove(2, 2)
            strDay = strDay.Remove(0, 2)

            ' Day 31 fails for any month without 31 days, February included. Day 30 in February,
            ' and day 29 in February outside the leap years 2004 to 2024, are caught below.
            If (strDay = "31") And ((strMonth <> "01") And (strMonth <> "03")) And (strMonth <> "05") And (strMonth <> "07") And (strMonth <> "08") And (strMonth <> "10") And (strMonth <> "12") Then
                MsgBox("For description " & Description & " the month selected can not have this number of days.")
                ValidDate = False
            ElseIf (strDay = "30") And (strMonth = "02") Then
                MsgBox("For description " & Description & " the month selected can not have this number of days.")
                ValidDate = False
            ElseIf (strDay = "29") And (strMonth = "02") And (strYear <> "2004") And (strYear <> "2008") And (strYear <> "2012") And (strYear <> "2016") And (strYear <> "2020") And (strYear <> "2024") Then
                MsgBox("For description " & Description & " the month selected can not have this number of days unless it is a leap-year.")
                ValidDate = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Day and Month are numbers as text and Year is four digits. A one-character day or month gets
    ''' a leading 0; for example, ("5", "3", "2001") gives "20010305". A month name would be
    ''' appended as it stands, so the month must be passed as its number.
    ''' </summary>
    Public Function ConvertDate(ByVal Day As String, ByVal Month As String, ByVal Year As String) As String
        'Outputs the date field entered by the user into format YYYYMMDD, this makes sorting easier. The year is already in this format
        Dim TempDate As String
        TempDate = Year
        'Convert months with return is straight forward as this field is a drop down list box with the 12 months mapped and their integer equivalent.
        'e.g. MONTHARRAY(1) contains "January", the order and content of the array ensures there is no bugs as dynamic/undefined ordering prevalent
        'in the days array where the domain is infinite.
        If Month.Length = 1 Then
            TempDate = TempDate & "0"
        End If
        TempDate = TempDate & Month
        'Converts days with return
        If Day.Length = 1 Then
            TempDate = TempDate & "0"
        End If
        TempDate = TempDate & Day

        Return TempDate
    End Function

    ''' <summary>
    ''' Keeps at most two decimals, without rounding, and always writes two. For example, "10.2"
    ''' gives "10.20", "16.899" gives "16.89", ".33" gives "0.33", "5" gives "5.00", and an empty or
    ''' all-space amount gives "0.00". Spaces around a non-empty whole part are kept.
    ''' </summary>
    Public Function ConvertAmount(ByVal AmountIn As String) As String
        'Ensures the amount field is of format NNNNNN.NN being direct debits and transactions return variable length e.g. 10.2 or 16.89
        'and prevents .33 being assigned becuase this corrupts the data
        Dim DecimalPoint As Integer
        Dim AfterDecimalPoint As String
        Dim BeforeDecimalPoint As String
        DecimalPoint = AmountIn.IndexOf(".")
        If DecimalPoint >= 0 Then
            AfterDecimalPoint = AmountIn
            AfterDecimalPoint = AfterDecimalPoint.Remove(0, DecimalPoint + 1)
            BeforeDecimalPoint = AmountIn
            BeforeDecimalPoint = BeforeDecimalPoint.Remove(DecimalPoint, BeforeDecimalPoint.Length - DecimalPoint)
            If AfterDecimalPoint.Length > 2 Then
                AfterDecimalPoint = AfterDecimalPoint.Remove(2, AfterDecimalPoint.Length - 2)
            ElseIf AfterDecimalPoint.Length = 1 Then
                AfterDecimalPoint = AfterDecimalPoint & "0"
            End If
            'Prevent a .33 from being stored as "" + ".33" intead replace with 0
            If StripSpaces(BeforeDecimalPoint) = "" Then
                BeforeDecimalPoint = "0"
            End If
        Else
            AfterDecimalPoint = "00" 'round off
            BeforeDecimalPoint = AmountIn
            'Prevent a .33 from being stored as "" + ".33" intead replace with 0
            If StripSpaces(BeforeDecimalPoint) = "" Then
                BeforeDecimalPoint = "0"
            End If
        End If

        ConvertAmount = BeforeDecimalPoint & "." & AfterDecimalPoint
    End Function

    ''' <summary>
    ''' FullDate is a four-digit year, a full month name and a day with a two-letter suffix or none,
    ''' run together. For example, "2001January5th" gives "20010105" and "2001March21st" or
    ''' "2001March21" gives "20010321". The day must not start with 0.
    ''' </summary>
    Public Function ConvertYYYYMMDD(ByVal FullDate As String) As String
        'Used in add transaction screen. After defaulting to date of system change the date into YYYYMMDD
        'This is simply stripped out of information and is easier then changing system date to correct format
        Dim Delim As Char
        Dim Year As String
        Year = FullDate
        Year = Year.Remove(4, Year.Length - 4)
        Dim found As Boolean
        Dim length As Integer
        'Find location of first day number
        Dim TempString As String
        TempString = FullDate
        TempString = TempString.Remove(0, 4)
        found = False
        length = 0
        Do Until (found = True)
            ' The search skips the first character, then stops at the first digit 1-9, which is
            ' where the day begins. If no such digit follows, Remove runs past the end of the text
            ' and throws.
            TempString = TempString.Remove(0, 1)
            length = length + 1
            Delim = CChar(TempString)
            If (Delim = "1") Or (Delim = "2") Or (Delim = "3") Or (Delim = "4") Or (Delim = "5") Or (Delim = "6") Or (Delim = "7") Or (Delim = "8") Or (Delim = "9") Then
                found = True
            End If
        Loop
        TempString = FullDate
        TempString = TempString.Remove(0, 4)
        TempString = TempString.Remove(length, TempString.Length - length)
        ' A name matching none of these adds no month digits, so the result is two characters
        ' short.
        If TempString = "January" Then
            Year = Year & "01"
        ElseIf TempString = "February" Then
            Year = Year & "02"
        ElseIf TempString = "March" Then
            Year = Year & "03"
        ElseIf TempString = "April" Then
            Year = Year & "04"
        ElseIf TempString = "May" Then
            Year = Year & "05"
        ElseIf TempString = "June" Then
            Year = Year & "06"
        ElseIf TempString = "July" Then
            Year = Year & "07"
        ElseIf TempString = "August" Then
            Year = Year & "08"
        ElseIf TempString = "September" Then
            Year = Year & "09"
        ElseIf TempString = "October" Then
            Year = Year & "10"
        ElseIf TempString = "November" Then
            Year = Year & "11"
        ElseIf TempString = "December" Then
            Year = Year & "12"
        End If
        TempString = FullDate
        TempString = TempString.Remove(0, 4)
        TempString = TempString.Remove(0, length)
        ' The day text, with or without its suffix, becomes two digits as a standing order's day does.
        Year = Year & ConvertDayNo(TempString)
        ConvertYYYYMMDD = Year

    End Function

    ''' <summary>
    ''' Expects one or two digits, followed by a two-letter suffix or none; for example, "1st" or "1"
    ''' gives "01" and "12th" gives "12". The suffix is dropped by its length, not by its letters.
    ''' </summary>
    Public Function ConvertDayNo(ByVal strDayNo As String) As String
        'Conditional Direct Debits require the day of specified month to fall on so a 1st or 12th need to be converted to 01 or 12
        Dim strDayNumber As String
        strDayNumber = strDayNo
        ' A day typed as a bare number, which ValidDays accepts, gets a suffix like the list's.
        If IsNumeric(strDayNumber) Then strDayNumber = strDayNumber & "th"
        If strDayNumber.Length = 3 Then
            strDayNumber = strDayNumber.Remove(1, 2)
            ConvertDayNo = "0" & strDayNumber
        Else
            strDayNumber = strDayNumber.Remove(2, 2)
            ConvertDayNo = strDayNumber
        End If
    End Function

    ''' <summary>
    ''' Only a one-character value is padded, so "1" gives "01"; anything longer is returned
    ''' unchanged.
    ''' </summary>
    Public Function ConvertWeekNo(ByVal strWeekNo As String) As String
        'Conditional Direct Debits require the week number so a 1 needs to be converted to 01
        If strWeekNo.Length = 1 Then
            ConvertWeekNo = "0" & strWeekNo
        Else
            ConvertWeekNo = strWeekNo
        End If
    End Function

    ''' <summary>
    ''' Counts the transaction rows needed for the direct debits. Every slot up to MaxDirectDebits
    ''' is read, so DirectDebitArray must hold at least that many entries. A blank Description marks
    ''' an empty slot, which is skipped.
    ''' </summary>
    Public Function CalculateNoOfActualDD() As Integer
        'When first entering the add transaction screen or first logoing into the program, calculates the number
        'of direct debits that need to be taken out since the last time the attached direct debit file was used
        Dim NextMonth As String
        Dim LastDDDateFound As String
        Dim NextDate As String
        Dim FirstMonth As String
        Dim DateArray(7) As Char
        Dim CurrentDate(9) As Char
        CurrentDate = DateString
        'Initiate TodaysDate to the current system date in format YYYYMMDD
        Dim TodaysDate As String
        ' DateString gives the system date as MM-dd-yyyy, so characters 6-9, 0-1 and 3-4 rebuild
        ' it as YYYYMMDD. For example, 03-15-2001 becomes 20010315.
        TodaysDate = CurrentDate(6) & CurrentDate(7) & CurrentDate(8) & CurrentDate(9) & CurrentDate(0) & CurrentDate(1) & CurrentDate(3) & CurrentDate(4)
        Dim x As Integer
        Dim y As Integer
        Dim CalculatedNo As Integer

        CalculatedNo = 0
        For x = 0 To (MaxDirectDebits - 1)
            ' LastDDDateFound starts as "0", which sorts below any YYYYMMDD text, so it stays "0"
            ' only when no transaction matches.
            LastDDDateFound = "0"
            'Continue if the code hasnt come across an deleted transaction (direct debit description = "")
            If DirectDebitArray(x).Description <> "" Then
                'Only look at records in the transaction file with a dd description matching this one and with a greater date then the exisiting DD.
                'This transaction might be the most traceable version.
                For y = 0 To LastRow
                    ' Matching is on the exact description text. The string comparison follows
                    ' date order only because both sides are 8-digit YYYYMMDD.
                    If (DirectDebitArray(x).Description = TransactionArray(y).Description) And (TransactionArray(y).DateYYYYMMDD > LastDDDateFound) Then
                        LastDDDateFound = TransactionArray(y).DateYYYYMMDD
                    End If
                Next
                'If LastDDDateFound is not "0" then a traceable transaction has been found, so check its date is not after the current system date.
                If LastDDDateFound <> "0" Then
                    ' A direct debit adds nothing only when its latest matching transaction is
                    ' dated after today. In every other case it is counted the same way as in the
                    ' no-match branch below.
                    If LastDDDateFound <= TodaysDate Then
                        'If the frequency of payment is monthly then increment the number of actual transactions by 1 field to be filled in
                        If DirectDebitArray(x).Period = "m" Then
                            CalculatedNo = CalculatedNo + 1
                            'Else if the direct debit is pre-aquainted with a month then that counts as only one transaction which is filled in
                        ElseIf DirectDebitArray(x).DayWeekNo > 4 Then
                            CalculatedNo = CalculatedNo + 1
                        Else
                            'If it is a weekly conditional directdebit then the code must calculate how many weeks fall in the month.
                            'Call the function add weeks to get the next date after the current date
                            NextDate = AddWeeks(DirectDebitArray(x).DayWeekNo, TodaysDate)
                            ' Counts each date one step apart, from the first step after today,
                            ' until the month changes. For example, a step of 1 week from 20010305
                            ' gives 20010312, 20010319 and 20010326, so 3; 20010402 ends the loop.
                            ' A step of 0 would never change the month, so DayWeekNo must be at
                            ' least 1.
                            CalculatedNo = CalculatedNo + 1
                            'State FirstMonth is the month number of the next date
                            DateArray = NextDate
                            FirstMonth = DateArray(4) & DateArray(5)
                            'Create the next date that is the given weeks after the additable date
                            NextDate = AddWeeks(DirectDebitArray(x).DayWeekNo, NextDate)
                            'The month of the calculated date MUST match for the loop to continue
                            DateArray = NextDate
                            NextMonth = DateArray(4) & DateArray(5)
                            Do Until NextMonth <> FirstMonth
                                CalculatedNo = CalculatedNo + 1
                                NextDate = AddWeeks(DirectDebitArray(x).DayWeekNo, NextDate)
                                DateArray = NextDate
                                NextMonth = DateArray(4) & DateArray(5)
                            Loop
                        End If
                    End If
                ElseIf DirectDebitArray(x).Period = "m" Then
                    CalculatedNo = CalculatedNo + 1
                ElseIf DirectDebitArray(x).DayWeekNo > 4 Then
                    CalculatedNo = CalculatedNo + 1
                Else
                    NextDate = AddWeeks(DirectDebitArray(x).DayWeekNo, TodaysDate)
                    CalculatedNo = CalculatedNo + 1
                    'State FirstMonth is the month number of the next date
                    DateArray = NextDate
                    FirstMonth = DateArray(4) & DateArray(5)
                    'Create the next date that is the given weeks after the additable date
                    NextDate = AddWeeks(DirectDebitArray(x).DayWeekNo, NextDate)
                    'The month of the calculated date MUST match for the loop to continue
                    DateArray = NextDate
                    NextMonth = DateArray(4) & DateArray(5)
                    Do Until NextMonth <> FirstMonth
                        CalculatedNo = CalculatedNo + 1
                        NextDate = AddWeeks(DirectDebitArray(x).DayWeekNo, NextDate)
                        DateArray = NextDate
                        NextMonth = DateArray(4) & DateArray(5)
                    Loop
                End If
            End If
        Next

        Return CalculatedNo
    End Function
    ''' <summary>
    ''' Returns the next YYYYMMDD date falling on DayOfMonth, measured against today's system date.
    ''' If today's day is on or after DayOfMonth, the next month is used. For example, with
    ''' DayOfMonth "01", both 01-01-2002 and 01-02-2002 give 20020201, and 12-25-2001 gives
    ''' 20020101.
    ''' </summary>
    Public Function AddMonth(ByVal DayOfMonth As String) As String
        'A special subroutine created for conditional directdebits. It takes a day the month needs to fall on and works out when the next
        'suitable time the transaction needs to occur. E.G. The transaction is on the 1st of every month, the last was entered on the 1st of dec.
        'This subroutine will return the first of february if today is december the 25th or will return the first of feb if the current date is the
        '1st of january, but if the current date os the 2nd of january then the subroutine will return the first of march. This logic functions in
        'a way to ensure than when the directdebis need to be calculated the current date becomes the largest date in the system as dd calc works off
        'current date.
        Dim Day As String
        Dim Month As String
        Dim Year As String
        Dim DateArray(9) As Char
        DateArray = DateString

        Year = DateArray(6) & DateArray(7) & DateArray(8) & DateArray(9)
        Month = DateArray(0) & DateArray(1)
        ' Day is compared with DayOfMonth below as text, not as numbers. That matches numeric
        ' order only when DayOfMonth has two digits, as ConvertDayNo returns.
        Day = DateArray(3) & DateArray(4)

        'If the day of direct debit is not after the current day then add 1 to today's month to get the next transaction day for this direct debit
        If Day >= DayOfMonth Then
            Month = Convert.ToString(CDbl(Month) + 1)
            If Month.Length = 1 Then
                Month = "0" & Month
            End If
            ' Month 13 wraps to January of the next year.
            If Month = "13" Then
                Month = "01"
                Year = Convert.ToString(CDbl(Year) + 1)
            End If
        End If

        Day = DayOfMonth

        If Day.Length = 1 Then
            Day = "0" & Day
        End If

        ' A day the target month lacks moves to the 1st of the following month: 31 in a 30-day
        ' month or February, 30 in February, and 29 in February outside the listed years. For
        ' example, day 31 aimed at April gives the 1st of May. The listed years are the leap years
        ' in the 2001-2025 range ValidYear allows, and ValidDate and AddWeeks carry the same list.
        If (CDbl(Day) = 31) And ((Month <> "01") And (Month <> "03") And (Month <> "05") And (Month <> "07") And (Month <> "08") And (Month <> "10") And (Month <> "12")) Then 'If the change will lead into a month that is only 30 days then switch to first of next month
            Day = "01"
            Month = Convert.ToString(CDbl(Month) + 1)
            If Month.Length = 1 Then
                Month = "0" & Month
            End If
        ElseIf (CDbl(Day) = 30) And (Month = "02") Then 'If the change will lead into a february then switch to the first of March
            Day = "01"
            Month = "03"
        ElseIf (CDbl(Day) = 29) And (Month = "02") And (CDbl(Year) <> 2004) And (CDbl(Year) <> 2008) And (CDbl(Year) <> 2012) And (CDbl(Year) <> 2016) And (CDbl(Year) <> 2020) And (CDbl(Year) <> 2024) Then 'If the change will lead into a february in a non leap-year then switch to the first of March becuase this year is not 2004, 2008 etc.
            Day = "01"
            Month = "03"
        End If

        AddMonth = Year & Month & Day

    End Function

    ''' <summary>
    ''' StartDate must be 8-digit YYYYMMDD with a day that exists in its month. Each pass adds 7
    ''' days and rolls over at most one month. For example, 20011228 plus 1 week gives 20020104, and
    ''' 20040226 plus 1 gives 20040304 because 2004 is a leap year. A week count of 0 returns
    ''' StartDate unchanged.
    ''' </summary>
    Public Function AddWeeks(ByVal NoOfWeeks As String, ByVal StartDate As String) As String
        'Takes the number weeks, the start date YYYYMMDD and adds the weeks to the start date, rolling over into the next month or year.
        Dim Day As String
        Dim Month As String
        Dim Year As String
        Dim DateArrayInput(7) As Char
        Dim Counter As Integer

        DateArrayInput = StartDate
        Year = DateArrayInput(0) & DateArrayInput(1) & DateArrayInput(2) & DateArrayInput(3)
        Month = DateArrayInput(4) & DateArrayInput(5)
        Day = DateArrayInput(6) & DateArrayInput(7)

        'Repeat for every week that needs to be added to the start date
        For Counter = 1 To CInt(NoOfWeeks)
            'Add 1 week to day part of date
            Day = Convert.ToString(CDbl(Day) + 7)
            'If adding 1 week sends us to the next month then add 1 month to the month part and subtract the days of the month from day part
            If ((CDbl(Day) > 31) And (Month = "12")) Then 'If the expected next period is over the end of the year then create a next new year.
                ' December has its own branch so that the year advances and the month resets to
                ' 01.
                Year = Convert.ToString(CDbl(Year) + 1)
                Month = "01"
                Day = Convert.ToString(CDbl(Day) - 31)
                If Day.Length = 1 Then
                    Day = "0" & Day
                End If
            ElseIf (CDbl(Day) > 31) And ((Month = "01") Or (Month = "03") Or (Month = "05") Or (Month = "07") Or (Month = "08") Or (Month = "10")) Then 'If next period is normally into a month that has 31 days, if it is into a month with 30 days then check later.
                Month = Convert.ToString(CDbl(Month) + 1)
                If Month.Length = 1 Then
                    Month = "0" & Month
                End If
                Day = Convert.ToString(CDbl(Day) - 31)
                If Day.Length = 1 Then
                    Day = "0" & Day
                End If
            ElseIf (CDbl(Day) > 30) And ((Month = "04") Or (Month = "06") Or (Month = "09") Or (Month = "11")) Then 'A month with only 30 days must be compensated for with a jump into the next month (+1 month)
                Month = Convert.ToString(CDbl(Month) + 1)
                If Month.Length = 1 Then
                    Month = "0" & Month
                End If
                Day = Convert.ToString(CDbl(Day) - 30)
                If Day.Length = 1 Then
                    Day = "0" & Day
                End If
            ElseIf (CDbl(Day) > 28) And (Month = "02") Then 'February with only 28 or 29 days must be compensated for with a jump into march (+1 month)
                ' The same fixed leap years as ValidDate and AddMonth; all three must change
                ' together.
                If (CDbl(Year) = 2004) Or (CDbl(Year) = 2008) Or (CDbl(Year) = 2012) Or (CDbl(Year) = 2016) Or (CDbl(Year) = 2020) Or (CDbl(Year) = 2024) Then
                    ' In a leap year February has 29 days, so day 29 stays in February.
                    If CDbl(Day) > 29 Then
                        Month = "03"
                        Day = Convert.ToString(CDbl(Day) - 29)
                        If Day.Length = 1 Then
                            Day = "0" & Day
                        End If
                    End If
                Else
                    Month = "03"
                    Day = Convert.ToString(CDbl(Day) - 28)
                    If Day.Length = 1 Then
                        Day = "0" & Day
                    End If
                End If
            ElseIf Day.Length = 1 Then 'Switches incremented days of the month without leading 0 e.g. January 5th into January 05th
                ' Adding 7 to day 1 or 2 gives a single digit (8 or 9), so it is padded to keep
                ' the result 8 characters.
                Day = "0" & Day
            End If
        Next

        AddWeeks = Year & Month & Day
        Return AddWeeks
    End Function

    ''' <summary>
    ''' Returns the index for a new transaction: the nearest blank description found by stepping
    ''' back from the start point, otherwise the first blank from index 0 to LastRow. If neither
    ''' pass finds one, the start point itself is returned.
    ''' </summary>
    Public Function FindNextSlot() As Integer
        'Finds the next available transaction record for the new transaction to be assigned
        Dim ArrayIndex As Integer
        Dim Counter As Integer
        Dim Terminate As Boolean
        Dim Blank As String

        Blank = ""
        'If there is already 1 screenfull of transactions in the system then begin counting backwards from the
        'last 1.5 screens of transactions
        If NoOfTransactions >= ScreenSize Then
            ' With 15 or more transactions the backward search starts at index 29, so
            ' TransactionArray must reach that index. With fewer it starts at LastRow - 16, which
            ' is below zero and skipped when LastRow is under 16. With none it starts at 15.
            ArrayIndex = MaxNewTransactions
        ElseIf NoOfTransactions > 0 Then 'If there is less then 1 screen fill then begin counting backwards from the bottom of screen 1.
            ArrayIndex = LastRow - ScreenSize
        Else 'Otherwise begin counting backwards from row 16.
            ArrayIndex = 16
        End If

        'Begin counting backwards from this puint
        Terminate = False
        Counter = ArrayIndex - 1
        Do While (Terminate = False) And (Counter >= 0)
            'If a empty line is found set index as this and set flag termanate to stop looking 
            If TransactionArray(Counter).Description = Blank Then
                ArrayIndex = Counter
                Terminate = True
            End If
            Counter = Counter - 1
        Loop

        'If no deleted blank found looking backwards then look forwards
        If Terminate = False Then
            Counter = 0
            Do While (Terminate = False) And (Counter <= LastRow)
                'If a empty line is found set index as this and set flag termanate to stop looking 
                If TransactionArray(Counter).Description = Blank Then
                    ArrayIndex = Counter
                    Terminate = True
                End If
                Counter = Counter + 1
            Loop
        End If

        Return ArrayIndex
    End Function

    ''' <summary>
    ''' Returns a trimmed copy and leaves the argument unchanged, so callers must use the return
    ''' value. TrimStart and TrimEnd with no arguments also remove tabs and other white space. For
    ''' example, "  credit " gives "credit".
    ''' </summary>
    Public Function StripSpaces(ByVal strField As String) As String
        'Strip leading and trailing spaces before checks begin in case of 20 " credit  " or 150.23333 "   "
        Dim Result As String
        Result = strField
        'Removes all the leading spaces of a field when given in format string i.e. "           " resulting in ""
        If Result <> "" Then
            Result = Result.TrimStart()
            'Removes all the trailing spaces
            Result = Result.TrimEnd()
        End If
        Return Result
    End Function

    'The data files' encoding: printable ASCII without the quote and the escape mark "~".
    Private Const CipherAlphabet As String = " !#$%&'()*+,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\]^_`abcdefghijklmnopqrstuvwxyz{|}"
    Private Const CipherKey As String = "MoneyTracker"

    Public Function EncryptString(ByVal PlainText As String) As String
        'Shifts each character of the alphabet by the key letter for its position; any other
        'character (a quote, CR, LF, "~" or non-ASCII) is written as "~" and its four hex digits.
        Dim Result As New System.Text.StringBuilder
        Dim Position As Integer
        Dim Index As Integer
        For Position = 0 To Len(PlainText) - 1
            Index = CipherAlphabet.IndexOf(PlainText.Chars(Position))
            If Index < 0 Then
                Result.Append("~" & Convert.ToInt32(PlainText.Chars(Position)).ToString("X4"))
            Else
                Result.Append(CipherAlphabet.Chars((Index + AscW(CipherKey.Chars(Position Mod CipherKey.Length))) Mod CipherAlphabet.Length))
            End If
        Next
        Return Result.ToString
    End Function

    Public Function DecryptString(ByVal CipherText As String) As String
        'The exact inverse of EncryptString. The quotes WriteLine puts round a line, and anything
        'else that is not part of the encoding, come back as they are, so it never throws.
        Dim Result As New System.Text.StringBuilder
        Dim Position As Integer = 0
        Dim i As Integer = 0
        Dim Index As Integer
        Dim Code As Integer
        Do While i < Len(CipherText)
            Index = CipherAlphabet.IndexOf(CipherText.Chars(i))
            If CipherText.Chars(i) = "~" AndAlso i + 4 < CipherText.Length AndAlso Integer.TryParse(CipherText.Substring(i + 1, 4), Globalization.NumberStyles.AllowHexSpecifier, Nothing, Code) Then
                Result.Append(ChrW(Code))
                Position = Position + 1
                i = i + 5
            ElseIf Index >= 0 Then
                Result.Append(CipherAlphabet.Chars((Index - AscW(CipherKey.Chars(Position Mod CipherKey.Length)) Mod CipherAlphabet.Length + CipherAlphabet.Length) Mod CipherAlphabet.Length))
                Position = Position + 1
                i = i + 1
            Else
                Result.Append(CipherText.Chars(i))
                i = i + 1
            End If
        Loop
        Return Result.ToString
    End Function

End Module
