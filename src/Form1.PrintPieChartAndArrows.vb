' Prints a pie chart of up to ten transactions and scrolls the on-screen transaction lists and
' graphs one step at a time. The print handler sums the amounts of the rows it draws, turns each
' amount into its share of 360 degrees, and draws each slice with a key entry in the same colour.
' The four arrow handlers each move a shared start offset by one, recompute which arrows stay
' visible from the new offset, then refresh the view. Lists refresh through the Get and Put array
' calls, and graphs by redrawing graph 2 or 3. Any exception while scrolling ends in Abort.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub PrintGraph4_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintGraph4.PrintPage

        'Print Pie chart

        Dim StringDisplay As String
        Dim StartDegrees, TotalAmount, SweepDegrees As Single
        Dim ColourIndex As Integer
        Dim BrushArray(9) As Object
        Dim RedBrush, LightSkyBlueBrush, YellowBrush, OrangeBrush, BlueBrush, GrayBrush, IndigoBrush, GreenBrush, BrownBrush, LightGreenBrush, BlackBrush, WhiteBrush As SolidBrush
        Dim PenBlack As New Pen(Color.Black)
        ' TextLine first places the heading at y 50, then is reset to 130 and reused as the y
        ' position of each key row.
        Dim TextLine As Integer = 50
        Dim Row, EndLine As Integer

        'Setup brushes.

        BlackBrush = New SolidBrush(Color.Black)
        WhiteBrush = New SolidBrush(Color.White)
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

        'Setup brush array.

        BrushArray(0) = RedBrush
        BrushArray(1) = LightSkyBlueBrush
        BrushArray(2) = YellowBrush
        BrushArray(3) = OrangeBrush
        BrushArray(4) = BlueBrush
        BrushArray(5) = GrayBrush
        BrushArray(6) = IndigoBrush
        BrushArray(7) = GreenBrush
        BrushArray(8) = BrownBrush
        BrushArray(9) = LightGreenBrush

        'Print heading according to the ordering.

        If OrderIndex = 1 Then
            e.Graphics.DrawString("Pie Chart - ordered by Date", New System.Drawing.Font("Arial", 14, FontStyle.Bold), BlackBrush, 450, TextLine) 'Print heading.
        ElseIf OrderIndex = 2 Then
            e.Graphics.DrawString("Pie Chart - ordered by Amount", New System.Drawing.Font("Arial", 14, FontStyle.Bold), BlackBrush, 445, TextLine) 'Print heading.
        Else
            e.Graphics.DrawString("Pie Chart - ordered Alphabetically", New System.Drawing.Font("Arial", 14, FontStyle.Bold), BlackBrush, 425, TextLine) 'Print heading.
        End If
        ' With no transactions only the heading is printed, so there is nothing to sum or draw.
        If NoOfTransactions > 0 Then
            e.Graphics.DrawString("*Only the last 10 transactions are displayed.", New System.Drawing.Font("Arial", 10, FontStyle.Regular), BlackBrush, 865, 408) 'And write hint.
            e.Graphics.DrawString("Key", New System.Drawing.Font("Arial", 10, FontStyle.Regular), BlackBrush, 865, 108) 'Print heading.
            e.Graphics.DrawString("___", New System.Drawing.Font("Arial", 10, FontStyle.Regular), BlackBrush, 865, 110) 'Print line under heading.
            TotalAmount = 0
            ' EndLine is the smaller of ten rows from PrintNextLine and the last transaction row.
            ' For example, with FirstTransactionRow 5, NoOfTransactions 4 and PrintNextLine 5, the
            ' last row is 8, and 14 > 8, so EndLine is 8 and four slices are drawn.
            If PrintNextLine + 9 > FirstTransactionRow + NoOfTransactions - 1 Then 'Limit printing to 10 lines or end of data.
                EndLine = FirstTransactionRow + NoOfTransactions - 1
            Else
                EndLine = PrintNextLine + 9
            End If
            ' The total covers exactly the rows drawn below, so the slices add up to a full
            ' circle.
            For Row = PrintNextLine To EndLine
                TotalAmount = TotalAmount + CType(DisplayArray(Row).Amount, Double)
            Next
            ' ColourIndex indexes BrushArray and the key, so it must start at 0. The 10 row limit
            ' keeps it at 9 or below, matching BrushArray(9).
            ColourIndex = 0
            ' GDI+ measures angles clockwise from the 3 o'clock position, so -90 starts the first
            ' slice at the top.
            StartDegrees = -90
            TextLine = 130
            For Row = PrintNextLine To EndLine
                StringDisplay = DisplayArray(Row).Description
                ' Remove(30, Length - 30) keeps only the first 30 characters; shorter descriptions
                ' are left unchanged.
                If StringDisplay.Length > 30 Then
                    StringDisplay = StringDisplay.Remove(30, StringDisplay.Length - 30) 'Limit description to 30 characters.
                End If
                ' Each slice gets its share of 360 degrees. For amounts 50 and 150 the total is
                ' 200, giving sweeps of 90 and 270 degrees.
                SweepDegrees = CType(CType(DisplayArray(Row).Amount, Double) / TotalAmount * 360, Single)
                ' Every slice uses the same 300 by 300 box at (420, 100), so all slices share one
                ' centre and only the start and sweep angles change.
                e.Graphics.DrawPie(PenBlack, 420, 100, 300, 300, StartDegrees, SweepDegrees) 'Draw the pie slice.
                e.Graphics.FillPie(BrushArray(ColourIndex), 420, 100, 300, 300, StartDegrees, SweepDegrees) 'Fill the pie slice.
                ' The colour swatch sits 10 pixels left of its description at the same y, and both
                ' move down 20 pixels per row.
                e.Graphics.FillRectangle(BrushArray(ColourIndex), 810, TextLine, 5, 5) 'Print the key color.
                e.Graphics.DrawString(StringDisplay, New System.Drawing.Font("Arial", 10, FontStyle.Regular), BlackBrush, 820, TextLine) 'Print the key description.
                ColourIndex += 1
                ' Each slice starts where the previous one ended.
                StartDegrees = StartDegrees + SweepDegrees
                TextLine = TextLine + 20
            Next
        End If
    End Sub
    Private Sub DownArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownArrow.Click

        'Move the setup displayed transactions up one if the down arrow is clicked.

        Try
            ' ModeIndex 2 scrolls the update list using StartRow; any other mode scrolls the setup
            ' list using DDStartRow.
            If ModeIndex = 2 Then 'Setup date display.
                ' The Get call runs before the offset moves and the Put call after it, with the
                ' arrow visibility settled in between.
                GetUpdateArray()
                StartRow += 1
                If StartRow > 0 Then
                    UpArrow.Visible = True
                Else
                    UpArrow.Visible = False
                End If
                ' The down arrow stays while 14 rows past StartRow are still before LastRow. With
                ' LastRow 20, StartRow 5 gives 19 < 20 and the arrow stays visible, while StartRow
                ' 6 gives 20 and hides it.
                If StartRow + 14 < LastRow Then
                    DownArrow.Visible = True
                Else
                    DownArrow.Visible = False
                End If
                PutUpdateArray()
            Else
                GetSetupArray()
                DDStartRow += 1
                ' The setup list hides the up arrow only when DDStartRow is exactly 0, whereas the
                ' update list hides it for any StartRow of 0 or below.
                If DDStartRow = 0 Then
                    UpArrow.Visible = False
                Else
                    UpArrow.Visible = True
                End If
                ' With ScreenSize 10 and MaxDirectDebits 20, DDStartRow 9 gives 19, which is not
                ' above 19, so the arrow stays visible; DDStartRow 10 gives 20 and hides it.
                If DDStartRow + ScreenSize > MaxDirectDebits - 1 Then
                    DownArrow.Visible = False
                Else
                    DownArrow.Visible = True
                End If
                PutSetupArray()
            End If
        Catch
            Abort("A system file is either missing or corrupted.")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors DownArrow_Click, except that the offset is decremented. It has no bound check of its
    ''' own, so it relies on the up arrow being hidden once the top is reached.
    ''' </summary>
    Private Sub UpArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpArrow.Click

        'Move the setup displayed transactions down one if the up arrow is clicked.

        Try
            If ModeIndex = 2 Then 'Setup date display.
                GetUpdateArray()
                StartRow -= 1
                If StartRow > 0 Then
                    UpArrow.Visible = True
                Else
                    UpArrow.Visible = False
                End If
                If StartRow + 14 < LastRow Then
                    DownArrow.Visible = True
                Else
                    DownArrow.Visible = False
                End If
                PutUpdateArray()
            Else
                GetSetupArray()
                DDStartRow -= 1
                If DDStartRow = 0 Then
                    UpArrow.Visible = False
                Else
                    UpArrow.Visible = True
                End If
                If DDStartRow + ScreenSize > MaxDirectDebits - 1 Then
                    DownArrow.Visible = False
                Else
                    DownArrow.Visible = True
                End If
                PutSetupArray()
            End If
        Catch
            Abort("A system file is either missing or corrupted.")
        End Try
    End Sub
    Private Sub LeftArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftArrow.Click

        'When left is clicked, go back a month if graph 2 or back a quarter if graph 3.

        Try
            ' GraphIndex 2 scrolls by G2StartColumn and 3 by G3StartColumn; for any other value
            ' the click changes nothing.
            If GraphIndex = 2 Then

                'Setup columns.

                G2StartColumn -= 1
                ' The left arrow stays visible while the first shown column is still past
                ' FirstTransactionRow.
                If G2StartColumn > FirstTransactionRow Then
                    LeftArrow.Visible = True
                Else
                    LeftArrow.Visible = False
                End If
                ' The right arrow stays visible while the column 8 places on is before the last
                ' transaction row. With FirstTransactionRow 0 and NoOfTransactions 12, the last
                ' row is 11: column 2 gives 10 < 11 and keeps the arrow, while column 3 gives 11
                ' and hides it.
                If G2StartColumn + 8 < FirstTransactionRow + NoOfTransactions - 1 Then
                    RightArrow.Visible = True
                Else
                    RightArrow.Visible = False
                End If
                ' The graph is redrawn only after the new column and arrow states are set.
                DisplayGraph2()
            ElseIf GraphIndex = 3 Then

                'Setup columns.

                G3StartColumn -= 1
                If G3StartColumn > FirstTransactionRow Then
                    LeftArrow.Visible = True
                Else
                    LeftArrow.Visible = False
                End If
                If G3StartColumn + 8 < FirstTransactionRow + NoOfTransactions - 1 Then
                    RightArrow.Visible = True
                Else
                    RightArrow.Visible = False
                End If
                DisplayGraph3()
            End If
        Catch
            Abort("A system file is either missing or corrupted.")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors LeftArrow_Click, except that the column is incremented. It relies on the right arrow
    ''' being hidden at the end rather than checking the bound itself.
    ''' </summary>
    Private Sub RightArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightArrow.Click

        'When right is clicked, go forward a month if graph 2 or forward a quarter if graph 3.

        Try
            If GraphIndex = 2 Then

                'Setup columns.

                G2StartColumn += 1
                If G2StartColumn > FirstTransactionRow Then
                    LeftArrow.Visible = True
                Else
                    LeftArrow.Visible = False
                End If
                If G2StartColumn + 8 < FirstTransactionRow + NoOfTransactions - 1 Then
                    RightArrow.Visible = True
                Else
                    RightArrow.Visible = False
                End If
                DisplayGraph2()
            ElseIf GraphIndex = 3 Then

                'Setup columns.

                G3StartColumn += 1
                If G3StartColumn > FirstTransactionRow Then
                    LeftArrow.Visible = True
                Else
                    LeftArrow.Visible = False
                End If
                If G3StartColumn + 8 < FirstTransactionRow + NoOfTransactions - 1 Then
                    RightArrow.Visible = True
                Else
                    RightArrow.Visible = False
                End If
                DisplayGraph3()
            End If
        Catch
            Abort("A system file is either missing or corrupted.")
        End Try
    End Sub
End Class
