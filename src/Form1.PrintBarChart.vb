Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " PrintGraph2 Event (Generates a full page report with a bar graph in landscape mode)"


Private Sub PrintGraph2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintGraph2.PrintPage

    Dim BlackBrush As New SolidBrush(Color.Black)
    Dim RedBrush As New SolidBrush(Color.Red)
    Dim WhiteBrush As New SolidBrush(Color.White)
    Dim GreenBrush As New SolidBrush(Color.Green)

    Dim Index As Integer = FirstTransactionRow
    Dim I, J, GridLine, LabelValue, ZeroY, N, Interval As Integer
    Dim Max, Min, Value, YPosition As Single
    Dim GraphType, LabelString, StrDate, StrDesc As String
    Dim ScaleMax, ScaleMin, XCord, XAxisY, LabelY As Integer

    'Header

    YPosition = 50
    If OrderIndex = 1 Then
        e.Graphics.DrawString("Bar Chart - ordered by Date", New Font("Arial", 14, FontStyle.Bold), BlackBrush, 450, YPosition)
    Else
        If OrderIndex = 2 Then
            e.Graphics.DrawString("Bar Chart - ordered by Amount", New Font("Arial", 14, FontStyle.Bold), BlackBrush, 445, YPosition)
        Else
            ' Any OrderIndex other than 1 or 2 gets the alphabetical title, and the alphabetical
            ' labels further down.
            e.Graphics.DrawString("Bar Chart - ordered Alphabetically", New Font("Arial", 14, FontStyle.Bold), BlackBrush, 425, YPosition)
        End If
    End If
    ' Any page after the first has PrintNextLine past FirstTransactionRow.
    If PrintNextLine > Index Then
        e.Graphics.DrawString("continued .....", New Font("Arial", 10, FontStyle.Bold), Brushes.Black, 900, YPosition + 3)
    End If


    ' With no accounts only the title is drawn. HasMorePages keeps its default of False, so
    ' printing stops after this page.
    If NoOfAccounts > 0 Then
        'Body
        Min = ActiveOpeningBalance
        Max = ActiveOpeningBalance

        'get the maximum and minimum values of the graph

        For I = FirstTransactionRow To FirstTransactionRow + NoOfTransactions - 1
            If DisplayArray(I).Description <> "" Then
                Value = DisplayArray(I).Balance
                If Value > Max Then
                    Max = Value
                End If
                If Value < Min Then
                    Min = Value
                End If
            End If
        Next I

        If Max <= 0 Then
            ScaleMax = 0
        Else
            ' Int(Max) + 1 puts the top strictly above Max, even when Max is a whole number.
            ScaleMax = Int(Max) + 1
        End If

        If Min >= 0 Then
            ScaleMin = 0
        Else
            ' Int rounds toward negative infinity, so a Min of -250.5 gives -251 and then -252,
            ' strictly below Min.
            ScaleMin = Int(Min) - 1
        End If


        ' A Max of exactly 0 with a negative Min counts as Negative, and a Min of exactly 0 with a
        ' positive Max counts as Positive. Anything else, including all zeros, is Mixed.
        If ScaleMin < 0 And ScaleMax = 0 Then          'SECTION 1
            GraphType = "Negative"
            Value = ScaleMax - ScaleMin
            ' Interval is the number of units per grid interval. The axis has 14 intervals of 20
            ' units, from 391 up to 111. Int(Value / 14) + 1 makes 14 * Interval strictly larger
            ' than the range and keeps Interval at least 1, so the divisions by Interval below never
            ' divide by zero. Example: Min -250.5 gives ScaleMin -252, Interval = Int(18) + 1 = 19,
            ' and the axis runs from -266 to 0.
            Interval = Int(Value / 14) + 1
            ScaleMin = ScaleMax - Interval * 14


        ElseIf ScaleMin = 0 And ScaleMax > 0 Then      'SECTION 2
            GraphType = "Positive"
            Value = ScaleMax
            ' Example: Max 300.2 gives ScaleMax 301, then Interval = Int(21.5) + 1 = 22, and the
            ' axis is stretched to run from 0 to 308.
            Interval = Int(Value / 14) + 1
            ScaleMax = ScaleMin + Interval * 14

        Else   ' if there is both a positive and a negative value of the balance
            GraphType = "Mixed"
            Value = ScaleMax + ScaleMin * -1
            ' Example: Min -50 and Max 100 give ScaleMin -51 and ScaleMax 101, so Value is 152,
            ' Interval is 11 and the top becomes 103. When every balance is exactly zero, both
            ' bounds are 0, neither earlier test matches, and this branch runs with Interval = 1 and
            ' an axis of 0 to 14.
            Interval = Int(Value / 14) + 1
            ScaleMax = ScaleMin + Interval * 14
        End If


        'draw THE 1ST graph (negative graph) if all negative values

        If GraphType = "Negative" Then

            ' Zero is at the top of this axis, so the baseline sits on the highest gridline and
            ' its slot ticks straddle it. The labels go above it at LabelY 97.
            XAxisY = 111
            e.Graphics.FillRectangle(BlackBrush, 90, XAxisY, 955, 2)               ' horizontal line across the page
            e.Graphics.FillRectangle(BlackBrush, 155, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 235, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 315, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 395, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 475, XAxisY - 3, 2, 5)            ' display squares at the end of the lines across the page
            e.Graphics.FillRectangle(BlackBrush, 555, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 635, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 715, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 795, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 875, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 955, XAxisY - 3, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 1035, XAxisY - 3, 2, 5)

            e.Graphics.DrawString("B", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 211)    'display the word 'balance' 
            e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 221)    'vertically down the page
            e.Graphics.DrawString("l", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 231)
            e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 241)
            e.Graphics.DrawString("n", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 251)
            e.Graphics.DrawString("c", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 261)
            e.Graphics.DrawString("e", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 271)

            ' The zero line at 111 doubles as the top marker, so the markers here start one
            ' interval lower, at 131.
            e.Graphics.FillRectangle(BlackBrush, 90, 111, 2, 282)  'display the y axis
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
            e.Graphics.FillRectangle(BlackBrush, 87, 371, 3, 2)    'y axis horizontal markers
            e.Graphics.FillRectangle(BlackBrush, 87, 391, 3, 2)

            'create the y axis value labels

            LabelValue = ScaleMin
            ' Negative labels lose their minus sign and are shown in parentheses. Labels sit on
            ' every second gridline, 2 * Interval apart, and four units above each line. The x
            ' position of 80 - length * 4 roughly right-aligns them against the axis at 90.
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 387)       'graph 1st line

            LabelValue = ScaleMin + Interval * 2
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 347)     'graph 2nd line

            LabelValue = ScaleMin + Interval * 4
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 307)     'graph 3rd line

            LabelValue = ScaleMin + Interval * 6
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 267)    'graph 4th line

            LabelValue = ScaleMin + Interval * 8
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 227)     'graph 5th line

            LabelValue = ScaleMin + Interval * 10
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 187)   'graph 6h line

            LabelValue = ScaleMin + Interval * 12
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 147)     'graph 7th line

            LabelValue = ScaleMax
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 107)     'graph 0th line

            'body 1

            XCord = 155 'the place to put the meaningful bar in the x direction on the screen
            LabelY = 97  'the place to put the date in the y direction

            If NoOfTransactions > 0 Then

                J = PrintNextLine  'start of the next 12 transactions
                ' This test uses >= while the page-end test below uses >. A page that ends exactly
                ' on the last transaction therefore fills all twelve slots, and the opening
                ' balance bar is pushed to one further page with no transaction bars.
                If PrintNextLine + 11 >= FirstTransactionRow + NoOfTransactions - 1 Then
                    N = FirstTransactionRow + NoOfTransactions - 1  'printing last 12 transactions
                Else
                    N = PrintNextLine + 11  'printing 12 transactions
                End If

                For I = J To N

                    If OrderIndex = 1 Then                      'if the order is by date
                        StrDate = DisplayPartDate(DisplayArray(I).DateYYYYMMDD)          'show just MMDD, ignoring the year
                        ' Subtracting two units per character roughly centres the label on the bar
                        ' at XCord.
                        e.Graphics.DrawString(StrDate, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - StrDate.Length * 2, LabelY)
                    Else
                        If OrderIndex = 2 Then                  'if the order is by amount
                            LabelString = ConvertAmount(DisplayArray(I).Amount)
                            ' Any Choice other than exactly "Credit" is shown in parentheses.
                            If DisplayArray(I).Choice <> "Credit" Then
                                LabelString = "(" + LabelString + ")"
                            End If
                            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - LabelString.Length * 2, LabelY)
                        Else                                    'if the order is by description i.e. alphabetically 
                            StrDesc = DisplayArray(I).Description
                            ' A cap of 17 characters means the label starts no more than 34 units
                            ' left of the bar centre.
                            If StrDesc.Length > 17 Then 'if this description has more than 17 characters
                                StrDesc = StrDesc.Remove(17, StrDesc.Length - 17)
                            End If
                            e.Graphics.DrawString(StrDesc, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - StrDesc.Length * 2, LabelY)
                        End If
                    End If

                    'draw the bar for the specified date of the account, when there is a negative balance
                    If DisplayArray(I).Balance < 0 Then
                        GridLine = 0
                        ' GridLine finds the first gridline strictly above the balance. The Value
                        ' term is then a fraction between -1 and 0, so in effect YPosition = 391 -
                        ' 20 * (balance - ScaleMin) / Interval. Example: with ScaleMin -266 and
                        ' Interval 19, a balance of -100 stops at GridLine 9 (gridline -95), Value
                        ' is about -0.263 and YPosition is about 216. The GridLine = 14 cap only
                        ' bounds the loop, because every balance that fed Max and Min lies below
                        ' ScaleMin + 14 * Interval.
                        Do Until DisplayArray(I).Balance < ScaleMin + GridLine * Interval Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Value = ((DisplayArray(I).Balance) - (ScaleMin + GridLine * Interval)) / Interval
                        YPosition = 391 - (GridLine * 20 + Value * 20)
                    Else
                        YPosition = 113    'when the balance is 0 or more
                    End If
                    ' Bars hang down from just under the zero line. A zero or positive balance
                    ' gives YPosition 113, which draws a one-unit stub.
                    e.Graphics.FillRectangle(RedBrush, XCord - 10, 113, 20, YPosition - 112)
                    XCord = XCord + 80 'the width of each day of a transaction

                Next
            End If


            ' The opening balance bar takes the slot after the last transaction drawn. Twelve
            ' slots 80 apart already fill 155 to 1035, so the bar only fits when this page holds
            ' fewer than twelve transactions.
            If PrintNextLine + 11 > FirstTransactionRow + NoOfTransactions - 1 Then

                'show the 'opening balance' bar
                e.Graphics.DrawString("Opening Balance", New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - 36, LabelY)

                If ActiveOpeningBalance < 0 Then
                    GridLine = 0
                    Do Until ActiveOpeningBalance < ScaleMin + GridLine * Interval Or GridLine = 14
                        GridLine = GridLine + 1
                    Loop
                    Value = (ActiveOpeningBalance - (ScaleMin + GridLine * Interval)) / Interval
                    YPosition = 391 - (GridLine * 20 + Value * 20)
                Else
                    YPosition = 113
                End If
                e.Graphics.FillRectangle(RedBrush, XCord - 10, 113, 20, YPosition - 112)
                e.HasMorePages = False

            Else
                ' PrintNextLine is only ever advanced in this handler, never reset. It must
                ' already equal FirstTransactionRow when the first page is printed, and the
                ' "continued" note at the top relies on that.
                PrintNextLine = PrintNextLine + 12
                e.HasMorePages = True
            End If

            'draw THE 2ND graph (positive graph) if all positive values
        ElseIf GraphType = "Positive" Then

            ' Zero is at the bottom of this axis, so the baseline sits on the lowest gridline and
            ' the slot ticks hang below it.
            XAxisY = 392
            e.Graphics.FillRectangle(BlackBrush, 90, XAxisY, 955, 2)               ' horizontal line across the page
            e.Graphics.FillRectangle(BlackBrush, 155, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 235, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 315, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 395, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 475, XAxisY, 2, 5)                ' display squares at the end of the lines across the page
            e.Graphics.FillRectangle(BlackBrush, 555, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 635, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 715, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 795, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 875, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 955, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 1035, XAxisY, 2, 5)


            e.Graphics.DrawString("B", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 214)
            e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 224)       'display the word 'balance' 
            e.Graphics.DrawString("l", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 234)       'vertically down the page
            e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 244)
            e.Graphics.DrawString("n", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 254)
            e.Graphics.DrawString("c", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 264)
            e.Graphics.DrawString("e", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 274)


            e.Graphics.FillRectangle(BlackBrush, 90, 111, 2, 282)  'display the y axis
            e.Graphics.FillRectangle(BlackBrush, 87, 111, 3, 2)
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



            'create the y axis value labels
            LabelValue = ScaleMin
            ' Every label on this axis is zero or more, so no parentheses are needed.
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 387)         'graph zerothupwards

            LabelValue = ScaleMin + Interval * 2
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 347)       'graph 1st line

            LabelValue = ScaleMin + Interval * 4
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 307)        'graph 2nd line

            LabelValue = ScaleMin + Interval * 6
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 267)          'graph 3rd line

            LabelValue = ScaleMin + Interval * 8
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 227)        'graph 4th line

            LabelValue = ScaleMin + Interval * 10
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 187)         'graph 5th line

            LabelValue = ScaleMin + Interval * 12
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 147)         'graph 6th line

            LabelValue = ScaleMax
            LabelString = Convert.ToString(LabelValue)
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 107)         'graph 7th line


            'body 2

            XCord = 155 'the place to put the meaningful bar in the x direction on the screen
            LabelY = 397 'the place to put the date in the y direction

            If NoOfTransactions > 0 Then

                J = PrintNextLine  'start of the next 12 transactions
                If PrintNextLine + 11 >= FirstTransactionRow + NoOfTransactions - 1 Then
                    N = FirstTransactionRow + NoOfTransactions - 1  'printing last 12 transactions
                Else
                    N = PrintNextLine + 11  'printing 12 transactions
                End If

                For I = J To N
                    If OrderIndex = 1 Then                      'if the order is by date
                        StrDate = DisplayFullDate(DisplayArray(I).DateYYYYMMDD)          'show the date without the year
                        StrDate = StrDate.Remove(StrDate.Length - 4, 4)
                        e.Graphics.DrawString(StrDate, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - StrDate.Length * 2, LabelY)
                    Else
                        If OrderIndex = 2 Then                  'if the order is by amount
                            LabelString = ConvertAmount(DisplayArray(I).Amount)
                            If DisplayArray(I).Choice <> "Credit" Then
                                LabelString = "(" + LabelString + ")"
                            End If
                            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - LabelString.Length * 2, LabelY)
                        Else                                    'if the order is by description i.e. alphabetically 
                            StrDesc = DisplayArray(I).Description
                            If StrDesc.Length > 17 Then 'if this description has more than 17 characters
                                StrDesc = StrDesc.Remove(17, StrDesc.Length - 17)
                            End If
                            e.Graphics.DrawString(StrDesc, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - StrDesc.Length * 2, LabelY)
                        End If
                    End If

                    'draw the bar for the specified date of the account, when there is positive value
                    If DisplayArray(I).Balance > 0 Then
                        GridLine = 0
                        Do Until DisplayArray(I).Balance < ScaleMin + GridLine * Interval Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Value = ((DisplayArray(I).Balance) - (ScaleMin + GridLine * Interval)) / Interval
                        YPosition = 391 - (GridLine * 20 + Value * 20)        'go up the ys axis
                        ' Bars rise from YPosition down to the baseline at 392.
                        e.Graphics.FillRectangle(RedBrush, XCord - 10, YPosition, 20, 392 - YPosition)
                    Else
                        GridLine = 0
                        Do Until 0 < ScaleMin + GridLine * Interval Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Value = ((0 - (ScaleMin + GridLine * Interval))) / Interval
                        YPosition = 391 - (GridLine * 20 + Value * 20)        'go up the ys axis
                        ' A zero balance in the Positive graph is drawn as a one-unit stub on 391.
                        e.Graphics.FillRectangle(RedBrush, XCord - 10, 391, 20, 1)         'for zero amounts
                    End If

                    XCord = XCord + 80
                Next
            End If

            ' The page-end rule is the same as for the Negative graph.
            If PrintNextLine + 11 > FirstTransactionRow + NoOfTransactions - 1 Then
                'showing the opening balance bar
                e.Graphics.DrawString("Opening Balance", New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - 36, LabelY)

                If ActiveOpeningBalance > 0 Then
                    GridLine = 0
                    Do Until ActiveOpeningBalance < ScaleMin + GridLine * Interval Or GridLine = 14
                        GridLine = GridLine + 1
                    Loop
                    Value = (ActiveOpeningBalance - (ScaleMin + GridLine * Interval)) / Interval
                    YPosition = 391 - (GridLine * 20 + Value * 20)        'go up the ys axis

                    e.Graphics.FillRectangle(RedBrush, XCord - 10, YPosition, 20, 392 - YPosition)

                Else
                    YPosition = 391 - (GridLine * 20 + Value * 20)        'go up the ys axis
                    e.Graphics.FillRectangle(RedBrush, XCord - 10, 391, 20, 1)         'for zero amounts
                End If
                e.HasMorePages = False
            Else
                PrintNextLine = PrintNextLine + 12
                e.HasMorePages = True
            End If

            'draw THE 3rd graph (mixed graph) if a negative & positive value
        Else

            XAxisY = 392
            ' The solid line at 392 is the bottom of the axis here, not zero. Zero is the green
            ' dotted line drawn below.
            e.Graphics.FillRectangle(BlackBrush, 90, XAxisY, 955, 2)               ' horizontal line across the page
            e.Graphics.FillRectangle(BlackBrush, 155, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 235, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 315, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 395, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 475, XAxisY, 2, 5)                ' display squares at the end of the lines across the page
            e.Graphics.FillRectangle(BlackBrush, 555, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 635, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 715, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 795, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 875, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 955, XAxisY, 2, 5)
            e.Graphics.FillRectangle(BlackBrush, 1035, XAxisY, 2, 5)

            e.Graphics.DrawString("B", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 211)
            e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 221)            'display the word 'balance' 
            e.Graphics.DrawString("l", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 231)            'vertically down the page
            e.Graphics.DrawString("a", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 241)
            e.Graphics.DrawString("n", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 251)
            e.Graphics.DrawString("c", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 261)
            e.Graphics.DrawString("e", New Font("Arial", 10, FontStyle.Regular), BlackBrush, 35, 271)

            e.Graphics.FillRectangle(BlackBrush, 90, 111, 2, 282)  'display the y axis
            e.Graphics.FillRectangle(BlackBrush, 87, 111, 3, 2)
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




            'create the y axis value labels
            LabelValue = ScaleMin
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 387)        'graph Last line


            LabelValue = ScaleMin + Interval * 2
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 347)         'graph(-ve) 2nd last line


            LabelValue = ScaleMin + Interval * 4
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 307)        'graph(-ve) last 3rd line


            LabelValue = ScaleMin + Interval * 6
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 267)        'graph(-ve) last 4th line


            LabelValue = ScaleMin + Interval * 8
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 227)       'graph(-ve) last 5th line


            LabelValue = ScaleMin + Interval * 10
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 187)       'graph(-ve) last 6th line


            LabelValue = ScaleMin + Interval * 12
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 147)       'graph(-ve) last 7th line


            LabelValue = ScaleMax
            LabelString = Convert.ToString(LabelValue)
            If LabelValue < 0 Then
                LabelString = LabelString.Remove(0, 1)
                LabelString = "(" + LabelString + ")"
            End If
            I = LabelString.Length
            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, 80 - I * 4, 107)       'graph(+ve) last line


            If NoOfTransactions > 0 Then
                ' determine the 0 line horizontal across the graph (for the remaining bars)

                GridLine = 0
                Do Until 0 < ScaleMin + GridLine * Interval Or GridLine = 14
                    GridLine = GridLine + 1
                Loop
                ' This is the same mapping as a bar with a balance of 0, so YPosition = 391 + 20 *
                ' ScaleMin / Interval. Example: with ScaleMin -51 and Interval 11, the loop stops at
                ' GridLine 5 (gridline 4), Value is about 0.364 and YPosition is about 298.
                Value = ((ScaleMin + GridLine * Interval)) / Interval
                YPosition = 391 - (GridLine * 20 - Value * 20)        'go up the ys axis
                ' ZeroY holds the zero line as a whole number and every bar on this page is measured
                ' from it, including the opening balance bar. It is only set when there are
                ' transactions.
                ZeroY = CInt(YPosition)

                e.Graphics.DrawString("zero", New Font("Arial", 7, FontStyle.Regular), GreenBrush, 92, YPosition)

                ' Dashes 2 units wide, placed every 3 units, give a dotted zero line across all
                ' twelve slots.
                For I = 91 To 1035 Step 3
                    e.Graphics.FillRectangle(GreenBrush, I, YPosition, 2, 1)
                Next

            End If


            XCord = 155 'the place to put the meaningful bar in the x direction on the screen

            If GraphType = "Negative" Then
                LabelY = 97 'the place to put the date in the y direction (negative)
            Else
                LabelY = 397 'the place to put the date in the y direction (positive)
            End If

            If NoOfTransactions > 0 Then

                J = PrintNextLine  'start of the next 12 transactions
                If PrintNextLine + 11 >= FirstTransactionRow + NoOfTransactions - 1 Then
                    N = FirstTransactionRow + NoOfTransactions - 1  'printing last 12 transactions
                Else
                    N = PrintNextLine + 11  'printing 12 transactions
                End If

                For I = J To N

                    If OrderIndex = 1 Then

                        StrDate = DisplayFullDate(DisplayArray(I).DateYYYYMMDD)
                        StrDate = StrDate.Remove(StrDate.Length - 4, 4)
                        e.Graphics.DrawString(StrDate, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - StrDate.Length * 2, LabelY)

                    Else

                        If OrderIndex = 2 Then                  'if the order is by amount
                            LabelString = ConvertAmount(DisplayArray(I).Amount)

                            If DisplayArray(I).Choice <> "Credit" Then
                                LabelString = "(" + LabelString + ")"
                            End If
                            e.Graphics.DrawString(LabelString, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - LabelString.Length * 2, LabelY)

                        Else                                    'if the order is by description i.e. alphabetically 
                            StrDesc = DisplayArray(I).Description

                            If StrDesc.Length > 17 Then 'if this description has more than 17 characters
                                StrDesc = StrDesc.Remove(17, StrDesc.Length - 17)
                            End If
                            e.Graphics.DrawString(StrDesc, New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - StrDesc.Length * 2, LabelY)
                        End If
                    End If


                    If DisplayArray(I).Balance > 0 Then


                        GridLine = 0
                        Do Until DisplayArray(I).Balance < ScaleMin + GridLine * Interval Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Value = ((DisplayArray(I).Balance) - (ScaleMin + GridLine * Interval)) / Interval
                        YPosition = 391 - (GridLine * 20 + Value * 20)        'go up the ys axis
                        ' Positive bars are measured down to ZeroY rather than to the baseline at
                        ' 392.
                        e.Graphics.FillRectangle(RedBrush, XCord - 10, YPosition, 20, ZeroY - YPosition) 'upper graph (positive bar)

                    Else
                        If DisplayArray(I).Balance < 0 Then

                            GridLine = 0
                            Do Until DisplayArray(I).Balance < ScaleMin + GridLine * Interval Or GridLine = 14
                                GridLine = GridLine + 1
                            Loop
                            Value = ((DisplayArray(I).Balance) - (ScaleMin + GridLine * Interval)) / Interval
                            YPosition = 391 - (GridLine * 20 + Value * 20)        'go up the ys axis
                            ' Negative bars start one unit below the zero line, so they never
                            ' overlap the positive bars that end on ZeroY.
                            e.Graphics.FillRectangle(RedBrush, XCord - 10, ZeroY + 1, 20, YPosition - ZeroY) 'lower graph (negative bar)
                        Else
                            e.Graphics.FillRectangle(RedBrush, XCord - 10, ZeroY, 20, 1)         'for zero amounts
                        End If
                    End If

                    XCord = XCord + 80

                Next

            End If

            If PrintNextLine + 11 > FirstTransactionRow + NoOfTransactions - 1 Then

                'showing the opening balance bar
                e.Graphics.DrawString("Opening Balance", New Font("Arial", 7, FontStyle.Regular), BlackBrush, XCord - 36, LabelY)

                ' The opening balance bar uses the same mapping as the transaction bars, measured
                ' against ZeroY.
                If ActiveOpeningBalance > 0 Then
                    GridLine = 0
                    Do Until ActiveOpeningBalance < ScaleMin + GridLine * Interval Or GridLine = 14
                        GridLine = GridLine + 1
                    Loop
                    Value = (ActiveOpeningBalance - (ScaleMin + GridLine * Interval)) / Interval
                    YPosition = 391 - (GridLine * 20 + Value * 20)        'go up the ys axis

                    e.Graphics.FillRectangle(RedBrush, XCord - 10, YPosition, 20, ZeroY - YPosition)     'positive opening bar
                Else
                    If ActiveOpeningBalance < 0 Then                                        'negative opening bar
                        GridLine = 0
                        Do Until ActiveOpeningBalance < ScaleMin + GridLine * Interval Or GridLine = 14
                            GridLine = GridLine + 1
                        Loop
                        Value = (ActiveOpeningBalance - (ScaleMin + GridLine * Interval)) / Interval        'go up from zero level
                        YPosition = 391 - (GridLine * 20 + Value * 20)
                        e.Graphics.FillRectangle(RedBrush, XCord - 10, ZeroY + 1, 20, YPosition - ZeroY)

                    ElseIf NoOfTransactions = 0 Then                                        'if there are no transactions
                        e.Graphics.FillRectangle(RedBrush, XCord - 10, 391, 20, 1)

                    Else                                                                    'if opening value is 0.00
                        e.Graphics.FillRectangle(RedBrush, XCord - 10, ZeroY, 20, 1)
                    End If
                End If
                e.HasMorePages = False
            Else
                PrintNextLine = PrintNextLine + 12
                e.HasMorePages = True
            End If

        End If
    End If
    BlackBrush.Dispose()
    RedBrush.Dispose()
    WhiteBrush.Dispose()
    GreenBrush.Dispose()
End Sub

#End Region

End Class
