' Prints a line graph of the balances in DisplayArray, up to twelve rows per page, each time the
' PrintGraph3 document raises PrintPage. Every call rescans all rows from FirstTransactionRow,
' together with ActiveOpeningBalance, to find the balance range. From that range it picks a
' negative, positive or mixed scale of 14 divisions, then draws the axes, the scale labels and one
' label per slot. It plots the rows from PrintNextLine onward as joined red dots and, on the last
' page, adds a final point for the opening balance. PrintNextLine is the cursor kept between
' calls: when rows remain it moves on by 12 and HasMorePages is set, so the event fires again for
' the next page.
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The scale depends only on the full set of rows and the opening balance, so it comes out the
    ''' same on every page of one job. Only PrintNextLine differs between calls, and it decides
    ''' which rows fill the twelve slots and whether the closing opening-balance point is drawn.
    ''' </summary>
    Private Sub PrintGraph3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintGraph3.PrintPage
        Dim Cnt As Integer      ' counter for transaction lines
        Dim TempText As String
        Dim A As Integer        ' TempText length
        Dim SlotX As Integer    ' x value of the current transaction slot
        Dim GridLine As Integer ' first division line above a balance
        Dim LabelY As Integer   ' y value for the slot labels
        Dim Fraction As Single  ' part of a division between a balance and its division line
        Dim Slope As Single     ' slope of current segment
        Dim Lowest As Single    ' minimum £ value
        Dim Highest As Single   ' maximum £ value
        ' The value printed beside a division line, as a whole number.
        Dim LabelValue As Integer
        Dim SecondY As Single   ' y value for ending point of current segment
        Dim Description As String   ' holds description for graph
        ' Set to "Negative", "Positive" or "Mixed" from the signs of ScaleMin and ScaleMax. It
        ' selects which of the three drawing branches runs.
        Dim GraphType As String
        Dim HeadingY As Single
        ' The amount each 20 px division stands for. It is computed as Int(range / 14) + 1, so it
        ' is never below 1 and the divisions by Interval below cannot divide by zero.
        Dim Interval As Integer
        Dim X As Integer
        Dim PrintLastTrans As Integer   ' last transaction line on this page

        ' Holds FirstTransactionRow. A PrintNextLine beyond it marks a continuation page.
        Dim LineFromTable As Integer
        ' Holds each row's balance during the range scan. It is then reused as the range the scale
        ' must cover, so after that point it no longer holds a row's value.
        Dim Balance As Single
        ' Top of the vertical scale in whole units. After rescaling it always maps to the top
        ' level at y 111.
        Dim ScaleMax As Integer
        ' Floor of the vertical scale in whole units, which maps to the bottom level at y 391. In
        ' every branch ScaleMax = ScaleMin + 14 × Interval once rescaled.
        Dim ScaleMin As Integer
        ' y of the horizontal axis: the top level in the negative scale, just under the bottom
        ' level in the others.
        Dim XAxisY As Single
        ' y of the point being plotted. After the row loop it still holds the last row's point,
        ' which the closing segment starts from.
        Dim Y1 As Single

        ' ******************** end of dims

        ' setup to draw with the following solid brushes.
        Dim BlackBrush As New SolidBrush(Color.Black)
        ' Red draws the balance line and the lone opening-balance X.
        Dim RedBrush As New SolidBrush(Color.Red)
        Dim WhiteBrush As New SolidBrush(Color.White)
        ' Green is used only for the dotted zero line of the mixed scale.
        Dim GreenBrush As New SolidBrush(Color.Green)

        ' transaction rows start from this one
        LineFromTable = FirstTransactionRow

        ' start the Y coords at 50
        HeadingY = 50

        ' put the graph heading in place
        If OrderIndex = 1 Then
            ' OrderIndex 1 means date order, 2 means amount order, and any other value means
            ' alphabetical order. The same index later picks what each slot is labelled with. The
            ' three headings start further left as their text gets longer.
            e.Graphics.DrawString("Line Graph - ordered by Date", New Font("Arial", 14, FontStyle.Bold), BlackBrush, 450, HeadingY)
        ElseIf OrderIndex = 2 Then
            e.Graphics.DrawString("Line Graph - ordered by Amount", New Font("Arial", 14, FontStyle.Bold), BlackBrush, 445, HeadingY)
        Else
            e.Graphics.DrawString("Line Graph - ordered Alphabetically", New Font("Arial", 14, FontStyle.Bold), BlackBrush, 425, HeadingY)
        End If

        ' put for each further page
        If PrintNextLine > LineFromTable Then
            ' Printed whenever PrintNextLine lies past FirstTransactionRow, which the +12 step at
            ' the end of each full page brings about.
            e.Graphics.DrawString("continued .....", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 900, HeadingY + 3)
        End If

        ' With no accounts, only the heading is printed. HasMorePages keeps its default of False,
        ' so the job ends after this page.
        If NoOfAccounts > 0 Then

            ' set up to find Highest & Lowest
            Lowest = ActiveOpeningBalance
            ' The opening balance seeds both extremes, so its own point always falls inside the
            ' scale even when no row comes near it.
            Highest = ActiveOpeningBalance

            ' work out highest and lowest balance level reached *******************
            For Cnt = FirstTransactionRow To FirstTransactionRow + NoOfTransactions - 1
                ' Rows whose Description is empty do not count toward the range.
                If DisplayArray(Cnt).Description = "" Then Continue For
                Balance = DisplayArray(Cnt).Balance

                If Balance > Highest Then
                    Highest = Balance
                End If

                If Balance < Lowest Then
                    Lowest = Balance
                End If
            Next Cnt
            ' ******************************** 

            ' set ScaleMax to zero if whole range lies below zero
            If Highest <= 0 Then
                ScaleMax = 0
            Else
                ' Int floors, so the top always sits strictly above Highest: 300.5 gives 301, and
                ' 300 also gives 301.
                ScaleMax = Int(Highest) + 1
            End If

            ' set ScaleMin to zero if whole range lies above zero
            If Lowest >= 0 Then
                ScaleMin = 0
            Else
                ' Int rounds toward minus infinity, so -251.5 gives -252 - 1 = -253, and the floor
                ' stays strictly below Lowest.
                ScaleMin = Int(Lowest) - 1
            End If

            ' work out the scale of the vertical axis
            If ScaleMin < 0 And ScaleMax = 0 Then
                ' The vertical axis has 14 divisions of 20 px, from y 391 at the bottom to y 111
                ' at the top. Interval is the amount per division, rounded up so that 14 divisions
                ' cover the range. Example: a floor of -252 gives Interval = Int(252 / 14) + 1 =
                ' 19 and a new floor of -266, with zero at the top.
                GraphType = "Negative"
                ' Because ScaleMax is 0 here, the range is just the size of the floor.
                Balance = ScaleMax - ScaleMin
                Interval = Int((Balance / 14)) + 1
                ScaleMin = ScaleMax - (Interval * 14)
            ElseIf ScaleMin = 0 And ScaleMax > 0 Then
                ' Example: a top of 301 gives Interval = Int(301 / 14) + 1 = 22 and a new top of
                ' 308, with zero at the bottom.
                GraphType = "Positive"
                Balance = ScaleMax
                Interval = Int((Balance / 14)) + 1
                ScaleMax = ScaleMin + (Interval * 14)
            Else
                ' This branch is also taken when every balance is exactly zero. The range is then
                ' 0, Interval becomes 1 and the top becomes 14. Example of a true mix: top 101 and
                ' floor -51 give a range of 152, Interval = 11 and a new top of -51 + 154 = 103;
                ' the floor stays fixed.
                GraphType = "Mixed"
                ' Adding the floor's magnitude to the top gives the full span ScaleMax - ScaleMin.
                Balance = (ScaleMax + (ScaleMin * -1))
                Interval = Int((Balance / 14)) + 1
                ' Only the top moves, so zero keeps its place relative to the fixed floor. It need
                ' not fall on a division line, which is why the zero line below is computed rather
                ' than drawn at a tick.
                ScaleMax = ScaleMin + (Interval * 14)
            End If

            ' draw down vertical axis
            ' ***********************
            If GraphType = "Negative" Then


                ' In this scale zero is the top of the range, so the horizontal axis runs along
                ' the top level and the slot labels go above it.
                XAxisY = 111

                ' draw horizontal axis
                e.Graphics.FillRectangle(BlackBrush, 90, XAxisY, 955, 2)

                ' draw the sub-division lines on horizontal axis
                e.Graphics.FillRectangle(BlackBrush, 155, XAxisY - 3, 2, 5)
                ' Twelve ticks 80 px apart, from x 155 to 1035, one per transaction slot. Each
                ' tick straddles the axis, from y 108 to 112.
                e.Graphics.FillRectangle(BlackBrush, 235, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 315, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 395, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 475, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 555, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 635, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 715, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 795, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 875, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 955, XAxisY - 3, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 1035, XAxisY - 3, 2, 5)

                ' Stacks the letters of the axis title 10 px apart down the left margin.
                e.Graphics.DrawString("B", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 211)
                e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 221)
                e.Graphics.DrawString("l", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 231)
                e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 241)
                e.Graphics.DrawString("n", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 251)
                e.Graphics.DrawString("c", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 261)
                e.Graphics.DrawString("e", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 271)

                ' draw it using a max of 15 levels
                e.Graphics.FillRectangle(BlackBrush, 90, 111, 2, 282)

                ' draw in the division lines on vertical axis
                e.Graphics.FillRectangle(BlackBrush, 87, 131, 3, 2)
                ' With the tick at 131, these mark the 14 levels down to 391. Level 111 has no
                ' tick because the horizontal axis lies there.
                e.Graphics.FillRectangle(BlackBrush, 87, 151, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 171, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 191, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 211, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 231, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 251, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 271, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 291, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 311, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 331, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 351, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 371, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 391, 3, 2)

                ' put in the values for the division lines on vertical axis
                LabelValue = ScaleMin
                ' Labels go on every second division, from y 387 for the bottom line at 391 up to
                ' y 107 for the top line at 111. Each step adds 2 × Interval to the floor.
                ' Negative values lose their minus sign and are shown in brackets.
                TempText = Convert.ToString(LabelValue)
                ' Convert.ToString writes a leading minus for negatives, so removing the first
                ' character leaves only the digits to bracket.
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                ' x = 80 − 4 × length ends each label a little before the axis at x 90. y 387 sits
                ' 4 px above the line it labels.
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 387)

                LabelValue = ScaleMin + (Interval * 2)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 347)

                LabelValue = ScaleMin + (Interval * 4)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 307)

                LabelValue = ScaleMin + (Interval * 6)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 267)

                LabelValue = ScaleMin + (Interval * 8)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 227)

                LabelValue = ScaleMin + (Interval * 10)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 187)

                LabelValue = ScaleMin + (Interval * 12)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 147)

                ' After rescaling, ScaleMax equals ScaleMin + 14 × Interval, so this label falls
                ' on the top division.
                LabelValue = ScaleMax
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 107)


                ' *****************************

                ' Set starting X coord and Y coord

                SlotX = 155
                ' Slot labels sit above the top axis at y 97 in this scale.
                LabelY = 97

                ' start real work of matching each transaction to it's position on the graph
                ' if there are transactions for this account
                If NoOfTransactions > 0 Then

                    ' decide on whether to print amount, date or description
                    ' according to setting of orderindex

                    If PrintNextLine + 11 >= FirstTransactionRow + NoOfTransactions - 1 Then
                        ' A page takes at most 12 rows, PrintNextLine to PrintNextLine + 11,
                        ' capped at the last row, FirstTransactionRow + NoOfTransactions - 1.
                        ' Example: first row 1, 30 rows and PrintNextLine 25 give PrintLastTrans
                        ' 30, so six rows are drawn.
                        PrintLastTrans = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        PrintLastTrans = PrintNextLine + 11
                    End If

                    ' If PrintNextLine is already past the last row, PrintLastTrans is below it
                    ' and this loop draws nothing. That happens on a page that holds only the
                    ' opening balance.
                    For Cnt = PrintNextLine To PrintLastTrans
                        If OrderIndex = 1 Then
                            ' SlotX - 2 × length roughly centres the label on its slot's tick.
                            TempText = DisplayPartDate(DisplayArray(Cnt).DateYYYYMMDD)
                            ' Date order labels the slot with DisplayPartDate of the row's date.
                            ' The positive and mixed scales use DisplayFullDate with its last four
                            ' characters removed instead.
                            e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (TempText.Length * 2), LabelY)
                        ElseIf OrderIndex = 2 Then
                            TempText = ConvertAmount(DisplayArray(Cnt).Amount)
                            ' A row whose Choice is anything other than "Credit" has its amount
                            ' bracketed, the same notation the axis uses for negative values.
                            If Not DisplayArray(Cnt).Choice = "Credit" Then
                                TempText = "(" & TempText & ")"
                            End If
                            e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (TempText.Length * 2), LabelY)
                        Else
                            Description = DisplayArray(Cnt).Description
                            If Description.Length > 17 Then
                                ' Descriptions longer than 17 characters are cut to their first
                                ' 17. Shorter ones print whole, and all are shifted left by twice
                                ' their length.
                                Description = Description.Remove(17, Description.Length - 17)
                            End If
                            e.Graphics.DrawString(Description, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (Description.Length * 2), LabelY)
                        End If

                        If CDbl(DisplayArray(Cnt).Balance) < 0 Then
                            GridLine = 0
                            ' Finds the first division line above the balance, stopping at the 14th.
                            ' With the fraction worked out below, this comes to Y1 = 391 - 20 ×
                            ' (balance - floor) / Interval. Example: floor -266, Interval 19 and
                            ' balance -100 give GridLine = 9, a fraction of -5/19 and Y1 ≈ 216.3.
                            Do Until CDbl(DisplayArray(Cnt).Balance) < ScaleMin + (GridLine * Interval) Or GridLine = 14
                                GridLine = GridLine + 1
                            Loop
                            Fraction = (CDbl(DisplayArray(Cnt).Balance) - (ScaleMin + (GridLine * Interval))) / Interval
                            Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                        Else
                            ' Highest is at most zero in this scale, so the only balance that is
                            ' not below zero is zero itself. Zero is the top of the scale, at 111.
                            Y1 = 111
                        End If

                        ' determine starting y coord
                        ' if the line start is not from the base then
                        If Not Cnt = PrintNextLine Then
                            ' Joins the previous point at x SlotX - 80 to this one with 81 one-pixel
                            ' dots, moving y by a fixed step per pixel. The first row of each page
                            ' has no earlier point on the page, so it only sets the start.
                            Slope = (SecondY - Y1) / 80
                            For X = SlotX - 80 To SlotX
                                e.Graphics.FillRectangle(RedBrush, X, SecondY, 1, 1)
                                ' After the 81 steps, SecondY has moved by 81/80 of the gap, and
                                ' the next segment starts from that value.
                                SecondY = SecondY - Slope
                            Next X
                        Else
                            SecondY = Y1
                        End If

                        ' reset for end of transaction
                        SlotX = SlotX + 80
                    Next Cnt

                End If

                ' decide if wholly or partially printed
                If PrintNextLine + 11 > FirstTransactionRow + NoOfTransactions - 1 Then
                    ' draw the date column
                    e.Graphics.DrawString("Opening Balance", New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - 36, LabelY)
                    ' draw the last point line segment
                    SecondY = Y1

                    ' This point is reached only when fewer than 12 rows remain, so SlotX now
                    ' points at a free slot for the opening balance. The assignment SecondY = Y1
                    ' above restarts the line from the last row's exact point. With exactly 12
                    ' rows left, the page counts as full and the opening balance goes alone on the
                    ' next page.
                    If ActiveOpeningBalance < 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < ScaleMin + (GridLine * Interval) Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Fraction = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                    Else
                        Y1 = 111
                    End If

                    ' With no transaction on the page, only the opening balance is shown, as a red X
                    ' near the first tick. Raising it by 7 px brings the 10-point mark onto the point.
                    If PrintNextLine > FirstTransactionRow + NoOfTransactions - 1 Then    ' no transaction on this page
                        SlotX = 148
                        e.Graphics.DrawString("X", New Font("Arial", 10, FontStyle.Regular), RedBrush, SlotX, Y1 - 7)
                    Else
                        ' Joins the last row's point to the opening balance in the slot after it,
                        ' with the same 81-dot stepping.
                        Slope = (SecondY - Y1) / 80
                        For X = SlotX - 80 To SlotX
                            e.Graphics.FillRectangle(RedBrush, X, SecondY, 1, 1)
                            SecondY = SecondY - Slope
                        Next X
                    End If

                    ' All rows and the opening balance have now been printed, so the job ends.
                    e.HasMorePages = False
                Else
                    ' On a full page the cursor moves past the 12 rows just drawn and the event
                    ' fires again. The next page rebuilds the same scale, because the scale
                    ' depends on all rows.
                    PrintNextLine = PrintNextLine + 12
                    e.HasMorePages = True
                End If



            ElseIf GraphType = "Positive" Then

                ' draw vertical axis up

                ' draw horizontal axis
                XAxisY = 392
                ' In the positive scale zero is the floor, so the horizontal axis runs at y 392,
                ' just under the bottom level at 391.
                e.Graphics.FillRectangle(BlackBrush, 90, XAxisY, 955, 2)

                ' draw the sub-division lines on horizontal axis
                e.Graphics.FillRectangle(BlackBrush, 155, XAxisY, 2, 5)
                ' Here the ticks hang below the axis, from 392 to 396, at the same 12 slot
                ' positions.
                e.Graphics.FillRectangle(BlackBrush, 235, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 315, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 395, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 475, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 555, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 635, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 715, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 795, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 875, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 955, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 1035, XAxisY, 2, 5)


                ' The same stacked title, placed 3 px lower than in the other two scales.
                e.Graphics.DrawString("B", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 214)
                e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 224)
                e.Graphics.DrawString("l", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 234)
                e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 244)
                e.Graphics.DrawString("n", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 254)
                e.Graphics.DrawString("c", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 264)
                e.Graphics.DrawString("e", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 274)

                ' draw it using a max of 15 levels
                e.Graphics.FillRectangle(BlackBrush, 90, 111, 2, 282)

                ' draw in the division lines on vertical axis
                e.Graphics.FillRectangle(BlackBrush, 87, 111, 3, 2)
                ' With the tick at 111, these mark levels 111 to 371. Level 391 has no tick
                ' because the horizontal axis lies just under it.
                e.Graphics.FillRectangle(BlackBrush, 87, 131, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 151, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 171, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 191, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 211, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 231, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 251, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 271, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 291, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 311, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 331, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 351, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 371, 3, 2)


                ' put in the values for the division lines on vertical axis
                LabelValue = ScaleMin
                ' Labels here need no brackets, because the floor is 0 and every label is
                ' non-negative.
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 387)

                LabelValue = ScaleMin + (Interval * 2)
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 347)

                LabelValue = ScaleMin + (Interval * 4)
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 307)

                LabelValue = ScaleMin + (Interval * 6)
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 267)

                LabelValue = ScaleMin + (Interval * 8)
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 227)

                LabelValue = ScaleMin + (Interval * 10)
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 187)

                LabelValue = ScaleMin + (Interval * 12)
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 147)

                LabelValue = ScaleMax
                TempText = Convert.ToString(LabelValue)
                A = TempText.Length
                ' ScaleMax is 14 × Interval here, which labels the top level at 111.
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 107)
                ' *****************************


                SlotX = 155
                ' Slot labels go under the bottom axis and its ticks.
                LabelY = 397
                If NoOfTransactions > 0 Then

                    ' The same page window of up to 12 rows as in the negative scale.
                    If PrintNextLine + 11 >= FirstTransactionRow + NoOfTransactions - 1 Then
                        PrintLastTrans = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        PrintLastTrans = PrintNextLine + 11
                    End If

                    For Cnt = PrintNextLine To PrintLastTrans

                        If OrderIndex = 1 Then
                            ' Date labels here use DisplayFullDate with its last four characters
                            ' dropped, not DisplayPartDate.
                            TempText = DisplayFullDate(DisplayArray(Cnt).DateYYYYMMDD)       ' date value
                            TempText = TempText.Remove(TempText.Length - 4, 4)
                            e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (TempText.Length * 2), LabelY)
                        ElseIf OrderIndex = 2 Then
                            TempText = ConvertAmount(DisplayArray(Cnt).Amount)
                            If Not DisplayArray(Cnt).Choice = "Credit" Then
                                TempText = "(" & TempText & ")"
                            End If
                            e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (TempText.Length * 2), LabelY)
                        Else
                            Description = DisplayArray(Cnt).Description
                            If Description.Length > 17 Then
                                Description = Description.Remove(17, Description.Length - 17)
                            End If
                            e.Graphics.DrawString(Description, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (Description.Length * 2), LabelY)
                        End If

                        ' Only positive balances are mapped here. Zero, which is the floor in this
                        ' case, and anything lower go to the bottom line at 391. Example: floor 0,
                        ' Interval 22 and balance 110 give GridLine = 6, a fraction of -1 and Y1 =
                        ' 291, five divisions up.
                        If CDbl(DisplayArray(Cnt).Balance) > 0 Then
                            GridLine = 0
                            Do Until CDbl(DisplayArray(Cnt).Balance) < ScaleMin + (GridLine * Interval) Or GridLine = 14
                                GridLine = GridLine + 1
                            Loop
                            Fraction = (CDbl(DisplayArray(Cnt).Balance) - (ScaleMin + (GridLine * Interval))) / Interval
                            Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                        Else
                            Y1 = 391
                        End If


                        ' determine starting y coord
                        ' if the line start is not from the base then
                        If Not Cnt = PrintNextLine Then
                            ' The same 81-dot join from the previous slot as in the negative
                            ' scale. The first row on a page only sets the start point.
                            Slope = (SecondY - Y1) / 80
                            For X = SlotX - 80 To SlotX
                                e.Graphics.FillRectangle(RedBrush, X, SecondY, 1, 1)
                                SecondY = SecondY - Slope
                            Next X
                        Else
                            SecondY = Y1
                        End If


                        ' reset for end of transaction
                        SlotX = SlotX + 80
                    Next Cnt

                End If

                ' decide if wholly or partially printed
                If PrintNextLine + 11 > FirstTransactionRow + NoOfTransactions - 1 Then
                    ' draw the date column
                    e.Graphics.DrawString("Opening Balance", New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - 36, LabelY)
                    ' draw the last point line segment
                    SecondY = Y1

                    ' A zero opening balance equals the floor here, so it takes the bottom level,
                    ' 391.
                    If ActiveOpeningBalance > 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < ScaleMin + (GridLine * Interval) Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Fraction = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                    Else
                        Y1 = 391
                    End If

                    ' With exactly 12 rows on the previous page, this page has no rows, and the
                    ' opening balance appears alone as a red X.
                    If PrintNextLine > FirstTransactionRow + NoOfTransactions - 1 Then    ' no transaction on this page
                        SlotX = 148
                        e.Graphics.DrawString("X", New Font("Arial", 10, FontStyle.Regular), RedBrush, SlotX, Y1 - 7)
                    Else
                        Slope = (SecondY - Y1) / 80
                        For X = SlotX - 80 To SlotX
                            e.Graphics.FillRectangle(RedBrush, X, SecondY, 1, 1)
                            SecondY = SecondY - Slope
                        Next X
                    End If

                    ' Nothing is left to print after the opening balance.
                    e.HasMorePages = False
                Else
                    ' Same cursor step as in the negative scale.
                    PrintNextLine = PrintNextLine + 12
                    e.HasMorePages = True
                End If


            Else

                ' the line range includes zero

                ' draw vertical axis up

                ' draw horizontal axis
                XAxisY = 392
                ' The mixed scale keeps the horizontal axis at the bottom even though the floor is
                ' below zero. Zero gets its own dotted green line instead.
                e.Graphics.FillRectangle(BlackBrush, 90, XAxisY, 955, 2)

                ' draw the sub-division lines on horizontal axis
                e.Graphics.FillRectangle(BlackBrush, 155, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 235, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 315, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 395, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 475, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 555, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 635, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 715, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 795, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 875, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 955, XAxisY, 2, 5)
                e.Graphics.FillRectangle(BlackBrush, 1035, XAxisY, 2, 5)


                e.Graphics.DrawString("B", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 211)
                e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 221)
                e.Graphics.DrawString("l", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 231)
                e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 241)
                e.Graphics.DrawString("n", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 251)
                e.Graphics.DrawString("c", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 261)
                e.Graphics.DrawString("e", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 271)

                ' draw it using a max of 15 levels
                e.Graphics.FillRectangle(BlackBrush, 90, 111, 2, 282)

                ' draw in the division lines on vertical axis
                e.Graphics.FillRectangle(BlackBrush, 87, 111, 3, 2)
                ' With the tick at 111, these mark levels 111 to 371, and the axis lies under
                ' level 391.
                e.Graphics.FillRectangle(BlackBrush, 87, 131, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 151, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 171, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 191, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 211, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 231, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 251, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 271, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 291, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 311, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 331, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 351, 3, 2)
                e.Graphics.FillRectangle(BlackBrush, 87, 371, 3, 2)

                ' put in the values for the division lines on vertical axis
                LabelValue = ScaleMin
                ' Brackets are needed here because the lower labels are negative and the upper
                ' ones positive. The zero point itself usually falls between labels.
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 387)

                LabelValue = ScaleMin + (Interval * 2)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 347)

                LabelValue = ScaleMin + (Interval * 4)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 307)

                LabelValue = ScaleMin + (Interval * 6)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 267)

                LabelValue = ScaleMin + (Interval * 8)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 227)

                LabelValue = ScaleMin + (Interval * 10)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 187)

                LabelValue = ScaleMin + (Interval * 12)
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 147)

                LabelValue = ScaleMax
                TempText = Convert.ToString(LabelValue)
                If LabelValue < 0 Then
                    TempText = TempText.Remove(0, 1)
                    TempText = "(" & TempText & ")"
                End If
                A = TempText.Length
                e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - (A * 4), 107)
                ' *****************************

                ' draw zero line
                If NoOfTransactions > 0 Then
                    ' Applies the same mapping to zero, which reduces to Y1 = 391 + 20 × floor /
                    ' Interval. Example: floor -51 and Interval 11 give GridLine = 5 and Y1 ≈ 298.3.
                    ' The zero line is drawn only when the account has transactions.
                    GridLine = 0
                    Do Until 0 < ScaleMin + (GridLine * Interval) Or GridLine = 14
                        GridLine = GridLine + 1
                    Loop
                    ' Fraction is positive here: it is the part of a division by which the grid
                    ' line lies above zero. The next line subtracts it to move the point back down
                    ' to zero.
                    Fraction = ((ScaleMin + (GridLine * Interval)) / Interval)
                    Y1 = 391 - ((GridLine * 20) - (Fraction * 20))
                    ' The text starts at the line's y, so it prints just under the line, beside
                    ' the vertical axis.
                    e.Graphics.DrawString("zero", New Font("Arial", 7, FontStyle.Regular), GreenBrush, 92, Y1)
                    ' draw it dotted
                    For X = 91 To 1035 Step 3
                        ' Draws 2 px dashes every 3 px, from the axis to the last slot tick.
                        e.Graphics.FillRectangle(GreenBrush, X, Y1, 2, 1)
                    Next X
                End If

                ' Slot positions restart at the first tick for this page's rows.
                SlotX = 155
                If GraphType = "Negative" Then
                    LabelY = 97
                Else
                    LabelY = 397
                End If
                If NoOfTransactions > 0 Then

                    ' The same page window of up to 12 rows as in the other scales.
                    If PrintNextLine + 11 >= FirstTransactionRow + NoOfTransactions - 1 Then
                        PrintLastTrans = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        PrintLastTrans = PrintNextLine + 11
                    End If

                    For Cnt = PrintNextLine To PrintLastTrans

                        If OrderIndex = 1 Then
                            TempText = DisplayFullDate(DisplayArray(Cnt).DateYYYYMMDD)       ' date value
                            TempText = TempText.Remove(TempText.Length - 4, 4)
                            e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (TempText.Length * 2), LabelY)
                        ElseIf OrderIndex = 2 Then
                            TempText = ConvertAmount(DisplayArray(Cnt).Amount)
                            If Not DisplayArray(Cnt).Choice = "Credit" Then
                                TempText = "(" & TempText & ")"
                            End If
                            e.Graphics.DrawString(TempText, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (TempText.Length * 2), LabelY)
                        Else
                            Description = DisplayArray(Cnt).Description
                            If Description.Length > 17 Then
                                Description = Description.Remove(17, Description.Length - 17)
                            End If
                            e.Graphics.DrawString(Description, New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - (Description.Length * 2), LabelY)
                        End If

                        ' Positive and negative balances both use the general mapping. It comes to
                        ' 391 - 20 × (balance - floor) / Interval, whichever grid line the loop
                        ' stops at.
                        If CDbl(DisplayArray(Cnt).Balance) > 0 Then
                            GridLine = 0
                            Do Until CDbl(DisplayArray(Cnt).Balance) < ScaleMin + (GridLine * Interval) Or GridLine = 14
                                GridLine = GridLine + 1
                            Loop
                            Fraction = (CDbl(DisplayArray(Cnt).Balance) - (ScaleMin + (GridLine * Interval))) / Interval
                            Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                        ElseIf CDbl(DisplayArray(Cnt).Balance) < 0 Then
                            GridLine = 0
                            Do Until CDbl(DisplayArray(Cnt).Balance) < ScaleMin + (GridLine * Interval) Or GridLine = 14
                                GridLine = GridLine + 1
                            Loop
                            Fraction = (CDbl(DisplayArray(Cnt).Balance) - (ScaleMin + (GridLine * Interval))) / Interval
                            Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                        Else
                            ' When every balance is zero, the floor stays 0 and zero is the bottom
                            ' level. The final branch maps a zero balance the same way the zero
                            ' line was placed, so the point sits on that line.
                            If 0 = ScaleMin Then
                                Y1 = 391
                            ElseIf 0 = ScaleMax Then
                                Y1 = 111
                            Else
                                GridLine = 0
                                Do Until 0 < ScaleMin + (GridLine * Interval) Or GridLine = 14
                                    GridLine = GridLine + 1
                                Loop
                                Fraction = ((ScaleMin + (GridLine * Interval)) / Interval)
                                Y1 = 391 - ((GridLine * 20) - (Fraction * 20))
                            End If
                        End If

                        ' determine starting y coord
                        ' if the line start is not from the base then
                        If Not Cnt = PrintNextLine Then
                            ' The same 81-dot join from the previous slot. The first row on a page
                            ' only sets the start point.
                            Slope = (SecondY - Y1) / 80
                            For X = SlotX - 80 To SlotX
                                e.Graphics.FillRectangle(RedBrush, X, SecondY, 1, 1)
                                SecondY = SecondY - Slope
                            Next X
                        Else
                            SecondY = Y1
                        End If

                        ' reset for end of transaction
                        SlotX = SlotX + 80
                    Next Cnt
                End If

                ' decide if wholly or partially printed
                If PrintNextLine + 11 > FirstTransactionRow + NoOfTransactions - 1 Then
                    ' draw the date column
                    e.Graphics.DrawString("Opening Balance", New Font("Arial", 7, FontStyle.Regular), BlackBrush, SlotX - 36, LabelY)
                    ' draw the last point line segment
                    SecondY = Y1

                    ' The opening balance gets the same three-way split as the rows, so a zero
                    ' opening balance lands on the dotted zero line or, with a zero floor, on the
                    ' bottom level.
                    If ActiveOpeningBalance > 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < ScaleMin + (GridLine * Interval) Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Fraction = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                    ElseIf ActiveOpeningBalance < 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < ScaleMin + (GridLine * Interval) Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Fraction = (ActiveOpeningBalance - (ScaleMin + (GridLine * Interval))) / Interval
                        Y1 = 391 - ((GridLine * 20) + (Fraction * 20))
                    Else
                        If 0 = ScaleMin Then
                            Y1 = 391
                        ElseIf 0 = ScaleMax Then
                            Y1 = 111
                        Else
                            GridLine = 0
                            Do Until 0 < ScaleMin + (GridLine * Interval) Or GridLine = 14
                                GridLine = GridLine + 1
                            Loop
                            Fraction = ((ScaleMin + (GridLine * Interval)) / Interval)
                            Y1 = 391 - ((GridLine * 20) - (Fraction * 20))
                        End If
                    End If

                    If PrintNextLine > FirstTransactionRow + NoOfTransactions - 1 Then    ' no transaction on this page
                        ' In this scale the lone X sits at x 149, one pixel right of where the
                        ' other two scales place it.
                        SlotX = 149
                        e.Graphics.DrawString("X", New Font("Arial", 10, FontStyle.Regular), RedBrush, SlotX, Y1 - 7)
                    Else
                        Slope = (SecondY - Y1) / 80
                        For X = SlotX - 80 To SlotX
                            e.Graphics.FillRectangle(RedBrush, X, SecondY, 1, 1)
                            SecondY = SecondY - Slope
                        Next X
                    End If

                    ' Nothing is left to print after the opening balance.
                    e.HasMorePages = False

                Else
                    ' Same cursor step as in the other scales. The next call redraws the axes and
                    ' the zero line before plotting the following rows.
                    PrintNextLine = PrintNextLine + 12
                    e.HasMorePages = True
                End If
            End If

        End If

    End Sub

End Class
