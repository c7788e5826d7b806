''' <summary>
''' Drives Set-up mode through its real controls to check how standing orders are typed, checked,
''' saved to AccountFile1.dat, read back and booked as transactions. StartInSetup gives each test a
''' fresh folder and an account file that begins with the account line, and TypeOrder fills one
''' visible row. Tests that touch the form run inside OnUi, and Dialogs collects every message a
''' click raises, so an empty list means the action passed its checks.
''' </summary>
Public Class StandingOrderTests

    ''' <summary>Types a standing order into a row of Set-up mode as a user would.</summary>
    Private Sub TypeOrder(ByVal Program As Form1, ByVal Number As Integer, ByVal Description As String, ByVal Amount As String, ByVal Choice As String, ByVal Day As String, ByVal Weeks As String)
        ' Row finds each control by name plus row number, so Number is a visible row rather than a
        ' place in the order list; an empty string leaves that field blank.
        Row(Program, "Description", Number).Text = Description
        Row(Program, "Amount", Number).Text = Amount
        Row(Program, "Choice", Number).Text = Choice
        Row(Program, "Days", Number).Text = Day
        Row(Program, "Weeks", Number).Text = Weeks
    End Sub

    ''' <summary>Starts the program on an account file holding these lines and moves to Set-up mode.</summary>
    Private Function StartInSetup(ByVal ParamArray Lines() As String) As Form1
        NewFolder()
        ' The account line always comes first, followed by the order lines in the order they were
        ' passed.
        WriteData("AccountFile1.dat", {"1,Current,100.00,"}.Concat(Lines).ToArray())
        Dim Program = Start()
        ' The mode toggle runs through three modes, and three clicks in the paging test come back
        ' to Set-up; two clicks from the mode the program opens in reach Set-up.
        Program.VisualModeToggle.PerformClick()
        Program.VisualModeToggle.PerformClick()
        Return Program
    End Function

    ''' <summary>Today plus a number of days, as YYYYMMDD.</summary>
    Private Function FromToday(ByVal Days As Integer) As String
        Return DateTime.Today.AddDays(Days).ToString("yyyyMMdd")
    End Function

    ''' <summary>The dates of the transactions booked for a standing order, as YYYYMMDD, in row order.</summary>
    Private Function Booked(ByVal Description As String) As String()
        ' The date parts are joined, passed through ConvertYYYYMMDD and sorted; YYYYMMDD strings
        ' have a fixed width, so sorting them as text also sorts them by date, e.g. 20240301
        ' before 20240315.
        Return TransactionArray.Where(Function(T) T.Description = Description).Select(Function(T) ConvertYYYYMMDD(T.DateYear & T.DateMonth & T.DateDay)).OrderBy(Function(D) D).ToArray()
    End Function

    <Fact>
    Public Sub StandingOrdersAreSavedAndReadBack()
        OnUi(Sub()
                 Dim Program = StartInSetup()
                 ' A day of "1" with no weeks makes Rent a monthly order; Paper has only weeks
                 ' "2", so it repeats every two weeks.
                 TypeOrder(Program, 1, "Rent", "400", "Debit", "1", "")
                 TypeOrder(Program, 2, "Paper", "3.5", "Debit", "", "2")
                 Assert.Empty(Dialogs(Sub() Program.SaveButton.PerformClick()))
                 ' Each saved line is quoted and holds type 2, the description, the choice, the
                 ' amount to two decimals (3.5 becomes 3.50), the day or weeks as two digits, then
                 ' m for a day of the month or w for weeks.
                 Assert.Equal({"""1,Current,100.00,""", """2,Rent,Debit,400.00,01,m,""", """2,Paper,Debit,3.50,02,w,"""}, ReadData("AccountFile1.dat"))
                 Program.Close()
                 ' The restart reads the orders back from the file, not from the closed form.
                 Program = Start()
                 Program.VisualModeToggle.PerformClick()
                 Program.VisualModeToggle.PerformClick()
                 Assert.Equal("Rent", Program.Description1.Text)
                 ' The day saved as 01 comes back with its ordinal suffix, while the weeks keep
                 ' their two digits.
                 Assert.Equal("1st", Program.Days1.Text)
                 Assert.Equal("Paper", Program.Description2.Text)
                 Assert.Equal("02", Program.Weeks2.Text)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AddDirectDebitsBooksTheDueOrders()
        OnUi(Sub()
                 Dim LongAgo = FromToday(-70)
                 ' Insurance repeats every six weeks and already has a type-3 transaction from 70
                 ' days ago, so the new booking can be told apart from the old one.
                 Dim Program = StartInSetup("2,Rent,Debit,400.00,01,m,", "2,Paper,Debit,3.50,02,w,", "2,Insurance,Debit,20.00,06,w,", "3," & LongAgo & ",Insurance,Debit,20.00,n,")
                 ' Two more clicks go from Set-up through Display to Update, where the
                 ' AddDirectDebits button shows.
                 Program.VisualModeToggle.PerformClick()
                 Program.VisualModeToggle.PerformClick()
                 Assert.Equal("Update", Program.ModeIndicator.Text)
                 Assert.True(Program.AddDirectDebits.Visible)
                 ' The count of due debits is taken before the click, because the click books
                 ' them.
                 Dim Due = CalculateNoOfActualDD()
                 Program.AddDirectDebits.PerformClick()
                 Assert.False(Program.AddDirectDebits.Visible)
                 Assert.True(Program.SaveButton.Visible)

                 ' Rent falls due on the first of next month; if today is 20 March, the date
                 ' expected is 1 April.
                 Dim NextFirst = DateTime.Today.AddMonths(1)
                 Assert.Equal({New DateTime(NextFirst.Year, NextFirst.Month, 1).ToString("yyyyMMdd")}, Booked("Rent"))
                 Dim Paper As New List(Of String)
                 Dim Step2 = DateTime.Today.AddDays(14)
                 ' Paper's expected dates start 14 days from today and go up in steps of 14 days
                 ' while they stay in that first date's month. From 20 March this gives 3 and 17
                 ' April, and 1 May is dropped; from 10 March it gives only 24 March.
                 Do While Step2.Month = DateTime.Today.AddDays(14).Month
                     Paper.Add(Step2.ToString("yyyyMMdd"))
                     Step2 = Step2.AddDays(14)
                 Loop
                 Assert.Equal(Paper, Booked("Paper"))
                 Assert.Equal({LongAgo, FromToday(42)}, Booked("Insurance"))
                 ' The count holds one Rent, each Paper date and one new Insurance; the Insurance
                 ' entry from 70 days ago was already there.
                 Assert.Equal(1 + Paper.Count + 1, Due)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AddWeeksRollsOverMonthYearAndLeapDay()
        ' AddWeeks takes a week count and a YYYYMMDD date, both as strings, and returns YYYYMMDD;
        ' it needs no form, so these cases run outside OnUi.
        Assert.Equal("20240129", AddWeeks("2", "20240115"))
        Assert.Equal("20240505", AddWeeks("1", "20240428"))
        Assert.Equal("20240104", AddWeeks("1", "20231228"))
        Assert.Equal("20240229", AddWeeks("1", "20240222"))
        ' February 2024 has 29 days, so one week after 26 February is 4 March; in 2023 one week
        ' after 22 February is already 1 March.
        Assert.Equal("20240304", AddWeeks("1", "20240226"))
        Assert.Equal("20230301", AddWeeks("1", "20230222"))
    End Sub

    <Fact>
    Public Sub TheArrowsPageTheTwentySlotsAndStopAtTheLast()
        OnUi(Sub()
                 Dim Program = StartInSetup("2,Rent,Debit,400.00,01,m,")
                 Assert.False(Program.UpArrow.Visible)
                 ' Each Down click moves the fifteen rows on by one slot, so five clicks reach the
                 ' last of twenty slots; Down then hides, and row 1 shows the empty sixth slot.
                 For Page = 1 To 5
                     Program.DownArrow.PerformClick()
                 Next
                 Assert.False(Program.DownArrow.Visible)
                 Assert.Equal("", Program.Description1.Text)
                 ' A full turn of the mode cycle must keep the page position, so Down stays
                 ' hidden.
                 For Turn = 1 To 3
                     Program.VisualModeToggle.PerformClick()
                 Next
                 Assert.Equal("Set-up", Program.ModeIndicator.Text)
                 Assert.False(Program.DownArrow.Visible)
                 For Page = 1 To 5
                     Program.UpArrow.PerformClick()
                 Next
                 Assert.Equal("Rent", Program.Description1.Text)
                 Assert.False(Program.UpArrow.Visible)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AnUnsavedOrderDoesNotStopTheWayToUpdate()
        OnUi(Sub()
                 Dim Program = StartInSetup("2,Rent,Debit,400.00,01,m,")
                 TypeOrder(Program, 2, "Paper", "3.5", "Debit", "", "2")
                 ' Paper in row 2 is still unsaved, yet moving on through Display to Update must
                 ' raise no dialog.
                 Assert.Empty(Dialogs(Sub()
                                          Program.VisualModeToggle.PerformClick()
                                          Program.VisualModeToggle.PerformClick()
                                      End Sub))
                 Assert.Equal("Update", Program.ModeIndicator.Text)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ASaveInDisplayModeKeepsTheOrdersInTheirSlots()
        OnUi(Sub()
                 Dim Program = StartInSetup("2,Rent,Debit,400.00,01,m,")
                 For Page = 1 To 5
                     Program.DownArrow.PerformClick()
                 Next
                 ' After five pages down, row 15 is the twentieth slot, far from Rent in the first
                 ' slot.
                 TypeOrder(Program, 15, "Paper", "3.5", "Debit", "", "2")
                 Program.VisualModeToggle.PerformClick()
                 Assert.Equal("Display", Program.ModeIndicator.Text)
                 Assert.Empty(Dialogs(Sub() Program.SaveButton.PerformClick()))
                 Program.OrderToggle.PerformClick()
                 Program.VisualModeToggle.PerformClick()
                 ' Display, then Update, then Set-up, where the rows are checked from the top.
                 Program.VisualModeToggle.PerformClick()
                 Assert.Equal("Rent", Program.Description1.Text)
                 Assert.Equal("Paper", Program.Description2.Text)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AFaultyOrderShowsItsMessageAndNothingIsWritten()
        OnUi(Sub()
                 Dim Program = StartInSetup()
                 Dim Before = File.ReadAllText("AccountFile1.dat")
                 ' Each faulty case must raise exactly one message, and the row is typed again
                 ' before the next save.
                 TypeOrder(Program, 1, "Rent", "400", "Debit", "1st", "2")
                 Assert.Equal({"Please specify only the day of the month or the number of weeks."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 TypeOrder(Program, 1, "Rent", "400", "Debit", "", "")
                 Assert.Equal({"Please specify either the day of the month or the number of weeks."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 TypeOrder(Program, 1, "Rent", "400", "Debit", "", "60")
                 Assert.Equal({"Please select a valid number of weeks for Rent."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 ' Row 1 still holds 60 weeks, yet only the message about a second Rent is
                 ' expected.
                 TypeOrder(Program, 2, "Rent", "5", "Credit", "2nd", "")
                 Assert.Equal({"The description Rent already exists."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 ' After four refused saves, the file text must still equal the text read before
                 ' the first one.
                 Assert.Equal(Before, File.ReadAllText("AccountFile1.dat"))
                 Program.Close()
             End Sub)
    End Sub

End Class
