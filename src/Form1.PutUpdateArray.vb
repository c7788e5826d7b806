Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Copies up to fifteen consecutive entries of TransactionArray, starting at index StartRow,
	''' into the fifteen on-screen rows. Screen row n shows index StartRow + n - 1, and a row is
	''' written only when that index is no greater than LastRow, so LastRow is an inclusive upper
	''' bound.
	''' </summary>
	Private Sub PutUpdateArray()

        ' A row whose index passes LastRow is skipped entirely, not blanked. Its text boxes and
        ' check boxes keep whatever an earlier call put there. For example, StartRow = 10 and
        ' LastRow = 20 fill rows 1 to 11 from indices 10 to 20 and leave rows 12 to 15 as they
        ' were. If LastRow is below StartRow, nothing on the screen changes.
        If StartRow <= LastRow Then

            ' The range test above only compares StartRow with LastRow, never with the size of
            ' TransactionArray. The caller must therefore keep both values within the indices
            ' TransactionArray actually holds before this routine reads them.
            Description1.Text = TransactionArray(StartRow).Description
            ' If Amount is not a String, Option Strict Off lets it convert to text implicitly
            ' here. The same applies to the day, month and year fields below.
            Amount1.Text = TransactionArray(StartRow).Amount

            ' Only the exact values "Credit" and "Debit" are shown. Any other stored value,
            ' including an empty one, leaves the choice box blank rather than showing unexpected
            ' text.
            If TransactionArray(StartRow).Choice = "Credit" Then
                ' Each branch writes the same literal it tests for, so the box only ever receives
                ' one of three values: "Credit", "Debit" or an empty string.
                Choice1.Text = "Credit"
            ElseIf TransactionArray(StartRow).Choice = "Debit" Then
                Choice1.Text = "Debit"
            Else
                ' Writing an empty string here, instead of skipping the assignment, clears a
                ' choice left in this row by an earlier call. Rows past LastRow get no such
                ' clearing.
                Choice1.Text = ""
            End If

            ' Day and month are copied as stored, with no placeholder check; only the year has
            ' one.
            Day1.Text = TransactionArray(StartRow).DateDay
            ' Both boxes get the stored strings unchanged, so a stored "7" shows as "7" and a
            ' stored "07" as "07". Nothing here checks that the day, month and year form a valid
            ' date.
            Month1.Text = TransactionArray(StartRow).DateMonth
            ' A stored year of "2000" is the placeholder and shows as an empty year box. Every
            ' other year, including an empty one, is shown exactly as stored.
            If TransactionArray(StartRow).DateYear = "2000" Then
                ' Worked example: a stored DateYear of "2000" gives an empty Year1 box, while
                ' "2001" or "1999" is shown as written. The test is a plain string comparison, so
                ' " 2000" with a leading space is not treated as the placeholder.
                Year1.Text = ""
            Else
                Year1.Text = TransactionArray(StartRow).DateYear
            End If

            ' Only "y" ticks the box, and every other stored value unticks it. Both branches
            ' assign, so a tick left by an earlier entry in this row is always overwritten when
            ' the row is in range.
            If TransactionArray(StartRow).Cleared = "y" Then
                ' Setting Checked from code raises the box's CheckedChanged event whenever the
                ' value actually changes, so any handler attached to it runs during this refresh
                ' as well as on a user click.
                Cleared1.Checked = True
            Else
                ' A stored "yes" or an empty string ends up here, because only a value equal to
                ' "y" passes the test above.
                Cleared1.Checked = False
            End If

            ' Uses the same "y" rule as Cleared. The tick only reflects the stored flag; setting
            ' it here does not remove the entry from TransactionArray.
            If TransactionArray(StartRow).Deleted = "y" Then
                ' The entry is still listed and still shows its description, amount and date in
                ' this row even when the flag is "y".
                Delete1.Checked = True
            Else
                Delete1.Checked = False
            End If

        End If

        ' Each following block repeats row 1's rules with the offset raised by one. Any change to
        ' how a field is shown has to be made in all fifteen blocks to keep the rows consistent.
        If StartRow + 1 <= LastRow Then

            ' Worked example: with StartRow = 1, this row shows index 2 and is written only when
            ' LastRow is at least 2. With StartRow = LastRow = 1, this block is skipped and row 2
            ' keeps its earlier text.
            Description2.Text = TransactionArray(StartRow + 1).Description
            Amount2.Text = TransactionArray(StartRow + 1).Amount


            ' Any stored value other than the two exact words leaves Choice2 blank, the same as in
            ' row 1.
            If TransactionArray(StartRow + 1).Choice = "Credit" Then
                Choice2.Text = "Credit"
            ElseIf TransactionArray(StartRow + 1).Choice = "Debit" Then
                Choice2.Text = "Debit"
            Else
                Choice2.Text = ""
            End If

            Day2.Text = TransactionArray(StartRow + 1).DateDay
            Month2.Text = TransactionArray(StartRow + 1).DateMonth
            ' Uses the same "2000" placeholder rule as row 1.
            If TransactionArray(StartRow + 1).DateYear = "2000" Then
                Year2.Text = ""
            Else
                Year2.Text = TransactionArray(StartRow + 1).DateYear
            End If

            ' Cleared2 and Delete2 are tested separately, so an entry flagged "y" in both fields
            ' shows both ticks at once.
            If TransactionArray(StartRow + 1).Cleared = "y" Then
                Cleared2.Checked = True
            Else
                Cleared2.Checked = False
            End If

            If TransactionArray(StartRow + 1).Deleted = "y" Then
                Delete2.Checked = True
            Else
                Delete2.Checked = False
            End If

        End If

        ' With StartRow = 5, this row shows index 7, so it is filled only when LastRow is 7 or
        ' more.
        If StartRow + 2 <= LastRow Then

            Description3.Text = TransactionArray(StartRow + 2).Description
            Amount3.Text = TransactionArray(StartRow + 2).Amount

            If TransactionArray(StartRow + 2).Choice = "Credit" Then
                Choice3.Text = "Credit"
            ElseIf TransactionArray(StartRow + 2).Choice = "Debit" Then
                Choice3.Text = "Debit"
            Else
                Choice3.Text = ""
            End If

            Day3.Text = TransactionArray(StartRow + 2).DateDay
            Month3.Text = TransactionArray(StartRow + 2).DateMonth
            ' Worked example: a stored year of "2000" at index StartRow + 2 empties Year3, while
            ' Day3 and Month3 still show their stored values. The row can therefore display a day
            ' and month with no year.
            If TransactionArray(StartRow + 2).DateYear = "2000" Then
                Year3.Text = ""
            Else
                Year3.Text = TransactionArray(StartRow + 2).DateYear
            End If

            If TransactionArray(StartRow + 2).Cleared = "y" Then
                Cleared3.Checked = True
            Else
                Cleared3.Checked = False
            End If

            If TransactionArray(StartRow + 2).Deleted = "y" Then
                Delete3.Checked = True
            Else
                Delete3.Checked = False
            End If

        End If


        ' Worked example: StartRow = 0 and LastRow = 2 fill rows 1 to 3 only. This test reads 3 <=
        ' 2 and fails, so row 4 keeps its old contents, which can still show an entry from a
        ' previously displayed range.
        If StartRow + 3 <= LastRow Then

            Description4.Text = TransactionArray(StartRow + 3).Description
            Amount4.Text = TransactionArray(StartRow + 3).Amount

            If TransactionArray(StartRow + 3).Choice = "Credit" Then
                Choice4.Text = "Credit"
            ElseIf TransactionArray(StartRow + 3).Choice = "Debit" Then
                Choice4.Text = "Debit"
            Else
                Choice4.Text = ""
            End If

            Day4.Text = TransactionArray(StartRow + 3).DateDay
            Month4.Text = TransactionArray(StartRow + 3).DateMonth
            If TransactionArray(StartRow + 3).DateYear = "2000" Then
                Year4.Text = ""
            Else
                Year4.Text = TransactionArray(StartRow + 3).DateYear
            End If

            If TransactionArray(StartRow + 3).Cleared = "y" Then
                Cleared4.Checked = True
            Else
                Cleared4.Checked = False
            End If

            If TransactionArray(StartRow + 3).Deleted = "y" Then
                Delete4.Checked = True
            Else
                Delete4.Checked = False
            End If

        End If


        ' The offset in this test must match the offset used by every index inside the block. If
        ' one were raised without the other, row 5 would show an entry that the range test never
        ' checked.
        If StartRow + 4 <= LastRow Then

            Description5.Text = TransactionArray(StartRow + 4).Description
            Amount5.Text = TransactionArray(StartRow + 4).Amount


            If TransactionArray(StartRow + 4).Choice = "Credit" Then
                Choice5.Text = "Credit"
            ElseIf TransactionArray(StartRow + 4).Choice = "Debit" Then
                Choice5.Text = "Debit"
            Else
                Choice5.Text = ""
            End If

            Day5.Text = TransactionArray(StartRow + 4).DateDay
            Month5.Text = TransactionArray(StartRow + 4).DateMonth
            If TransactionArray(StartRow + 4).DateYear = "2000" Then
                Year5.Text = ""
            Else
                Year5.Text = TransactionArray(StartRow + 4).DateYear
            End If

            If TransactionArray(StartRow + 4).Cleared = "y" Then
                Cleared5.Checked = True
            Else
                Cleared5.Checked = False
            End If

            If TransactionArray(StartRow + 4).Deleted = "y" Then
                Delete5.Checked = True
            Else
                Delete5.Checked = False
            End If

        End If


        ' With StartRow = 10, this row displays index 15 and is filled only if LastRow is at least
        ' 15.
        If StartRow + 5 <= LastRow Then

            Description6.Text = TransactionArray(StartRow + 5).Description
            Amount6.Text = TransactionArray(StartRow + 5).Amount


            If TransactionArray(StartRow + 5).Choice = "Credit" Then
                Choice6.Text = "Credit"
            ElseIf TransactionArray(StartRow + 5).Choice = "Debit" Then
                Choice6.Text = "Debit"
            Else
                Choice6.Text = ""
            End If

            Day6.Text = TransactionArray(StartRow + 5).DateDay
            Month6.Text = TransactionArray(StartRow + 5).DateMonth
            If TransactionArray(StartRow + 5).DateYear = "2000" Then
                Year6.Text = ""
            Else
                Year6.Text = TransactionArray(StartRow + 5).DateYear
            End If

            If TransactionArray(StartRow + 5).Cleared = "y" Then
                Cleared6.Checked = True
            Else
                Cleared6.Checked = False
            End If

            If TransactionArray(StartRow + 5).Deleted = "y" Then
                Delete6.Checked = True
            Else
                Delete6.Checked = False
            End If

        End If


        If StartRow + 6 <= LastRow Then

            ' Description is copied with no trimming or length limit, so the box shows the stored
            ' string exactly, including any leading or trailing spaces.
            Description7.Text = TransactionArray(StartRow + 6).Description
            Amount7.Text = TransactionArray(StartRow + 6).Amount


            If TransactionArray(StartRow + 6).Choice = "Credit" Then
                Choice7.Text = "Credit"
            ElseIf TransactionArray(StartRow + 6).Choice = "Debit" Then
                Choice7.Text = "Debit"
            Else
                Choice7.Text = ""
            End If

            Day7.Text = TransactionArray(StartRow + 6).DateDay
            Month7.Text = TransactionArray(StartRow + 6).DateMonth
            If TransactionArray(StartRow + 6).DateYear = "2000" Then
                Year7.Text = ""
            Else
                Year7.Text = TransactionArray(StartRow + 6).DateYear
            End If

            If TransactionArray(StartRow + 6).Cleared = "y" Then
                Cleared7.Checked = True
            Else
                Cleared7.Checked = False
            End If

            If TransactionArray(StartRow + 6).Deleted = "y" Then
                Delete7.Checked = True
            Else
                Delete7.Checked = False
            End If

        End If


        ' Worked example: StartRow = 1 and LastRow = 8 make this the last row written, and rows 9
        ' to 15 are left as they were.
        If StartRow + 7 <= LastRow Then

            Description8.Text = TransactionArray(StartRow + 7).Description
            Amount8.Text = TransactionArray(StartRow + 7).Amount


            If TransactionArray(StartRow + 7).Choice = "Credit" Then
                Choice8.Text = "Credit"
            ElseIf TransactionArray(StartRow + 7).Choice = "Debit" Then
                Choice8.Text = "Debit"
            Else
                Choice8.Text = ""
            End If

            Day8.Text = TransactionArray(StartRow + 7).DateDay
            Month8.Text = TransactionArray(StartRow + 7).DateMonth
            If TransactionArray(StartRow + 7).DateYear = "2000" Then
                Year8.Text = ""
            Else
                Year8.Text = TransactionArray(StartRow + 7).DateYear
            End If

            If TransactionArray(StartRow + 7).Cleared = "y" Then
                Cleared8.Checked = True
            Else
                Cleared8.Checked = False
            End If

            If TransactionArray(StartRow + 7).Deleted = "y" Then
                Delete8.Checked = True
            Else
                Delete8.Checked = False
            End If

        End If


        If StartRow + 8 <= LastRow Then

            Description9.Text = TransactionArray(StartRow + 8).Description
            Amount9.Text = TransactionArray(StartRow + 8).Amount


            If TransactionArray(StartRow + 8).Choice = "Credit" Then
                Choice9.Text = "Credit"
            ElseIf TransactionArray(StartRow + 8).Choice = "Debit" Then
                Choice9.Text = "Debit"
            Else
                Choice9.Text = ""
            End If

            Day9.Text = TransactionArray(StartRow + 8).DateDay
            Month9.Text = TransactionArray(StartRow + 8).DateMonth
            If TransactionArray(StartRow + 8).DateYear = "2000" Then
                Year9.Text = ""
            Else
                Year9.Text = TransactionArray(StartRow + 8).DateYear
            End If

            ' The else branch unticks Cleared9 when the new entry is not cleared, so a tick from
            ' the entry shown here earlier does not carry over.
            If TransactionArray(StartRow + 8).Cleared = "y" Then
                Cleared9.Checked = True
            Else
                Cleared9.Checked = False
            End If

            If TransactionArray(StartRow + 8).Deleted = "y" Then
                Delete9.Checked = True
            Else
                Delete9.Checked = False
            End If

        End If


        ' With StartRow = 20, this row shows index 29. An entry's screen row is always its index
        ' minus StartRow plus one.
        If StartRow + 9 <= LastRow Then

            Description10.Text = TransactionArray(StartRow + 9).Description
            Amount10.Text = TransactionArray(StartRow + 9).Amount


            If TransactionArray(StartRow + 9).Choice = "Credit" Then
                Choice10.Text = "Credit"
            ElseIf TransactionArray(StartRow + 9).Choice = "Debit" Then
                Choice10.Text = "Debit"
            Else
                Choice10.Text = ""
            End If

            Day10.Text = TransactionArray(StartRow + 9).DateDay
            Month10.Text = TransactionArray(StartRow + 9).DateMonth
            If TransactionArray(StartRow + 9).DateYear = "2000" Then
                Year10.Text = ""
            Else
                Year10.Text = TransactionArray(StartRow + 9).DateYear
            End If

            If TransactionArray(StartRow + 9).Cleared = "y" Then
                Cleared10.Checked = True
            Else
                Cleared10.Checked = False
            End If

            If TransactionArray(StartRow + 9).Deleted = "y" Then
                Delete10.Checked = True
            Else
                Delete10.Checked = False
            End If

        End If


        If StartRow + 10 <= LastRow Then

            Description11.Text = TransactionArray(StartRow + 10).Description
            Amount11.Text = TransactionArray(StartRow + 10).Amount


            If TransactionArray(StartRow + 10).Choice = "Credit" Then
                Choice11.Text = "Credit"
            ElseIf TransactionArray(StartRow + 10).Choice = "Debit" Then
                Choice11.Text = "Debit"
            Else
                Choice11.Text = ""
            End If

            Day11.Text = TransactionArray(StartRow + 10).DateDay
            Month11.Text = TransactionArray(StartRow + 10).DateMonth
            ' Because of the "2000" placeholder, an entry whose year really was 2000 looks the
            ' same in Year11 as one stored with the placeholder: both appear as an empty box.
            If TransactionArray(StartRow + 10).DateYear = "2000" Then
                Year11.Text = ""
            Else
                Year11.Text = TransactionArray(StartRow + 10).DateYear
            End If

            If TransactionArray(StartRow + 10).Cleared = "y" Then
                Cleared11.Checked = True
            Else
                Cleared11.Checked = False
            End If

            If TransactionArray(StartRow + 10).Deleted = "y" Then
                Delete11.Checked = True
            Else
                Delete11.Checked = False
            End If

        End If


        ' The tests rise by one per row, so passing here means the tests for rows 1 to 11 passed
        ' too. The rows written always form an unbroken run from the top.
        If StartRow + 11 <= LastRow Then

            Description12.Text = TransactionArray(StartRow + 11).Description
            Amount12.Text = TransactionArray(StartRow + 11).Amount


            If TransactionArray(StartRow + 11).Choice = "Credit" Then
                Choice12.Text = "Credit"
            ElseIf TransactionArray(StartRow + 11).Choice = "Debit" Then
                Choice12.Text = "Debit"
            Else
                Choice12.Text = ""
            End If

            Day12.Text = TransactionArray(StartRow + 11).DateDay
            Month12.Text = TransactionArray(StartRow + 11).DateMonth
            If TransactionArray(StartRow + 11).DateYear = "2000" Then
                Year12.Text = ""
            Else
                Year12.Text = TransactionArray(StartRow + 11).DateYear
            End If

            If TransactionArray(StartRow + 11).Cleared = "y" Then
                Cleared12.Checked = True
            Else
                Cleared12.Checked = False
            End If

            If TransactionArray(StartRow + 11).Deleted = "y" Then
                Delete12.Checked = True
            Else
                Delete12.Checked = False
            End If

        End If


        ' Worked example: StartRow = 3 and LastRow = 15 make this row show index 15, while rows 14
        ' and 15 keep their earlier text because 16 and 17 exceed LastRow.
        If StartRow + 12 <= LastRow Then

            Description13.Text = TransactionArray(StartRow + 12).Description
            Amount13.Text = TransactionArray(StartRow + 12).Amount


            If TransactionArray(StartRow + 12).Choice = "Credit" Then
                Choice13.Text = "Credit"
            ElseIf TransactionArray(StartRow + 12).Choice = "Debit" Then
                Choice13.Text = "Debit"
            Else
                Choice13.Text = ""
            End If

            Day13.Text = TransactionArray(StartRow + 12).DateDay
            Month13.Text = TransactionArray(StartRow + 12).DateMonth
            If TransactionArray(StartRow + 12).DateYear = "2000" Then
                Year13.Text = ""
            Else
                Year13.Text = TransactionArray(StartRow + 12).DateYear
            End If

            If TransactionArray(StartRow + 12).Cleared = "y" Then
                Cleared13.Checked = True
            Else
                Cleared13.Checked = False
            End If

            If TransactionArray(StartRow + 12).Deleted = "y" Then
                Delete13.Checked = True
            Else
                Delete13.Checked = False
            End If

        End If


        ' When LastRow equals StartRow + 13 exactly, this is the last row filled and row 15 is
        ' left untouched.
        If StartRow + 13 <= LastRow Then

            Description14.Text = TransactionArray(StartRow + 13).Description
            Amount14.Text = TransactionArray(StartRow + 13).Amount


            If TransactionArray(StartRow + 13).Choice = "Credit" Then
                Choice14.Text = "Credit"
            ElseIf TransactionArray(StartRow + 13).Choice = "Debit" Then
                Choice14.Text = "Debit"
            Else
                Choice14.Text = ""
            End If

            Day14.Text = TransactionArray(StartRow + 13).DateDay
            Month14.Text = TransactionArray(StartRow + 13).DateMonth
            If TransactionArray(StartRow + 13).DateYear = "2000" Then
                Year14.Text = ""
            Else
                Year14.Text = TransactionArray(StartRow + 13).DateYear
            End If

            If TransactionArray(StartRow + 13).Cleared = "y" Then
                Cleared14.Checked = True
            Else
                Cleared14.Checked = False
            End If

            If TransactionArray(StartRow + 13).Deleted = "y" Then
                Delete14.Checked = True
            Else
                Delete14.Checked = False
            End If

        End If


        ' Row 15 is the last visible row. Entries beyond index StartRow + 14 appear only after
        ' StartRow changes and this routine runs again.
        If StartRow + 14 <= LastRow Then

            ' Worked example: StartRow = 1 and LastRow = 15 fill every row, with this one showing
            ' index 15. LastRow = 14 leaves this row with whatever it held before.
            Description15.Text = TransactionArray(StartRow + 14).Description
            Amount15.Text = TransactionArray(StartRow + 14).Amount


            If TransactionArray(StartRow + 14).Choice = "Credit" Then
                Choice15.Text = "Credit"
            ElseIf TransactionArray(StartRow + 14).Choice = "Debit" Then
                Choice15.Text = "Debit"
            Else
                Choice15.Text = ""
            End If

            Day15.Text = TransactionArray(StartRow + 14).DateDay
            Month15.Text = TransactionArray(StartRow + 14).DateMonth
            If TransactionArray(StartRow + 14).DateYear = "2000" Then
                Year15.Text = ""
            Else
                Year15.Text = TransactionArray(StartRow + 14).DateYear
            End If

            If TransactionArray(StartRow + 14).Cleared = "y" Then
                Cleared15.Checked = True
            Else
                Cleared15.Checked = False
            End If

            If TransactionArray(StartRow + 14).Deleted = "y" Then
                Delete15.Checked = True
            Else
                ' The routine only reads TransactionArray, StartRow and LastRow and assigns to
                ' controls, so two calls with the same values produce the same screen.
                Delete15.Checked = False
            End If

        End If

    End Sub

End Class
