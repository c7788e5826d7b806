''' <summary>
''' Drives Update mode through its row controls to check that transactions are typed, paged,
''' deleted, checked and saved to AccountFile1.dat. StartInUpdate writes an account with three
''' transactions and makes one toggle into Update. TypeRow fills one visible row, and Dialogs
''' collects any message a save raises, so an empty list means the save passed.
''' </summary>
Public Class TransactionTests

    ''' <summary>Types a transaction into a row of Update mode as a user would.</summary>
    Private Sub TypeRow(ByVal Program As Form1, ByVal Number As Integer, ByVal Description As String, ByVal Amount As String, ByVal Choice As String, ByVal Day As String, ByVal Month As String, ByVal Year As String, Optional ByVal Cleared As Boolean = False)
        Row(Program, "Description", Number).Text = Description
        Row(Program, "Amount", Number).Text = Amount
        Row(Program, "Choice", Number).Text = Choice
        Row(Program, "Day", Number).Text = Day
        Row(Program, "Month", Number).Text = Month
        Row(Program, "Year", Number).Text = Year
        CType(Row(Program, "Cleared", Number), CheckBox).Checked = Cleared
    End Sub

    ''' <summary>An account with three transactions; the program started on it, in Update mode.</summary>
    Private Function StartInUpdate() As Form1
        NewFolder()
        ' Wages is the only cleared transaction and has the earliest date; Gas, on the 12th, is
        ' the latest.
        WriteData("AccountFile1.dat", "1,Current,100.00,", "3,20240105,Wages,Credit,900.00,y,", "3,20240110,Rent,Debit,400.00,n,", "3,20240112,Gas,Debit,35.50,n,")
        Dim Program = Start()
        Program.VisualModeToggle.PerformClick()
        Assert.Equal("Update", Program.ModeIndicator.Text)
        Return Program
    End Function

    <Fact>
    Public Sub TransactionsAddedOverTwoPagesAreReadBackAfterARestart()
        OnUi(Sub()
                 Dim Program = StartInUpdate()
                 ' The newest transaction, Gas, fills row 1, and rows 4 onward start empty.
                 Assert.Equal("Gas", Row(Program, "Description", 1).Text)
                 Assert.Equal("", Row(Program, "Description", 4).Text)
                 For Number = 4 To 15
                     ' Days are typed as ordinals such as "4th" and months as names; only row 4 is
                     ' ticked Cleared, saved as y, and the others are saved as n.
                     TypeRow(Program, Number, "Item" & Number, Number & ".25", "Debit", Number & "th", "February", "2024", Cleared:=(Number = 4))
                 Next
                 ' A bare number is accepted as a day too, and it is saved as 04, which gives
                 ' 20240204.
                 Row(Program, "Day", 4).Text = "4"
                 ' Each Up click moves the rows down by one, as TheArrowsPageTheRows shows, so
                 ' after five clicks rows 1 to 5 can take five more transactions.
                 For Page = 1 To 5
                     Program.UpArrow.PerformClick()
                 Next
                 For Number = 1 To 5
                     TypeRow(Program, Number, "Extra" & Number, "1000", "Credit", "1st", "March", "2025")
                 Next
                 Assert.Empty(Dialogs(Sub() Program.SaveButton.PerformClick()))
                 Program.Close()

                 Program = Start()
                 Dim Saved = ReadData("AccountFile1.dat")
                 ' One account line, the three original transactions, twelve from the first page
                 ' and five from the second make 21 lines.
                 Assert.Equal(21, Saved.Length)
                 Assert.Contains("""3,20240204,Item4,Debit,4.25,y,""", Saved)
                 Assert.Contains("""3,20240215,Item15,Debit,15.25,n,""", Saved)
                 Assert.Contains("""3,20250301,Extra5,Credit,1000.00,n,""", Saved)
                 Assert.Contains("""3,20240105,Wages,Credit,900.00,y,""", Saved)
                 Program.VisualModeToggle.PerformClick()
                 ' After the restart, the latest-dated transaction, in March 2025, fills row 1
                 ' with its date split back into an ordinal day, a month name and a year.
                 Assert.Equal("Extra5", Row(Program, "Description", 1).Text)
                 Assert.Equal("1st", Row(Program, "Day", 1).Text)
                 Assert.Equal("March", Row(Program, "Month", 1).Text)
                 Assert.Equal("2025", Row(Program, "Year", 1).Text)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ADeletedTransactionIsLeftOutOfTheFile()
        OnUi(Sub()
                 Dim Program = StartInUpdate()
                 ' Row 2 holds Rent, the transaction dated between the other two.
                 CType(Row(Program, "Delete", 2), CheckBox).Checked = True
                 Assert.Empty(Dialogs(Sub() Program.SaveButton.PerformClick()))
                 ' Rent is gone, and the remaining transactions are written Gas first, then Wages.
                 Assert.Equal({"""1,Current,100.00,""", """3,20240112,Gas,Debit,35.50,n,""", """3,20240105,Wages,Credit,900.00,y,"""}, ReadData("AccountFile1.dat"))
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ATickedDeleteOnAHalfTypedRowDropsIt()
        OnUi(Sub()
                 Dim Program = StartInUpdate()
                 Row(Program, "Amount", 4).Text = "12"
                 ' A row holding only an amount fails for its missing description, as the next
                 ' test shows; with Delete ticked, the save raises nothing and the file keeps its
                 ' four lines.
                 CType(Row(Program, "Delete", 4), CheckBox).Checked = True
                 Assert.Empty(Dialogs(Sub() Program.SaveButton.PerformClick()))
                 Assert.Equal(4, ReadData("AccountFile1.dat").Length)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub TheArrowsPageTheRows()
        OnUi(Sub()
                 Dim Program = StartInUpdate()
                 ' The view opens at the newest end, so only Up can move it.
                 Assert.True(Program.UpArrow.Visible)
                 Assert.False(Program.DownArrow.Visible)
                 ' One Up click moves every row down one, so Gas shows in row 2; one Down click
                 ' puts Gas back in row 1 and Wages in row 3.
                 Program.UpArrow.PerformClick()
                 Assert.Equal("Gas", Row(Program, "Description", 2).Text)
                 Assert.True(Program.DownArrow.Visible)
                 Program.DownArrow.PerformClick()
                 Assert.Equal("Gas", Row(Program, "Description", 1).Text)
                 Assert.Equal("Wages", Row(Program, "Description", 3).Text)
                 Assert.False(Program.DownArrow.Visible)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AFaultyRowShowsItsMessageAndNothingIsWritten()
        OnUi(Sub()
                 Dim Program = StartInUpdate()
                 Dim Before = File.ReadAllText("AccountFile1.dat")
                 Row(Program, "Amount", 4).Text = "12"
                 ' Each save is refused with a single message for the fault in row 4, naming the
                 ' description where the row has one.
                 Assert.Equal({"Please enter a description."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 TypeRow(Program, 4, "Phone", "12", "Debit", "31st", "April", "2024")
                 Assert.Equal({"For description Phone the month selected can not have this number of days."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 TypeRow(Program, 4, "Phone", "12", "Debit", "29th", "February", "2023")
                 ' April has 30 days, so the 31st was refused; 2023 is not a leap year, so 29
                 ' February gets the leap-year wording.
                 Assert.Equal({"For description Phone the month selected can not have this number of days unless it is a leap-year."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 TypeRow(Program, 4, "Phone", "12x", "Debit", "2nd", "April", "2024")
                 Assert.Equal({"Please enter a valid amount for Phone."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 TypeRow(Program, 4, "Phone", "12", "", "2nd", "April", "2024")
                 Assert.Equal({"Please select Credit or Debit for Phone."}, Dialogs(Sub() Program.SaveButton.PerformClick()))
                 ' After five refused saves, the file text is unchanged.
                 Assert.Equal(Before, File.ReadAllText("AccountFile1.dat"))
                 Program.Close()
             End Sub)
    End Sub

End Class
