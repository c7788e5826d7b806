' Copies the setup form's edited values back into the in-memory account data and the direct-debit
' rows, and raises DDChangeMade whenever a stored value differs from what the controls now show.
' The account name, opening balance and the two account check boxes go to the active account.
' Fifteen numbered groups of controls (Description, Amount, Choice, Days, Weeks, Delete, suffixed
' 1 to 15) are then written position by position into DirectDebitArray, starting at row
' DDStartRow. Text values pass through StripSpaces before both the comparison and the assignment,
' so a field is rewritten only when its StripSpaces form differs. After every field has been
' checked, the save button is shown if a change was flagged and SaveDisabled is False.
Option Strict Off
Option Explicit On

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

#Region "Methods"

	''' <summary>
	''' The controls map to rows purely by position, so DDStartRow must still point at the rows the
	''' form was filled from, and DDStartRow + 14 must be a valid row. ActiveAccountNo must also
	''' index an existing account. If DDStartRow has moved on before this runs, the visible boxes
	''' are written over the wrong rows. No field is validated here, and nothing is written to a
	''' file; the method only updates memory and the change flag.
	''' </summary>
	Private Sub GetSetupArray()
        'Saves the setup form entries as the current data.
        If ActiveAccountName <> StripSpaces(AccountNames.Text) Then
            'The setup form account name has been changed from the array/files so
            'change it in the array.  
            ActiveAccountName = StripSpaces(AccountNames.Text)
            'Save the change in the file.
            DDChangeMade = True
        End If
        ' The balance is compared and assigned as StripSpaces returns it, with no numeric check in
        ' this method, so any typed value is kept as it stands.
        If Accounts(ActiveAccountNo).OpeningBalance <> StripSpaces(OpeningBalances.Text) Then
            Accounts(ActiveAccountNo).OpeningBalance = StripSpaces(OpeningBalances.Text)
            DDChangeMade = True
        End If
        ' Check boxes are compared as Booleans without StripSpaces, and both ticking and unticking
        ' count as a change.
        If Accounts(ActiveAccountNo).NewAccount <> NewAccountBox.Checked Then
            Accounts(ActiveAccountNo).NewAccount = NewAccountBox.Checked
            DDChangeMade = True
        End If
        ' Only the tick is recorded on the account here; this method removes nothing from
        ' Accounts.
        If Accounts(ActiveAccountNo).RemoveAccount <> RemoveAccountBox.Checked Then
            Accounts(ActiveAccountNo).RemoveAccount = RemoveAccountBox.Checked
            DDChangeMade = True
        End If
        ' Row block 1 of 15: the control suffix n maps to row DDStartRow + n - 1. For example,
        ' with DDStartRow = 15, Description1 goes to row 15 and Description15 to row 29. Each
        ' field is compared and copied separately, so only fields that differ are overwritten.
        If DirectDebitArray(DDStartRow).Description <> StripSpaces(Description1.Text) Then
            DirectDebitArray(DDStartRow).Description = StripSpaces(Description1.Text)
            DDChangeMade = True
        End If
        ' The amount is kept as the StripSpaces text and is not parsed here, so a non-numeric
        ' entry is stored unchanged.
        If DirectDebitArray(DDStartRow).Amount <> StripSpaces(Amount1.Text) Then
            DirectDebitArray(DDStartRow).Amount = StripSpaces(Amount1.Text)
            DDChangeMade = True
        End If
        ' Choice is handled like the other text fields: compared in its StripSpaces form and
        ' copied only when different.
        If DirectDebitArray(DDStartRow).Choice <> StripSpaces(Choice1.Text) Then
            DirectDebitArray(DDStartRow).Choice = StripSpaces(Choice1.Text)
            DDChangeMade = True
        End If
        ' DayNo is filled from the Days box and WeekNo from the Weeks box. Both are compared as
        ' text.
        If DirectDebitArray(DDStartRow).DayNo <> StripSpaces(Days1.Text) Then
            DirectDebitArray(DDStartRow).DayNo = StripSpaces(Days1.Text)
            DDChangeMade = True
        End If
        ' This is the last text field of the row; the Delete check box is handled next with a
        ' different rule.
        If DirectDebitArray(DDStartRow).WeekNo <> StripSpaces(Weeks1.Text) Then
            DirectDebitArray(DDStartRow).WeekNo = StripSpaces(Weeks1.Text)
            DDChangeMade = True
        End If
        ' Deleted holds "y" or "n", not a Boolean, so the check box state is translated in each
        ' direction. Any other stored value, such as an uppercase "Y", matches neither branch and
        ' is left as it is, with no change flagged.
        If DirectDebitArray(DDStartRow).Deleted = "y" And Delete1.Checked = False Then
            DirectDebitArray(DDStartRow).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow).Deleted = "n" And Delete1.Checked = True Then
            DirectDebitArray(DDStartRow).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 2 maps the controls suffixed 2 to DDStartRow + 1. It repeats the first block's
        ' rules exactly.
        If DirectDebitArray(DDStartRow + 1).Description <> StripSpaces(Description2.Text) Then
            DirectDebitArray(DDStartRow + 1).Description = StripSpaces(Description2.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 1).Amount <> StripSpaces(Amount2.Text) Then
            DirectDebitArray(DDStartRow + 1).Amount = StripSpaces(Amount2.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 1).Choice <> StripSpaces(Choice2.Text) Then
            DirectDebitArray(DDStartRow + 1).Choice = StripSpaces(Choice2.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 1).DayNo <> StripSpaces(Days2.Text) Then
            DirectDebitArray(DDStartRow + 1).DayNo = StripSpaces(Days2.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 1).WeekNo <> StripSpaces(Weeks2.Text) Then
            DirectDebitArray(DDStartRow + 1).WeekNo = StripSpaces(Weeks2.Text)
            DDChangeMade = True
        End If
        ' As in the first row, only the "y" and "n" values of Deleted are switched by Delete2.
        If DirectDebitArray(DDStartRow + 1).Deleted = "y" And Delete2.Checked = False Then
            DirectDebitArray(DDStartRow + 1).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 1).Deleted = "n" And Delete2.Checked = True Then
            DirectDebitArray(DDStartRow + 1).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 3 maps the controls suffixed 3 to DDStartRow + 2. Each block is independent,
        ' so editing one row never touches another.
        If DirectDebitArray(DDStartRow + 2).Description <> StripSpaces(Description3.Text) Then
            DirectDebitArray(DDStartRow + 2).Description = StripSpaces(Description3.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 2).Amount <> StripSpaces(Amount3.Text) Then
            DirectDebitArray(DDStartRow + 2).Amount = StripSpaces(Amount3.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 2).Choice <> StripSpaces(Choice3.Text) Then
            DirectDebitArray(DDStartRow + 2).Choice = StripSpaces(Choice3.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 2).DayNo <> StripSpaces(Days3.Text) Then
            DirectDebitArray(DDStartRow + 2).DayNo = StripSpaces(Days3.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 2).WeekNo <> StripSpaces(Weeks3.Text) Then
            DirectDebitArray(DDStartRow + 2).WeekNo = StripSpaces(Weeks3.Text)
            DDChangeMade = True
        End If
        ' Delete3 flips Deleted between "y" and "n" only. The row stays in the array either way;
        ' this method never removes rows.
        If DirectDebitArray(DDStartRow + 2).Deleted = "y" And Delete3.Checked = False Then
            DirectDebitArray(DDStartRow + 2).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 2).Deleted = "n" And Delete3.Checked = True Then
            DirectDebitArray(DDStartRow + 2).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 4 maps the controls suffixed 4 to DDStartRow + 3. For example, with DDStartRow
        ' = 0 it writes row 3.
        If DirectDebitArray(DDStartRow + 3).Description <> StripSpaces(Description4.Text) Then
            DirectDebitArray(DDStartRow + 3).Description = StripSpaces(Description4.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 3).Amount <> StripSpaces(Amount4.Text) Then
            DirectDebitArray(DDStartRow + 3).Amount = StripSpaces(Amount4.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 3).Choice <> StripSpaces(Choice4.Text) Then
            DirectDebitArray(DDStartRow + 3).Choice = StripSpaces(Choice4.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 3).DayNo <> StripSpaces(Days4.Text) Then
            DirectDebitArray(DDStartRow + 3).DayNo = StripSpaces(Days4.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 3).WeekNo <> StripSpaces(Weeks4.Text) Then
            DirectDebitArray(DDStartRow + 3).WeekNo = StripSpaces(Weeks4.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 3).Deleted = "y" And Delete4.Checked = False Then
            DirectDebitArray(DDStartRow + 3).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 3).Deleted = "n" And Delete4.Checked = True Then
            DirectDebitArray(DDStartRow + 3).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 5 maps the controls suffixed 5 to DDStartRow + 4.
        If DirectDebitArray(DDStartRow + 4).Description <> StripSpaces(Description5.Text) Then
            DirectDebitArray(DDStartRow + 4).Description = StripSpaces(Description5.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 4).Amount <> StripSpaces(Amount5.Text) Then
            DirectDebitArray(DDStartRow + 4).Amount = StripSpaces(Amount5.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 4).Choice <> StripSpaces(Choice5.Text) Then
            DirectDebitArray(DDStartRow + 4).Choice = StripSpaces(Choice5.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 4).DayNo <> StripSpaces(Days5.Text) Then
            DirectDebitArray(DDStartRow + 4).DayNo = StripSpaces(Days5.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 4).WeekNo <> StripSpaces(Weeks5.Text) Then
            DirectDebitArray(DDStartRow + 4).WeekNo = StripSpaces(Weeks5.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 4).Deleted = "y" And Delete5.Checked = False Then
            DirectDebitArray(DDStartRow + 4).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 4).Deleted = "n" And Delete5.Checked = True Then
            DirectDebitArray(DDStartRow + 4).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 6 maps the controls suffixed 6 to DDStartRow + 5. A row whose boxes match the
        ' stored values leaves DDChangeMade as it was.
        If DirectDebitArray(DDStartRow + 5).Description <> StripSpaces(Description6.Text) Then
            DirectDebitArray(DDStartRow + 5).Description = StripSpaces(Description6.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 5).Amount <> StripSpaces(Amount6.Text) Then
            DirectDebitArray(DDStartRow + 5).Amount = StripSpaces(Amount6.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 5).Choice <> StripSpaces(Choice6.Text) Then
            DirectDebitArray(DDStartRow + 5).Choice = StripSpaces(Choice6.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 5).DayNo <> StripSpaces(Days6.Text) Then
            DirectDebitArray(DDStartRow + 5).DayNo = StripSpaces(Days6.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 5).WeekNo <> StripSpaces(Weeks6.Text) Then
            DirectDebitArray(DDStartRow + 5).WeekNo = StripSpaces(Weeks6.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 5).Deleted = "y" And Delete6.Checked = False Then
            DirectDebitArray(DDStartRow + 5).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 5).Deleted = "n" And Delete6.Checked = True Then
            DirectDebitArray(DDStartRow + 5).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 7 maps the controls suffixed 7 to DDStartRow + 6.
        If DirectDebitArray(DDStartRow + 6).Description <> StripSpaces(Description7.Text) Then
            DirectDebitArray(DDStartRow + 6).Description = StripSpaces(Description7.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 6).Amount <> StripSpaces(Amount7.Text) Then
            DirectDebitArray(DDStartRow + 6).Amount = StripSpaces(Amount7.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 6).Choice <> StripSpaces(Choice7.Text) Then
            DirectDebitArray(DDStartRow + 6).Choice = StripSpaces(Choice7.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 6).DayNo <> StripSpaces(Days7.Text) Then
            DirectDebitArray(DDStartRow + 6).DayNo = StripSpaces(Days7.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 6).WeekNo <> StripSpaces(Weeks7.Text) Then
            DirectDebitArray(DDStartRow + 6).WeekNo = StripSpaces(Weeks7.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 6).Deleted = "y" And Delete7.Checked = False Then
            DirectDebitArray(DDStartRow + 6).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 6).Deleted = "n" And Delete7.Checked = True Then
            DirectDebitArray(DDStartRow + 6).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 8 maps the controls suffixed 8 to DDStartRow + 7. With DDStartRow = 15, that
        ' is row 22.
        If DirectDebitArray(DDStartRow + 7).Description <> StripSpaces(Description8.Text) Then
            DirectDebitArray(DDStartRow + 7).Description = StripSpaces(Description8.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 7).Amount <> StripSpaces(Amount8.Text) Then
            DirectDebitArray(DDStartRow + 7).Amount = StripSpaces(Amount8.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 7).Choice <> StripSpaces(Choice8.Text) Then
            DirectDebitArray(DDStartRow + 7).Choice = StripSpaces(Choice8.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 7).DayNo <> StripSpaces(Days8.Text) Then
            DirectDebitArray(DDStartRow + 7).DayNo = StripSpaces(Days8.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 7).WeekNo <> StripSpaces(Weeks8.Text) Then
            DirectDebitArray(DDStartRow + 7).WeekNo = StripSpaces(Weeks8.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 7).Deleted = "y" And Delete8.Checked = False Then
            DirectDebitArray(DDStartRow + 7).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 7).Deleted = "n" And Delete8.Checked = True Then
            DirectDebitArray(DDStartRow + 7).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 9 maps the controls suffixed 9 to DDStartRow + 8.
        If DirectDebitArray(DDStartRow + 8).Description <> StripSpaces(Description9.Text) Then
            DirectDebitArray(DDStartRow + 8).Description = StripSpaces(Description9.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 8).Amount <> StripSpaces(Amount9.Text) Then
            DirectDebitArray(DDStartRow + 8).Amount = StripSpaces(Amount9.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 8).Choice <> StripSpaces(Choice9.Text) Then
            DirectDebitArray(DDStartRow + 8).Choice = StripSpaces(Choice9.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 8).DayNo <> StripSpaces(Days9.Text) Then
            DirectDebitArray(DDStartRow + 8).DayNo = StripSpaces(Days9.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 8).WeekNo <> StripSpaces(Weeks9.Text) Then
            DirectDebitArray(DDStartRow + 8).WeekNo = StripSpaces(Weeks9.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 8).Deleted = "y" And Delete9.Checked = False Then
            DirectDebitArray(DDStartRow + 8).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 8).Deleted = "n" And Delete9.Checked = True Then
            DirectDebitArray(DDStartRow + 8).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 10 maps the controls suffixed 10 to DDStartRow + 9. The offset is always one
        ' less than the control suffix.
        If DirectDebitArray(DDStartRow + 9).Description <> StripSpaces(Description10.Text) Then
            DirectDebitArray(DDStartRow + 9).Description = StripSpaces(Description10.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 9).Amount <> StripSpaces(Amount10.Text) Then
            DirectDebitArray(DDStartRow + 9).Amount = StripSpaces(Amount10.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 9).Choice <> StripSpaces(Choice10.Text) Then
            DirectDebitArray(DDStartRow + 9).Choice = StripSpaces(Choice10.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 9).DayNo <> StripSpaces(Days10.Text) Then
            DirectDebitArray(DDStartRow + 9).DayNo = StripSpaces(Days10.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 9).WeekNo <> StripSpaces(Weeks10.Text) Then
            DirectDebitArray(DDStartRow + 9).WeekNo = StripSpaces(Weeks10.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 9).Deleted = "y" And Delete10.Checked = False Then
            DirectDebitArray(DDStartRow + 9).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 9).Deleted = "n" And Delete10.Checked = True Then
            DirectDebitArray(DDStartRow + 9).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 11 maps the controls suffixed 11 to DDStartRow + 10.
        If DirectDebitArray(DDStartRow + 10).Description <> StripSpaces(Description11.Text) Then
            DirectDebitArray(DDStartRow + 10).Description = StripSpaces(Description11.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 10).Amount <> StripSpaces(Amount11.Text) Then
            DirectDebitArray(DDStartRow + 10).Amount = StripSpaces(Amount11.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 10).Choice <> StripSpaces(Choice11.Text) Then
            DirectDebitArray(DDStartRow + 10).Choice = StripSpaces(Choice11.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 10).DayNo <> StripSpaces(Days11.Text) Then
            DirectDebitArray(DDStartRow + 10).DayNo = StripSpaces(Days11.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 10).WeekNo <> StripSpaces(Weeks11.Text) Then
            DirectDebitArray(DDStartRow + 10).WeekNo = StripSpaces(Weeks11.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 10).Deleted = "y" And Delete11.Checked = False Then
            DirectDebitArray(DDStartRow + 10).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 10).Deleted = "n" And Delete11.Checked = True Then
            DirectDebitArray(DDStartRow + 10).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 12 maps the controls suffixed 12 to DDStartRow + 11.
        If DirectDebitArray(DDStartRow + 11).Description <> StripSpaces(Description12.Text) Then
            DirectDebitArray(DDStartRow + 11).Description = StripSpaces(Description12.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 11).Amount <> StripSpaces(Amount12.Text) Then
            DirectDebitArray(DDStartRow + 11).Amount = StripSpaces(Amount12.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 11).Choice <> StripSpaces(Choice12.Text) Then
            DirectDebitArray(DDStartRow + 11).Choice = StripSpaces(Choice12.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 11).DayNo <> StripSpaces(Days12.Text) Then
            DirectDebitArray(DDStartRow + 11).DayNo = StripSpaces(Days12.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 11).WeekNo <> StripSpaces(Weeks12.Text) Then
            DirectDebitArray(DDStartRow + 11).WeekNo = StripSpaces(Weeks12.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 11).Deleted = "y" And Delete12.Checked = False Then
            DirectDebitArray(DDStartRow + 11).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 11).Deleted = "n" And Delete12.Checked = True Then
            DirectDebitArray(DDStartRow + 11).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 13 maps the controls suffixed 13 to DDStartRow + 12.
        If DirectDebitArray(DDStartRow + 12).Description <> StripSpaces(Description13.Text) Then
            DirectDebitArray(DDStartRow + 12).Description = StripSpaces(Description13.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 12).Amount <> StripSpaces(Amount13.Text) Then
            DirectDebitArray(DDStartRow + 12).Amount = StripSpaces(Amount13.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 12).Choice <> StripSpaces(Choice13.Text) Then
            DirectDebitArray(DDStartRow + 12).Choice = StripSpaces(Choice13.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 12).DayNo <> StripSpaces(Days13.Text) Then
            DirectDebitArray(DDStartRow + 12).DayNo = StripSpaces(Days13.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 12).WeekNo <> StripSpaces(Weeks13.Text) Then
            DirectDebitArray(DDStartRow + 12).WeekNo = StripSpaces(Weeks13.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 12).Deleted = "y" And Delete13.Checked = False Then
            DirectDebitArray(DDStartRow + 12).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 12).Deleted = "n" And Delete13.Checked = True Then
            DirectDebitArray(DDStartRow + 12).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 14 maps the controls suffixed 14 to DDStartRow + 13.
        If DirectDebitArray(DDStartRow + 13).Description <> StripSpaces(Description14.Text) Then
            DirectDebitArray(DDStartRow + 13).Description = StripSpaces(Description14.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 13).Amount <> StripSpaces(Amount14.Text) Then
            DirectDebitArray(DDStartRow + 13).Amount = StripSpaces(Amount14.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 13).Choice <> StripSpaces(Choice14.Text) Then
            DirectDebitArray(DDStartRow + 13).Choice = StripSpaces(Choice14.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 13).DayNo <> StripSpaces(Days14.Text) Then
            DirectDebitArray(DDStartRow + 13).DayNo = StripSpaces(Days14.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 13).WeekNo <> StripSpaces(Weeks14.Text) Then
            DirectDebitArray(DDStartRow + 13).WeekNo = StripSpaces(Weeks14.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 13).Deleted = "y" And Delete14.Checked = False Then
            DirectDebitArray(DDStartRow + 13).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 13).Deleted = "n" And Delete14.Checked = True Then
            DirectDebitArray(DDStartRow + 13).Deleted = "y"
            DDChangeMade = True
        End If

        ' Row block 15 maps the controls suffixed 15 to DDStartRow + 14, the highest row this
        ' method reads. The array must therefore reach at least that index, even when some of the
        ' on-screen rows are blank.
        If DirectDebitArray(DDStartRow + 14).Description <> StripSpaces(Description15.Text) Then
            DirectDebitArray(DDStartRow + 14).Description = StripSpaces(Description15.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 14).Amount <> StripSpaces(Amount15.Text) Then
            DirectDebitArray(DDStartRow + 14).Amount = StripSpaces(Amount15.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 14).Choice <> StripSpaces(Choice15.Text) Then
            DirectDebitArray(DDStartRow + 14).Choice = StripSpaces(Choice15.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 14).DayNo <> StripSpaces(Days15.Text) Then
            DirectDebitArray(DDStartRow + 14).DayNo = StripSpaces(Days15.Text)
            DDChangeMade = True
        End If
        If DirectDebitArray(DDStartRow + 14).WeekNo <> StripSpaces(Weeks15.Text) Then
            DirectDebitArray(DDStartRow + 14).WeekNo = StripSpaces(Weeks15.Text)
            DDChangeMade = True
        End If
        ' This is the final Deleted translation; after it every field of every shown row has been
        ' compared.
        If DirectDebitArray(DDStartRow + 14).Deleted = "y" And Delete15.Checked = False Then
            DirectDebitArray(DDStartRow + 14).Deleted = "n"
            DDChangeMade = True
        ElseIf DirectDebitArray(DDStartRow + 14).Deleted = "n" And Delete15.Checked = True Then
            DirectDebitArray(DDStartRow + 14).Deleted = "y"
            DDChangeMade = True
        End If
        ' This runs only after all fields have been checked, so one test covers every edit.
        ' DDChangeMade is only ever set to True in this method and never cleared, so a change
        ' flagged by an earlier call still shows the button here. The button is only made visible,
        ' never hidden; while SaveDisabled is True it stays as it was even if changes were found.
        If DDChangeMade = True And SaveDisabled = False Then
            SaveButton.Visible = True
        End If
    End Sub

#End Region

End Class
