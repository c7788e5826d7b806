' Prints the account statement page by page from the PrintGraph1 print handler. Each page gets a
' title that reflects OrderIndex, column headings and then rows from DisplayArray. PrintNextLine
' is shared form state that carries the next row to print from one PrintPage call to the next, so
' it must point at the first row before printing starts. Each page takes up to 47 rows, and the
' opening balance is printed below the final row on the last page.
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Printing"

    Private Sub PrintGraph1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintGraph1.PrintPage
        Dim Idx2 As Integer
        Dim PageRowStart As Integer
        Dim PageRowEndCeiling As Integer
        Dim YPos As Single
        PageRowStart = FirstTransactionRow
        YPos = 50

        ' OrderIndex 1 selects the date title and 2 the amount title; any other value falls
        ' through to the alphabetical title.
        If OrderIndex = 1 Then
            e.Graphics.DrawString("Statement - ordered by Date", New System.Drawing.Font("Arial", 14, FontStyle.Bold), System.Drawing.Brushes.Black, 250, YPos)
        ElseIf OrderIndex = 2 Then
            e.Graphics.DrawString("Statement - ordered by Amount", New System.Drawing.Font("Arial", 14, FontStyle.Bold), System.Drawing.Brushes.Black, 250, YPos)
        Else
            e.Graphics.DrawString("Statement - ordered Alphabetically", New System.Drawing.Font("Arial", 14, FontStyle.Bold), System.Drawing.Brushes.Black, 250, YPos)
        End If
        ' Only pages after the first start beyond FirstTransactionRow, so only continuation pages
        ' carry this marker.
        If PrintNextLine > PageRowStart Then
            e.Graphics.DrawString("continued .....", New System.Drawing.Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, 550, YPos + 3)
        End If

        YPos = YPos + 50
        'heading
        e.Graphics.DrawString("Credit", New System.Drawing.Font("Arial", 12, FontStyle.Bold), System.Drawing.Brushes.Black, 115, YPos)
        e.Graphics.DrawString("Debit", New System.Drawing.Font("Arial", 12, FontStyle.Bold), System.Drawing.Brushes.Black, 220, YPos)
        e.Graphics.DrawString("Balance", New System.Drawing.Font("Arial", 12, FontStyle.Bold), System.Drawing.Brushes.Black, 300, YPos)
        e.Graphics.DrawString("Date", New System.Drawing.Font("Arial", 12, FontStyle.Bold), System.Drawing.Brushes.Black, 430, YPos)
        e.Graphics.DrawString("Transaction", New System.Drawing.Font("Arial", 12, FontStyle.Bold), System.Drawing.Brushes.Black, 565, YPos)

        YPos = YPos + 30
        ' With no accounts only the title and headings print, and HasMorePages keeps its default
        ' of False, so printing stops after this page.
        If NoOfAccounts > 0 Then
            ' A page covers 47 rows, PrintNextLine through PrintNextLine+46, capped at the last
            ' transaction row. For example, FirstTransactionRow 1 with 100 transactions gives
            ' pages of rows 1-47, 48-94 and 95-100.
            If (PrintNextLine + 46) >= FirstTransactionRow + NoOfTransactions - 1 Then
                PageRowEndCeiling = FirstTransactionRow + NoOfTransactions - 1
            Else
                PageRowEndCeiling = PrintNextLine + 46
            End If
            For Idx2 = PrintNextLine To PageRowEndCeiling
                ' Rows with an empty description print nothing but still advance YPos by 20 below,
                ' so they leave a blank line.
                If DisplayArray(Idx2).Description <> "" Then
                    If DisplayArray(Idx2).Cleared = "y" Then
                        e.Graphics.DrawString("Cleared", New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 20, YPos)
                    End If
                    ' Credits and debits share the Amount field and are told apart only by their
                    ' column, 80 or 180.
                    If DisplayArray(Idx2).Choice = "Credit" Then
                        e.Graphics.DrawString(DisplayCashValue(DisplayArray(Idx2).Amount), New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 80, YPos)
                    Else
                        e.Graphics.DrawString(DisplayCashValue(DisplayArray(Idx2).Amount), New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 180, YPos)
                    End If
                    e.Graphics.DrawString(DisplayCashValue(DisplayArray(Idx2).Balance), New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 280, YPos)
                    e.Graphics.DrawString(DisplayFullDate(DisplayArray(Idx2).DateYYYYMMDD), New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 400, YPos)
                    e.Graphics.DrawString(DisplayArray(Idx2).Description, New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 550, YPos)
                End If
                YPos = YPos + 20
            Next
            ' This is the same test as the cap above, so it is true only on the page whose range
            ' reached the final row. The opening balance then goes on the line after it.
            If (PrintNextLine + 46) >= FirstTransactionRow + NoOfTransactions - 1 Then
                e.Graphics.DrawString(DisplayCashValue(Convert.ToString(ActiveOpeningBalance)), New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 280, YPos)
                e.Graphics.DrawString("Opening Balance", New System.Drawing.Font("Arial", 10, FontStyle.Regular), System.Drawing.Brushes.Black, 550, YPos)
                e.HasMorePages = False
            Else
                ' Steps past the 47 rows just printed so that the next PrintPage call resumes
                ' there.
                PrintNextLine = PrintNextLine + 47
                e.HasMorePages = True
            End If
        End If
    End Sub

#End Region

End Class
