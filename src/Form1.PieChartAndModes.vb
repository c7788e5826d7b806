' Drawing and mode switching for the form: one routine paints a pie chart of up to ten
' transactions, and four routines show or hide the controls of the display and update modes.
' TurnOnDisplay and TurnOffDisplay work as a pair, as do TurnOnUpdate and TurnOffUpdate. Each "on"
' routine makes its mode's controls visible and, in display mode, redraws through ClearChart and
' one of DisplayGraph1 to DisplayGraph4 according to GraphIndex. All routines share form-level
' state: the GraphicsChart surface, DisplayArray with FirstTransactionRow and NoOfTransactions,
' and the row-scrolling position StartRow. Both "on" routines load a cursor file from
' RootFileDirectory, and any failure in them ends in Abort.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a framed pie chart with one slice per row and a colour key, covering at most ten rows
    ''' starting at FirstTransactionRow. Each slice's angle is that row's share of the summed
    ''' amounts.
    ''' </summary>
    Private Sub DisplayGraph4()

        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim WhiteBrush As New SolidBrush(Color.White)
        Dim RedBrush, LightSkyBlueBrush, YellowBrush, OrangeBrush, BlueBrush, GrayBrush, IndigoBrush, GreenBrush, BrownBrush, LightGreenBrush As SolidBrush
        ' Declared without a type, so it holds Objects; its ten slots (0 to 9) match the ten-row
        ' cap, which keeps ColourIndex in range.
        Dim ColourArray(9)
        RedBrush = New SolidBrush(Color.Red)
        BlueBrush = New SolidBrush(Color.Blue)
        GreenBrush = New SolidBrush(Color.Green)
        YellowBrush = New SolidBrush(Color.Yellow)
        OrangeBrush = New SolidBrush(Color.Orange)
        LightSkyBlueBrush = New SolidBrush(Color.LightSkyBlue)
        GrayBrush = New SolidBrush(Color.Gray)
        IndigoBrush = New SolidBrush(Color.Indigo)
        BrownBrush = New SolidBrush(Color.Brown)
        LightGreenBrush = New SolidBrush(Color.LightGreen)
        Dim ColourBlack As New Pen(Color.Black)
        Dim DescriptionFont As New Font("Arial", 10.0!)
        Dim AmountFont As New Font("Arial", 7.0!)
        Dim s As String

        ColourArray(0) = RedBrush
        ColourArray(1) = LightSkyBlueBrush
        ColourArray(2) = YellowBrush
        ColourArray(3) = OrangeBrush
        ColourArray(4) = BlueBrush
        ColourArray(5) = GrayBrush
        ColourArray(6) = IndigoBrush
        ColourArray(7) = GreenBrush
        ColourArray(8) = BrownBrush
        ColourArray(9) = LightGreenBrush

        ' The four thin black rectangles form a 2-pixel frame from (24,40) to (890,470), and the
        ' white rectangle is the plotting area inside it.
        ClearChart()
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 2, 428)
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 864, 2)
        GraphicsChart.FillRectangle(BlackBrush, 888, 40, 2, 428)
        GraphicsChart.FillRectangle(BlackBrush, 24, 468, 866, 2)
        GraphicsChart.FillRectangle(WhiteBrush, 56, 72, 800, 356)

        ' The caption only reports OrderIndex: 1 means date, 2 means amount, and any other value
        ' falls through to alphabetical. The x offsets roughly centre each caption's text.
        If OrderIndex = 1 Then
            GraphicsChart.DrawString("Pie Chart - ordered by Date", DescriptionFont, BlackBrush, 375, 435)
        ElseIf OrderIndex = 2 Then
            GraphicsChart.DrawString("Pie Chart - ordered by Amount", DescriptionFont, BlackBrush, 370, 435)
        Else
            GraphicsChart.DrawString("Pie Chart - ordered Alphabetically", DescriptionFont, BlackBrush, 352, 435)
        End If

        ' With no transactions only the frame and caption are drawn, so the totalling loop below
        ' never runs on an empty range.
        If NoOfTransactions > 0 Then
            GraphicsChart.DrawString("*Only the last 10 transactions are displayed.", AmountFont, BlackBrush, 75, 408)
            GraphicsChart.DrawString("Key", AmountFont, BlackBrush, 765, 108)
            GraphicsChart.DrawString("___", AmountFont, BlackBrush, 765, 110)
            ' The outline circle uses the same 300x300 bounds at (310,100) as every DrawPie and
            ' FillPie below, so all slices sit inside it.
            GraphicsChart.DrawEllipse(ColourBlack, 310, 100, 300, 300)

            Dim i As Integer
            Dim EndLine As Integer
            Dim TotalAmount As Single
            Dim StartDegrees, SweepDegrees As Single
            Dim LocationKey As Integer
            Dim ColourIndex As Integer

            'Calculate the last row of the pie, at most ten rows from the first.
            If FirstTransactionRow + 9 > FirstTransactionRow + NoOfTransactions - 1 Then
                ' Example: FirstTransactionRow = 5 and NoOfTransactions = 4 gives EndLine = 8
                ' (four slices), while 25 transactions gives EndLine = 14 (ten slices).
                EndLine = FirstTransactionRow + NoOfTransactions - 1
            Else
                EndLine = FirstTransactionRow + 9
            End If

            'Calculate the total amount of the rows in the pie
            For i = FirstTransactionRow To EndLine
                ' Each amount is converted with CDbl and then summed into a Single. Only rows
                ' FirstTransactionRow to EndLine are added, so the slices always total 360
                ' degrees.
                TotalAmount = TotalAmount + CDbl(DisplayArray(i).Amount)
            Next

            ColourIndex = 0
            ' In GDI+, angles run clockwise from the positive x-axis, so -90 starts the first
            ' slice at twelve o'clock and later slices follow clockwise.
            StartDegrees = -90
            ' The key entries start at y = 130 and step 20 pixels apart, so ten entries end at y =
            ' 310.
            LocationKey = 130

            For i = FirstTransactionRow To EndLine

                s = DisplayArray(i).Description
                ' Remove(30, Length - 30) keeps the first 30 characters. A 42-character
                ' description therefore shows as its first 30 in the key.
                If s.Length > 30 Then
                    s = s.Remove(30, s.Length - 30)
                End If

                'Calculate the relative magnitudes of 
                SweepDegrees = CSng(CDbl(DisplayArray(i).Amount) / TotalAmount * 360)
                ' Example: amounts 30 and 10 give a total of 40, so the sweeps are 30/40*360 = 270
                ' and 10/40*360 = 90. The first slice runs from -90 to 180 and the second from 180
                ' to 270.
                GraphicsChart.DrawPie(ColourBlack, 310, 100, 300, 300, StartDegrees, SweepDegrees)
                ' The same ColourIndex colours the slice and its key square, which is what ties
                ' each slice to its description in the key.
                GraphicsChart.FillPie(ColourArray(ColourIndex), 310, 100, 300, 300, StartDegrees, SweepDegrees)
                GraphicsChart.FillRectangle(ColourArray(ColourIndex), 710, LocationKey, 5, 5)
                GraphicsChart.DrawString(s, AmountFont, BlackBrush, 720, LocationKey)
                ColourIndex = ColourIndex + 1
                ' StartDegrees is advanced by the same single-precision sweep that was drawn, so
                ' consecutive slices meet without gaps.
                StartDegrees = StartDegrees + SweepDegrees
                LocationKey = LocationKey + 20
            Next

        End If

    End Sub

    ''' <summary>
    ''' Enters display mode: it shows the order and graph toggles and then sets up the controls for
    ''' the graph selected by GraphIndex. ClearChart always runs before the chosen DisplayGraph
    ''' routine.
    ''' </summary>
    Private Sub TurnOnDisplay()

        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim DescriptionFont As New Font("Arial", 10.0!)

        Try
            ' The Cursor constructor reads the file from disk. If the file is missing or
            ' unreadable, it throws, and the Catch below turns that into Abort.
            VisualModeToggle.Cursor = New Cursor(RootFileDirectory & "Update.cur")
            OrderToggle.Visible = True
            GraphToggle.Visible = True

            ' The Printer control's visibility simply mirrors the PrinterInstalled flag.
            If PrinterInstalled = True Then
                Printer.Visible = True
            Else
                Printer.Visible = False
            End If

            ' GraphIndex 1 is the only case that uses the list box and its column labels. The list
            ' is emptied here before DisplayGraph1 runs.
            If GraphIndex = 1 Then      'Display the Transaction Account window.
                DisplayBox.Items.Clear()
                DisplayBox.Visible = True
                CreditLabel.Visible = True
                DebitLabel.Visible = True
                BalanceLabel.Visible = True
                DateLabel2.Visible = True
                TransactionLabel2.Visible = True
                LeftArrow.Visible = False
                RightArrow.Visible = False
                ClearChart()
                DisplayGraph1()
            Else                       'Display one of the other account graphs.
                LeftArrow.Visible = False
                RightArrow.Visible = False
                DisplayBox.Visible = False
                CreditLabel.Visible = False
                DebitLabel.Visible = False
                BalanceLabel.Visible = False
                DateLabel2.Visible = False
                TransactionLabel2.Visible = False
                ClearChart()

                ' A GraphIndex outside 2 to 4 leaves only the cleared chart, with the list and
                ' labels hidden.
                If GraphIndex = 2 Then
                    DisplayGraph2()
                ElseIf GraphIndex = 3 Then
                    DisplayGraph3()
                ElseIf GraphIndex = 4 Then
                    DisplayGraph4()
                End If

            End If

        Catch
            ' The Try covers the cursor load and every DisplayGraph call, so an exception from any
            ' of them ends here with the same message.
            Abort("A system file is either missing or corrupted.")
        End Try

    End Sub

    ''' <summary>
    ''' Leaves display mode by hiding every control that TurnOnDisplay can show, emptying the list
    ''' and clearing the chart. It does not change the cursor.
    ''' </summary>
    Private Sub TurnOffDisplay()

        DisplayBox.Visible = False
        OrderToggle.Visible = False
        GraphToggle.Visible = False
        Printer.Visible = False
        CreditLabel.Visible = False
        DebitLabel.Visible = False
        BalanceLabel.Visible = False
        DateLabel2.Visible = False
        TransactionLabel2.Visible = False
        LeftArrow.Visible = False
        RightArrow.Visible = False
        DisplayBox.Items.Clear()
        ClearChart()

    End Sub

    ''' <summary>
    ''' Enters update mode: it shows the column labels and, when at least one account exists, the
    ''' fifteen editable transaction rows. It also sets the direct-debit button and the scroll
    ''' arrows.
    ''' </summary>
    Private Sub TurnOnUpdate()

        Dim Counter As Integer

        Try

            ' As in TurnOnDisplay, a missing or unreadable cursor file throws and ends in Abort.
            VisualModeToggle.Cursor = New Cursor(RootFileDirectory & "Setup.cur")
            DeleteLabel.Visible = True
            TransactionLabel1.Visible = True
            AmountLabel.Visible = True
            ' The caption is reassigned on every entry, so any other text put on ChoiceLabel
            ' elsewhere is replaced.
            ChoiceLabel.Text = "Credit/Debit"
            ChoiceLabel.Visible = True
            DateLabel1.Visible = True
            ClearedLabel.Visible = True

            ' With no accounts, only the header labels change. The rows, the arrows and
            ' AddDirectDebits keep whatever visibility they had.
            If NoOfAccounts > 0 Then

                ' Clearing each combo box before refilling keeps repeated entries into update mode
                ' from adding the three credit/debit options again.
                Choice1.Items.Clear()
                Choice2.Items.Clear()
                Choice3.Items.Clear()
                Choice4.Items.Clear()
                Choice5.Items.Clear()
                Choice6.Items.Clear()
                Choice7.Items.Clear()
                Choice8.Items.Clear()
                Choice9.Items.Clear()
                Choice10.Items.Clear()
                Choice11.Items.Clear()
                Choice12.Items.Clear()
                Choice13.Items.Clear()
                Choice14.Items.Clear()
                Choice15.Items.Clear()

                ' Entries 0 to 2 of CreditDebitArray go into all fifteen row combo boxes in the
                ' same order, so every row offers identical choices.
                For Counter = 0 To 2
                    Choice1.Items.Add(CreditDebitArray(Counter))
                    Choice2.Items.Add(CreditDebitArray(Counter))
                    Choice3.Items.Add(CreditDebitArray(Counter))
                    Choice4.Items.Add(CreditDebitArray(Counter))
                    Choice5.Items.Add(CreditDebitArray(Counter))
                    Choice6.Items.Add(CreditDebitArray(Counter))
                    Choice7.Items.Add(CreditDebitArray(Counter))
                    Choice8.Items.Add(CreditDebitArray(Counter))
                    Choice9.Items.Add(CreditDebitArray(Counter))
                    Choice10.Items.Add(CreditDebitArray(Counter))
                    Choice11.Items.Add(CreditDebitArray(Counter))
                    Choice12.Items.Add(CreditDebitArray(Counter))
                    Choice13.Items.Add(CreditDebitArray(Counter))
                    Choice14.Items.Add(CreditDebitArray(Counter))
                    Choice15.Items.Add(CreditDebitArray(Counter))
                Next

                ' Each row N is made of DeleteN, DescriptionN, DayN, MonthN, YearN, AmountN,
                ' ChoiceN and ClearedN, and rows 1 to 15 are all shown together.
                Delete1.Visible = True
                Description1.Visible = True
                Day1.Visible = True
                Month1.Visible = True
                Year1.Visible = True
                Amount1.Visible = True
                Choice1.Visible = True
                Cleared1.Visible = True
                Delete2.Visible = True
                Description2.Visible = True
                Day2.Visible = True
                Month2.Visible = True
                Year2.Visible = True
                Amount2.Visible = True
                Choice2.Visible = True
                Cleared2.Visible = True
                Delete3.Visible = True
                Description3.Visible = True
                Day3.Visible = True
                Month3.Visible = True
                Year3.Visible = True
                Amount3.Visible = True
                Choice3.Visible = True
                Cleared3.Visible = True
                Delete4.Visible = True
                Description4.Visible = True
                Day4.Visible = True
                Month4.Visible = True
                Year4.Visible = True
                Amount4.Visible = True
                Choice4.Visible = True
                Cleared4.Visible = True
                Delete5.Visible = True
                Description5.Visible = True
                Day5.Visible = True
                Month5.Visible = True
                Year5.Visible = True
                Amount5.Visible = True
                Choice5.Visible = True
                Cleared5.Visible = True
                Delete6.Visible = True
                Description6.Visible = True
                Day6.Visible = True
                Month6.Visible = True
                Year6.Visible = True
                Amount6.Visible = True
                Choice6.Visible = True
                Cleared6.Visible = True
                Delete7.Visible = True
                Description7.Visible = True
                Day7.Visible = True
                Month7.Visible = True
                Year7.Visible = True
                Amount7.Visible = True
                Choice7.Visible = True
                Cleared7.Visible = True
                Delete8.Visible = True
                Description8.Visible = True
                Day8.Visible = True
                Month8.Visible = True
                Year8.Visible = True
                Amount8.Visible = True
                Choice8.Visible = True
                Cleared8.Visible = True
                Delete9.Visible = True
                Description9.Visible = True
                Day9.Visible = True
                Month9.Visible = True
                Year9.Visible = True
                Amount9.Visible = True
                Choice9.Visible = True
                Cleared9.Visible = True
                Delete10.Visible = True
                Description10.Visible = True
                Day10.Visible = True
                Month10.Visible = True
                Year10.Visible = True
                Amount10.Visible = True
                Choice10.Visible = True
                Cleared10.Visible = True
                Delete11.Visible = True
                Description11.Visible = True
                Day11.Visible = True
                Month11.Visible = True
                Year11.Visible = True
                Amount11.Visible = True
                Choice11.Visible = True
                Cleared11.Visible = True
                Delete12.Visible = True
                Description12.Visible = True
                Day12.Visible = True
                Month12.Visible = True
                Year12.Visible = True
                Amount12.Visible = True
                Choice12.Visible = True
                Cleared12.Visible = True
                Delete13.Visible = True
                Description13.Visible = True
                Day13.Visible = True
                Month13.Visible = True
                Year13.Visible = True
                Amount13.Visible = True
                Choice13.Visible = True
                Cleared13.Visible = True
                Delete14.Visible = True
                Description14.Visible = True
                Day14.Visible = True
                Month14.Visible = True
                Year14.Visible = True
                Amount14.Visible = True
                Choice14.Visible = True
                Cleared14.Visible = True
                Delete15.Visible = True
                Description15.Visible = True
                Day15.Visible = True
                Month15.Visible = True
                Year15.Visible = True
                Amount15.Visible = True
                Choice15.Visible = True
                Cleared15.Visible = True

                ' VB's And evaluates both sides. The button's visibility is recalculated only
                ' while direct debits exist and no change is pending (the row handlers note a
                ' standing-order edit in ChangeMade, GetSetupArray in DDChangeMade); otherwise it
                ' keeps whatever state it already had.
                If NoOfDirectDebits > 0 And ChangeMade = False And DDChangeMade = False Then
                    AddDirectDebits.Visible = False
                    If CalculateNoOfActualDD() > 0 Then
                        AddDirectDebits.Visible = True
                    End If
                End If

                ' StartRow is the index shown in the top row. Any value above 0 means rows exist
                ' above the visible window.
                If StartRow > 0 Then
                    UpArrow.Visible = True
                Else
                    UpArrow.Visible = False
                End If

                ' The window shows rows StartRow to StartRow + 14. Example: with
                ' FirstTransactionRow = 0 and 20 transactions, StartRow = 0 gives 14 < 19, so the
                ' arrow shows. StartRow = 5 gives 19 < 19, which is false, so it hides.
                If StartRow + 14 < FirstTransactionRow + NoOfTransactions - 1 Then
                    DownArrow.Visible = True
                Else
                    DownArrow.Visible = False
                End If
            End If

        Catch
            ' Reached if the cursor load or any call in the Try throws, including
            ' CalculateNoOfActualDD.
            Abort("A system file is either missing or corrupted.")
        End Try

    End Sub

    ''' <summary>
    ''' Leaves update mode by hiding the labels, all fifteen rows and the direct-debit button.
    ''' UpArrow, DownArrow and the cursor are not changed here.
    ''' </summary>
    Private Sub TurnOffUpdate()

        DeleteLabel.Visible = False
        TransactionLabel1.Visible = False
        AmountLabel.Visible = False
        ChoiceLabel.Visible = False
        DateLabel1.Visible = False
        ClearedLabel.Visible = False
        Delete1.Visible = False
        Description1.Visible = False
        Day1.Visible = False
        Month1.Visible = False
        Year1.Visible = False
        Amount1.Visible = False
        Choice1.Visible = False
        Cleared1.Visible = False
        Delete2.Visible = False
        Description2.Visible = False
        Day2.Visible = False
        Month2.Visible = False
        Year2.Visible = False
        Amount2.Visible = False
        Choice2.Visible = False
        Cleared2.Visible = False
        Delete3.Visible = False
        Description3.Visible = False
        Day3.Visible = False
        Month3.Visible = False
        Year3.Visible = False
        Amount3.Visible = False
        Choice3.Visible = False
        Cleared3.Visible = False
        Delete4.Visible = False
        Description4.Visible = False
        Day4.Visible = False
        Month4.Visible = False
        Year4.Visible = False
        Amount4.Visible = False
        Choice4.Visible = False
        Cleared4.Visible = False
        Delete5.Visible = False
        Description5.Visible = False
        Day5.Visible = False
        Month5.Visible = False
        Year5.Visible = False
        Amount5.Visible = False
        Choice5.Visible = False
        Cleared5.Visible = False
        Delete6.Visible = False
        Description6.Visible = False
        Day6.Visible = False
        Month6.Visible = False
        Year6.Visible = False
        Amount6.Visible = False
        Choice6.Visible = False
        Cleared6.Visible = False
        Delete7.Visible = False
        Description7.Visible = False
        Day7.Visible = False
        Month7.Visible = False
        Year7.Visible = False
        Amount7.Visible = False
        Choice7.Visible = False
        Cleared7.Visible = False
        Delete8.Visible = False
        Description8.Visible = False
        Day8.Visible = False
        Month8.Visible = False
        Year8.Visible = False
        Amount8.Visible = False
        Choice8.Visible = False
        Cleared8.Visible = False
        Delete9.Visible = False
        Description9.Visible = False
        Day9.Visible = False
        Month9.Visible = False
        Year9.Visible = False
        Amount9.Visible = False
        Choice9.Visible = False
        Cleared9.Visible = False
        Delete10.Visible = False
        Description10.Visible = False
        Day10.Visible = False
        Month10.Visible = False
        Year10.Visible = False
        Amount10.Visible = False
        Choice10.Visible = False
        Cleared10.Visible = False
        Delete11.Visible = False
        Description11.Visible = False
        Day11.Visible = False
        Month11.Visible = False
        Year11.Visible = False
        Amount11.Visible = False
        Choice11.Visible = False
        Cleared11.Visible = False
        Delete12.Visible = False
        Description12.Visible = False
        Day12.Visible = False
        Month12.Visible = False
        Year12.Visible = False
        Amount12.Visible = False
        Choice12.Visible = False
        Cleared12.Visible = False
        Delete13.Visible = False
        Description13.Visible = False
        Day13.Visible = False
        Month13.Visible = False
        Year13.Visible = False
        Amount13.Visible = False
        Choice13.Visible = False
        Cleared13.Visible = False
        Delete14.Visible = False
        Description14.Visible = False
        Day14.Visible = False
        Month14.Visible = False
        Year14.Visible = False
        Amount14.Visible = False
        Choice14.Visible = False
        Cleared14.Visible = False
        Delete15.Visible = False
        Description15.Visible = False
        Day15.Visible = False
        Month15.Visible = False
        Year15.Visible = False
        Amount15.Visible = False
        Choice15.Visible = False
        Cleared15.Visible = False
        ' AddDirectDebits is hidden unconditionally here, even though TurnOnUpdate only
        ' recalculates it under its own condition.
        AddDirectDebits.Visible = False

    End Sub

End Class
