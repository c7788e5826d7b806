' Draws a bar chart of running balances onto the form's GraphicsChart surface. It draws one red
' bar per transaction row shown, in a window of up to nine slots that starts at DisplayArray row
' G2StartColumn, and adds an opening-balance bar once the window reaches the last transaction.
' DisplayGraph2 first draws a frame and a title chosen by OrderIndex. It then scans the opening
' balance and every described transaction balance to fix a y scale of fourteen equal whole-number
' divisions. That scale selects one of three layouts (all-negative, all-positive or mixed), which
' differ in where the x axis and bar bases sit and in how axis labels are written. It reads
' DisplayArray, FirstTransactionRow, NoOfTransactions, NoOfAccounts, ActiveOpeningBalance,
' G2StartColumn and OrderIndex without changing them, and ends by setting LeftArrow and RightArrow
' visibility to match the window.
Option Strict On
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call repaints the frame, the white plot area, the axes and all bars, so it can be
    ''' called again after G2StartColumn or OrderIndex changes.
    ''' </summary>
    Private Sub DisplayGraph2()
        'GRAPHICS
        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim RedBrush As New SolidBrush(Color.Red)
        Dim WhiteBrush As New SolidBrush(Color.White)
        Dim GreenBrush As New SolidBrush(Color.Green)
        ' Two font sizes are used: 10-point for the title and the Balance caption, 7-point for
        ' axis values, bar labels and the zero caption.
        Dim MyArial As New Font("Arial", 10)
        Dim MyArialSmall As New Font("Arial", 7)

        ' BarX is the centre x of the current bar slot; LabelY is the top of the bar labels, and
        ' its value depends on the layout.
        Dim BarX, LabelY As Integer

        ClearChart()

        ' The plot background spans x 56 to 856 and y 72 to 428; the axes, bars and labels below
        ' fall inside it, except the title and the vertical Balance letters.
        GraphicsChart.FillRectangle(WhiteBrush, 56, 72, 800, 356)

        ' Four 2-pixel black strips form the outer border from (24, 40) to (890, 470); the last
        ' strip is 866 wide so it also covers the bottom-right corner.
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 2, 428)
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 864, 2)
        GraphicsChart.FillRectangle(BlackBrush, 888, 40, 2, 428)
        GraphicsChart.FillRectangle(BlackBrush, 24, 468, 866, 2)
        ' The title sits at y 434, between the plot area and the bottom border, and its start x
        ' moves left for longer titles. OrderIndex 1 and 2 are named; any other value is treated
        ' as alphabetical.
        If OrderIndex = 1 Then
            GraphicsChart.DrawString("Bar Chart - ordered by Date", MyArial, BlackBrush, 375, 434)
        ElseIf OrderIndex = 2 Then
            GraphicsChart.DrawString("Bar Chart - ordered by Amount", MyArial, BlackBrush, 370, 434)
        Else
            GraphicsChart.DrawString("Bar Chart - ordered Alphabetically", MyArial, BlackBrush, 350, 434)
        End If

        Dim Row, j, k, GridLine As Integer
        Dim NormalisedAmount, LowestBalance, HighestBalance As Single
        Dim TempString, GraphType As String
        Dim DisplayDate As String
        Dim XAxisY, StringLength, Amount As Integer
        Dim YPosition As Single
        Dim Smallest, Largest, YAxisDivision As Integer
        Dim BarDescriptor As String
        Dim ZeroY As Integer
        ' With no accounts, only the frame and title are drawn, and LeftArrow and RightArrow keep
        ' whatever visibility they had.
        If NoOfAccounts > 0 Then

            ' The range is seeded with the opening balance so it is always on the scale, even when
            ' NoOfTransactions is zero and the loop below runs no times.
            LowestBalance = ActiveOpeningBalance
            HighestBalance = ActiveOpeningBalance
            For Row = FirstTransactionRow To FirstTransactionRow + NoOfTransactions - 1
                ' Only rows with a Description count toward the range; the same filter decides
                ' which rows get a slot in the positive and mixed layouts.
                If DisplayArray(Row).Description <> "" Then
                    NormalisedAmount = CSng(DisplayArray(Row).Balance)
                    If NormalisedAmount > HighestBalance Then
                        HighestBalance = NormalisedAmount
                    End If
                    If NormalisedAmount < LowestBalance Then
                        LowestBalance = NormalisedAmount
                    End If
                End If
            Next
            ' Largest is a whole number strictly above the highest balance, or 0 when nothing is
            ' positive. Example: 240.3 gives 241, and exactly 240 also gives 241.
            If HighestBalance <= 0 Then
                Largest = 0
            Else
                Largest = CInt(Int(HighestBalance) + 1)

            End If
            ' Int rounds toward negative infinity, so Smallest is a whole number strictly below
            ' the lowest balance. Example: -50.5 gives Int -51 and Smallest -52; exactly -50 gives
            ' -51.
            If LowestBalance >= 0 Then
                Smallest = 0
            Else
                Smallest = CInt(Int(LowestBalance) - 1)

            End If

            ' The layout depends only on signs: some negative and none positive is Negative, some
            ' positive and none negative is Positive, and anything else is Mixed. That includes
            ' every balance being zero (Smallest 0, Largest 0), which yields division 1 and
            ' Largest 14.
            If Smallest < 0 And Largest = 0 Then
                'negative
                GraphType = "Negative"
                ' The range is stretched downward to exactly fourteen divisions, with 0 kept at
                ' the top. Example: Smallest -105 gives range 105, division Int(7.5) + 1 = 8, and
                ' Smallest becomes -112.
                NormalisedAmount = CInt(Largest - Smallest)
                YAxisDivision = CInt(Int(NormalisedAmount / 14) + 1)
                Smallest = CInt(Largest - (YAxisDivision * 14))

            ElseIf Smallest = 0 And Largest > 0 Then
                'positive
                GraphType = "Positive"
                ' The range is stretched upward to exactly fourteen divisions, with 0 kept at the
                ' bottom. Example: a highest balance of 240.3 gives Largest 241, division
                ' Int(17.2) + 1 = 18, and Largest becomes 252.
                NormalisedAmount = Largest
                YAxisDivision = CInt(Int(NormalisedAmount / 14) + 1)
                Largest = Smallest + (YAxisDivision * 14)
            Else
                'mixed
                GraphType = "Mixed"
                ' Smallest is kept and Largest is pushed up so the span is exactly fourteen
                ' divisions. Example: Smallest -30 and Largest 71 give range 101, division
                ' Int(7.2) + 1 = 8, and Largest becomes -30 + 112 = 82.
                NormalisedAmount = CInt(Largest + (Smallest * -1))
                YAxisDivision = CInt(Int(NormalisedAmount / 14) + 1)
                Largest = Smallest + (YAxisDivision * 14)
            End If

            
            ' All three layouts share one vertical mapping: gridline g (0 to 14) is at y 391 - 20
            ' * g, so Smallest sits at y 391, Largest at y 111, and a value v lands at 391 - 20 *
            ' (v - Smallest) / YAxisDivision. They also share one horizontal rule: slot n is
            ' centred at x 155 + 80 * n, for n from 0 to 8.
            If GraphType = "Negative" Then
                ' In this layout 0 equals Largest, so the x axis runs along the top gridline at y
                ' 111 and bars hang down from it.
                XAxisY = 111
                'draw x axis
                GraphicsChart.FillRectangle(BlackBrush, 90, XAxisY, 715, 2)
                ' Nine tick marks are drawn, one at the centre of each bar slot; here they cross
                ' the axis, running from y 108 to 113.
                GraphicsChart.FillRectangle(BlackBrush, 155, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 80, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 160, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 240, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 320, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 400, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 480, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 560, XAxisY - 3, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 640, XAxisY - 3, 2, 5)


                ' The vertical Balance caption has one letter every 10 pixels at x 35, left of the
                ' y axis labels.
                GraphicsChart.DrawString("B", MyArial, BlackBrush, 35, 72 + 139)
                GraphicsChart.DrawString("a", MyArial, BlackBrush, 35, 72 + 149)
                GraphicsChart.DrawString("l", MyArial, BlackBrush, 35, 72 + 159)
                GraphicsChart.DrawString("a", MyArial, BlackBrush, 35, 72 + 169)
                GraphicsChart.DrawString("n", MyArial, BlackBrush, 35, 72 + 179)
                GraphicsChart.DrawString("c", MyArial, BlackBrush, 35, 72 + 189)
                GraphicsChart.DrawString("e", MyArial, BlackBrush, 35, 72 + 199)

                'draw y axis
                GraphicsChart.FillRectangle(BlackBrush, 90, 72 + 39, 2, 282)
                ' Ticks at y 131 to 391 mark gridlines 13 down to 0; gridline 14 at y 111 is
                ' covered by the x axis itself.
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 59, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 79, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 99, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 119, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 139, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 159, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 179, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 199, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 219, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 239, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 259, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 279, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 299, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 319, 3, 2)

                ' Every second gridline gets a label, placed 4 pixels above its tick and
                ' right-aligned at x 80 by allowing 4 pixels per character. Negative values lose
                ' the minus sign and are wrapped in parentheses, so -112 prints as (112), five
                ' characters starting at x 60.
                Amount = Smallest
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 315)

                Amount = Smallest + (YAxisDivision * 2)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 275)

                Amount = Smallest + (YAxisDivision * 4)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 235)

                Amount = Smallest + (YAxisDivision * 6)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 195)

                Amount = Smallest + (YAxisDivision * 8)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 155)

                Amount = Smallest + (YAxisDivision * 10)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 115)

                Amount = Smallest + (YAxisDivision * 12)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 75)

                ' The top label is Largest, which is 0 in this layout, so it prints without
                ' parentheses.
                Amount = Largest
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                    
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 35)
                ' Bars start in slot 0, and labels go at y 97, above the x axis at 111.
                BarX = 155
                LabelY = 97
                ' The window covers rows G2StartColumn to G2StartColumn + 8, clipped to the last
                ' transaction row, so at most nine rows are drawn.
                If NoOfTransactions > 0 Then
                    If G2StartColumn + 8 >= FirstTransactionRow + NoOfTransactions - 1 Then
                        j = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        j = G2StartColumn + 8
                    End If

                    ' This layout gives every row in the window a slot, whether or not it has a
                    ' Description.
                    For Row = G2StartColumn To j
                        'adjust x coordinate
                        If OrderIndex = 1 Then
                            ' Each label depends on the sort order: the date for order 1, the
                            ' amount for order 2, otherwise the description. Each is centred on
                            ' BarX by allowing 2 pixels per character.
                            DisplayDate = DisplayPartDate(DisplayArray(Row).DateYYYYMMDD)
                            GraphicsChart.DrawString(DisplayDate, MyArialSmall, BlackBrush, BarX - (DisplayDate.Length * 2), LabelY)
                        ElseIf OrderIndex = 2 Then
                            TempString = ConvertAmount(DisplayArray(Row).Amount)
                            ' Any Choice other than Credit has its amount shown in parentheses.
                            If DisplayArray(Row).Choice <> "Credit" Then
                                TempString = "(" + TempString + ")"
                            End If
                            GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, BarX - (TempString.Length * 2), LabelY)
                        Else
                            BarDescriptor = DisplayArray(Row).Description
                            ' Descriptions are cut to their first 17 characters, so the centring
                            ' offset never exceeds 34 pixels.
                            If BarDescriptor.Length > 17 Then
                                BarDescriptor = BarDescriptor.Remove(17, BarDescriptor.Length - 17)
                            End If
                            GraphicsChart.DrawString(BarDescriptor, MyArialSmall, BlackBrush, BarX - (BarDescriptor.Length * 2), LabelY)
                        End If

                        'adjust y coordinate
                        If CDbl(DisplayArray(Row).Balance) < 0 Then
                            ' GridLine becomes the first gridline whose value is above the balance,
                            ' capped at 14. NormalisedAmount is the fraction, between -1 and 0,
                            ' back down from that gridline. Example: Smallest -112, division 8,
                            ' balance -50 gives GridLine = 8 (gridline -48), fraction -0.25, and
                            ' YPosition 391 - (160 - 5) = 236. That equals 391 - 20 * (balance -
                            ' Smallest) / YAxisDivision.
                            GridLine = 0
                            Do Until CDbl(DisplayArray(Row).Balance) < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                                GridLine += 1
                            Loop
                            NormalisedAmount = CSng((CDbl(DisplayArray(Row).Balance) - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision)
                            YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                        Else
                            ' A zero or positive balance gets the base position, which makes its
                            ' bar 1 pixel tall.
                            YPosition = 72 + 41
                        End If

                        ' Bars hang from y 113, just under the axis, down to YPosition. The height
                        ' YPosition - 112 is 1 for the base position and 124 for the balance of
                        ' -50 in the example above.
                        GraphicsChart.FillRectangle(RedBrush, BarX - 10, 72 + 41, 20, YPosition - (72 + 40))
                        ' Each row advances one 80-pixel slot, so the ninth row lands at x 795, on
                        ' the last tick.
                        BarX += 80
                    Next
                End If
                ' The opening-balance bar is drawn only when G2StartColumn + 8 is past the last
                ' transaction row, the exact opposite of the RightArrow test at the end. At most
                ' eight rows were drawn then, so a slot is free. When G2StartColumn + 8 equals the
                ' last row, nine bars fill every slot and the opening bar is left off.
                If G2StartColumn + 8 > FirstTransactionRow + NoOfTransactions - 1 Then
                    ' BarX has already moved one slot past the last bar, so the opening bar takes
                    ' the next slot, with its label starting 36 pixels left of the slot centre.
                    GraphicsChart.DrawString("Opening Balance", MyArialSmall, BlackBrush, BarX - 36, LabelY)
                    ' The opening balance is placed with the same gridline walk as the rows, so
                    ' its bar matches their scale.
                    If ActiveOpeningBalance < 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                            GridLine += 1
                        Loop
                        NormalisedAmount = CSng(ActiveOpeningBalance - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision
                        YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                    Else
                        YPosition = 72 + 41
                    End If

                    GraphicsChart.FillRectangle(RedBrush, BarX - 10, 72 + 41, 20, YPosition - (72 + 40))
                End If

            ElseIf GraphType = "Positive" Then
                ' Here Smallest is 0, so the x axis lies along the bottom at y 392, directly under
                ' gridline 0, and bars stand up from it; the ticks point down below the axis.
                XAxisY = 392
                'draw x axis
                GraphicsChart.FillRectangle(BlackBrush, 90, XAxisY, 715, 2)
                GraphicsChart.FillRectangle(BlackBrush, 155, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 80, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 160, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 240, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 320, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 400, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 480, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 560, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 640, XAxisY, 2, 5)

                GraphicsChart.DrawString("B", MyArial, BlackBrush, 35, 72 + 142)
                GraphicsChart.DrawString("a", MyArial, BlackBrush, 35, 72 + 152)
                GraphicsChart.DrawString("l", MyArial, BlackBrush, 35, 72 + 162)
                GraphicsChart.DrawString("a", MyArial, BlackBrush, 35, 72 + 172)
                GraphicsChart.DrawString("n", MyArial, BlackBrush, 35, 72 + 182)
                GraphicsChart.DrawString("c", MyArial, BlackBrush, 35, 72 + 192)
                GraphicsChart.DrawString("e", MyArial, BlackBrush, 35, 72 + 202)

                'draw y axis
                GraphicsChart.FillRectangle(BlackBrush, 90, 72 + 39, 2, 282)
                ' Ticks at y 111 to 371 mark gridlines 14 down to 1; gridline 0 is covered by the
                ' x axis.
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 39, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 59, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 79, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 99, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 119, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 139, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 159, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 179, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 199, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 219, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 239, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 259, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 279, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 299, 3, 2)

                ' All labels are 0 or above in this layout, so none need parentheses. Example:
                ' division 18 gives labels 0, 36, 72 and so on up to 252.
                Amount = Smallest
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 315)

                Amount = Smallest + (YAxisDivision * 2)
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 275)

                Amount = Smallest + (YAxisDivision * 4)
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 235)

                Amount = Smallest + (YAxisDivision * 6)
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 195)

                Amount = Smallest + (YAxisDivision * 8)
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 155)

                Amount = Smallest + (YAxisDivision * 10)
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 115)

                Amount = Smallest + (YAxisDivision * 12)
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 75)

                Amount = Largest
                TempString = Convert.ToString(Amount)
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 35)

                BarX = 155
                ' Labels start at y 397, where the downward ticks end.
                LabelY = 72 + 325
                If NoOfTransactions > 0 Then
                    If G2StartColumn + 8 >= FirstTransactionRow + NoOfTransactions - 1 Then
                        j = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        j = G2StartColumn + 8
                    End If

                    ' In this layout BarX advances only for rows with a Description. Empty rows
                    ' leave no gap, and the opening bar follows the last bar drawn.
                    For Row = G2StartColumn To j
                        'adjust x coordinate
                        If DisplayArray(Row).Description <> "" Then
                            If OrderIndex = 1 Then
                                ' The date comes from DisplayFullDate with its last four
                                ' characters dropped, unlike the negative layout, which uses
                                ' DisplayPartDate.
                                DisplayDate = DisplayFullDate(DisplayArray(Row).DateYYYYMMDD)
                                DisplayDate = DisplayDate.Remove(DisplayDate.Length - 4, 4)
                                GraphicsChart.DrawString(DisplayDate, MyArialSmall, BlackBrush, BarX - (DisplayDate.Length * 2), LabelY)
                            ElseIf OrderIndex = 2 Then
                                TempString = ConvertAmount(DisplayArray(Row).Amount)
                                If DisplayArray(Row).Choice <> "Credit" Then
                                    TempString = "(" + TempString + ")"
                                End If
                                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, BarX - (TempString.Length * 2), LabelY)
                            Else
                                BarDescriptor = DisplayArray(Row).Description
                                If BarDescriptor.Length > 17 Then
                                    BarDescriptor = BarDescriptor.Remove(17, BarDescriptor.Length - 17)
                                End If
                                GraphicsChart.DrawString(BarDescriptor, MyArialSmall, BlackBrush, BarX - (BarDescriptor.Length * 2), LabelY)
                            End If


                            'adjust y coordinate
                            If CDbl(DisplayArray(Row).Balance) > 0 Then
                                ' Example: division 18 and balance 100 give GridLine = 6 (gridline
                                ' 108), fraction about -0.444 and YPosition about 279.9. The bar
                                ' then rises about 112 pixels from the x axis at 392.
                                GridLine = 0
                                Do Until CDbl(DisplayArray(Row).Balance) < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                                    GridLine += 1
                                Loop
                                NormalisedAmount = CSng((CDbl(DisplayArray(Row).Balance) - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision)
                                YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                                ' The height is measured to y 392, the top edge of the x axis, so
                                ' each bar meets the axis without a gap.
                                GraphicsChart.FillRectangle(RedBrush, BarX - 10, YPosition, 20, 72 + 320 - YPosition)
                            Else
                                GridLine = 0
                                Do Until 0 < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                                    GridLine += 1
                                Loop
                                NormalisedAmount = CSng(-(Smallest + (GridLine * YAxisDivision)) / YAxisDivision)
                                YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                                ' A zero balance is drawn as a 1-pixel stub at y 391, just above
                                ' the axis, so its slot still shows.
                                GraphicsChart.FillRectangle(RedBrush, BarX - 10, 72 + 319, 20, 1)
                            End If

                            BarX += 80
                        End If
                    Next
                End If
                If G2StartColumn + 8 > FirstTransactionRow + NoOfTransactions - 1 Then
                    GraphicsChart.DrawString("Opening Balance", MyArialSmall, BlackBrush, BarX - 36, LabelY)
                    ' A positive opening balance is scaled like the rows; a zero one gets the same
                    ' 1-pixel stub at y 391.
                    If ActiveOpeningBalance > 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                            GridLine += 1
                        Loop
                        NormalisedAmount = CSng(ActiveOpeningBalance - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision
                        YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                        GraphicsChart.FillRectangle(RedBrush, BarX - 10, YPosition, 20, 72 + 320 - YPosition)
                    Else
                        YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                        GraphicsChart.FillRectangle(RedBrush, BarX - 10, 72 + 319, 20, 1)
                    End If

                End If

            Else
                ' The mixed layout keeps the axes of the positive one, with the x axis at the
                ' bottom and the y range starting at Smallest. A green dashed line then marks
                ' where 0 falls, and bars grow up or down from it.
                XAxisY = 392
                'draw x axis
                GraphicsChart.FillRectangle(BlackBrush, 90, XAxisY, 715, 2)
                GraphicsChart.FillRectangle(BlackBrush, 155, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 80, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 160, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 240, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 320, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 400, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 480, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 560, XAxisY, 2, 5)
                GraphicsChart.FillRectangle(BlackBrush, 155 + 640, XAxisY, 2, 5)


                GraphicsChart.DrawString("B", MyArial, BlackBrush, 35, 72 + 139)
                GraphicsChart.DrawString("a", MyArial, BlackBrush, 35, 72 + 149)
                GraphicsChart.DrawString("l", MyArial, BlackBrush, 35, 72 + 159)
                GraphicsChart.DrawString("a", MyArial, BlackBrush, 35, 72 + 169)
                GraphicsChart.DrawString("n", MyArial, BlackBrush, 35, 72 + 179)
                GraphicsChart.DrawString("c", MyArial, BlackBrush, 35, 72 + 189)
                GraphicsChart.DrawString("e", MyArial, BlackBrush, 35, 72 + 199)

               
                'draw y axis
                GraphicsChart.FillRectangle(BlackBrush, 90, 72 + 39, 2, 282)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 39, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 59, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 79, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 99, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 119, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 139, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 159, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 179, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 199, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 219, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 239, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 259, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 279, 3, 2)
                GraphicsChart.FillRectangle(BlackBrush, 87, 72 + 299, 3, 2)

                ' Labels below zero print in parentheses, as in the negative layout. Example:
                ' Smallest -30 and division 8 give -30, -14, 2, 18, 34, 50, 66 and 82, shown as
                ' (30), (14), 2, 18 and so on.
                Amount = Smallest
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 315)

                Amount = Smallest + (YAxisDivision * 2)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 275)

                Amount = Smallest + (YAxisDivision * 4)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 235)

                Amount = Smallest + (YAxisDivision * 6)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 195)

                Amount = Smallest + (YAxisDivision * 8)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 155)

                Amount = Smallest + (YAxisDivision * 10)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 115)

                Amount = Smallest + (YAxisDivision * 12)
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 75)

                Amount = Largest
                TempString = Convert.ToString(Amount)
                If Amount < 0 Then
                    TempString = TempString.Remove(0, 1)
                    TempString = "(" + TempString + ")"
                End If
                StringLength = TempString.Length
                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, 80 - (StringLength * 4), 72 + 35)

                ' The zero line depends only on the scale; it is drawn only when there are
                ' transactions, and ZeroY is set only here.
                If NoOfTransactions > 0 Then
                    GridLine = 0
                    Do Until 0 < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                        GridLine += 1
                    Loop
                    ' The walk finds the first gridline above 0, and this positive fraction says
                    ' how far above 0 it is, so YPosition works out to 391 + 20 * Smallest /
                    ' YAxisDivision. Example: Smallest -30 and division 8 give GridLine 4 (value
                    ' 2), fraction 0.25 and YPosition 391 - (80 - 5) = 316.
                    NormalisedAmount = CSng((Smallest + (GridLine * YAxisDivision)) / YAxisDivision)
                    YPosition = 72 + 319 - ((GridLine * 20) - NormalisedAmount * 20)
                    ' ZeroY is rounded once and shared by every bar and the opening bar, so all
                    ' bars start on the same pixel row.
                    ZeroY = CInt(YPosition)

                    ' A green zero caption at x 92 and a line of 2-pixel dashes every 3 pixels,
                    ' from x 91 to 805, mark 0 across the plot.
                    GraphicsChart.DrawString("zero", MyArialSmall, GreenBrush, 155 - 63, YPosition)
                    For k = 91 To 805 Step 3
                        GraphicsChart.FillRectangle(GreenBrush, k, YPosition, 2, 1)
                    Next
                   
                End If

                BarX = 155
                If GraphType = "Negative" Then
                    LabelY = 72 + 25

                Else
                    ' Labels go at y 397, below the x axis, as in the positive layout.
                    LabelY = 72 + 325
                End If

                If NoOfTransactions > 0 Then
                    If G2StartColumn + 8 >= FirstTransactionRow + NoOfTransactions - 1 Then
                        j = FirstTransactionRow + NoOfTransactions - 1
                    Else
                        j = G2StartColumn + 8
                    End If

                    ' As in the positive layout, only rows with a Description take a slot.
                    For Row = G2StartColumn To j
                        'adjust x coordinate
                        If DisplayArray(Row).Description <> "" Then
                            If OrderIndex = 1 Then
                                DisplayDate = DisplayFullDate(DisplayArray(Row).DateYYYYMMDD)
                                DisplayDate = DisplayDate.Remove(DisplayDate.Length - 4, 4)
                                GraphicsChart.DrawString(DisplayDate, MyArialSmall, BlackBrush, BarX - (DisplayDate.Length * 2), LabelY)
                            ElseIf OrderIndex = 2 Then
                                TempString = ConvertAmount(DisplayArray(Row).Amount)
                                If DisplayArray(Row).Choice <> "Credit" Then
                                    TempString = "(" + TempString + ")"
                                End If
                                GraphicsChart.DrawString(TempString, MyArialSmall, BlackBrush, BarX - (TempString.Length * 2), LabelY)
                            Else
                                BarDescriptor = DisplayArray(Row).Description
                                If BarDescriptor.Length > 17 Then
                                    BarDescriptor = BarDescriptor.Remove(17, BarDescriptor.Length - 17)
                                End If
                                GraphicsChart.DrawString(BarDescriptor, MyArialSmall, BlackBrush, BarX - (BarDescriptor.Length * 2), LabelY)
                            End If

                            ' Positive balances rise from YPosition down to ZeroY. Example with
                            ' Smallest -30 and division 8: balance 50 gives GridLine 11 (value
                            ' 58), fraction -1, YPosition 391 - (220 - 20) = 191, and a bar 316 -
                            ' 191 = 125 pixels tall.
                            If CDbl(DisplayArray(Row).Balance) > 0 Then
                                'adjust y coordinate
                                GridLine = 0
                                Do Until CDbl(DisplayArray(Row).Balance) < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                                    GridLine += 1
                                Loop
                                NormalisedAmount = CSng((CDbl(DisplayArray(Row).Balance) - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision)
                                YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                                GraphicsChart.FillRectangle(RedBrush, BarX - 10, YPosition, 20, ZeroY - YPosition)
                            ElseIf CDbl(DisplayArray(Row).Balance) < 0 Then
                                GridLine = 0
                                Do Until CDbl(DisplayArray(Row).Balance) < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                                    GridLine += 1
                                Loop
                                NormalisedAmount = CSng((CDbl(DisplayArray(Row).Balance) - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision)
                                YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                                GraphicsChart.FillRectangle(RedBrush, BarX - 10, ZeroY + 1, 20, YPosition - ZeroY)
                            Else
                                ' A zero balance becomes a 1-pixel stub on the zero line.
                                GraphicsChart.FillRectangle(RedBrush, BarX - 10, ZeroY, 20, 1)
                            End If

                            BarX += 80
                        End If
                    Next

                End If
                ' The opening bar follows the same rule as in the other layouts, using ZeroY as
                ' its base.
                If G2StartColumn + 8 > FirstTransactionRow + NoOfTransactions - 1 Then
                    GraphicsChart.DrawString("Opening Balance", MyArialSmall, BlackBrush, BarX - 36, LabelY)
                    If ActiveOpeningBalance > 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                            GridLine += 1
                        Loop
                        NormalisedAmount = CSng(ActiveOpeningBalance - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision
                        YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                        GraphicsChart.FillRectangle(RedBrush, BarX - 10, YPosition, 20, ZeroY - YPosition)
                    ElseIf ActiveOpeningBalance < 0 Then
                        GridLine = 0
                        Do Until ActiveOpeningBalance < Smallest + (GridLine * YAxisDivision) Or GridLine = 14
                            GridLine += 1
                        Loop
                        NormalisedAmount = CSng(ActiveOpeningBalance - (Smallest + (GridLine * YAxisDivision))) / YAxisDivision
                        YPosition = 72 + 319 - ((GridLine * 20) + NormalisedAmount * 20)
                        GraphicsChart.FillRectangle(RedBrush, BarX - 10, ZeroY + 1, 20, YPosition - ZeroY)
                    ElseIf NoOfTransactions = 0 Then
                        GraphicsChart.FillRectangle(RedBrush, BarX - 10, 72 + 319, 20, 1)
                    Else
                        ' A zero opening balance with transactions present gets a stub on the zero
                        ' line.
                        GraphicsChart.FillRectangle(RedBrush, BarX - 10, ZeroY, 20, 1)
                    End If
                End If
            End If
            
            ' LeftArrow shows whenever the window starts after the first transaction row.
            If G2StartColumn > FirstTransactionRow Then
                LeftArrow.Visible = True
            Else
                LeftArrow.Visible = False
            End If
            ' RightArrow shows whenever the window's last slot, G2StartColumn + 8, is at or before
            ' the last transaction row. This is the exact opposite of the opening-bar test, so the
            ' opening bar and RightArrow never appear together.
            If G2StartColumn + 8 <= FirstTransactionRow + NoOfTransactions - 1 Then
                RightArrow.Visible = True
            Else
                RightArrow.Visible = False
            End If
        End If
        ' Every brush and font created at the top is disposed here, on both the chart path and the
        ' no-accounts path.
        BlackBrush.Dispose()
        RedBrush.Dispose()
        WhiteBrush.Dispose()
        GreenBrush.Dispose()
        MyArial.Dispose()
        MyArialSmall.Dispose()

    End Sub

End Class
