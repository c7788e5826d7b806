' Draws a paged line graph of account balances onto the shared GraphicsChart surface, with one
' column per transaction and red segments joining the points. DisplayGraph3 first scans every
' transaction balance and the opening balance to fix a vertical scale. It then picks one of three
' layouts: some balance negative and none positive puts the horizontal axis at the top; some
' positive and none negative puts it at the bottom; anything else (both signs, or every value
' zero) keeps the axis at the bottom and adds a dashed zero line. Each layout draws its own axes,
' labels and points, but all of them map a balance to y through the same linear scale. It reads
' form state such as OrderIndex, NoOfAccounts, ActiveOpeningBalance, FirstTransactionRow,
' NoOfTransactions, DisplayArray and G3StartColumn, and it sets the visibility of LeftArrow and
' RightArrow.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the balance line graph for one page of up to nine transactions, starting at
    ''' G3StartColumn. Once the page reaches the last transaction, the opening balance is added as
    ''' one more point. The vertical scale always has 14 intervals of 20 px, running from y 391
    ''' (ScaleMin) up to y 111 (ScaleMax). Columns are 80 px apart, starting at x 155.
    ''' </summary>
    Private Sub DisplayGraph3()
        ' The brushes and fonts are created on each call and disposed at the end of the method, on
        ' every path including NoOfAccounts = 0.
        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim RedBrush As New SolidBrush(Color.Red)
        Dim WhiteBrush As New SolidBrush(Color.White)
        Dim GreenBrush As New SolidBrush(Color.Green)

        Dim bigFont As Font = New Font("Arial", 10)
        Dim smallFont As Font = New Font("Arial", 7)

        Dim Col As Integer
        Dim Row As Integer
        Dim GridLine As Integer
        Dim LabelY As Integer
        Dim ScaleMin As Integer
        Dim ColMax As Integer
        Dim Xposn As Integer
        Dim Yposn As Single
        ' NewPoint holds the y of the current point. After the column loop it still holds the last
        ' transaction's point, which the opening-balance segment starts from.
        Dim NewPoint As Single
        Dim Interval As Integer
        Dim GraphType As String
        Dim UpperBalance As Single
        Dim LowerBalance As Single
        ' Balance is scratch space that is reassigned at each use: first a scanned balance, then
        ' the scale span, then a fraction of an interval, and finally a per-pixel slope.
        Dim Balance As Single
        Dim LabelValue As Integer
        Dim ScaleMax As Integer
        Dim StrLength As Integer
        Dim DateString As String
        Dim LabelString As String
        ' Xdate is the x of the current column's tick, starting at 155 and stepping by 80, so nine
        ' columns land on ticks 155 to 795.
        Dim Xdate As Integer
        ' LastYposn is the y where the next segment starts.
        Dim LastYposn As Single

        Call ClearChart()

        ' The white plot background is painted first. The four 2 px black bars then form an outer
        ' frame from (24,40) to (890,470).
        GraphicsChart.FillRectangle(WhiteBrush, 56, 72, 800, 356)
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 2, 428)
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 864, 2)
        GraphicsChart.FillRectangle(BlackBrush, 888, 40, 2, 428)
        GraphicsChart.FillRectangle(BlackBrush, 24, 468, 866, 2)

        ' OrderIndex 1 means date, 2 means amount, and any other value falls to the alphabetical
        ' title. The same three-way split later picks each column's label. Each title has its own
        ' x so that it sits roughly centred below the plot.
        If OrderIndex = 1 Then
            GraphicsChart.DrawString("Line Graph - ordered by Date", bigFont, BlackBrush, 375, 434)
        ElseIf OrderIndex = 2 Then
            GraphicsChart.DrawString("Line Graph - ordered by Amount", bigFont, BlackBrush, 370, 434)
        Else
            GraphicsChart.DrawString("Line Graph - ordered Alphabetically", bigFont, BlackBrush, 350, 434)
        End If

        ' With no accounts only the frame and title are drawn. The scale, graph and arrow
        ' visibility are all skipped.
        If NoOfAccounts > 0 Then
            ' Seeding both bounds with the opening balance keeps that balance inside the scale,
            ' even when it is the only value.
            LowerBalance = ActiveOpeningBalance
            UpperBalance = ActiveOpeningBalance

            ' The scan covers every transaction, not just the nine on the current page. The scale
            ' therefore stays the same as the page moves. Rows with an empty Description are left
            ' out of the bounds.
            For Row = FirstTransactionRow To (FirstTransactionRow + NoOfTransactions - 1)
                If (DisplayArray(Row).Description <> "") Then
                    Balance = DisplayArray(Row).Balance
                    If Balance > UpperBalance Then
                        UpperBalance = Balance
                    End If
                    If Balance < LowerBalance Then
                        LowerBalance = Balance
                    End If
                End If
            Next

            If UpperBalance <= 0 Then
                ScaleMax = 0
            Else
                ' Int rounds down, so a top balance of 250.4 gives Int 250 and ScaleMax 251. A top
                ' of zero or below pins ScaleMax at 0.
                ScaleMax = Int(UpperBalance) + 1
            End If
            If LowerBalance >= 0 Then
                ScaleMin = 0
            Else
                ' Int rounds toward negative infinity, so -30.6 gives Int -31 and ScaleMin -32.
                ' This keeps the lowest balance strictly above the bottom of the scale.
                ScaleMin = Int(LowerBalance) - 1
            End If

            ' The scale is widened to exactly 14 whole intervals. Interval is one more than span /
            ' 14 rounded down, so 14 * Interval always exceeds the span. Example, all positive
            ' with a top balance of 1000: ScaleMax 1001, Interval Int(71.5) + 1 = 72, ScaleMax
            ' becomes 1008.
            If (ScaleMin < 0) And (ScaleMax = 0) Then
                ' Only the bottom moves here, so zero stays on the top gridline. Example: ScaleMin
                ' -102 gives a span of 102, Interval Int(7.29) + 1 = 8 and a new ScaleMin of -112.
                GraphType = "Negative"
                Balance = ScaleMax - ScaleMin
                Interval = Int(Balance / 14) + 1
                ScaleMin = ScaleMax - (Interval * 14)
            ElseIf (ScaleMin = 0) And (ScaleMax > 0) Then
                GraphType = "Positive"
                Balance = ScaleMax
                Interval = Int(Balance / 14) + 1
                ScaleMax = ScaleMin + (Interval * 14)
            Else
                ' Mixed also catches the case where every balance is zero: both bounds are 0, so
                ' Interval is 1 and the scale runs from 0 to 14. Here ScaleMin is kept and only
                ' the top moves. Example: ScaleMin -32 and ScaleMax 251 give a span of 283,
                ' Interval 21 and a new ScaleMax of 262.
                GraphType = "Mixed"
                Balance = ScaleMax + (ScaleMin * (-1))
                Interval = Int(Balance / 14) + 1
                ScaleMax = ScaleMin + (Interval * 14)
            End If

            ' In this layout the horizontal axis at y 111 is the zero line at the top of the plot.
            ' Its ticks point upward, and the column labels go above it.
            If GraphType = "Negative" Then
                Yposn = 111
                ' The axis is 707 px wide, from x 90 to 797. Its nine ticks at 155 to 795 mark the
                ' columns, 80 px apart.
                GraphicsChart.FillRectangle(BlackBrush, 90, Yposn, 707, 2)
                GraphicsChart.FillRectangle(BlackBrush, 155, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 235, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 315, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 395, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 475, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 555, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 635, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 715, Yposn - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 795, Yposn - 3, 2, 5)
                ' The word "Balance" is stacked one letter per 10 px down x 35, beside the
                ' vertical axis.
                GraphicsChart.DrawString("B", bigFont, BlackBrush, 35, 211)
                GraphicsChart.DrawString("a", bigFont, BlackBrush, 35, 221)
                GraphicsChart.DrawString("l", bigFont, BlackBrush, 35, 231)
                GraphicsChart.DrawString("a", bigFont, BlackBrush, 35, 241)
                GraphicsChart.DrawString("n", bigFont, BlackBrush, 35, 251)
                GraphicsChart.DrawString("c", bigFont, BlackBrush, 35, 261)
                GraphicsChart.DrawString("e", bigFont, BlackBrush, 35, 271)

                ' The vertical axis runs from y 111 to 393. Small ticks mark the 14 gridlines from
                ' 131 to 391, 20 px apart. The 111 line gets no tick because the horizontal axis
                ' already covers it.
                GraphicsChart.FillRectangle(BlackBrush, 90, 111, 2, 282)
                GraphicsChart.FillRectangle(BlackBrush, 87, 131, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 151, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 171, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 191, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 211, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 231, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 251, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 271, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 291, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 311, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 331, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 351, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 371, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 391, 3, 2)


                ' Labels go on every second gridline, from ScaleMin at 391 up to ScaleMax at 111.
                ' Each is drawn 4 px above its gridline, at x = 80 minus 4 px per character, so
                ' the text ends near the axis. A negative value loses its minus sign and is
                ' wrapped in parentheses. Example: -112 becomes "(112)", 5 characters, drawn at x
                ' 60.
                LabelValue = ScaleMin
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 387)

                ' This is two gridlines up from the bottom, at y 351. With ScaleMin -112 and
                ' Interval 8 the value is -96, shown as "(96)".
                LabelValue = ScaleMin + (Interval * 2)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 347)

                LabelValue = ScaleMin + (Interval * 4)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 307)

                LabelValue = ScaleMin + (Interval * 6)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 267)

                LabelValue = ScaleMin + (Interval * 8)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 227)

                LabelValue = ScaleMin + (Interval * 10)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 187)

                LabelValue = ScaleMin + (Interval * 12)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 147)

                ' After widening, ScaleMax equals ScaleMin + 14 * Interval, so the top label
                ' matches gridline 111. In this layout that value is 0.
                LabelValue = ScaleMax
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 107)

                ' LabelY 97 puts the column labels above the top axis.
                Xdate = 155
                LabelY = 97

                ' ColMax is the smaller of the ninth column and the last transaction row. Example:
                ' FirstTransactionRow 1, NoOfTransactions 12 and G3StartColumn 10 give a last row
                ' of 12; since 18 >= 12, ColMax is 12 and the page shows three columns.
                If NoOfTransactions > 0 Then
                    If (G3StartColumn + 8) >= (FirstTransactionRow + NoOfTransactions - 1) Then
                        ColMax = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        ColMax = G3StartColumn + 8
                    End If

                    ' Col indexes DisplayArray directly, so G3StartColumn is a row index in the
                    ' same range as FirstTransactionRow.
                    For Col = G3StartColumn To ColMax
                        If OrderIndex = 1 Then
                            ' This layout uses DisplayPartDate. The other two layouts use
                            ' DisplayFullDate with its last four characters removed. Shifting x
                            ' left by 2 px per character roughly centres the label on the tick.
                            DateString = DisplayPartDate(DisplayArray(Col).DateYYYYMMDD)
                            GraphicsChart.DrawString(DateString, smallFont, BlackBrush, Xdate - (DateString.Length * 2), LabelY)
                        ElseIf OrderIndex = 2 Then
                            ' An amount is shown in parentheses whenever Choice is anything other
                            ' than exactly "Credit".
                            LabelString = ConvertAmount(DisplayArray(Col).Amount)
                            If DisplayArray(Col).Choice <> "Credit" Then
                                LabelString = "(" & LabelString & ")"
                            End If
                            GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, Xdate - (LabelString.Length * 2), LabelY)
                        Else
                            LabelString = DisplayArray(Col).Description
                            ' The description is cut to its first 17 characters to limit how far
                            ' it spreads across the neighbouring columns.
                            If LabelString.Length > 17 Then
                                LabelString = LabelString.Remove(17, LabelString.Length - 17)
                            End If
                            GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, Xdate - (LabelString.Length * 2), LabelY)
                        End If
                        ' GridLine ends at the first gridline above the balance, capped at 14.
                        ' GridLine then cancels out, so the point always equals 391 - 20 * (balance
                        ' - ScaleMin) / Interval. Example: ScaleMin -28, Interval 2, balance -15
                        ' gives GridLine 7, a fraction of -0.5 and y 261.
                        If DisplayArray(Col).Balance < 0 Then
                            GridLine = 0
                            Do
                                If (DisplayArray(Col).Balance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                    Exit Do
                                End If
                                GridLine = GridLine + 1
                            Loop
                            Balance = (DisplayArray(Col).Balance - (ScaleMin + (GridLine * Interval))) / Interval
                            NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                        Else
                            ' Zero and above map to y 111, which is the zero position of this
                            ' scale.
                            NewPoint = 111
                        End If
                        ' The first column on the page only records its point. Each later column
                        ' draws a segment from the previous tick (Xdate - 80) to its own.
                        If Col <> G3StartColumn Then
                            ' Balance becomes the drop in y per pixel. The loop then plots
                            ' one-pixel dots at every x from Xdate - 80 to Xdate inclusive.
                            ' Example: LastYposn 300 and NewPoint 260 give a slope of 0.5, so y
                            ' rises on screen by half a pixel per step.
                            Balance = (LastYposn - NewPoint) / 80
                            Yposn = LastYposn
                            For Xposn = Xdate - 80 To Xdate
                                GraphicsChart.FillRectangle(RedBrush, Xposn, Yposn, 1, 1)
                                Yposn = Yposn - Balance
                            Next
                            LastYposn = Yposn
                        Else
                            LastYposn = NewPoint
                        End If
                        Xdate = Xdate + 80
                    Next
                End If
                ' The test is strict: it holds only when the last transaction sits in the first
                ' eight columns, leaving the column at Xdate free. It is the exact complement of
                ' the RightArrow test below, so each page shows either the opening-balance point
                ' or a right arrow. Example: G3StartColumn 10 and last row 12 put the opening
                ' balance in column four, at x 395.
                If (G3StartColumn + 8) > (FirstTransactionRow + NoOfTransactions - 1) Then
                    ' The 15-character label is shifted 36 px left to sit roughly centred under
                    ' the column.
                    GraphicsChart.DrawString("Opening Balance", smallFont, BlackBrush, Xdate - 36, LabelY)
                    ' The opening-balance segment starts from the last transaction's computed
                    ' point.
                    LastYposn = NewPoint
                    ' The opening balance is mapped exactly as a transaction balance: negative
                    ' values scale, and zero or above goes to the top axis.
                    If ActiveOpeningBalance < 0 Then
                        GridLine = 0
                        Do
                            If (ActiveOpeningBalance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                Exit Do
                            End If
                            GridLine = GridLine + 1
                        Loop
                        Balance = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                    Else
                        NewPoint = 111
                    End If
                    ' With no transaction on the page there is no earlier point to connect to. The
                    ' opening balance is therefore marked with a red X beside the first tick at x 155.
                    If G3StartColumn > FirstTransactionRow + NoOfTransactions - 1 Then
                        Xdate = 148
                        GraphicsChart.DrawString("X", bigFont, RedBrush, Xdate, NewPoint - 7)
                    Else
                        ' This joins the last transaction's column to the opening-balance column
                        ' with the same dot-by-dot slope.
                        Balance = (LastYposn - NewPoint) / 80
                        Yposn = LastYposn
                        For Xposn = Xdate - 80 To Xdate
                            GraphicsChart.FillRectangle(RedBrush, Xposn, Yposn, 1, 1)
                            Yposn = Yposn - Balance
                        Next
                    End If
                End If
            ElseIf GraphType = "Positive" Then
                ' In this layout the horizontal axis sits at y 392, just below the bottom gridline
                ' 391 that stands for 0. Its ticks hang downward to 397, where the column labels
                ' start.
                Yposn = 392
                GraphicsChart.FillRectangle(BlackBrush, 90, Yposn, 707, 2)
                GraphicsChart.FillRectangle(BlackBrush, 155, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 235, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 315, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 395, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 475, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 555, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 635, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 715, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 795, Yposn, 2, 5)

                ' The vertical label starts 3 px lower than in the other two layouts.
                GraphicsChart.DrawString("B", bigFont, BlackBrush, 35, 214)
                GraphicsChart.DrawString("a", bigFont, BlackBrush, 35, 224)
                GraphicsChart.DrawString("l", bigFont, BlackBrush, 35, 234)
                GraphicsChart.DrawString("a", bigFont, BlackBrush, 35, 244)
                GraphicsChart.DrawString("n", bigFont, BlackBrush, 35, 254)
                GraphicsChart.DrawString("c", bigFont, BlackBrush, 35, 264)
                GraphicsChart.DrawString("e", bigFont, BlackBrush, 35, 274)

                GraphicsChart.FillRectangle(BlackBrush, 90, 111, 2, 282)
                ' Ticks mark gridlines 111 to 371. The 391 gridline gets none because the
                ' horizontal axis runs just below it.
                GraphicsChart.FillRectangle(BlackBrush, 87, 111, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 131, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 151, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 171, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 191, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 211, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 231, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 251, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 271, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 291, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 311, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 331, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 351, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 371, 3, 2)

                ' ScaleMin is 0 here, so every label is zero or above and needs no parentheses.
                ' With Interval 72 the labels read 0, 144, 288 and so on up to 1008.
                LabelValue = ScaleMin
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 387)

                LabelValue = ScaleMin + (Interval * 2)
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 347)

                LabelValue = ScaleMin + (Interval * 4)
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 307)

                LabelValue = ScaleMin + (Interval * 6)
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 267)

                LabelValue = ScaleMin + (Interval * 8)
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 227)

                LabelValue = ScaleMin + (Interval * 10)
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 187)

                LabelValue = ScaleMin + (Interval * 12)
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 147)

                LabelValue = ScaleMax
                LabelString = Convert.ToString(LabelValue)
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 107)

                Xdate = 155
                ' Column labels go below the bottom axis.
                LabelY = 397

                If NoOfTransactions > 0 Then
                    If (G3StartColumn + 8) >= (FirstTransactionRow + NoOfTransactions - 1) Then
                        ColMax = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        ColMax = G3StartColumn + 8
                    End If

                    For Col = G3StartColumn To ColMax
                        If OrderIndex = 1 Then
                            ' The date label is DisplayFullDate's text with its last four
                            ' characters removed.
                            DateString = DisplayFullDate(DisplayArray(Col).DateYYYYMMDD)
                            DateString = DateString.Remove(DateString.Length - 4, 4)
                            GraphicsChart.DrawString(DateString, smallFont, BlackBrush, Xdate - (DateString.Length * 2), LabelY)
                        ElseIf OrderIndex = 2 Then
                            LabelString = ConvertAmount(DisplayArray(Col).Amount)
                            If DisplayArray(Col).Choice <> "Credit" Then
                                LabelString = "(" & LabelString & ")"
                            End If
                            GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, Xdate - (LabelString.Length * 2), LabelY)
                        Else
                            LabelString = DisplayArray(Col).Description
                            If LabelString.Length > 17 Then
                                LabelString = LabelString.Remove(17, LabelString.Length - 17)
                            End If
                            GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, Xdate - (LabelString.Length * 2), LabelY)
                        End If
                        'calculate graph point f
                        If DisplayArray(Col).Balance > 0 Then
                            ' Example: ScaleMin 0, Interval 72 and balance 500 stop the loop at
                            ' GridLine 7 (504). The fraction is (500 - 504) / 72 = -0.056, and y =
                            ' 391 - (140 - 1.1) = 252.1. The cap at 14 only ends the loop and does
                            ' not clamp the point.
                            GridLine = 0
                            Do
                                If (DisplayArray(Col).Balance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                    Exit Do
                                End If
                                GridLine = GridLine + 1
                            Loop
                            Balance = (DisplayArray(Col).Balance - (ScaleMin + (GridLine * Interval))) / Interval
                            NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                        Else
                            ' Zero and below map to the bottom gridline, which stands for 0 in
                            ' this layout.
                            NewPoint = 391
                        End If
                        'draw graph line
                        If Col <> G3StartColumn Then
                            Balance = (LastYposn - NewPoint) / 80
                            Yposn = LastYposn
                            For Xposn = Xdate - 80 To Xdate
                                GraphicsChart.FillRectangle(RedBrush, Xposn, Yposn, 1, 1)
                                Yposn = Yposn - Balance
                            Next
                            LastYposn = Yposn
                        Else
                            LastYposn = NewPoint
                        End If
                        Xdate = Xdate + 80
                    Next
                End If
                ' The opening balance is placed under the same strict rule as in the negative
                ' layout.
                If (G3StartColumn + 8) > (FirstTransactionRow + NoOfTransactions - 1) Then
                    GraphicsChart.DrawString("Opening Balance", smallFont, BlackBrush, Xdate - 36, LabelY)
                    LastYposn = NewPoint
                    ' A positive opening balance uses the transaction mapping. Zero or below goes
                    ' to the bottom gridline.
                    If ActiveOpeningBalance > 0 Then
                        GridLine = 0
                        Do
                            If (ActiveOpeningBalance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                Exit Do
                            End If
                            GridLine = GridLine + 1
                        Loop
                        Balance = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                    Else
                        NewPoint = 391
                    End If
                    'draw graph line
                    If G3StartColumn > FirstTransactionRow + NoOfTransactions - 1 Then
                        ' With no transaction on the page, the opening balance is marked by a red
                        ' X at x 148, with the text top 7 px above the point.
                        Xdate = 148
                        GraphicsChart.DrawString("X", bigFont, RedBrush, Xdate, NewPoint - 7)
                    Else
                        Balance = (LastYposn - NewPoint) / 80
                        Yposn = LastYposn
                        For Xposn = Xdate - 80 To Xdate
                            GraphicsChart.FillRectangle(RedBrush, Xposn, Yposn, 1, 1)
                            Yposn = Yposn - Balance
                        Next
                    End If
                End If
            Else
                ' The mixed layout draws the same bottom axis and ticks as the positive one. Its
                ' labels can be negative, so they take the parenthesis treatment, and a zero line
                ' is added.
                Yposn = 392
                GraphicsChart.FillRectangle(BlackBrush, 90, Yposn, 707, 2)
                GraphicsChart.FillRectangle(BlackBrush, 155, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 235, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 315, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 395, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 475, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 555, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 635, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 715, Yposn, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 795, Yposn, 2, 5)

                GraphicsChart.DrawString("B", bigFont, BlackBrush, 35, 211)
                GraphicsChart.DrawString("a", bigFont, BlackBrush, 35, 221)
                GraphicsChart.DrawString("l", bigFont, BlackBrush, 35, 231)
                GraphicsChart.DrawString("a", bigFont, BlackBrush, 35, 241)
                GraphicsChart.DrawString("n", bigFont, BlackBrush, 35, 251)
                GraphicsChart.DrawString("c", bigFont, BlackBrush, 35, 261)
                GraphicsChart.DrawString("e", bigFont, BlackBrush, 35, 271)

                GraphicsChart.FillRectangle(BlackBrush, 90, 111, 2, 282)
                GraphicsChart.FillRectangle(BlackBrush, 87, 111, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 131, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 151, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 171, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 191, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 211, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 231, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 251, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 271, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 291, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 311, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 331, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 351, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 371, 3, 2)

                ' Example: ScaleMin -32 and Interval 21 give labels (32), 10, 52, 94, 136, 178,
                ' 220 and 262 from the bottom up.
                LabelValue = ScaleMin
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 387)

                LabelValue = ScaleMin + (Interval * 2)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 347)

                LabelValue = ScaleMin + (Interval * 4)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 307)

                LabelValue = ScaleMin + (Interval * 6)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 267)

                LabelValue = ScaleMin + (Interval * 8)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 227)

                LabelValue = ScaleMin + (Interval * 10)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 187)

                LabelValue = ScaleMin + (Interval * 12)
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 147)

                LabelValue = ScaleMax
                LabelString = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    LabelString = LabelString.Remove(0, 1)
                    LabelString = "(" & LabelString & ")"
                End If
                StrLength = LabelString.Length
                GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, 80 - (StrLength * 4), 107)

                ' The dashed zero line is drawn only when there is at least one transaction.
                If NoOfTransactions > 0 Then
                    'draw zero line
                    GridLine = 0
                    Do
                        ' The loop finds the first gridline strictly above zero. Balance is its
                        ' distance above zero in intervals, which is why it is subtracted here.
                        ' Example: ScaleMin -32 and Interval 21 give GridLine 2 (value 10) and a
                        ' fraction of 0.476, so y = 391 - (40 - 9.5) = 360.5. When every value is
                        ' zero, GridLine is 1, the fraction is 1 and y is 391.
                        If (0 < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                            Exit Do
                        End If
                        GridLine = GridLine + 1
                    Loop
                    Balance = (ScaleMin + (GridLine * Interval)) / Interval
                    NewPoint = 391 - ((GridLine * 20) - (Balance * 20))

                    ' The green "zero" text is drawn with its top on the line. The line itself is
                    ' a 2 px dash every 3 px from x 91 to 795.
                    GraphicsChart.DrawString("zero", smallFont, GreenBrush, 92, NewPoint)
                    For Xposn = 91 To 795 Step 3
                        GraphicsChart.FillRectangle(GreenBrush, Xposn, NewPoint, 2, 1)
                    Next
                End If

                Xdate = 155
                If GraphType = "Negative" Then
                    LabelY = 97
                Else
                    LabelY = 397
                End If

                If NoOfTransactions > 0 Then
                    ' The page bounds are the same as in the other layouts: at most nine columns,
                    ' ending at the last transaction.
                    If (G3StartColumn + 8) >= (FirstTransactionRow + NoOfTransactions - 1) Then
                        ColMax = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        ColMax = G3StartColumn + 8
                    End If

                    For Col = G3StartColumn To ColMax
                        If OrderIndex = 1 Then
                            DateString = DisplayFullDate(DisplayArray(Col).DateYYYYMMDD)
                            DateString = DateString.Remove(DateString.Length - 4, 4)
                            GraphicsChart.DrawString(DateString, smallFont, BlackBrush, Xdate - (DateString.Length * 2), LabelY)
                        ElseIf OrderIndex = 2 Then
                            LabelString = ConvertAmount(DisplayArray(Col).Amount)
                            If DisplayArray(Col).Choice <> "Credit" Then
                                LabelString = "(" & LabelString & ")"
                            End If
                            GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, Xdate - (LabelString.Length * 2), LabelY)
                        Else
                            LabelString = DisplayArray(Col).Description
                            If LabelString.Length > 17 Then
                                LabelString = LabelString.Remove(17, LabelString.Length - 17)
                            End If
                            GraphicsChart.DrawString(LabelString, smallFont, BlackBrush, Xdate - (LabelString.Length * 2), LabelY)
                        End If
                        'calculate graph point f
                        If DisplayArray(Col).Balance > 0 Then
                            GridLine = 0
                            Do
                                If (DisplayArray(Col).Balance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                    Exit Do
                                End If
                                GridLine = GridLine + 1
                            Loop
                            Balance = (DisplayArray(Col).Balance - (ScaleMin + (GridLine * Interval))) / Interval
                            NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                        ElseIf DisplayArray(Col).Balance < 0 Then
                            GridLine = 0
                            Do
                                If (DisplayArray(Col).Balance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                    Exit Do
                                End If
                                GridLine = GridLine + 1
                            Loop
                            Balance = (DisplayArray(Col).Balance - (ScaleMin + (GridLine * Interval))) / Interval
                            NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                        Else
                            ' A zero balance goes to the bottom when the scale starts at 0 and to
                            ' the top when it ends at 0. Otherwise it is placed on the zero line
                            ' with the same calculation used to draw that line.
                            If ScaleMin = 0 Then
                                NewPoint = 391
                            ElseIf ScaleMax = 0 Then
                                NewPoint = 111
                            Else
                                GridLine = 0
                                Do
                                    If (0 < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                        Exit Do
                                    End If
                                    GridLine = GridLine + 1
                                Loop
                                Balance = (ScaleMin + (GridLine * Interval)) / Interval
                                NewPoint = 391 - ((GridLine * 20) - (Balance * 20))
                            End If
                        End If
                        'draw graph line
                        If Col <> G3StartColumn Then
                            Balance = (LastYposn - NewPoint) / 80
                            Yposn = LastYposn
                            For Xposn = Xdate - 80 To Xdate
                                GraphicsChart.FillRectangle(RedBrush, Xposn, Yposn, 1, 1)
                                Yposn = Yposn - Balance
                            Next
                            LastYposn = Yposn
                        Else
                            LastYposn = NewPoint
                        End If
                        Xdate = Xdate + 80
                    Next
                End If
                If (G3StartColumn + 8) > (FirstTransactionRow + NoOfTransactions - 1) Then
                    GraphicsChart.DrawString("Opening Balance", smallFont, BlackBrush, Xdate - 36, LabelY)
                    LastYposn = NewPoint
                    ' The opening balance follows the same three cases as a transaction point, so
                    ' a zero opening balance lands on the zero line.
                    If ActiveOpeningBalance > 0 Then
                        GridLine = 0
                        Do
                            If (ActiveOpeningBalance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                Exit Do
                            End If
                            GridLine = GridLine + 1
                        Loop
                        Balance = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                    ElseIf ActiveOpeningBalance < 0 Then
                        GridLine = 0
                        Do
                            If (ActiveOpeningBalance < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                Exit Do
                            End If
                            GridLine = GridLine + 1
                        Loop
                        Balance = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        NewPoint = 391 - ((GridLine * 20) + (Balance * 20))
                    Else
                        If ScaleMin = 0 Then
                            NewPoint = 391
                        ElseIf ScaleMax = 0 Then
                            NewPoint = 111
                        Else
                            GridLine = 0
                            Do
                                If (0 < ScaleMin + (GridLine * Interval)) Or GridLine = 14 Then
                                    Exit Do
                                End If
                                GridLine = GridLine + 1
                            Loop
                            Balance = (ScaleMin + (GridLine * Interval)) / Interval
                            NewPoint = 391 - ((GridLine * 20) - (Balance * 20))
                        End If
                    End If
                    If G3StartColumn > FirstTransactionRow + NoOfTransactions - 1 Then
                        ' In this layout the X sits at x 149, one pixel right of the other
                        ' layouts.
                        Xdate = 149
                        GraphicsChart.DrawString("X", bigFont, RedBrush, Xdate, NewPoint - 7)
                    Else
                        Balance = (LastYposn - NewPoint) / 80
                        Yposn = LastYposn
                        For Xposn = Xdate - 80 To Xdate
                            GraphicsChart.FillRectangle(RedBrush, Xposn, Yposn, 1, 1)
                            Yposn = Yposn - Balance
                        Next
                    End If
                End If

            End If

            ' LeftArrow shows whenever the page starts after the first transaction row.
            If G3StartColumn > FirstTransactionRow Then
                LeftArrow.Visible = True
            Else
                LeftArrow.Visible = False
            End If
            ' RightArrow shows when the ninth column still holds a transaction. Example:
            ' FirstTransactionRow 1, NoOfTransactions 9 and G3StartColumn 1 give 9 <= 9, so the
            ' arrow shows and no opening-balance point is drawn on that page.
            If (G3StartColumn + 8) <= (FirstTransactionRow + NoOfTransactions - 1) Then
                RightArrow.Visible = True
            Else
                RightArrow.Visible = False
            End If

        End If
        ' The disposals run after the If block, so they happen whether or not an account exists.
        BlackBrush.Dispose()
        RedBrush.Dispose()
        WhiteBrush.Dispose()
        GreenBrush.Dispose()
        bigFont.Dispose()
        smallFont.Dispose()
    End Sub
End Class
