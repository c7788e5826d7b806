' Fills the setup screen from in-memory data: first the active account's name, opening balance and
' two flags, then a fixed page of fifteen direct-debit rows. Rows are read from DirectDebitArray
' starting at DDStartRow, and element DDStartRow + k lands in the controls numbered k + 1, so
' changing DDStartRow before the call decides which page is shown. Data flows one way only, from
' the arrays into the controls, and nothing here writes back. Choice and Deleted values are
' normalised on the way in, while the other fields are copied as they stand.
Partial Public Class Form1
Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Precondition: ActiveAccountNo must be a valid index into Accounts, and DDStartRow through
    ''' DDStartRow + 14 must all be valid indexes into DirectDebitArray. Otherwise the lookup fails
    ''' partway, and the controls already filled keep their new values while the rest keep their old
    ''' ones. Assigning Text or Checked raises the control's change event when the value differs, so
    ''' any handlers on these controls run during the fill.
    ''' </summary>
    Private Sub PutSetupArray()
        ' The name shown comes from ActiveAccountName, not from Accounts(ActiveAccountNo), so this
        ' box matches the rest of the account's fields only when ActiveAccountName and
        ' ActiveAccountNo are set together.
        AccountNames.Text = ActiveAccountName
        ' The opening balance and both flags are taken straight from the record at
        ' ActiveAccountNo, with no checks or formatting.
        OpeningBalances.Text = Accounts(ActiveAccountNo).OpeningBalance
        NewAccountBox.Checked = Accounts(ActiveAccountNo).NewAccount
        RemoveAccountBox.Checked = Accounts(ActiveAccountNo).RemoveAccount

        ' First row of the page: with DDStartRow = 0 it shows element 0, and with DDStartRow = 15
        ' it shows element 15, both in the controls numbered 1.
        Description1.Text = DirectDebitArray(DDStartRow).Description
        Amount1.Text = DirectDebitArray(DDStartRow).Amount
        ' Only the exact strings "Credit" and "Debit" survive. Unless string comparison is set to
        ' Text, the match is case-sensitive, so "credit", "DEBIT", a trailing space or an empty
        ' value all leave the box blank.
        If DirectDebitArray(DDStartRow).Choice = "Credit" Then
            Choice1.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow).Choice = "Debit" Then
            Choice1.Text = "Debit"
        Else
            Choice1.Text = ""
        End If
        ' Day and week numbers are copied as they are, with no range check here, so whatever DayNo
        ' and WeekNo hold is what the user sees.
        Days1.Text = DirectDebitArray(DDStartRow).DayNo
        Weeks1.Text = DirectDebitArray(DDStartRow).WeekNo
        ' Only an exact "y" ticks the delete box, while "Y", "yes" or a blank all show as not
        ' deleted. The stored marker must therefore be lowercase "y" for a deleted row to display
        ' as such.
        If DirectDebitArray(DDStartRow).Deleted = "y" Then
            Delete1.Checked = True
        Else
            Delete1.Checked = False
        End If

        ' Rows 2 to 15 repeat the row-1 pattern, with the offset one higher each time. A change to
        ' how one row is shown has to be made in all fifteen blocks to keep the page consistent.
        Description2.Text = DirectDebitArray(DDStartRow + 1).Description
        Amount2.Text = DirectDebitArray(DDStartRow + 1).Amount
        If DirectDebitArray(DDStartRow + 1).Choice = "Credit" Then
            Choice2.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 1).Choice = "Debit" Then
            Choice2.Text = "Debit"
        Else
            Choice2.Text = ""
        End If
        Days2.Text = DirectDebitArray(DDStartRow + 1).DayNo
        Weeks2.Text = DirectDebitArray(DDStartRow + 1).WeekNo
        If DirectDebitArray(DDStartRow + 1).Deleted = "y" Then
            Delete2.Checked = True
        Else
            Delete2.Checked = False
        End If

        ' Offset 2 feeds the third row of controls; for example, DDStartRow = 30 puts element 32
        ' here.
        Description3.Text = DirectDebitArray(DDStartRow + 2).Description
        Amount3.Text = DirectDebitArray(DDStartRow + 2).Amount
        If DirectDebitArray(DDStartRow + 2).Choice = "Credit" Then
            Choice3.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 2).Choice = "Debit" Then
            Choice3.Text = "Debit"
        Else
            Choice3.Text = ""
        End If
        Days3.Text = DirectDebitArray(DDStartRow + 2).DayNo
        Weeks3.Text = DirectDebitArray(DDStartRow + 2).WeekNo
        If DirectDebitArray(DDStartRow + 2).Deleted = "y" Then
            Delete3.Checked = True
        Else
            Delete3.Checked = False
        End If

        Description4.Text = DirectDebitArray(DDStartRow + 3).Description
        Amount4.Text = DirectDebitArray(DDStartRow + 3).Amount
        If DirectDebitArray(DDStartRow + 3).Choice = "Credit" Then
            Choice4.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 3).Choice = "Debit" Then
            Choice4.Text = "Debit"
        Else
            Choice4.Text = ""
        End If
        Days4.Text = DirectDebitArray(DDStartRow + 3).DayNo
        Weeks4.Text = DirectDebitArray(DDStartRow + 3).WeekNo
        If DirectDebitArray(DDStartRow + 3).Deleted = "y" Then
            Delete4.Checked = True
        Else
            Delete4.Checked = False
        End If

        ' Row 5 reads element DDStartRow + 4, keeping the mapping of control number minus one.
        Description5.Text = DirectDebitArray(DDStartRow + 4).Description
        Amount5.Text = DirectDebitArray(DDStartRow + 4).Amount
        If DirectDebitArray(DDStartRow + 4).Choice = "Credit" Then
            Choice5.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 4).Choice = "Debit" Then
            Choice5.Text = "Debit"
        Else
            Choice5.Text = ""
        End If
        Days5.Text = DirectDebitArray(DDStartRow + 4).DayNo
        Weeks5.Text = DirectDebitArray(DDStartRow + 4).WeekNo
        If DirectDebitArray(DDStartRow + 4).Deleted = "y" Then
            Delete5.Checked = True
        Else
            Delete5.Checked = False
        End If

        Description6.Text = DirectDebitArray(DDStartRow + 5).Description
        Amount6.Text = DirectDebitArray(DDStartRow + 5).Amount
        If DirectDebitArray(DDStartRow + 5).Choice = "Credit" Then
            Choice6.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 5).Choice = "Debit" Then
            Choice6.Text = "Debit"
        Else
            Choice6.Text = ""
        End If
        Days6.Text = DirectDebitArray(DDStartRow + 5).DayNo
        Weeks6.Text = DirectDebitArray(DDStartRow + 5).WeekNo
        If DirectDebitArray(DDStartRow + 5).Deleted = "y" Then
            Delete6.Checked = True
        Else
            Delete6.Checked = False
        End If

        Description7.Text = DirectDebitArray(DDStartRow + 6).Description
        Amount7.Text = DirectDebitArray(DDStartRow + 6).Amount
        If DirectDebitArray(DDStartRow + 6).Choice = "Credit" Then
            Choice7.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 6).Choice = "Debit" Then
            Choice7.Text = "Debit"
        Else
            Choice7.Text = ""
        End If
        Days7.Text = DirectDebitArray(DDStartRow + 6).DayNo
        Weeks7.Text = DirectDebitArray(DDStartRow + 6).WeekNo
        If DirectDebitArray(DDStartRow + 6).Deleted = "y" Then
            Delete7.Checked = True
        Else
            Delete7.Checked = False
        End If

        ' Row 8 sits at offset 7, so with DDStartRow = 15 it displays element 22.
        Description8.Text = DirectDebitArray(DDStartRow + 7).Description
        Amount8.Text = DirectDebitArray(DDStartRow + 7).Amount
        If DirectDebitArray(DDStartRow + 7).Choice = "Credit" Then
            Choice8.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 7).Choice = "Debit" Then
            Choice8.Text = "Debit"
        Else
            Choice8.Text = ""
        End If
        Days8.Text = DirectDebitArray(DDStartRow + 7).DayNo
        Weeks8.Text = DirectDebitArray(DDStartRow + 7).WeekNo
        If DirectDebitArray(DDStartRow + 7).Deleted = "y" Then
            Delete8.Checked = True
        Else
            Delete8.Checked = False
        End If

        ' With DDStartRow = 0, row 9 shows element 8.
        Description9.Text = DirectDebitArray(DDStartRow + 8).Description
        Amount9.Text = DirectDebitArray(DDStartRow + 8).Amount
        If DirectDebitArray(DDStartRow + 8).Choice = "Credit" Then
            Choice9.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 8).Choice = "Debit" Then
            Choice9.Text = "Debit"
        Else
            Choice9.Text = ""
        End If
        Days9.Text = DirectDebitArray(DDStartRow + 8).DayNo
        Weeks9.Text = DirectDebitArray(DDStartRow + 8).WeekNo
        If DirectDebitArray(DDStartRow + 8).Deleted = "y" Then
            Delete9.Checked = True
        Else
            Delete9.Checked = False
        End If

        Description10.Text = DirectDebitArray(DDStartRow + 9).Description
        Amount10.Text = DirectDebitArray(DDStartRow + 9).Amount
        If DirectDebitArray(DDStartRow + 9).Choice = "Credit" Then
            Choice10.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 9).Choice = "Debit" Then
            Choice10.Text = "Debit"
        Else
            Choice10.Text = ""
        End If
        Days10.Text = DirectDebitArray(DDStartRow + 9).DayNo
        Weeks10.Text = DirectDebitArray(DDStartRow + 9).WeekNo
        If DirectDebitArray(DDStartRow + 9).Deleted = "y" Then
            Delete10.Checked = True
        Else
            Delete10.Checked = False
        End If

        Description11.Text = DirectDebitArray(DDStartRow + 10).Description
        Amount11.Text = DirectDebitArray(DDStartRow + 10).Amount
        If DirectDebitArray(DDStartRow + 10).Choice = "Credit" Then
            Choice11.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 10).Choice = "Debit" Then
            Choice11.Text = "Debit"
        Else
            Choice11.Text = ""
        End If
        Days11.Text = DirectDebitArray(DDStartRow + 10).DayNo
        Weeks11.Text = DirectDebitArray(DDStartRow + 10).WeekNo
        If DirectDebitArray(DDStartRow + 10).Deleted = "y" Then
            Delete11.Checked = True
        Else
            Delete11.Checked = False
        End If

        Description12.Text = DirectDebitArray(DDStartRow + 11).Description
        Amount12.Text = DirectDebitArray(DDStartRow + 11).Amount
        If DirectDebitArray(DDStartRow + 11).Choice = "Credit" Then
            Choice12.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 11).Choice = "Debit" Then
            Choice12.Text = "Debit"
        Else
            Choice12.Text = ""
        End If
        Days12.Text = DirectDebitArray(DDStartRow + 11).DayNo
        Weeks12.Text = DirectDebitArray(DDStartRow + 11).WeekNo
        If DirectDebitArray(DDStartRow + 11).Deleted = "y" Then
            Delete12.Checked = True
        Else
            Delete12.Checked = False
        End If

        Description13.Text = DirectDebitArray(DDStartRow + 12).Description
        Amount13.Text = DirectDebitArray(DDStartRow + 12).Amount
        If DirectDebitArray(DDStartRow + 12).Choice = "Credit" Then
            Choice13.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 12).Choice = "Debit" Then
            Choice13.Text = "Debit"
        Else
            Choice13.Text = ""
        End If
        Days13.Text = DirectDebitArray(DDStartRow + 12).DayNo
        Weeks13.Text = DirectDebitArray(DDStartRow + 12).WeekNo
        If DirectDebitArray(DDStartRow + 12).Deleted = "y" Then
            Delete13.Checked = True
        Else
            Delete13.Checked = False
        End If

        Description14.Text = DirectDebitArray(DDStartRow + 13).Description
        Amount14.Text = DirectDebitArray(DDStartRow + 13).Amount
        If DirectDebitArray(DDStartRow + 13).Choice = "Credit" Then
            Choice14.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 13).Choice = "Debit" Then
            Choice14.Text = "Debit"
        Else
            Choice14.Text = ""
        End If
        Days14.Text = DirectDebitArray(DDStartRow + 13).DayNo
        Weeks14.Text = DirectDebitArray(DDStartRow + 13).WeekNo
        If DirectDebitArray(DDStartRow + 13).Deleted = "y" Then
            Delete14.Checked = True
        Else
            Delete14.Checked = False
        End If

        ' Last row of the page, at offset 14, so the highest index read is DDStartRow + 14; for
        ' example, DDStartRow = 15 reads elements 15 through 29.
        Description15.Text = DirectDebitArray(DDStartRow + 14).Description
        Amount15.Text = DirectDebitArray(DDStartRow + 14).Amount
        If DirectDebitArray(DDStartRow + 14).Choice = "Credit" Then
            Choice15.Text = "Credit"
        ElseIf DirectDebitArray(DDStartRow + 14).Choice = "Debit" Then
            Choice15.Text = "Debit"
        Else
            Choice15.Text = ""
        End If
        Days15.Text = DirectDebitArray(DDStartRow + 14).DayNo
        Weeks15.Text = DirectDebitArray(DDStartRow + 14).WeekNo
        ' As in every row, any Deleted value other than "y" clears the box, so a tick left over
        ' from a previously shown page is removed rather than carried forward.
        If DirectDebitArray(DDStartRow + 14).Deleted = "y" Then
            Delete15.Checked = True
        Else
            Delete15.Checked = False
        End If
    End Sub

End Class
