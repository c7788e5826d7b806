' Prepares the main form at start-up. It loads icons, button images and cursors from the working
' directory, checks for a usable printer, and fills the date and credit/debit lookup arrays and
' the fifteen sets of entry combo boxes from them. It then reads the account index file, which
' either marks the licence valid or raises a stored start-up counter, and loads the names of the
' existing account files into AccountToggle. The order matters because every step shares
' form-level state: RootFileDirectory must be set before any file is opened, and each lookup array
' must be filled before the combo boxes that copy it. A missing system file or an unreadable index
' file goes to Abort, while a missing or malformed account file only marks that slot as not
' existing.
Imports System.IO
Imports System.Drawing.drawing2d
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends by creating GraphicsChart, so anything drawn through it needs this method to have
    ''' finished first.
    ''' </summary>
    Private Sub Initialise()
        'Initialises the Money Tracker program ready for processing.

        Dim DotLocation As Integer
        Dim iCount As Integer
        Dim CommaLocation As Integer
        Dim NameLength As Integer
        Dim AccountName As String
        Dim RecordType As Char
        Dim Account As String
        ' WeeksArray(52) holds 53 entries: index 0 is blank and 1 to 52 are week numbers. This
        ' array and YearsArray are local because only the combo boxes filled here use them.
        Dim WeeksArray(52) As String
        Dim YearsArray(25) As String


        ' The path comes from the current working directory, which need not be where the
        ' executable lives. The trailing separator lets every file name below be appended
        ' directly.
        RootFileDirectory = System.IO.Directory.GetCurrentDirectory() + System.IO.Path.DirectorySeparatorChar


        'This section catches an error if the system files are missing or 
        'corrupted before Money Tracker starts up.

        Try
            ' All images and cursors load inside one Try. The first failure skips the remaining
            ' assignments and goes to Abort, and any assignments made before it stay applied.
            Icon = New Icon(RootFileDirectory & "Account.ico")
            OrderToggle.Image = Image.FromFile(RootFileDirectory & "Amount.jpg")
            GraphToggle.Image = Image.FromFile(RootFileDirectory & "GraphBar.jpg")
            Printer.Image = Image.FromFile(RootFileDirectory & "Printer.jpg")
            AddDirectDebits.Image = Image.FromFile(RootFileDirectory & "DDebit.jpg")
            SaveButton.Image = Image.FromFile(RootFileDirectory & "Save.jpg")
            Help.Image = Image.FromFile(RootFileDirectory & "Help.jpg")
            DownArrow.Image = Image.FromFile(RootFileDirectory & "DownArrow.jpg")
            UpArrow.Image = Image.FromFile(RootFileDirectory & "UpArrow.jpg")
            LeftArrow.Image = Image.FromFile(RootFileDirectory & "LeftArrow.jpg")
            RightArrow.Image = Image.FromFile(RootFileDirectory & "RightArrow.jpg")
            ExitDoor.Image = Image.FromFile(RootFileDirectory & "ExitDoor.jpg")

            OrderToggle.Cursor = New Cursor(RootFileDirectory & "Order.cur")
            GraphToggle.Cursor = New Cursor(RootFileDirectory & "Graph.cur")
            Printer.Cursor = New Cursor(RootFileDirectory & "Print.cur")
            AddDirectDebits.Cursor = New Cursor(RootFileDirectory & "Add.cur")
            SaveButton.Cursor = New Cursor(RootFileDirectory & "Save.cur")
            Help.Cursor = New Cursor(RootFileDirectory & "Help.cur")
            Key.Cursor = New Cursor(RootFileDirectory & "Licence.cur")
            ExitToggle.Cursor = New Cursor(RootFileDirectory & "Exit.cur")
            ExitDoor.Cursor = New Cursor(RootFileDirectory & "Bye.cur")

        Catch
            ' Abort gets a single general message, not the name of the file that failed.
            Abort("A system file is either missing or corrupted.")
        End Try


        'Initialise printer variable.
        '----------------------------
        PrinterInstalled = False
        Try
            ' A new PrintDocument starts with the default printer's settings. The name is read and
            ' assigned back so that IsValid is checked against that named printer. When no printer
            ' is installed, or the query throws, PrinterInstalled stays False.
            Dim TestPrint As New PrintDocument
            Dim PrinterName As String = TestPrint.PrinterSettings.PrinterName
            TestPrint.PrinterSettings.PrinterName = PrinterName
            If TestPrint.PrinterSettings.IsValid = True Then
                PrinterInstalled = True
            Else
                PrinterInstalled = False
            End If
        Catch
            PrinterInstalled = False
        End Try


        'Initialise Help and Heading variables.
        '---------------------------------------
        Help.Visible = True

        OrderIndex = 1
        ModeIndex = 1
        GraphIndex = 1

        'Initialises the DayArray, MonthArray, WeeksArray,
        'YearsArray and CreditDebitArray variables.
        '---------------------------------------------------------------

        DayArray(0) = ""
        ' Index 0 of each lookup array is left blank, and the combo boxes are filled in index
        ' order, so a list position equals the number it shows. For example, "3rd" and "March"
        ' both sit at position 3, and position 0 is an empty choice.
        DayArray(1) = "1st"
        DayArray(2) = "2nd"
        DayArray(3) = "3rd"
        DayArray(4) = "4th"
        DayArray(5) = "5th"
        DayArray(6) = "6th"
        DayArray(7) = "7th"
        DayArray(8) = "8th"
        DayArray(9) = "9th"
        DayArray(10) = "10th"
        DayArray(11) = "11th"
        DayArray(12) = "12th"
        DayArray(13) = "13th"
        DayArray(14) = "14th"
        DayArray(15) = "15th"
        DayArray(16) = "16th"
        DayArray(17) = "17th"
        DayArray(18) = "18th"
        DayArray(19) = "19th"
        DayArray(20) = "20th"
        DayArray(21) = "21st"
        DayArray(22) = "22nd"
        DayArray(23) = "23rd"
        DayArray(24) = "24th"
        DayArray(25) = "25th"
        DayArray(26) = "26th"
        DayArray(27) = "27th"
        DayArray(28) = "28th"
        DayArray(29) = "29th"
        DayArray(30) = "30th"
        DayArray(31) = "31st"

        WeeksArray(0) = ""
        For iCount = 1 To 52
            WeeksArray(iCount) = Convert.ToString(iCount)
        Next iCount

        MonthArray(0) = ""
        MonthArray(1) = "January"
        MonthArray(2) = "February"
        MonthArray(3) = "March"
        MonthArray(4) = "April"
        MonthArray(5) = "May"
        MonthArray(6) = "June"
        MonthArray(7) = "July"
        MonthArray(8) = "August"
        MonthArray(9) = "September"
        MonthArray(10) = "October"
        MonthArray(11) = "November"
        MonthArray(12) = "December"

        YearsArray(0) = ""
        For iCount = 1 To 25
            ' Indexes 1 to 25 give the years 2001 to 2025, for example 2000 + 1 = 2001.
            YearsArray(iCount) = Convert.ToString(2000 + iCount)
        Next iCount

        ' Position 1 is Credit and position 2 is Debit, matching the order in which the Choice
        ' boxes receive them below.
        CreditDebitArray(0) = ""
        CreditDebitArray(1) = "Credit"
        CreditDebitArray(2) = "Debit"


        'Initialises the Day combo boxes using the contents of the DayArray.
        '----------------------------------------------------------------

        For iCount = 0 To 31

            'Ordinary days.
            '--------------

            Day1.Items.Add(DayArray(iCount))
            ' The Day and Days boxes get the same 32 items, from blank through "31st".
            Day2.Items.Add(DayArray(iCount))
            Day3.Items.Add(DayArray(iCount))
            Day4.Items.Add(DayArray(iCount))
            Day5.Items.Add(DayArray(iCount))
            Day6.Items.Add(DayArray(iCount))
            Day7.Items.Add(DayArray(iCount))
            Day8.Items.Add(DayArray(iCount))
            Day9.Items.Add(DayArray(iCount))
            Day10.Items.Add(DayArray(iCount))
            Day11.Items.Add(DayArray(iCount))
            Day12.Items.Add(DayArray(iCount))
            Day13.Items.Add(DayArray(iCount))
            Day14.Items.Add(DayArray(iCount))
            Day15.Items.Add(DayArray(iCount))

            'DayLimit dates.
            '---------------

            Days1.Items.Add(DayArray(iCount))
            Days2.Items.Add(DayArray(iCount))
            Days3.Items.Add(DayArray(iCount))
            Days4.Items.Add(DayArray(iCount))
            Days5.Items.Add(DayArray(iCount))
            Days6.Items.Add(DayArray(iCount))
            Days7.Items.Add(DayArray(iCount))
            Days8.Items.Add(DayArray(iCount))
            Days9.Items.Add(DayArray(iCount))
            Days10.Items.Add(DayArray(iCount))
            Days11.Items.Add(DayArray(iCount))
            Days12.Items.Add(DayArray(iCount))
            Days13.Items.Add(DayArray(iCount))
            Days14.Items.Add(DayArray(iCount))
            Days15.Items.Add(DayArray(iCount))
        Next iCount


        'Initialises the Week combo boxes using the contents of the WeeksArray.
        '----------------------------------------------------------------------

        For iCount = 0 To 52
            ' Each Weeks box gets 53 items: a blank, then 1 to 52.
            Weeks1.Items.Add(WeeksArray(iCount))
            Weeks2.Items.Add(WeeksArray(iCount))
            Weeks3.Items.Add(WeeksArray(iCount))
            Weeks4.Items.Add(WeeksArray(iCount))
            Weeks5.Items.Add(WeeksArray(iCount))
            Weeks6.Items.Add(WeeksArray(iCount))
            Weeks7.Items.Add(WeeksArray(iCount))
            Weeks8.Items.Add(WeeksArray(iCount))
            Weeks9.Items.Add(WeeksArray(iCount))
            Weeks10.Items.Add(WeeksArray(iCount))
            Weeks11.Items.Add(WeeksArray(iCount))
            Weeks12.Items.Add(WeeksArray(iCount))
            Weeks13.Items.Add(WeeksArray(iCount))
            Weeks14.Items.Add(WeeksArray(iCount))
            Weeks15.Items.Add(WeeksArray(iCount))
        Next iCount


        'Initialises the Month combo boxes using the contents of the MonthArray.
        '-----------------------------------------------------------------------

        For iCount = 0 To 12
            ' Each Month box gets 13 items, with the blank at 0 so January is at 1.
            Month1.Items.Add(MonthArray(iCount))
            Month2.Items.Add(MonthArray(iCount))
            Month3.Items.Add(MonthArray(iCount))
            Month4.Items.Add(MonthArray(iCount))
            Month5.Items.Add(MonthArray(iCount))
            Month6.Items.Add(MonthArray(iCount))
            Month7.Items.Add(MonthArray(iCount))
            Month8.Items.Add(MonthArray(iCount))
            Month9.Items.Add(MonthArray(iCount))
            Month10.Items.Add(MonthArray(iCount))
            Month11.Items.Add(MonthArray(iCount))
            Month12.Items.Add(MonthArray(iCount))
            Month13.Items.Add(MonthArray(iCount))
            Month14.Items.Add(MonthArray(iCount))
            Month15.Items.Add(MonthArray(iCount))
        Next iCount


        'Initialises the Year combination boxes using the contents of
        'the YearsArray.
        '---------------------------------------------------------------

        For iCount = 0 To 25
            ' Each Year box gets 26 items, with the blank at 0 so 2001 is at 1.
            Year1.Items.Add(YearsArray(iCount))
            Year2.Items.Add(YearsArray(iCount))
            Year3.Items.Add(YearsArray(iCount))
            Year4.Items.Add(YearsArray(iCount))
            Year5.Items.Add(YearsArray(iCount))
            Year6.Items.Add(YearsArray(iCount))
            Year7.Items.Add(YearsArray(iCount))
            Year8.Items.Add(YearsArray(iCount))
            Year9.Items.Add(YearsArray(iCount))
            Year10.Items.Add(YearsArray(iCount))
            Year11.Items.Add(YearsArray(iCount))
            Year12.Items.Add(YearsArray(iCount))
            Year13.Items.Add(YearsArray(iCount))
            Year14.Items.Add(YearsArray(iCount))
            Year15.Items.Add(YearsArray(iCount))
        Next iCount


        'Initialises the Choice combination boxes with either Credit/Debit.
        '------------------------------------------------------------------
        For iCount = 0 To 2
            ' Each Choice box gets 3 items: blank, Credit and Debit.
            Choice1.Items.Add(CreditDebitArray(iCount))
            Choice2.Items.Add(CreditDebitArray(iCount))
            Choice3.Items.Add(CreditDebitArray(iCount))
            Choice4.Items.Add(CreditDebitArray(iCount))
            Choice5.Items.Add(CreditDebitArray(iCount))
            Choice6.Items.Add(CreditDebitArray(iCount))
            Choice7.Items.Add(CreditDebitArray(iCount))
            Choice8.Items.Add(CreditDebitArray(iCount))
            Choice9.Items.Add(CreditDebitArray(iCount))
            Choice10.Items.Add(CreditDebitArray(iCount))
            Choice11.Items.Add(CreditDebitArray(iCount))
            Choice12.Items.Add(CreditDebitArray(iCount))
            Choice13.Items.Add(CreditDebitArray(iCount))
            Choice14.Items.Add(CreditDebitArray(iCount))
            Choice15.Items.Add(CreditDebitArray(iCount))
        Next iCount


        'Open file and check the access counter --
        ' 1. Encrypt and save the account index file with the access line in it. 
        '---------------------------------------------------------------------

        Try
            ' File number 1 is reused for every file in this method, so each FileOpen must be
            ' closed before the next one opens. Only the first line of the index file is read
            ' back.
            AccountFileName = RootFileDirectory & "AccountIndex.dat"
            FileOpen(1, AccountFileName, OpenMode.Input)
            Account = DecryptString(LineInput(1))
            FileClose(1)

            'Extract access counter from Account file.
            '-----------------------------------------

            DotLocation = Account.IndexOf(".")
            ' For a decrypted line shaped like the one written below, "...version 1.7.", the first
            ' dot is the one after "1". Removing up to it leaves "7.", and removing from the next
            ' dot leaves "7".
            DotLocation = DotLocation + 1
            Account = Account.Remove(0, DotLocation)
            DotLocation = Account.IndexOf(".")
            Account = Account.Remove(DotLocation, Account.Length - DotLocation)


            ' These flags are reset before the check so that both branches below start from the
            ' same state.
            SaveDisabled = False
            ValidLicence = False
            LicenceButtonPressed = False


            ' When the extracted field equals this fixed string, the licence is treated as valid
            ' and the counter is not touched. Otherwise the field must be numeric, or CInt throws
            ' and control reaches Abort.
            If Account = "w4hcf7" Then
                ValidLicence = True
                Key.Visible = False
            Else
                AccessNo = CInt(Account)
                AccessNo = AccessNo + 1
                Key.Visible = True
                Key.Image = Image.FromFile(RootFileDirectory & "Licence.jpg")
                ' The file is rewritten with the increased counter placed between "version 1." and
                ' the final dot, which is exactly where the extraction above finds it on the next
                ' start. The three lines that follow are written after it but are never read back
                ' here.
                FileOpen(1, AccountFileName, OpenMode.Output)
                Account = "This is the Account Index file for Money Tracker, version 1." & Convert.ToString(AccessNo) & "."
                WriteLine(1, EncryptString(Account))
                Account = "This file, along with all other data files, associated with Money Tracker are encrypted."
                WriteLine(1, EncryptString(Account))
                Account = "If you have managed to decode this and the other files, well done."
                WriteLine(1, EncryptString(Account))
                Account = "However, the purpose of this file will hopefully remain a mystery."
                WriteLine(1, EncryptString(Account))
                FileClose(1)
                ' For example, a stored 20 becomes 21 and saving is disabled, while a stored 19
                ' becomes 20 and saving stays enabled.
                If AccessNo > 20 Then
                    SaveDisabled = True
                End If
            End If


        Catch

            Abort("A system file is either missing or corrupted.")

        End Try

        ' If no account file loads, NoOfAccounts stays 0 and ActiveAccountNo stays at slot 0.
        ActiveAccountNo = 0
        NoOfAccounts = 0


        'Loads the names of the existing accounts.
        '------------------------------------------

        For iCount = 0 To MaxAccounts - 1

            Try
                ' File names count from 1 while slots count from 0, so slot 0 reads
                ' AccountFile1.dat.
                AccountFileName = RootFileDirectory & "AccountFile" & Convert.ToString(iCount + 1) & ".dat"
                FileOpen(1, AccountFileName, OpenMode.Input)
                Account = DecryptString(LineInput(1))
                ' The first and last characters of the decrypted line are dropped. CType to Char
                ' then takes the first remaining character as the record type.
                Account = Account.Remove(0, 1)
                Account = Account.Remove(Len(Account) - 1, 1)
                RecordType = CType(Account, Char)

                ' Only record type "1" counts as an account. The name is the text between the
                ' first and second commas: "1,Savings,100" gives "Savings". If there is no second
                ' comma, Remove throws, and the Catch marks the slot missing before anything is
                ' added to AccountToggle.
                If RecordType = "1" Then

                    AccountName = Account
                    CommaLocation = AccountName.IndexOf(",")
                    CommaLocation = CommaLocation + 1
                    AccountName = AccountName.Remove(0, CommaLocation)
                    NameLength = AccountName.IndexOf(",")
                    AccountName = AccountName.Remove(NameLength, AccountName.Length - NameLength)
                    Accounts(iCount).Name = AccountName
                    Accounts(iCount).Exists = True

                    ' Items are added only for existing slots, so an AccountToggle position is not
                    ' always a slot index. With slots 0 and 2 present, they appear at positions 0
                    ' and 1.
                    AccountToggle.Items.Add(Accounts(iCount).Name)

                    NoOfAccounts = NoOfAccounts + 1
                    ' The first slot found to exist becomes the active account.
                    If NoOfAccounts = 1 Then
                        ActiveAccountNo = iCount
                    End If


                Else
                    Accounts(iCount).Name = ""
                    Accounts(iCount).Exists = False

                End If


            Catch
                ' A missing file, an empty line or a bad format all end here and leave the slot
                ' marked as not existing.
                Accounts(iCount).Name = ""
                Accounts(iCount).Exists = False

            Finally
                ' The Finally closes file number 1 so the next slot can reuse it. It also clears
                ' the per-session fields on every slot, whether or not the slot loaded.
                FileClose(1)
                Accounts(iCount).OpeningBalance = ""
                Accounts(iCount).NewAccount = False
                Accounts(iCount).RemoveAccount = False

            End Try
        Next iCount

        ' GraphicsChart is taken once from the form's surface after all controls are set up.
        GraphicsChart = CreateGraphics()

    End Sub

End Class
