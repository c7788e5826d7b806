Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'The following code handles action for when the text in the textbox for each row's amount is changed.
    Private Sub Amount1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount1.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the first visible row is filled (has a transaction object)
            If StartRow <= LastRow Then

                'If the previously entered amount in the amount cell is different to what it is now, the array is updated, a save is required so the change
                'is written to the text file, the save button becomes visible
                If TransactionArray(StartRow).Amount <> Amount1.Text Then

                    'Update the appropriate index in the transaction array to equal the amount from the Amount textbox
                    TransactionArray(StartRow).Amount = Amount1.Text

                    ' ChangeMade is set even when SaveDisabled is True, so the edit still counts
                    ' as pending while the save button stays hidden.
                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        ' These handlers only ever make the button visible. None of them hides it
                        ' again.
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            'If the previously entered amount in the amount cell is different to what it is now, the array is updated, a save is required so the change
            'is written to the text file, the save button becomes visible
            If DirectDebitArray(DDStartRow).Amount <> Amount1.Text Then

                'Update the appropriate index in the DirectDebit array to equal the amount from the Amount textbox
                DirectDebitArray(DDStartRow).Amount = Amount1.Text

                ' One ChangeMade flag serves both modes, so an edit in either array raises the
                ' same pending state.
                ChangeMade = True

                'If saving changes is not disabled, show the save button
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    'The following code handles action for when the text in the textbox for each row's description is changed.
    Private Sub Description1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Description1.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the first visible row is filled (has a transaction object)
            If StartRow <= LastRow Then

                'If the previously entered text in the description cell is different to what it is now, the array is updated, a save is required so the change
                'is written to the text file, the save button becomes visible
                If TransactionArray(StartRow).Description <> Description1.Text Then

                    'Update the appropriate index in the transaction array to equal the text from the description textbox
                    TransactionArray(StartRow).Description = Description1.Text

                    ' Same rule as the amount box: the flag is raised regardless of SaveDisabled.
                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit mode
        Else

            'If the previously entered text in the description cell is different to what it is now, the array is updated, a save is required so the change
            'is written to the text file, the save button becomes visible
            If DirectDebitArray(DDStartRow).Description <> Description1.Text Then

                'Update the appropriate index in the DirectDebit array to equal the text from the description textbox
                DirectDebitArray(DDStartRow).Description = Description1.Text

                ' A direct debit description edit marks a pending change the same way a
                ' transaction edit does.
                ChangeMade = True

                'If saving changes is not disabled, show the save button
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    'The following code handles action for when the delete checkbox is checked changes.
    Private Sub Delete6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete6.CheckedChanged

        'Checks if the delete box has been checked, regardless of how many times it's been checked/ unchecked

        'In monthly view mode
        If ModeIndex = 2 Then

            'checks that the start row (top row of the month) plus the row increment (0-14) is less than or equal to the index number of the last row. If I allowed this to be higher, the program would crash once it started checking 'empty' rows in the array (which don't yet have details in them so can't be checked)
            If StartRow + 5 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delet box has just been checked (has been checked)
                If TransactionArray(StartRow + 5).Deleted = "n" And Delete6.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 5).Deleted = "y"

                    ' Only the step from "n" to "y" with the box ticked writes anything.
                    ' Unticking, or ticking a record already marked "y", leaves the array and
                    ' ChangeMade as they are, so this box cannot clear a delete mark once it is
                    ' set.
                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        ' The button is shown only if saving is enabled. ChangeMade above has
                        ' already recorded the deletion either way.
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            'checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delet box has just been checked (has been checked)
            If DirectDebitArray(DDStartRow + 5).Deleted = "n" And Delete6.Checked = True Then

                'Sets the relevant index's deleted property to y
                DirectDebitArray(DDStartRow + 5).Deleted = "y"

                'Sets the save button to visible, so that the user can save the change
                ChangeMade = True

                ' The direct debit branch applies the same "n" to "y" rule to DirectDebitArray at
                ' DDStartRow + 5.
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each DescriptionN and DeleteN box is bound to offset N - 1 from the top visible row. Delete7
    ''' is therefore offset 6: index StartRow + 6 in monthly mode and DDStartRow + 6 otherwise. With
    ''' StartRow = 20 it marks index 26.
    ''' </summary>
    Private Sub Delete7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete7.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            ' The row is acted on only when it holds a record. For example, StartRow = 20 and
            ' LastRow = 24 give 26 > 24, so a tick here does nothing.
            If StartRow + 6 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 6).Deleted = "n" And Delete7.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 6).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            ' Every ModeIndex other than 2 reaches this branch. It indexes DirectDebitArray from
            ' DDStartRow with the same offset of 6 as the monthly branch.
            If DirectDebitArray(DDStartRow + 6).Deleted = "n" And Delete7.Checked = True Then

                ' Deletion only sets the "y" mark here. The record stays in DirectDebitArray at
                ' the same index.
                DirectDebitArray(DDStartRow + 6).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete8 is offset 7. With StartRow = 0 it marks index 7 in monthly mode.
    ''' </summary>
    Private Sub Delete8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete8.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            ' Example: StartRow = 0 and LastRow = 5 give 7 > 5, so this row is empty and a tick is
            ' ignored.
            If StartRow + 7 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 7).Deleted = "n" And Delete8.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 7).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            ' Only an exact "n" counts as not deleted. Any other Deleted value leaves the record
            ' as it is.
            If DirectDebitArray(DDStartRow + 7).Deleted = "n" And Delete8.Checked = True Then

                DirectDebitArray(DDStartRow + 7).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete9 is offset 8. With DDStartRow = 3 it marks direct debit index 11.
    ''' </summary>
    Private Sub Delete9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete9.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            ' If StartRow = 12 and LastRow = 19, then 12 + 8 = 20 > 19, so this ninth row holds no
            ' record.
            If StartRow + 8 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 8).Deleted = "n" And Delete9.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 8).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 8).Deleted = "n" And Delete9.Checked = True Then

                DirectDebitArray(DDStartRow + 8).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete10 is offset 9. With StartRow = 40 it marks index 49.
    ''' </summary>
    Private Sub Delete10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete10.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            If StartRow + 9 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 9).Deleted = "n" And Delete10.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 9).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 9).Deleted = "n" And Delete10.Checked = True Then

                DirectDebitArray(DDStartRow + 9).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete11 is offset 10. With StartRow = 5 it marks index 15.
    ''' </summary>
    Private Sub Delete11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete11.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            ' If StartRow = 5 and LastRow = 15, then 15 <= 15, so the last filled record sits
            ' exactly in this row.
            If StartRow + 10 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 10).Deleted = "n" And Delete11.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 10).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 10).Deleted = "n" And Delete11.Checked = True Then

                DirectDebitArray(DDStartRow + 10).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete12 is offset 11. With StartRow = 30 it marks index 41.
    ''' </summary>
    Private Sub Delete12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete12.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            If StartRow + 11 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 11).Deleted = "n" And Delete12.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 11).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 11).Deleted = "n" And Delete12.Checked = True Then

                DirectDebitArray(DDStartRow + 11).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete13 is offset 12. With StartRow = 2 it marks index 14.
    ''' </summary>
    Private Sub Delete13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete13.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            If StartRow + 12 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 12).Deleted = "n" And Delete13.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 12).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 12).Deleted = "n" And Delete13.Checked = True Then

                DirectDebitArray(DDStartRow + 12).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete14 is offset 13. With StartRow = 15 it marks index 28.
    ''' </summary>
    Private Sub Delete14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete14.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            If StartRow + 13 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 13).Deleted = "n" And Delete14.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 13).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 13).Deleted = "n" And Delete14.Checked = True Then

                DirectDebitArray(DDStartRow + 13).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete15 is the bottom row, offset 14, the highest offset any handler uses. One page spans
    ''' indexes StartRow to StartRow + 14, 15 records in all.
    ''' </summary>
    Private Sub Delete15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete15.CheckedChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            ' For example, StartRow = 15 and LastRow = 29 give 29 <= 29, so a full page of 15
            ' records fills every row.
            If StartRow + 14 <= LastRow Then

                'Checks whether the relevant index is set to Deleted = n (not deleted) as well as if that delete box has been checked
                If TransactionArray(StartRow + 14).Deleted = "n" And Delete15.Checked = True Then

                    'Sets the relevant index's deleted property to y
                    TransactionArray(StartRow + 14).Deleted = "y"

                    ChangeMade = True

                    'Sets the save button to visible, so that the user can save the change
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If
            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 14).Deleted = "n" And Delete15.Checked = True Then

                DirectDebitArray(DDStartRow + 14).Deleted = "y"

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Description2 is offset 1: StartRow + 1 or DDStartRow + 1. With StartRow = 10 it edits index
    ''' 11. It must keep the same offset as this row's other boxes, or one row would edit two
    ''' different records.
    ''' </summary>
    Private Sub Description2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description2.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the second visible row is filled (has a transaction object)
            If StartRow + 1 <= LastRow Then

                'If the previously entered text in that description cell is different to what it is now, the array is updated, a save is required so the change
                'is written to the text file, the save button becomes visible
                If TransactionArray(StartRow + 1).Description <> Description2.Text Then

                    'Update the appropriate index in the transaction array to equal the text from that description textbox
                    TransactionArray(StartRow + 1).Description = Description2.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            'If the previously entered text in that description cell is different to what it is now, the array is updated, a save is required so the change
            'is written to the text file, the save button becomes visible
            If DirectDebitArray(DDStartRow + 1).Description <> Description2.Text Then

                'Update the appropriate index in the DirectDebit array to equal the text from that description textbox
                DirectDebitArray(DDStartRow + 1).Description = Description2.Text

                ChangeMade = True

                'If saving changes is not disabled, show the save button
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description3 is offset 2. With StartRow = 10 it edits index 12.
    ''' </summary>
    Private Sub Description3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description3.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the third visible row is filled (has a transaction object)
            If StartRow + 2 <= LastRow Then

                ' This comparison matters because TextChanged also fires when the program itself
                ' fills the box. Writing back the text already stored leaves ChangeMade and the
                ' save button untouched.
                If TransactionArray(StartRow + 2).Description <> Description3.Text Then

                    TransactionArray(StartRow + 2).Description = Description3.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            ' In direct debit mode the same comparison stops a refill of the box from counting as
            ' an edit.
            If DirectDebitArray(DDStartRow + 2).Description <> Description3.Text Then

                DirectDebitArray(DDStartRow + 2).Description = Description3.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description4 is offset 3. With DDStartRow = 0 it edits direct debit index 3.
    ''' </summary>
    Private Sub Description4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description4.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the fourth visible row is filled (has a transaction object)
            If StartRow + 3 <= LastRow Then

                If TransactionArray(StartRow + 3).Description <> Description4.Text Then

                    TransactionArray(StartRow + 3).Description = Description4.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 3).Description <> Description4.Text Then

                DirectDebitArray(DDStartRow + 3).Description = Description4.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description5 is offset 4. With StartRow = 8 it edits index 12.
    ''' </summary>
    Private Sub Description5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description5.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the fifth visible row is filled (has a transaction object)
            If StartRow + 4 <= LastRow Then

                If TransactionArray(StartRow + 4).Description <> Description5.Text Then

                    TransactionArray(StartRow + 4).Description = Description5.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 4).Description <> Description5.Text Then

                DirectDebitArray(DDStartRow + 4).Description = Description5.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description6 is offset 5, the same record that Delete6 marks.
    ''' </summary>
    Private Sub Description6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description6.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the sixth visible row is filled (has a transaction object)
            If StartRow + 5 <= LastRow Then

                If TransactionArray(StartRow + 5).Description <> Description6.Text Then

                    TransactionArray(StartRow + 5).Description = Description6.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 5).Description <> Description6.Text Then

                DirectDebitArray(DDStartRow + 5).Description = Description6.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description7 is offset 6, the same record that Delete7 marks.
    ''' </summary>
    Private Sub Description7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description7.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the seventh visible row is filled (has a transaction object)
            If StartRow + 6 <= LastRow Then

                If TransactionArray(StartRow + 6).Description <> Description7.Text Then

                    TransactionArray(StartRow + 6).Description = Description7.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 6).Description <> Description7.Text Then

                DirectDebitArray(DDStartRow + 6).Description = Description7.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description8 is offset 7, the same record that Delete8 marks.
    ''' </summary>
    Private Sub Description8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description8.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the eighth visible row is filled (has a transaction object)
            If StartRow + 7 <= LastRow Then

                If TransactionArray(StartRow + 7).Description <> Description8.Text Then

                    TransactionArray(StartRow + 7).Description = Description8.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 7).Description <> Description8.Text Then

                DirectDebitArray(DDStartRow + 7).Description = Description8.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description9 is offset 8, the same record that Delete9 marks.
    ''' </summary>
    Private Sub Description9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description9.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the ninth visible row is filled (has a transaction object)
            If StartRow + 8 <= LastRow Then

                If TransactionArray(StartRow + 8).Description <> Description9.Text Then

                    TransactionArray(StartRow + 8).Description = Description9.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 8).Description <> Description9.Text Then

                DirectDebitArray(DDStartRow + 8).Description = Description9.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description10 is offset 9, the same record that Delete10 marks.
    ''' </summary>
    Private Sub Description10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description10.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the tenth visible row is filled (has a transaction object)
            If StartRow + 9 <= LastRow Then

                If TransactionArray(StartRow + 9).Description <> Description10.Text Then

                    TransactionArray(StartRow + 9).Description = Description10.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 9).Description <> Description10.Text Then

                DirectDebitArray(DDStartRow + 9).Description = Description10.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description11 is offset 10, the same record that Delete11 marks.
    ''' </summary>
    Private Sub Description11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description11.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the eleventh visible row is filled (has a transaction object)
            If StartRow + 10 <= LastRow Then

                If TransactionArray(StartRow + 10).Description <> Description11.Text Then

                    TransactionArray(StartRow + 10).Description = Description11.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 10).Description <> Description11.Text Then

                DirectDebitArray(DDStartRow + 10).Description = Description11.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description12 is offset 11, the same record that Delete12 marks.
    ''' </summary>
    Private Sub Description12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description12.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the twelfth visible row is filled (has a transaction object)
            If StartRow + 11 <= LastRow Then

                If TransactionArray(StartRow + 11).Description <> Description12.Text Then

                    TransactionArray(StartRow + 11).Description = Description12.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 11).Description <> Description12.Text Then

                DirectDebitArray(DDStartRow + 11).Description = Description12.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description13 is offset 12, the same record that Delete13 marks.
    ''' </summary>
    Private Sub Description13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description13.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the thirteenth visible row is filled (has a transaction object)
            If StartRow + 12 <= LastRow Then

                If TransactionArray(StartRow + 12).Description <> Description13.Text Then

                    TransactionArray(StartRow + 12).Description = Description13.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 12).Description <> Description13.Text Then

                DirectDebitArray(DDStartRow + 12).Description = Description13.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description14 is offset 13, the same record that Delete14 marks.
    ''' </summary>
    Private Sub Description14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description14.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the fourteenth visible row is filled (has a transaction object)
            If StartRow + 13 <= LastRow Then

                If TransactionArray(StartRow + 13).Description <> Description14.Text Then

                    TransactionArray(StartRow + 13).Description = Description14.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            If DirectDebitArray(DDStartRow + 13).Description <> Description14.Text Then

                DirectDebitArray(DDStartRow + 13).Description = Description14.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Description15 is offset 14, the same record that Delete15 marks. With StartRow = 15 it edits
    ''' index 29.
    ''' </summary>
    Private Sub Description15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description15.TextChanged

        'In monthly view mode
        If ModeIndex = 2 Then

            'If the fifteenth visible row is filled (has a transaction object)
            If StartRow + 14 <= LastRow Then

                If TransactionArray(StartRow + 14).Description <> Description15.Text Then

                    TransactionArray(StartRow + 14).Description = Description15.Text

                    ChangeMade = True

                    'If saving changes is not disabled, show the save button
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If

                End If

            End If

        'In direct debit view mode
        Else

            ' An unchanged text leaves ChangeMade as it was. A flag raised earlier by another row
            ' stays raised.
            If DirectDebitArray(DDStartRow + 14).Description <> Description15.Text Then

                DirectDebitArray(DDStartRow + 14).Description = Description15.Text

                ChangeMade = True

                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If

            End If

        End If

    End Sub


End Class
