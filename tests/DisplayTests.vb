Imports System.Drawing.Printing

Public Class DisplayTests

    ''' <summary>An account with credits and debits over 10,000; the program started on it, in Display mode.</summary>
    Private Function StartOnStatement(ByVal ParamArray Extra() As String) As Form1
        NewFolder()
        ' Opening balance 100.00, then Wages +2000 (the only one flagged y), Car -12000, Gas -9000
        ' and Bonus +15000, so the closing balance is -3,900.00; any Extra lines follow these
        ' four.
        WriteData("AccountFile1.dat", {"1,Current,100.00,", "3,20240105,Wages,Credit,2000.00,y,", "3,20240110,Car,Debit,12000.00,n,", "3,20240112,Gas,Debit,9000.00,n,", "3,20240115,Bonus,Credit,15000.00,n,"}.Concat(Extra).ToArray())
        Return Start()
    End Function

    ''' <summary>The statement on the screen, a row of its filled columns a line.</summary>
    Private Function Statement(ByVal Program As Form1) As String()
        ' List lines are tab-separated with blank padding columns; empty fields are dropped and
        ' the rest trimmed and joined with "|", so the opening row reads "100.00|Opening Balance".
        Return Program.DisplayBox.Items.Cast(Of String)().Select(Function(Line) String.Join("|", Line.Split(ControlChars.Tab).Where(Function(Field) Field.Trim() <> "").Select(Function(Field) Field.Trim()))).ToArray()
    End Function

    ''' <summary>Prints the view through the Printer button into a preview; says how each page is turned.</summary>
    Private Function PrintedPages(ByVal Program As Form1, ByVal Document As PrintDocument, Optional ByRef Pages As PreviewPageInfo() = Nothing) As String
        ' The preview controller renders pages to images instead of sending them to a printer, and
        ' its page list lets the page count be checked.
        Dim Preview As New PreviewPrintController()
        Dim Landscape As New List(Of Boolean)
        Dim Note As PrintPageEventHandler = Sub(Sender, E) Landscape.Add(E.PageSettings.Landscape)
        Document.PrintController = Preview
        AddHandler Document.PrintPage, Note
        Assert.True(Program.Printer.Visible)
        Assert.Empty(Dialogs(Sub() Program.Printer.PerformClick()))
        ' Removed again so that a later call on the same document does not record its pages twice.
        RemoveHandler Document.PrintPage, Note
        Pages = Preview.GetPreviewPageInfo()
        ' One orientation per preview page, so the returned string also gives the page count.
        Assert.Equal(Pages.Length, Landscape.Count)
        Return String.Join(",", Landscape.Select(Function(Wide) If(Wide, "landscape", "portrait")))
    End Function

    <Fact>
    Public Sub TheStatementListsEachOrderWithItsRunningBalances()
        OnUi(Sub()
                 Dim Program = StartOnStatement()
                 ' Newest first, each balance being the total after that line: 100 + 2000 = 2,100,
                 ' - 12000 = (9,900), - 9000 = (18,900), + 15000 = (3,900). Brackets mark a
                 ' negative balance, and Cleared marks the y flag.
                 Assert.Equal({"15,000.00|(3,900.00)|15th January 2024|Bonus", "9,000.00|(18,900.00)|12th January 2024|Gas", "12,000.00|(9,900.00)|10th January 2024|Car", "Cleared|2,000.00|2,100.00|5th January 2024|Wages", "100.00|Opening Balance"}, Statement(Program))
                 Program.OrderToggle.PerformClick()
                 ' The second order moves Wages up under Bonus, and balances are recomputed from
                 ' the bottom: 100 - 12000 = (11,900), - 9000 = (20,900), + 2000 = (18,900). The
                 ' top line stays (3,900).
                 Assert.Equal({"15,000.00|(3,900.00)|15th January 2024|Bonus", "Cleared|2,000.00|(18,900.00)|5th January 2024|Wages", "9,000.00|(20,900.00)|12th January 2024|Gas", "12,000.00|(11,900.00)|10th January 2024|Car", "100.00|Opening Balance"}, Statement(Program))
                 Program.OrderToggle.PerformClick()
                 ' The third press gives another order rather than the first again: 100 + 2000 =
                 ' 2,100, - 9000 = (6,900), - 12000 = (18,900).
                 Assert.Equal({"15,000.00|(3,900.00)|15th January 2024|Bonus", "12,000.00|(18,900.00)|10th January 2024|Car", "9,000.00|(6,900.00)|12th January 2024|Gas", "Cleared|2,000.00|2,100.00|5th January 2024|Wages", "100.00|Opening Balance"}, Statement(Program))
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub TheArrowsPageTheCharts()
        OnUi(Sub()
                 ' Ten 1.00 debits dated 11th to 20th February make fourteen transactions, enough
                 ' for the charts to need paging.
                 Dim Program = StartOnStatement(Enumerable.Range(1, 10).Select(Function(N) "3,202402" & (10 + N) & ",Item" & N & ",Debit,1.00,n,").ToArray())
                 Program.GraphToggle.PerformClick()
                 Assert.False(Program.LeftArrow.Visible)
                 For Turn = 1 To 6
                     Assert.True(Program.RightArrow.Visible)
                     Program.RightArrow.PerformClick()
                 Next
                 Assert.False(Program.RightArrow.Visible)
                 ' Six presses move the second chart's start column six places past
                 ' FirstTransactionRow, where the right arrow hides.
                 Assert.Equal(FirstTransactionRow + 6, G2StartColumn)
                 Program.GraphToggle.PerformClick()
                 Program.RightArrow.PerformClick()
                 Program.LeftArrow.PerformClick()
                 ' The third chart pages from its own start column: one step right and one back
                 ' returns it to FirstTransactionRow and hides the left arrow again.
                 Assert.Equal(FirstTransactionRow, G3StartColumn)
                 Assert.False(Program.LeftArrow.Visible)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub EachViewPrintsThroughThePrinterButton()
        OnUi(Sub()
                 Dim Program = StartOnStatement()
                 ' The first view prints portrait and each chart prints landscape; four presses of
                 ' GraphToggle cycle back to the first view.
                 Assert.Equal("portrait", PrintedPages(Program, Program.PrintGraph1))
                 Program.GraphToggle.PerformClick()
                 Assert.Equal("landscape", PrintedPages(Program, Program.PrintGraph2))
                 Program.GraphToggle.PerformClick()
                 Assert.Equal("landscape", PrintedPages(Program, Program.PrintGraph3))
                 Program.GraphToggle.PerformClick()
                 Assert.Equal("landscape", PrintedPages(Program, Program.PrintGraph4))
                 Program.GraphToggle.PerformClick()
                 Assert.Equal("portrait", PrintedPages(Program, Program.PrintGraph1))
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ALongStatementPrintsOnTwoPages()
        OnUi(Sub()
                 ' Fifty more debits make 55 statement rows, too many for one portrait page.
                 Dim Program = StartOnStatement(Enumerable.Range(1, 50).Select(Function(N) "3,20240301,Item" & N & ",Debit,1.00,n,").ToArray())
                 Assert.Equal("portrait,portrait", PrintedPages(Program, Program.PrintGraph1))
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ALineGraphEndingOnAPageDrawsNoStrayLine()
        OnUi(Sub()
                 NewFolder()
                 ' Twelve 10.00 credits on consecutive February days, shown in the view two
                 ' GraphToggle presses reach, which prints them over two landscape pages.
                 WriteData("AccountFile1.dat", {"1,Current,100.00,"}.Concat(Enumerable.Range(1, 12).Select(Function(N) "3,202402" & (10 + N) & ",Item" & N & ",Credit,10.00,n,")).ToArray())
                 Dim Program = Start()
                 Program.GraphToggle.PerformClick()
                 Program.GraphToggle.PerformClick()
                 Dim Pages As PreviewPageInfo() = Nothing
                 Assert.Equal("landscape,landscape", PrintedPages(Program, Program.PrintGraph3, Pages))
                 Dim Second = CType(Pages(1).Image, Drawing.Bitmap)
                 ' Scans a band near the top-left of the second page for strongly red pixels (red
                 ' above 200, green and blue below 80), where a line carried over from the first
                 ' page would show.
                 For X = 60 To 160
                     For Y = 0 To 90
                         Dim Dot = Second.GetPixel(X, Y)
                         Assert.False(Dot.R > 200 AndAlso Dot.G < 80 AndAlso Dot.B < 80, "a red dot at " & X & "," & Y)
                     Next
                 Next
                 Program.Close()
             End Sub)
    End Sub

    ''' <summary>Current with no transaction and House with three; the program started on Current, in Display mode.</summary>
    Private Function StartOnTwoAccounts() As Form1
        NewFolder()
        WriteData("AccountFile1.dat", "1,Current,250.00,")
        ' House runs 1000 + 2100 = 3,100, - 12500 = (9,400), + 11000 = 1,600; Current has no
        ' transactions.
        WriteData("AccountFile2.dat", "1,House,1000.00,", "3,20240105,Salary,Credit,2100.00,n,", "3,20240110,Car repair,Debit,12500.00,n,", "3,20240115,Bonus,Credit,11000.00,n,")
        Dim Program = Start()
        Return Program
    End Function

    <Fact>
    Public Sub SwitchingAccountShowsItsStatement()
        OnUi(Sub()
                 Dim Program = StartOnTwoAccounts()
                 Assert.Empty(Dialogs(Sub() Program.AccountToggle.SelectedIndex = 1))
                 Assert.Equal({"11,000.00|1,600.00|15th January 2024|Bonus", "12,500.00|(9,400.00)|10th January 2024|Car repair", "2,100.00|3,100.00|5th January 2024|Salary", "1,000.00|Opening Balance"}, Statement(Program))
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ASaveInDisplayModeWritesTheChange()
        OnUi(Sub()
                 Dim Program = StartOnTwoAccounts()
                 ' One press leaves Display mode for the mode where row fields are edited; two
                 ' more bring the form back to Display.
                 Program.VisualModeToggle.PerformClick()
                 Program.AccountToggle.SelectedIndex = 1
                 Row(Program, "Description", 3).Text = "Wages"
                 Program.VisualModeToggle.PerformClick()
                 Program.VisualModeToggle.PerformClick()
                 Assert.Equal("Display", Program.ModeIndicator.Text)
                 Assert.Empty(Dialogs(Sub() Program.SaveButton.PerformClick()))
                 ' Only the description of the Salary record changes; the date, amount and n flag
                 ' are kept.
                 Assert.Contains("""3,20240105,Wages,Credit,2100.00,n,""", ReadData("AccountFile2.dat"))
                 ' Index 2 in newest-first order is that record, with its balance still 3,100.00.
                 Assert.Equal("2,100.00|3,100.00|5th January 2024|Wages", Statement(Program)(2))
                 Program.Close()
             End Sub)
    End Sub

End Class
