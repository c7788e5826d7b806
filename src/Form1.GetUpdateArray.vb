Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Copies the fifteen visible rows back into TransactionArray. Screen row n always maps to
    ''' index StartRow + n - 1, so the controls numbered 1 to 15 must stay in step with offsets 0 to
    ''' 14. Renaming or reordering a control without moving its block writes one row's values into
    ''' another transaction.
    ''' </summary>
    Private Sub GetUpdateArray()
        ' Each row is checked against LastRow so that a last page with fewer than fifteen
        ' transactions never reads past the stored list. For example, with StartRow 30 and LastRow
        ' 37, rows 1 to 8 (indices 30 to 37) are copied, and rows 9 to 15 are ignored whatever
        ' their boxes hold.
        If StartRow <= LastRow Then
            ' The test uses the same StripSpaces result that gets stored. A box whose text strips
            ' down to the stored value does not count as a change, and the stored value is always
            ' the stripped form.
            If TransactionArray(StartRow).Description <> StripSpaces(Description1.Text) Then
                ' The stored value comes from a second StripSpaces call rather than the one just
                ' compared. The test and the store agree only while StripSpaces returns the same
                ' text each time it is given the same box text.
                TransactionArray(StartRow).Description = StripSpaces(Description1.Text)
                ' ChangeMade is only ever set to True in this method, never cleared. It therefore
                ' also carries any change noted before this call, and a field edited back to its
                ' old value does not clear it.
                ChangeMade = True
            End If
            ' The box text goes straight into Amount. Nothing here parses it, checks its range or
            ' rejects an empty box.
            If TransactionArray(StartRow).Amount <> StripSpaces(Amount1.Text) Then
                ' A box whose stripped text equals the stored Amount is skipped, so retyping the
                ' same figure neither rewrites the field nor sets ChangeMade in this step.
                TransactionArray(StartRow).Amount = StripSpaces(Amount1.Text)
                ChangeMade = True
            End If
            ' Only the Text of Choice1 is compared and stored. Nothing else about the control is
            ' read, so two entries that display the same text are treated as the same value.
            If TransactionArray(StartRow).Choice <> StripSpaces(Choice1.Text) Then
                TransactionArray(StartRow).Choice = StripSpaces(Choice1.Text)
                ChangeMade = True
            End If

            ' The date is kept as three separate parts, each stored as entered. Nothing here
            ' checks that they form a real date, so a month of 13 or a day of 31 in a thirty-day
            ' month is stored as it stands.
            If TransactionArray(StartRow).DateYear <> StripSpaces(Year1.Text) Then
                ' With StartRow 30, Year1, Month1 and Day1 all go to TransactionArray(30). Each
                ' part is tested on its own, so editing just the year rewrites DateYear and leaves
                ' DateMonth and DateDay as stored.
                TransactionArray(StartRow).DateYear = StripSpaces(Year1.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow).DateMonth <> StripSpaces(Month1.Text) Then
                ' No test here compares the month with DateYear or DateDay. The three parts can be
                ' edited in any order across calls, and each is stored as soon as its own box
                ' differs.
                TransactionArray(StartRow).DateMonth = StripSpaces(Month1.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow).DateDay <> StripSpaces(Day1.Text) Then
                ' Worked case: moving a date from day 5 to day 15 of the same month sets
                ' ChangeMade through DateDay alone, since the year and month tests find their
                ' boxes unchanged.
                TransactionArray(StartRow).DateDay = StripSpaces(Day1.Text)
                ChangeMade = True
            End If
            ' Only the stored values "y" and "n" are flipped. A flag holding anything else is left
            ' untouched whatever the box shows, and no change is noted for it.
            If TransactionArray(StartRow).Cleared = "y" And Cleared1.Checked = False Then
                ' Worked case: a stored "y" with Cleared1 unticked becomes "n" here. A stored "y"
                ' with the box ticked already agrees, so neither branch fires and this flag leaves
                ' ChangeMade alone.
                TransactionArray(StartRow).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow).Cleared = "n" And Cleared1.Checked = True Then
                ' The ElseIf keeps the branches apart. A flag just set to "n" above is not tested
                ' again in the same call, so each flag flips at most once per call.
                TransactionArray(StartRow).Cleared = "y"
                ChangeMade = True
            End If
            ' This only marks the flag; nothing is removed from TransactionArray here. Unticking
            ' the box before the next call restores "n", and that also counts as a change.
            If TransactionArray(StartRow).Deleted = "y" And Delete1.Checked = False Then
                ' Both operands of And are evaluated, unlike AndAlso. Here each is a plain read of
                ' a field or a box, so this makes no difference to the result.
                TransactionArray(StartRow).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow).Deleted = "n" And Delete1.Checked = True Then
                ' Cleared and Deleted are tested independently, so one row can end with both flags
                ' "y". Nothing here makes either flag depend on the other.
                TransactionArray(StartRow).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 2 maps to offset 1. With StartRow 30 and LastRow 30, this row and every row
        ' below it are skipped.
        If StartRow + 1 <= LastRow Then
            ' With StartRow 30, screen row 2 reads and writes index 31. Because the test uses <=,
            ' LastRow itself counts as a stored index: with LastRow 31 this row is copied.
            If TransactionArray(StartRow + 1).Description <> StripSpaces(Description2.Text) Then
                TransactionArray(StartRow + 1).Description = StripSpaces(Description2.Text)
                ChangeMade = True
            End If

            ' Each test reads only its own field and its own box, so the Ifs inside a block can be
            ' reordered without changing what ends up stored.
            If TransactionArray(StartRow + 1).Amount <> StripSpaces(Amount2.Text) Then
                TransactionArray(StartRow + 1).Amount = StripSpaces(Amount2.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 1).Choice <> StripSpaces(Choice2.Text) Then
                TransactionArray(StartRow + 1).Choice = StripSpaces(Choice2.Text)
                ChangeMade = True
            End If
            ' There are six text fields per row, so a call that runs all fifteen blocks makes 90
            ' StripSpaces calls for the tests. Each field that differs adds one more call, giving
            ' 90 to 180 in all.
            If TransactionArray(StartRow + 1).DateYear <> StripSpaces(Year2.Text) Then
                TransactionArray(StartRow + 1).DateYear = StripSpaces(Year2.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 1).DateMonth <> StripSpaces(Month2.Text) Then
                TransactionArray(StartRow + 1).DateMonth = StripSpaces(Month2.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 1).DateDay <> StripSpaces(Day2.Text) Then
                TransactionArray(StartRow + 1).DateDay = StripSpaces(Day2.Text)
                ChangeMade = True
            End If
            ' Cleared2 is compared with the stored flag, not with the box's own earlier state.
            ' Ticking and then unticking the box between two calls therefore leaves both the flag
            ' and ChangeMade as they were.
            If TransactionArray(StartRow + 1).Cleared = "y" And Cleared2.Checked = False Then
                TransactionArray(StartRow + 1).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 1).Cleared = "n" And Cleared2.Checked = True Then
                TransactionArray(StartRow + 1).Cleared = "y"
                ChangeMade = True
            End If
            ' With the stored Deleted "y" and Delete2 still ticked, neither branch fires. The mark
            ' stays in place across later calls until the box is unticked.
            If TransactionArray(StartRow + 1).Deleted = "y" And Delete2.Checked = False Then
                TransactionArray(StartRow + 1).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 1).Deleted = "n" And Delete2.Checked = True Then
                ' The mark goes to index StartRow + 1, so StartRow must hold the same value it had
                ' when the boxes were filled. If StartRow moves in between, row 2's mark lands on
                ' a different transaction.
                TransactionArray(StartRow + 1).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 3 maps to offset 2. Each block tests its own offset against LastRow, so a
        ' short page stops the copying at the first row past the end.
        If StartRow + 2 <= LastRow Then
            ' With StartRow 0 and LastRow 1, the test 2 <= 1 fails. Description3 and the other
            ' row-3 boxes are then not read at all, even if they hold text.
            If TransactionArray(StartRow + 2).Description <> StripSpaces(Description3.Text) Then
                TransactionArray(StartRow + 2).Description = StripSpaces(Description3.Text)
                ChangeMade = True
            End If
            ' With StartRow 15, Amount3 is compared with and written to
            ' TransactionArray(17).Amount. This block runs whenever LastRow is 17 or more.
            If TransactionArray(StartRow + 2).Amount <> StripSpaces(Amount3.Text) Then
                TransactionArray(StartRow + 2).Amount = StripSpaces(Amount3.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 2).Choice <> StripSpaces(Choice3.Text) Then
                TransactionArray(StartRow + 2).Choice = StripSpaces(Choice3.Text)
                ChangeMade = True
            End If
            ' The boxes are not refilled from TransactionArray here, so each box keeps its
            ' unstripped text. A second call with no edits in between finds every stripped box
            ' equal to its stored field and stores nothing.
            If TransactionArray(StartRow + 2).DateYear <> StripSpaces(Year3.Text) Then
                TransactionArray(StartRow + 2).DateYear = StripSpaces(Year3.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 2).DateMonth <> StripSpaces(Month3.Text) Then
                TransactionArray(StartRow + 2).DateMonth = StripSpaces(Month3.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 2).DateDay <> StripSpaces(Day3.Text) Then
                TransactionArray(StartRow + 2).DateDay = StripSpaces(Day3.Text)
                ChangeMade = True
            End If
            ' Row 3's flags are still read when all its text fields were unchanged. Each of the
            ' eight fields in a row is tested on every call that reaches the block.
            If TransactionArray(StartRow + 2).Cleared = "y" And Cleared3.Checked = False Then
                TransactionArray(StartRow + 2).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 2).Cleared = "n" And Cleared3.Checked = True Then
                TransactionArray(StartRow + 2).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 2).Deleted = "y" And Delete3.Checked = False Then
                TransactionArray(StartRow + 2).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 2).Deleted = "n" And Delete3.Checked = True Then
                ' Marking row 3 for deletion does not shift the later rows. Rows 4 to 15 still map
                ' to StartRow + 3 to StartRow + 14 in this same call.
                TransactionArray(StartRow + 2).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 4 maps to offset 3.
        If StartRow + 3 <= LastRow Then
            ' With StartRow 15 and LastRow 18, row 4 writes index 18, the last stored entry, and
            ' rows 5 to 15 are skipped.
            If TransactionArray(StartRow + 3).Description <> StripSpaces(Description4.Text) Then
                TransactionArray(StartRow + 3).Description = StripSpaces(Description4.Text)
                ChangeMade = True
            End If
            ' If an emptied Amount4 box strips to something other than the stored Amount, the
            ' stored value is replaced by what StripSpaces returns for that box, and ChangeMade is
            ' set.
            If TransactionArray(StartRow + 3).Amount <> StripSpaces(Amount4.Text) Then
                TransactionArray(StartRow + 3).Amount = StripSpaces(Amount4.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 3).Choice <> StripSpaces(Choice4.Text) Then
                TransactionArray(StartRow + 3).Choice = StripSpaces(Choice4.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 3).DateYear <> StripSpaces(Year4.Text) Then
                TransactionArray(StartRow + 3).DateYear = StripSpaces(Year4.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 3).DateMonth <> StripSpaces(Month4.Text) Then
                TransactionArray(StartRow + 3).DateMonth = StripSpaces(Month4.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 3).DateDay <> StripSpaces(Day4.Text) Then
                TransactionArray(StartRow + 3).DateDay = StripSpaces(Day4.Text)
                ChangeMade = True
            End If
            ' Worked case for row 4 with StartRow 15: the stored Cleared at index 18 is "n" and
            ' Cleared4 is ticked, so the ElseIf below sets it to "y" and ChangeMade becomes True.
            If TransactionArray(StartRow + 3).Cleared = "y" And Cleared4.Checked = False Then
                TransactionArray(StartRow + 3).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 3).Cleared = "n" And Cleared4.Checked = True Then
                TransactionArray(StartRow + 3).Cleared = "y"
                ChangeMade = True
            End If
            ' With StartRow 15 and LastRow 18, Delete4 is the last tick box read in the call.
            ' Delete5 to Delete15 are not looked at.
            If TransactionArray(StartRow + 3).Deleted = "y" And Delete4.Checked = False Then
                TransactionArray(StartRow + 3).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 3).Deleted = "n" And Delete4.Checked = True Then
                TransactionArray(StartRow + 3).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 5 maps to offset 4. For example, with StartRow 0 and LastRow 3, this block
        ' and all later ones do nothing.
        If StartRow + 4 <= LastRow Then
            ' With StartRow 0 and LastRow 4, this is the last block that runs. Here 4 <= 4 holds,
            ' while row 6 tests 5 <= 4 and stops.
            If TransactionArray(StartRow + 4).Description <> StripSpaces(Description5.Text) Then
                TransactionArray(StartRow + 4).Description = StripSpaces(Description5.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 4).Amount <> StripSpaces(Amount5.Text) Then
                TransactionArray(StartRow + 4).Amount = StripSpaces(Amount5.Text)
                ChangeMade = True
            End If

            ' Choice5 goes through StripSpaces like the typed boxes. Whatever StripSpaces removes
            ' from text is also removed from the chosen entry before it is compared and stored.
            If TransactionArray(StartRow + 4).Choice <> StripSpaces(Choice5.Text) Then
                TransactionArray(StartRow + 4).Choice = StripSpaces(Choice5.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 4).DateYear <> StripSpaces(Year5.Text) Then
                TransactionArray(StartRow + 4).DateYear = StripSpaces(Year5.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 4).DateMonth <> StripSpaces(Month5.Text) Then
                TransactionArray(StartRow + 4).DateMonth = StripSpaces(Month5.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 4).DateDay <> StripSpaces(Day5.Text) Then
                TransactionArray(StartRow + 4).DateDay = StripSpaces(Day5.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 4).Cleared = "y" And Cleared5.Checked = False Then
                TransactionArray(StartRow + 4).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 4).Cleared = "n" And Cleared5.Checked = True Then
                TransactionArray(StartRow + 4).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 4).Deleted = "y" And Delete5.Checked = False Then
                TransactionArray(StartRow + 4).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 4).Deleted = "n" And Delete5.Checked = True Then
                ' Ticking Delete5 on a row whose stored Deleted is "n" marks index StartRow + 4.
                ' With StartRow 0 that is index 4.
                TransactionArray(StartRow + 4).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 6 maps to offset 5.
        If StartRow + 5 <= LastRow Then
            ' The indices read in one call run from StartRow to the smaller of StartRow + 14 and
            ' LastRow. With StartRow 45 and LastRow 50, rows 1 to 6 use indices 45 to 50, and this
            ' is the last block that runs.
            If TransactionArray(StartRow + 5).Description <> StripSpaces(Description6.Text) Then
                TransactionArray(StartRow + 5).Description = StripSpaces(Description6.Text)
                ChangeMade = True
            End If
            ' A difference in Amount6 is written even when the stored entry is marked deleted. The
            ' Deleted flag does not stop the row's other fields from being stored.
            If TransactionArray(StartRow + 5).Amount <> StripSpaces(Amount6.Text) Then
                TransactionArray(StartRow + 5).Amount = StripSpaces(Amount6.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 5).Choice <> StripSpaces(Choice6.Text) Then
                TransactionArray(StartRow + 5).Choice = StripSpaces(Choice6.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 5).DateYear <> StripSpaces(Year6.Text) Then
                TransactionArray(StartRow + 5).DateYear = StripSpaces(Year6.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 5).DateMonth <> StripSpaces(Month6.Text) Then
                TransactionArray(StartRow + 5).DateMonth = StripSpaces(Month6.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 5).DateDay <> StripSpaces(Day6.Text) Then
                TransactionArray(StartRow + 5).DateDay = StripSpaces(Day6.Text)
                ChangeMade = True
            End If
            ' With StartRow 45 and LastRow 50, Cleared6 and Delete6 act on index 50. Rows 7 to 15
            ' have no transaction behind them in that case, so their tick boxes are not read.
            If TransactionArray(StartRow + 5).Cleared = "y" And Cleared6.Checked = False Then
                TransactionArray(StartRow + 5).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 5).Cleared = "n" And Cleared6.Checked = True Then
                TransactionArray(StartRow + 5).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 5).Deleted = "y" And Delete6.Checked = False Then
                TransactionArray(StartRow + 5).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 5).Deleted = "n" And Delete6.Checked = True Then
                TransactionArray(StartRow + 5).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 7 maps to offset 6.
        If StartRow + 6 <= LastRow Then
            ' With StartRow 0 and LastRow 20, every block runs: row 7 writes index 6, and row 15
            ' writes index 14.
            If TransactionArray(StartRow + 6).Description <> StripSpaces(Description7.Text) Then
                TransactionArray(StartRow + 6).Description = StripSpaces(Description7.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 6).Amount <> StripSpaces(Amount7.Text) Then
                TransactionArray(StartRow + 6).Amount = StripSpaces(Amount7.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 6).Choice <> StripSpaces(Choice7.Text) Then
                TransactionArray(StartRow + 6).Choice = StripSpaces(Choice7.Text)
                ChangeMade = True
            End If
            ' Year7, Month7 and Day7 are compared one by one. A date moved to the next month with
            ' the same day number changes only DateMonth, plus DateYear if the year also rolls
            ' over.
            If TransactionArray(StartRow + 6).DateYear <> StripSpaces(Year7.Text) Then
                TransactionArray(StartRow + 6).DateYear = StripSpaces(Year7.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 6).DateMonth <> StripSpaces(Month7.Text) Then
                TransactionArray(StartRow + 6).DateMonth = StripSpaces(Month7.Text)
                ChangeMade = True
            End If
            ' Day7 is stored as its own text. With StartRow 0 it lands in
            ' TransactionArray(6).DateDay, beside the year and month taken from Year7 and Month7.
            If TransactionArray(StartRow + 6).DateDay <> StripSpaces(Day7.Text) Then
                TransactionArray(StartRow + 6).DateDay = StripSpaces(Day7.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 6).Cleared = "y" And Cleared7.Checked = False Then
                TransactionArray(StartRow + 6).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 6).Cleared = "n" And Cleared7.Checked = True Then
                TransactionArray(StartRow + 6).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 6).Deleted = "y" And Delete7.Checked = False Then
                TransactionArray(StartRow + 6).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 6).Deleted = "n" And Delete7.Checked = True Then
                TransactionArray(StartRow + 6).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 8 maps to offset 7. With StartRow 30 and LastRow 37, this is the last row
        ' copied.
        If StartRow + 7 <= LastRow Then
            ' With StartRow 31 and LastRow 37, this block tests 38 <= 37 and is skipped. The last
            ' row copied is then row 7, at index 37.
            If TransactionArray(StartRow + 7).Description <> StripSpaces(Description8.Text) Then
                TransactionArray(StartRow + 7).Description = StripSpaces(Description8.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 7).Amount <> StripSpaces(Amount8.Text) Then
                TransactionArray(StartRow + 7).Amount = StripSpaces(Amount8.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 7).Choice <> StripSpaces(Choice8.Text) Then
                TransactionArray(StartRow + 7).Choice = StripSpaces(Choice8.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 7).DateYear <> StripSpaces(Year8.Text) Then
                TransactionArray(StartRow + 7).DateYear = StripSpaces(Year8.Text)
                ChangeMade = True
            End If
            ' With StartRow 31 and LastRow 40, Month8 writes the DateMonth of index 38. The three
            ' date parts of one row always share the same index.
            If TransactionArray(StartRow + 7).DateMonth <> StripSpaces(Month8.Text) Then
                TransactionArray(StartRow + 7).DateMonth = StripSpaces(Month8.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 7).DateDay <> StripSpaces(Day8.Text) Then
                TransactionArray(StartRow + 7).DateDay = StripSpaces(Day8.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 7).Cleared = "y" And Cleared8.Checked = False Then
                TransactionArray(StartRow + 7).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 7).Cleared = "n" And Cleared8.Checked = True Then
                TransactionArray(StartRow + 7).Cleared = "y"
                ChangeMade = True
            End If
            ' Each flag block sets ChangeMade only on an actual flip. With Deleted "n" and Delete8
            ' unticked, the state already matches and nothing is written.
            If TransactionArray(StartRow + 7).Deleted = "y" And Delete8.Checked = False Then
                TransactionArray(StartRow + 7).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 7).Deleted = "n" And Delete8.Checked = True Then
                TransactionArray(StartRow + 7).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 9 maps to offset 8. With StartRow 30 and LastRow 37, the check is 38 <= 37,
        ' so this row is skipped.
        If StartRow + 8 <= LastRow Then
            ' With StartRow 0 and LastRow 8, screen row 9 writes index 8, the last stored entry,
            ' and rows 10 to 15 are skipped.
            If TransactionArray(StartRow + 8).Description <> StripSpaces(Description9.Text) Then
                TransactionArray(StartRow + 8).Description = StripSpaces(Description9.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 8).Amount <> StripSpaces(Amount9.Text) Then
                TransactionArray(StartRow + 8).Amount = StripSpaces(Amount9.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 8).Choice <> StripSpaces(Choice9.Text) Then
                TransactionArray(StartRow + 8).Choice = StripSpaces(Choice9.Text)
                ChangeMade = True
            End If
            ' Each store happens as soon as its test passes. TransactionArray is therefore updated
            ' field by field through the blocks, not in one step after all fifteen rows have been
            ' compared.
            If TransactionArray(StartRow + 8).DateYear <> StripSpaces(Year9.Text) Then
                TransactionArray(StartRow + 8).DateYear = StripSpaces(Year9.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 8).DateMonth <> StripSpaces(Month9.Text) Then
                TransactionArray(StartRow + 8).DateMonth = StripSpaces(Month9.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 8).DateDay <> StripSpaces(Day9.Text) Then
                TransactionArray(StartRow + 8).DateDay = StripSpaces(Day9.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 8).Cleared = "y" And Cleared9.Checked = False Then
                TransactionArray(StartRow + 8).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 8).Cleared = "n" And Cleared9.Checked = True Then
                TransactionArray(StartRow + 8).Cleared = "y"
                ChangeMade = True
            End If
            ' LastRow is only read in this method, never changed. Marking rows deleted does not
            ' shorten the range tested by the blocks below in this call.
            If TransactionArray(StartRow + 8).Deleted = "y" And Delete9.Checked = False Then
                TransactionArray(StartRow + 8).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 8).Deleted = "n" And Delete9.Checked = True Then
                TransactionArray(StartRow + 8).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 10 maps to offset 9.
        If StartRow + 9 <= LastRow Then
            ' With StartRow 60 and LastRow 70, row 10 writes index 69, and the block for row 11
            ' writes index 70.
            If TransactionArray(StartRow + 9).Description <> StripSpaces(Description10.Text) Then
                TransactionArray(StartRow + 9).Description = StripSpaces(Description10.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 9).Amount <> StripSpaces(Amount10.Text) Then
                TransactionArray(StartRow + 9).Amount = StripSpaces(Amount10.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 9).Choice <> StripSpaces(Choice10.Text) Then
                TransactionArray(StartRow + 9).Choice = StripSpaces(Choice10.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 9).DateYear <> StripSpaces(Year10.Text) Then
                TransactionArray(StartRow + 9).DateYear = StripSpaces(Year10.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 9).DateMonth <> StripSpaces(Month10.Text) Then
                TransactionArray(StartRow + 9).DateMonth = StripSpaces(Month10.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 9).DateDay <> StripSpaces(Day10.Text) Then
                TransactionArray(StartRow + 9).DateDay = StripSpaces(Day10.Text)
                ChangeMade = True
            End If
            ' With StartRow 60, a stored Cleared of "n" at index 69 and a ticked Cleared10 take
            ' the ElseIf below and become "y". An unticked box leaves "n" as it is.
            If TransactionArray(StartRow + 9).Cleared = "y" And Cleared10.Checked = False Then
                TransactionArray(StartRow + 9).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 9).Cleared = "n" And Cleared10.Checked = True Then
                TransactionArray(StartRow + 9).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 9).Deleted = "y" And Delete10.Checked = False Then
                TransactionArray(StartRow + 9).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 9).Deleted = "n" And Delete10.Checked = True Then
                TransactionArray(StartRow + 9).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 11 maps to offset 10.
        If StartRow + 10 <= LastRow Then
            ' With StartRow 60 and LastRow 70, this block runs with index 70. The row 12 test, 71
            ' <= 70, then fails, and rows 12 to 15 are left out.
            If TransactionArray(StartRow + 10).Description <> StripSpaces(Description11.Text) Then
                TransactionArray(StartRow + 10).Description = StripSpaces(Description11.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 10).Amount <> StripSpaces(Amount11.Text) Then
                TransactionArray(StartRow + 10).Amount = StripSpaces(Amount11.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 10).Choice <> StripSpaces(Choice11.Text) Then
                TransactionArray(StartRow + 10).Choice = StripSpaces(Choice11.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 10).DateYear <> StripSpaces(Year11.Text) Then
                TransactionArray(StartRow + 10).DateYear = StripSpaces(Year11.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 10).DateMonth <> StripSpaces(Month11.Text) Then
                TransactionArray(StartRow + 10).DateMonth = StripSpaces(Month11.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 10).DateDay <> StripSpaces(Day11.Text) Then
                TransactionArray(StartRow + 10).DateDay = StripSpaces(Day11.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 10).Cleared = "y" And Cleared11.Checked = False Then
                TransactionArray(StartRow + 10).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 10).Cleared = "n" And Cleared11.Checked = True Then
                TransactionArray(StartRow + 10).Cleared = "y"
                ChangeMade = True
            End If
            ' With StartRow 60, Delete11 marks index 70, the last stored entry in that example.
            ' Ticking Delete12 at the same time has no effect, since row 12 is skipped.
            If TransactionArray(StartRow + 10).Deleted = "y" And Delete11.Checked = False Then
                TransactionArray(StartRow + 10).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 10).Deleted = "n" And Delete11.Checked = True Then
                TransactionArray(StartRow + 10).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 12 maps to offset 11.
        If StartRow + 11 <= LastRow Then
            ' Adding a field to the transactions means adding its test to all fifteen blocks. A
            ' block without the test leaves that field unsaved on its screen row while the other
            ' rows save theirs.
            If TransactionArray(StartRow + 11).Description <> StripSpaces(Description12.Text) Then
                TransactionArray(StartRow + 11).Description = StripSpaces(Description12.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 11).Amount <> StripSpaces(Amount12.Text) Then
                TransactionArray(StartRow + 11).Amount = StripSpaces(Amount12.Text)
                ChangeMade = True
            End If

            ' With StartRow 0 and LastRow 11, Choice12 writes index 11. Rows 13 to 15 are skipped,
            ' since 12 <= 11 fails.
            If TransactionArray(StartRow + 11).Choice <> StripSpaces(Choice12.Text) Then
                TransactionArray(StartRow + 11).Choice = StripSpaces(Choice12.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 11).DateYear <> StripSpaces(Year12.Text) Then
                TransactionArray(StartRow + 11).DateYear = StripSpaces(Year12.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 11).DateMonth <> StripSpaces(Month12.Text) Then
                TransactionArray(StartRow + 11).DateMonth = StripSpaces(Month12.Text)
                ChangeMade = True
            End If
            ' Day12 is read only when StartRow + 11 <= LastRow. With StartRow 0, that needs a
            ' LastRow of at least 11.
            If TransactionArray(StartRow + 11).DateDay <> StripSpaces(Day12.Text) Then
                TransactionArray(StartRow + 11).DateDay = StripSpaces(Day12.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 11).Cleared = "y" And Cleared12.Checked = False Then
                TransactionArray(StartRow + 11).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 11).Cleared = "n" And Cleared12.Checked = True Then
                TransactionArray(StartRow + 11).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 11).Deleted = "y" And Delete12.Checked = False Then
                TransactionArray(StartRow + 11).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 11).Deleted = "n" And Delete12.Checked = True Then
                TransactionArray(StartRow + 11).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 13 maps to offset 12.
        If StartRow + 12 <= LastRow Then
            ' With StartRow 15 and LastRow 27, row 13 writes index 27, the last stored entry, and
            ' rows 14 and 15 are skipped.
            If TransactionArray(StartRow + 12).Description <> StripSpaces(Description13.Text) Then
                TransactionArray(StartRow + 12).Description = StripSpaces(Description13.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 12).Amount <> StripSpaces(Amount13.Text) Then
                TransactionArray(StartRow + 12).Amount = StripSpaces(Amount13.Text)
                ChangeMade = True
            End If

            ' With StartRow 15, Choice13 is stored at index 27 only when its stripped text
            ' differs. A choice that reads the same as before counts as no change.
            If TransactionArray(StartRow + 12).Choice <> StripSpaces(Choice13.Text) Then
                TransactionArray(StartRow + 12).Choice = StripSpaces(Choice13.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 12).DateYear <> StripSpaces(Year13.Text) Then
                TransactionArray(StartRow + 12).DateYear = StripSpaces(Year13.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 12).DateMonth <> StripSpaces(Month13.Text) Then
                TransactionArray(StartRow + 12).DateMonth = StripSpaces(Month13.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 12).DateDay <> StripSpaces(Day13.Text) Then
                TransactionArray(StartRow + 12).DateDay = StripSpaces(Day13.Text)
                ChangeMade = True
            End If
            ' A row whose flags and text all match stores nothing and leaves ChangeMade as the
            ' earlier rows left it. With fourteen unchanged rows and one edited description on row
            ' 2, ChangeMade still ends True.
            If TransactionArray(StartRow + 12).Cleared = "y" And Cleared13.Checked = False Then
                TransactionArray(StartRow + 12).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 12).Cleared = "n" And Cleared13.Checked = True Then
                TransactionArray(StartRow + 12).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 12).Deleted = "y" And Delete13.Checked = False Then
                TransactionArray(StartRow + 12).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 12).Deleted = "n" And Delete13.Checked = True Then
                TransactionArray(StartRow + 12).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 14 maps to offset 13.
        If StartRow + 13 <= LastRow Then
            ' Row 14 maps to index StartRow + 13. With StartRow 15 and LastRow 28, this is the
            ' last block that runs.
            If TransactionArray(StartRow + 13).Description <> StripSpaces(Description14.Text) Then
                TransactionArray(StartRow + 13).Description = StripSpaces(Description14.Text)
                ChangeMade = True
            End If
            ' With StartRow 15 and LastRow 28, Amount14 writes index 28. An Amount15 edit made
            ' before the same call is not stored, because row 15 is skipped.
            If TransactionArray(StartRow + 13).Amount <> StripSpaces(Amount14.Text) Then
                TransactionArray(StartRow + 13).Amount = StripSpaces(Amount14.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 13).Choice <> StripSpaces(Choice14.Text) Then
                TransactionArray(StartRow + 13).Choice = StripSpaces(Choice14.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 13).DateYear <> StripSpaces(Year14.Text) Then
                TransactionArray(StartRow + 13).DateYear = StripSpaces(Year14.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 13).DateMonth <> StripSpaces(Month14.Text) Then
                TransactionArray(StartRow + 13).DateMonth = StripSpaces(Month14.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 13).DateDay <> StripSpaces(Day14.Text) Then
                TransactionArray(StartRow + 13).DateDay = StripSpaces(Day14.Text)
                ChangeMade = True
            End If
            ' With StartRow 15 and LastRow 28, Cleared14 acts on index 28, and Cleared15 is not
            ' read.
            If TransactionArray(StartRow + 13).Cleared = "y" And Cleared14.Checked = False Then
                TransactionArray(StartRow + 13).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 13).Cleared = "n" And Cleared14.Checked = True Then
                TransactionArray(StartRow + 13).Cleared = "y"
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 13).Deleted = "y" And Delete14.Checked = False Then
                TransactionArray(StartRow + 13).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 13).Deleted = "n" And Delete14.Checked = True Then
                TransactionArray(StartRow + 13).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' Screen row 15 maps to offset 14, the last one on screen. Transactions past StartRow + 14
        ' are not shown, and this method leaves them untouched.
        If StartRow + 14 <= LastRow Then
            ' With StartRow 15 and LastRow 29, the test 29 <= 29 holds and row 15 writes index 29.
            ' With LastRow 40 instead, indices 30 to 40 stay as they are.
            If TransactionArray(StartRow + 14).Description <> StripSpaces(Description15.Text) Then
                TransactionArray(StartRow + 14).Description = StripSpaces(Description15.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 14).Amount <> StripSpaces(Amount15.Text) Then
                TransactionArray(StartRow + 14).Amount = StripSpaces(Amount15.Text)
                ChangeMade = True
            End If

            If TransactionArray(StartRow + 14).Choice <> StripSpaces(Choice15.Text) Then
                TransactionArray(StartRow + 14).Choice = StripSpaces(Choice15.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 14).DateYear <> StripSpaces(Year15.Text) Then
                TransactionArray(StartRow + 14).DateYear = StripSpaces(Year15.Text)
                ChangeMade = True
            End If
            If TransactionArray(StartRow + 14).DateMonth <> StripSpaces(Month15.Text) Then
                TransactionArray(StartRow + 14).DateMonth = StripSpaces(Month15.Text)
                ChangeMade = True
            End If
            ' Day15 is the last text field tested. With StartRow 15 and LastRow 29, it writes
            ' TransactionArray(29).DateDay.
            If TransactionArray(StartRow + 14).DateDay <> StripSpaces(Day15.Text) Then
                TransactionArray(StartRow + 14).DateDay = StripSpaces(Day15.Text)
                ChangeMade = True
            End If
            ' Cleared15 and Delete15 are the last controls read. Any store they make counts toward
            ' the SaveButton test that follows the blocks.
            If TransactionArray(StartRow + 14).Cleared = "y" And Cleared15.Checked = False Then
                TransactionArray(StartRow + 14).Cleared = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 14).Cleared = "n" And Cleared15.Checked = True Then
                TransactionArray(StartRow + 14).Cleared = "y"
                ChangeMade = True
            End If
            ' When StartRow is greater than LastRow, every block, this one included, is skipped
            ' and nothing is written. Only the SaveButton test after the blocks runs.
            If TransactionArray(StartRow + 14).Deleted = "y" And Delete15.Checked = False Then
                TransactionArray(StartRow + 14).Deleted = "n"
                ChangeMade = True
            ElseIf TransactionArray(StartRow + 14).Deleted = "n" And Delete15.Checked = True Then
                TransactionArray(StartRow + 14).Deleted = "y"
                ChangeMade = True
            End If
        End If
        ' This runs once, after all fifteen rows, so a change in any row counts. ChangeMade is
        ' never reset here, so the button is also shown when an earlier call noted a change and
        ' this one found none. Nothing here hides the button: while SaveDisabled is True it is
        ' left as it was, not hidden.
        If ChangeMade = True And SaveDisabled = False Then SaveButton.Visible = True

    End Sub
End Class
