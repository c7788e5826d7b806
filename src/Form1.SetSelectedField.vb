' Moves keyboard focus to the on-screen box that shows one stored value, chosen by a short code
' string passed to SetSelectedField. The code's first character picks the kind of field, its
' second picks the list the value comes from (t, d, c or s), and any remaining characters give the
' entry's index in that list. For the t and d lists the method reads that entry from
' TransactionArray or DirectDebitArray. It then scans fifteen numbered rows of boxes of the chosen
' kind and focuses the first row whose StripSpaces text equals the entry's value, or row 15 when
' none do. For the c and s lists it focuses one fixed control and reads neither array.
Partial Public Class Form1 : Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects SelectedField to hold at least two characters: a one-character field kind, a
    ''' one-character list letter, then the index. For example, "5t12" asks for field kind 5 of
    ''' entry 12 in the t list. The kind is always exactly one character, so only the ten digits can
    ''' encode a kind. The index may run to any number of digits. Nothing is returned; the only
    ''' visible effect is which control receives focus.
    ''' </summary>
    Private Sub SetSelectedField(ByVal SelectedField As String)

        ' Scratch string for the three slices below. Each slice starts from a fresh copy of
        ' SelectedField.
        Dim TempString As String
        ' Always a single character, since it is sliced down to the first character of the code.
        Dim FieldType As String
        ' Compared with the = operator against lower-case "t", "d", "c" and "s". An upper-case
        ' letter matches none of them unless the project's Option Compare setting makes text
        ' comparison case-insensitive.
        Dim ArrayType As String
        ' Holds the index as text, not as a number. Every lookup below converts it again with
        ' CInt, so empty or non-numeric index text only raises an exception once a t or d branch
        ' performs its first lookup.
        Dim TempCount As String

        TempString = SelectedField
        ' Remove(1, Length - 1) keeps only the first character. For "5t12", which has length 4, it
        ' drops 3 characters starting at index 1 and leaves "5". A one-character code still passes
        ' this step, because Remove(1, 0) on a one-character string is allowed.
        FieldType = TempString.Remove(1, TempString.Length - 1)

        ' The copy is refreshed here because the middle slice overwrites TempString with a
        ' shortened string. Without the refresh, the index slice that follows would start from the
        ' wrong text.
        TempString = SelectedField
        ' Dropping the first character turns "5t12" into "t12".
        TempString = TempString.Remove(0, 1)
        ' Keeping the first character of "t12" gives "t". A one-character code fails at this
        ' point: the remainder is empty, so the count works out to -1 and Remove throws
        ' ArgumentOutOfRangeException.
        ArrayType = TempString.Remove(1, TempString.Length - 1)

        TempString = SelectedField
        ' Everything after the first two characters is the index, so "5t12" gives "12". A
        ' two-character code such as "1c" leaves an empty string. The c and s branches never read
        ' that string, but the t and d lookups cannot convert it.
        TempCount = TempString.Remove(0, 2)


        ' The four list checks are separate If blocks, but at most one can run because
        ' ArrayType is a single character. A list letter other than t, d, c or s leaves focus
        ' where it was.
        If ArrayType = "t" Then ' transaction array.
            ' FieldType is a String compared with a number, so VB converts it to a number before
            ' comparing. A first character that is not a digit throws InvalidCastException here.
            ' It does not fall through to the year branch.
            If FieldType = 1 Then
                ' Rows are tried in order from 1 to 15, and the first row whose StripSpaces text
                ' equals the stored Description wins. When two rows show the same value, the
                ' lower-numbered row takes focus. Each condition fetches the entry again with
                ' CInt(TempCount), so every test reads the array as it stands at that moment.
                If StripSpaces(Description1.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description1.Select()
                ElseIf StripSpaces(Description2.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description2.Select()
                ElseIf StripSpaces(Description3.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description3.Select()
                ElseIf StripSpaces(Description4.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description4.Select()
                ElseIf StripSpaces(Description5.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description5.Select()
                ElseIf StripSpaces(Description6.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description6.Select()
                ElseIf StripSpaces(Description7.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description7.Select()
                ElseIf StripSpaces(Description8.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description8.Select()
                ElseIf StripSpaces(Description9.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description9.Select()
                ElseIf StripSpaces(Description10.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description10.Select()
                ElseIf StripSpaces(Description11.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description11.Select()
                ElseIf StripSpaces(Description12.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description12.Select()
                ElseIf StripSpaces(Description13.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description13.Select()
                ElseIf StripSpaces(Description14.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description14.Select()
                ElseIf StripSpaces(Description15.Text) = TransactionArray(CInt(TempCount)).Description Then
                    Description15.Select()
                Else
                    ' No row matched, so focus falls back to row 15, the same box a match on the
                    ' last test would pick. Where focus lands therefore cannot tell a missing
                    ' value apart from one found in row 15.
                    Description15.Select()
                End If
            ElseIf FieldType = 2 Then
                ' Amount rows use the same first-match order. The test compares StripSpaces
                ' output, not the raw box text, so a box that differs from the stored amount only
                ' in what StripSpaces removes still counts as a match.
                If StripSpaces(Amount1.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount1.Select()
                ElseIf StripSpaces(Amount2.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount2.Select()
                ElseIf StripSpaces(Amount3.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount3.Select()
                ElseIf StripSpaces(Amount4.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount4.Select()
                ElseIf StripSpaces(Amount5.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount5.Select()
                ElseIf StripSpaces(Amount6.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount6.Select()
                ElseIf StripSpaces(Amount7.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount7.Select()
                ElseIf StripSpaces(Amount8.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount8.Select()
                ElseIf StripSpaces(Amount9.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount9.Select()
                ElseIf StripSpaces(Amount10.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount10.Select()
                ElseIf StripSpaces(Amount11.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount11.Select()
                ElseIf StripSpaces(Amount12.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount12.Select()
                ElseIf StripSpaces(Amount13.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount13.Select()
                ElseIf StripSpaces(Amount14.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount14.Select()
                ElseIf StripSpaces(Amount15.Text) = TransactionArray(CInt(TempCount)).Amount Then
                    Amount15.Select()
                Else
                    ' Falls back to Amount15 when no amount box matched.
                    Amount15.Select()
                End If
            ElseIf FieldType = 3 Then
                ' Kind 3 searches the Choice boxes against the entry's Choice value, with the same
                ' lowest-row-first rule.
                If StripSpaces(Choice1.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice1.Select()
                ElseIf StripSpaces(Choice2.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice2.Select()
                ElseIf StripSpaces(Choice3.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice3.Select()
                ElseIf StripSpaces(Choice4.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice4.Select()
                ElseIf StripSpaces(Choice5.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice5.Select()
                ElseIf StripSpaces(Choice6.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice6.Select()
                ElseIf StripSpaces(Choice7.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice7.Select()
                ElseIf StripSpaces(Choice8.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice8.Select()
                ElseIf StripSpaces(Choice9.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice9.Select()
                ElseIf StripSpaces(Choice10.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice10.Select()
                ElseIf StripSpaces(Choice11.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice11.Select()
                ElseIf StripSpaces(Choice12.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice12.Select()
                ElseIf StripSpaces(Choice13.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice13.Select()
                ElseIf StripSpaces(Choice14.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice14.Select()
                ElseIf StripSpaces(Choice15.Text) = TransactionArray(CInt(TempCount)).Choice Then
                    Choice15.Select()
                Else
                    ' Falls back to Choice15 when no choice box matched.
                    Choice15.Select()
                End If
            ElseIf FieldType = 4 Then
                ' Kind 4 compares the Day boxes with the entry's DateDay. Boxes in different rows
                ' that show the same day number resolve to the lower-numbered row.
                If StripSpaces(Day1.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day1.Select()
                ElseIf StripSpaces(Day2.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day2.Select()
                ElseIf StripSpaces(Day3.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day3.Select()
                ElseIf StripSpaces(Day4.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day4.Select()
                ElseIf StripSpaces(Day5.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day5.Select()
                ElseIf StripSpaces(Day6.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day6.Select()
                ElseIf StripSpaces(Day7.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day7.Select()
                ElseIf StripSpaces(Day8.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day8.Select()
                ElseIf StripSpaces(Day9.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day9.Select()
                ElseIf StripSpaces(Day10.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day10.Select()
                ElseIf StripSpaces(Day11.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day11.Select()
                ElseIf StripSpaces(Day12.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day12.Select()
                ElseIf StripSpaces(Day13.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day13.Select()
                ElseIf StripSpaces(Day14.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day14.Select()
                ElseIf StripSpaces(Day15.Text) = TransactionArray(CInt(TempCount)).DateDay Then
                    Day15.Select()
                Else
                    ' Falls back to Day15 when no day box matched.
                    Day15.Select()
                End If
            ElseIf FieldType = 5 Then
                ' Kind 5 compares the Month boxes with the entry's DateMonth, in the same row
                ' order.
                If StripSpaces(Month1.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month1.Select()
                ElseIf StripSpaces(Month2.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month2.Select()
                ElseIf StripSpaces(Month3.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month3.Select()
                ElseIf StripSpaces(Month4.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month4.Select()
                ElseIf StripSpaces(Month5.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month5.Select()
                ElseIf StripSpaces(Month6.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month6.Select()
                ElseIf StripSpaces(Month7.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month7.Select()
                ElseIf StripSpaces(Month8.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month8.Select()
                ElseIf StripSpaces(Month9.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month9.Select()
                ElseIf StripSpaces(Month10.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month10.Select()
                ElseIf StripSpaces(Month11.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month11.Select()
                ElseIf StripSpaces(Month12.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month12.Select()
                ElseIf StripSpaces(Month13.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month13.Select()
                ElseIf StripSpaces(Month14.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month14.Select()
                ElseIf StripSpaces(Month15.Text) = TransactionArray(CInt(TempCount)).DateMonth Then
                    Month15.Select()
                Else
                    ' Falls back to Month15 when no month box matched.
                    Month15.Select()
                End If
            Else
                ' This Else catches every kind other than 1 to 5, so 6, 7, 8, 9 and 0 all search
                ' the Year rows. For example, "7t3" searches the Year boxes for
                ' TransactionArray(3).DateYear, even though kind 7 means the Days rows in the d
                ' list.
                If StripSpaces(Year1.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year1.Select()
                ElseIf StripSpaces(Year2.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year2.Select()
                ElseIf StripSpaces(Year3.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year3.Select()
                ElseIf StripSpaces(Year4.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year4.Select()
                ElseIf StripSpaces(Year5.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year5.Select()
                ElseIf StripSpaces(Year6.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year6.Select()
                ElseIf StripSpaces(Year7.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year7.Select()
                ElseIf StripSpaces(Year8.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year8.Select()
                ElseIf StripSpaces(Year9.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year9.Select()
                ElseIf StripSpaces(Year10.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year10.Select()
                ElseIf StripSpaces(Year11.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year11.Select()
                ElseIf StripSpaces(Year12.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year12.Select()
                ElseIf StripSpaces(Year13.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year13.Select()
                ElseIf StripSpaces(Year14.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year14.Select()
                ElseIf StripSpaces(Year15.Text) = TransactionArray(CInt(TempCount)).DateYear Then
                    Year15.Select()
                Else
                    ' Falls back to Year15 when no year box matched.
                    Year15.Select()
                End If
            End If
        End If

        ' The d branch searches the same Description, Amount and Choice boxes as the t branch, and
        ' only the array the stored value is read from differs. A t code and a d code can
        ' therefore focus the same box.
        If ArrayType = "d" Then ' direct debit array.
            ' The d list has its own kind table: 1 to 3 mean the same as in the t list, 7 picks
            ' Days, and every other kind, including 4 and 5, picks Weeks.
            If FieldType = 1 Then
                ' First match from row 1 wins, and DirectDebitArray is indexed again with
                ' CInt(TempCount) in each test.
                If StripSpaces(Description1.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description1.Select()
                ElseIf StripSpaces(Description2.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description2.Select()
                ElseIf StripSpaces(Description3.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description3.Select()
                ElseIf StripSpaces(Description4.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description4.Select()
                ElseIf StripSpaces(Description5.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description5.Select()
                ElseIf StripSpaces(Description6.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description6.Select()
                ElseIf StripSpaces(Description7.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description7.Select()
                ElseIf StripSpaces(Description8.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description8.Select()
                ElseIf StripSpaces(Description9.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description9.Select()
                ElseIf StripSpaces(Description10.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description10.Select()
                ElseIf StripSpaces(Description11.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description11.Select()
                ElseIf StripSpaces(Description12.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description12.Select()
                ElseIf StripSpaces(Description13.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description13.Select()
                ElseIf StripSpaces(Description14.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description14.Select()
                ElseIf StripSpaces(Description15.Text) = DirectDebitArray(CInt(TempCount)).Description Then
                    Description15.Select()
                Else
                    ' Falls back to Description15 when no description box matched.
                    Description15.Select()
                End If
            ElseIf FieldType = 2 Then
                ' Kind 2 compares the Amount boxes with the direct debit entry's Amount, in the
                ' same row order.
                If StripSpaces(Amount1.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount1.Select()
                ElseIf StripSpaces(Amount2.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount2.Select()
                ElseIf StripSpaces(Amount3.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount3.Select()
                ElseIf StripSpaces(Amount4.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount4.Select()
                ElseIf StripSpaces(Amount5.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount5.Select()
                ElseIf StripSpaces(Amount6.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount6.Select()
                ElseIf StripSpaces(Amount7.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount7.Select()
                ElseIf StripSpaces(Amount8.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount8.Select()
                ElseIf StripSpaces(Amount9.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount9.Select()
                ElseIf StripSpaces(Amount10.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount10.Select()
                ElseIf StripSpaces(Amount11.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount11.Select()
                ElseIf StripSpaces(Amount12.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount12.Select()
                ElseIf StripSpaces(Amount13.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount13.Select()
                ElseIf StripSpaces(Amount14.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount14.Select()
                ElseIf StripSpaces(Amount15.Text) = DirectDebitArray(CInt(TempCount)).Amount Then
                    Amount15.Select()
                Else
                    ' Falls back to Amount15 when no amount box matched.
                    Amount15.Select()
                End If
            ElseIf FieldType = 3 Then
                ' Kind 3 compares the Choice boxes with the direct debit entry's Choice.
                If StripSpaces(Choice1.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice1.Select()
                ElseIf StripSpaces(Choice2.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice2.Select()
                ElseIf StripSpaces(Choice3.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice3.Select()
                ElseIf StripSpaces(Choice4.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice4.Select()
                ElseIf StripSpaces(Choice5.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice5.Select()
                ElseIf StripSpaces(Choice6.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice6.Select()
                ElseIf StripSpaces(Choice7.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice7.Select()
                ElseIf StripSpaces(Choice8.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice8.Select()
                ElseIf StripSpaces(Choice9.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice9.Select()
                ElseIf StripSpaces(Choice10.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice10.Select()
                ElseIf StripSpaces(Choice11.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice11.Select()
                ElseIf StripSpaces(Choice12.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice12.Select()
                ElseIf StripSpaces(Choice13.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice13.Select()
                ElseIf StripSpaces(Choice14.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice14.Select()
                ElseIf StripSpaces(Choice15.Text) = DirectDebitArray(CInt(TempCount)).Choice Then
                    Choice15.Select()
                Else
                    ' Falls back to Choice15 when no choice box matched.
                    Choice15.Select()
                End If
            ElseIf FieldType = 7 Then
                ' Kind 7 is the only code that reaches the Days rows. It is tested by number,
                ' while kinds 4 and 5 are not tested here and so fall through to Weeks.
                If StripSpaces(Days1.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days1.Select()
                ElseIf StripSpaces(Days2.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days2.Select()
                ElseIf StripSpaces(Days3.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days3.Select()
                ElseIf StripSpaces(Days4.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days4.Select()
                ElseIf StripSpaces(Days5.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days5.Select()
                ElseIf StripSpaces(Days6.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days6.Select()
                ElseIf StripSpaces(Days7.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days7.Select()
                ElseIf StripSpaces(Days8.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days8.Select()
                ElseIf StripSpaces(Days9.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days9.Select()
                ElseIf StripSpaces(Days10.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days10.Select()
                ElseIf StripSpaces(Days11.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days11.Select()
                ElseIf StripSpaces(Days12.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days12.Select()
                ElseIf StripSpaces(Days13.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days13.Select()
                ElseIf StripSpaces(Days14.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days14.Select()
                ElseIf StripSpaces(Days15.Text) = DirectDebitArray(CInt(TempCount)).DayNo Then
                    Days15.Select()
                Else
                    ' Falls back to Days15 when no days box matched.
                    Days15.Select()
                End If
            Else
                ' Every kind other than 1, 2, 3 or 7 lands here. For example, "4d2" compares the
                ' Weeks boxes with DirectDebitArray(2).WeekNo.
                If StripSpaces(Weeks1.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks1.Select()
                ElseIf StripSpaces(Weeks2.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks2.Select()
                ElseIf StripSpaces(Weeks3.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks3.Select()
                ElseIf StripSpaces(Weeks4.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks4.Select()
                ElseIf StripSpaces(Weeks5.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks5.Select()
                ElseIf StripSpaces(Weeks6.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks6.Select()
                ElseIf StripSpaces(Weeks7.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks7.Select()
                ElseIf StripSpaces(Weeks8.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks8.Select()
                ElseIf StripSpaces(Weeks9.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks9.Select()
                ElseIf StripSpaces(Weeks10.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks10.Select()
                ElseIf StripSpaces(Weeks11.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks11.Select()
                ElseIf StripSpaces(Weeks12.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks12.Select()
                ElseIf StripSpaces(Weeks13.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks13.Select()
                ElseIf StripSpaces(Weeks14.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks14.Select()
                ElseIf StripSpaces(Weeks15.Text) = DirectDebitArray(CInt(TempCount)).WeekNo Then
                    Weeks15.Select()
                Else
                    ' Falls back to Weeks15 when no weeks box matched.
                    Weeks15.Select()
                End If
            End If
        End If

        If ArrayType = "c" Then ' categories array.
            ' Kind 1 picks AccountNames, and every other kind goes to OpeningBalances. This
            ' comparison still converts FieldType to a number, so a non-digit first character
            ' throws here as well.
            If FieldType = 1 Then
                ' No value is compared and the index is ignored, so "1c" and "1c99" both end here.
                AccountNames.Select()
            Else
                ' Reached by any digit other than 1, such as "2c" or "9c".
                OpeningBalances.Select()
            End If
        End If

        ' The settings list has a single target, so neither the field kind nor the entry index is
        ' read. For this list the first character need not be a digit, because FieldType is never
        ' compared.
        If ArrayType = "s" Then ' settings array.
            OrderToggle.Select()
        End If

    End Sub

End Class
