' Copies edits from a column of amount boxes and a column of choice boxes back into the row
' records those boxes display, with one handler per box. Box N stands for the row at offset N
' minus 1 from a starting row. While ModeIndex is 2, that row is in TransactionArray counted from
' StartRow. Otherwise it is in DirectDebitArray counted from DDStartRow. Every handler writes only
' when the box text differs from the stored field, then sets ChangeMade and, unless SaveDisabled
' is True, shows SaveButton. The handlers read StartRow, DDStartRow, LastRow and both arrays when
' the event fires, so these must already describe the rows on screen before any box raises its
' event.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the second box into offset 1. Example: StartRow = 40 and LastRow = 40 leave only one
    ''' row on the page, so 41 &gt; 40 and the typed text is not stored.
    ''' </summary>
    Private Sub Amount2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount2.TextChanged
        If ModeIndex = 2 Then
            ' Rows past LastRow are skipped, so a box shown below the final transaction can hold
            ' text without anything being written or flagged.
            If StartRow + 1 <= LastRow Then
                ' Comparing first means that putting the stored value back into the box raises no
                ' change flag and leaves the save button alone.
                If TransactionArray(StartRow + 1).Amount <> Amount2.Text Then
                    TransactionArray(StartRow + 1).Amount = Amount2.Text
                    ' ChangeMade is only ever set to True in these handlers and is never cleared
                    ' here.
                    ChangeMade = True
                    ' SaveDisabled wins over a pending change: with it True the flag is still set,
                    ' but the button keeps whatever visibility it already had.
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Any ModeIndex other than 2 lands here. The row is located from DDStartRow alone, and
            ' LastRow plays no part in this branch.
            If DirectDebitArray(DDStartRow + 1).Amount <> Amount2.Text Then
                DirectDebitArray(DDStartRow + 1).Amount = Amount2.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Third amount box, offset 2. Example: StartRow = 5 and LastRow = 8 give row 7, which is in
    ''' range, so a differing text is copied into TransactionArray(7).Amount.
    ''' </summary>
    Private Sub Amount3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount3.TextChanged
        If ModeIndex = 2 Then
            ' The bound grows with the box number, so this box needs at least three rows from
            ' StartRow onward.
            If StartRow + 2 <= LastRow Then
                If TransactionArray(StartRow + 2).Amount <> Amount3.Text Then
                    TransactionArray(StartRow + 2).Amount = Amount3.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' In direct debit mode this is DDStartRow + 2; with DDStartRow = 0 it is element 2 of
            ' DirectDebitArray.
            If DirectDebitArray(DDStartRow + 2).Amount <> Amount3.Text Then
                DirectDebitArray(DDStartRow + 2).Amount = Amount3.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fourth amount box, offset 3. Example: StartRow = 10 and LastRow = 12 put the target at 13,
    ''' past the end, so typing here changes nothing and the save button stays as it was.
    ''' </summary>
    Private Sub Amount4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount4.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 3 <= LastRow Then
                ' TextChanged fires on each edit of the box, so every typed character reruns this
                ' comparison and stores the partial text typed so far.
                If TransactionArray(StartRow + 3).Amount <> Amount4.Text Then
                    TransactionArray(StartRow + 3).Amount = Amount4.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            If DirectDebitArray(DDStartRow + 3).Amount <> Amount4.Text Then
                DirectDebitArray(DDStartRow + 3).Amount = Amount4.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fifth amount box, offset 4. Example: StartRow = 0 and LastRow = 3 reject this box, because 4
    ''' &gt; 3.
    ''' </summary>
    Private Sub Amount5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount5.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 4 <= LastRow Then
                ' Only the Amount field of the record is replaced; the row's Choice and any other
                ' fields keep their values.
                If TransactionArray(StartRow + 4).Amount <> Amount5.Text Then
                    TransactionArray(StartRow + 4).Amount = Amount5.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Fifth direct debit row, DDStartRow + 4, reached whenever ModeIndex is not 2.
            If DirectDebitArray(DDStartRow + 4).Amount <> Amount5.Text Then
                DirectDebitArray(DDStartRow + 4).Amount = Amount5.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sixth amount box, offset 5. Example: StartRow = 20 needs LastRow of at least 25 for a write
    ''' to happen.
    ''' </summary>
    Private Sub Amount6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount6.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 5 <= LastRow Then
                ' The stored Amount is compared with the raw box text, so the same value typed
                ' with different spacing or formatting still counts as a change.
                If TransactionArray(StartRow + 5).Amount <> Amount6.Text Then
                    TransactionArray(StartRow + 5).Amount = Amount6.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Direct debit counterpart: the sixth displayed direct debit row is DDStartRow + 5.
            If DirectDebitArray(DDStartRow + 5).Amount <> Amount6.Text Then
                DirectDebitArray(DDStartRow + 5).Amount = Amount6.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Seventh amount box, offset 6. Example: StartRow = 7 maps this box to row 13, written only
    ''' while LastRow is at least 13.
    ''' </summary>
    Private Sub Amount7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount7.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 6 <= LastRow Then
                If TransactionArray(StartRow + 6).Amount <> Amount7.Text Then
                    TransactionArray(StartRow + 6).Amount = Amount7.Text
                    ' Both branches set the same flag, so ChangeMade alone does not tell which
                    ' array was edited.
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            If DirectDebitArray(DDStartRow + 6).Amount <> Amount7.Text Then
                DirectDebitArray(DDStartRow + 6).Amount = Amount7.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Eighth amount box, offset 7. Example: StartRow = 8 and LastRow = 14 give row 15, which is
    ''' out of range, so nothing is stored.
    ''' </summary>
    Private Sub Amount8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount8.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 7 <= LastRow Then
                If TransactionArray(StartRow + 7).Amount <> Amount8.Text Then
                    TransactionArray(StartRow + 7).Amount = Amount8.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Eighth direct debit row, DDStartRow + 7.
            If DirectDebitArray(DDStartRow + 7).Amount <> Amount8.Text Then
                DirectDebitArray(DDStartRow + 7).Amount = Amount8.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ninth amount box, offset 8. Example: StartRow = 1 and LastRow = 9 give row 9, equal to
    ''' LastRow, which the &lt;= test accepts as the final valid row.
    ''' </summary>
    Private Sub Amount9_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount9.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 8 <= LastRow Then
                If TransactionArray(StartRow + 8).Amount <> Amount9.Text Then
                    TransactionArray(StartRow + 8).Amount = Amount9.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Ninth direct debit row, DDStartRow + 8.
            If DirectDebitArray(DDStartRow + 8).Amount <> Amount9.Text Then
                DirectDebitArray(DDStartRow + 8).Amount = Amount9.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tenth amount box, offset 9. Example: StartRow = 30 needs LastRow of at least 39 before this
    ''' box writes.
    ''' </summary>
    Private Sub Amount10_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount10.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 9 <= LastRow Then
                If TransactionArray(StartRow + 9).Amount <> Amount10.Text Then
                    TransactionArray(StartRow + 9).Amount = Amount10.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Tenth direct debit row, DDStartRow + 9, taken whenever ModeIndex is not 2.
            If DirectDebitArray(DDStartRow + 9).Amount <> Amount10.Text Then
                DirectDebitArray(DDStartRow + 9).Amount = Amount10.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Eleventh amount box, offset 10. Example: StartRow = 2 and LastRow = 11 give row 12, which is
    ''' rejected by one.
    ''' </summary>
    Private Sub Amount11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount11.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 10 <= LastRow Then
                If TransactionArray(StartRow + 10).Amount <> Amount11.Text Then
                    TransactionArray(StartRow + 10).Amount = Amount11.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Eleventh direct debit row, DDStartRow + 10.
            If DirectDebitArray(DDStartRow + 10).Amount <> Amount11.Text Then
                DirectDebitArray(DDStartRow + 10).Amount = Amount11.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Twelfth amount box, offset 11. Example: StartRow = 0 and LastRow = 11 give row 11, which is
    ''' the final row and is accepted.
    ''' </summary>
    Private Sub Amount12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount12.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 11 <= LastRow Then
                If TransactionArray(StartRow + 11).Amount <> Amount12.Text Then
                    TransactionArray(StartRow + 11).Amount = Amount12.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Twelfth direct debit row, DDStartRow + 11.
            If DirectDebitArray(DDStartRow + 11).Amount <> Amount12.Text Then
                DirectDebitArray(DDStartRow + 11).Amount = Amount12.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Thirteenth amount box, offset 12. Example: StartRow = 3 maps this box to row 15, written
    ''' only if LastRow is at least 15.
    ''' </summary>
    Private Sub Amount13_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount13.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 12 <= LastRow Then
                If TransactionArray(StartRow + 12).Amount <> Amount13.Text Then
                    TransactionArray(StartRow + 12).Amount = Amount13.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Thirteenth direct debit row, DDStartRow + 12.
            If DirectDebitArray(DDStartRow + 12).Amount <> Amount13.Text Then
                DirectDebitArray(DDStartRow + 12).Amount = Amount13.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fourteenth amount box, offset 13. Example: StartRow = 6 and LastRow = 18 give row 19, which
    ''' is rejected.
    ''' </summary>
    Private Sub Amount14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount14.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 13 <= LastRow Then
                If TransactionArray(StartRow + 13).Amount <> Amount14.Text Then
                    TransactionArray(StartRow + 13).Amount = Amount14.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Fourteenth direct debit row, DDStartRow + 13.
            If DirectDebitArray(DDStartRow + 13).Amount <> Amount14.Text Then
                DirectDebitArray(DDStartRow + 13).Amount = Amount14.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Amount15 writes offset 14, the deepest row these handlers reach. Example: StartRow = 1 gives
    ''' row 15, written only if LastRow is at least 15.
    ''' </summary>
    Private Sub Amount15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Amount15.TextChanged
        If ModeIndex = 2 Then
            If StartRow + 14 <= LastRow Then
                If TransactionArray(StartRow + 14).Amount <> Amount15.Text Then
                    TransactionArray(StartRow + 14).Amount = Amount15.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Fifteenth direct debit row, DDStartRow + 14, the largest offset used on this array
            ' here.
            If DirectDebitArray(DDStartRow + 14).Amount <> Amount15.Text Then
                DirectDebitArray(DDStartRow + 14).Amount = Amount15.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choice boxes use the same row mapping but write the Choice field, and they react to a
    ''' selection change rather than to typing. Choice1 has offset 0, so mode 2 needs only StartRow
    ''' &lt;= LastRow. That test fails once StartRow has moved past the last row, for example
    ''' StartRow = 6 with LastRow = 5.
    ''' </summary>
    Private Sub Choice1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice1.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow <= LastRow Then
                ' The box's Text is stored rather than its index, so the record keeps the
                ' displayed item's text.
                If TransactionArray(StartRow).Choice <> Choice1.Text Then
                    TransactionArray(StartRow).Choice = Choice1.Text
                    ' A changed selection marks the data dirty exactly as a typed amount does, so
                    ' one save covers both kinds of edit.
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' In direct debit mode the first box points at DDStartRow itself, with no offset.
            If DirectDebitArray(DDStartRow).Choice <> Choice1.Text Then
                DirectDebitArray(DDStartRow).Choice = Choice1.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second choice box, offset 1. Example: StartRow = 4 and LastRow = 4 reject it, because row 5
    ''' does not exist.
    ''' </summary>
    Private Sub Choice2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice2.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 1 <= LastRow Then
                ' SelectedIndexChanged can fire when the selection is set from code as well as by
                ' the user; the comparison stops an unchanged value from flagging a change.
                If TransactionArray(StartRow + 1).Choice <> Choice2.Text Then
                    TransactionArray(StartRow + 1).Choice = Choice2.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Second direct debit row, DDStartRow + 1.
            If DirectDebitArray(DDStartRow + 1).Choice <> Choice2.Text Then
                DirectDebitArray(DDStartRow + 1).Choice = Choice2.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Third choice box, offset 2. Example: StartRow = 9 and LastRow = 11 give row 11, which is
    ''' accepted as the final row.
    ''' </summary>
    Private Sub Choice3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice3.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 2 <= LastRow Then
                If TransactionArray(StartRow + 2).Choice <> Choice3.Text Then
                    TransactionArray(StartRow + 2).Choice = Choice3.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Third direct debit row, DDStartRow + 2.
            If DirectDebitArray(DDStartRow + 2).Choice <> Choice3.Text Then
                DirectDebitArray(DDStartRow + 2).Choice = Choice3.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fourth choice box, offset 3. Example: StartRow = 0 and LastRow = 2 give row 3, which is
    ''' rejected.
    ''' </summary>
    Private Sub Choice4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice4.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 3 <= LastRow Then
                If TransactionArray(StartRow + 3).Choice <> Choice4.Text Then
                    TransactionArray(StartRow + 3).Choice = Choice4.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Fourth direct debit row, DDStartRow + 3.
            If DirectDebitArray(DDStartRow + 3).Choice <> Choice4.Text Then
                DirectDebitArray(DDStartRow + 3).Choice = Choice4.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fifth choice box, offset 4. Example: StartRow = 12 needs LastRow of at least 16.
    ''' </summary>
    Private Sub Choice5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice5.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 4 <= LastRow Then
                If TransactionArray(StartRow + 4).Choice <> Choice5.Text Then
                    TransactionArray(StartRow + 4).Choice = Choice5.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Fifth direct debit row, DDStartRow + 4.
            If DirectDebitArray(DDStartRow + 4).Choice <> Choice5.Text Then
                DirectDebitArray(DDStartRow + 4).Choice = Choice5.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sixth choice box, offset 5. Example: StartRow = 5 and LastRow = 10 give row 10, which is
    ''' accepted.
    ''' </summary>
    Private Sub Choice6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice6.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 5 <= LastRow Then
                If TransactionArray(StartRow + 5).Choice <> Choice6.Text Then
                    TransactionArray(StartRow + 5).Choice = Choice6.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Sixth direct debit row, DDStartRow + 5.
            If DirectDebitArray(DDStartRow + 5).Choice <> Choice6.Text Then
                DirectDebitArray(DDStartRow + 5).Choice = Choice6.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Seventh choice box, offset 6. Example: StartRow = 2 and LastRow = 7 give row 8, which is
    ''' rejected by one.
    ''' </summary>
    Private Sub Choice7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice7.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 6 <= LastRow Then
                If TransactionArray(StartRow + 6).Choice <> Choice7.Text Then
                    TransactionArray(StartRow + 6).Choice = Choice7.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Seventh direct debit row, DDStartRow + 6.
            If DirectDebitArray(DDStartRow + 6).Choice <> Choice7.Text Then
                DirectDebitArray(DDStartRow + 6).Choice = Choice7.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Eighth choice box, offset 7. Example: StartRow = 20 needs LastRow of at least 27.
    ''' </summary>
    Private Sub Choice8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice8.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 7 <= LastRow Then
                If TransactionArray(StartRow + 7).Choice <> Choice8.Text Then
                    TransactionArray(StartRow + 7).Choice = Choice8.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Eighth direct debit row, DDStartRow + 7.
            If DirectDebitArray(DDStartRow + 7).Choice <> Choice8.Text Then
                DirectDebitArray(DDStartRow + 7).Choice = Choice8.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ninth choice box, offset 8. Example: StartRow = 1 and LastRow = 9 give row 9, which is
    ''' accepted.
    ''' </summary>
    Private Sub Choice9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice9.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 8 <= LastRow Then
                If TransactionArray(StartRow + 8).Choice <> Choice9.Text Then
                    TransactionArray(StartRow + 8).Choice = Choice9.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Ninth direct debit row, DDStartRow + 8.
            If DirectDebitArray(DDStartRow + 8).Choice <> Choice9.Text Then
                DirectDebitArray(DDStartRow + 8).Choice = Choice9.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tenth choice box, offset 9. Example: StartRow = 0 and LastRow = 8 give row 9, which is
    ''' rejected.
    ''' </summary>
    Private Sub Choice10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice10.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 9 <= LastRow Then
                If TransactionArray(StartRow + 9).Choice <> Choice10.Text Then
                    TransactionArray(StartRow + 9).Choice = Choice10.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Tenth direct debit row, DDStartRow + 9.
            If DirectDebitArray(DDStartRow + 9).Choice <> Choice10.Text Then
                DirectDebitArray(DDStartRow + 9).Choice = Choice10.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Eleventh choice box, offset 10. Example: StartRow = 3 maps it to row 13.
    ''' </summary>
    Private Sub Choice11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice11.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 10 <= LastRow Then
                If TransactionArray(StartRow + 10).Choice <> Choice11.Text Then
                    TransactionArray(StartRow + 10).Choice = Choice11.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Eleventh direct debit row, DDStartRow + 10.
            If DirectDebitArray(DDStartRow + 10).Choice <> Choice11.Text Then
                DirectDebitArray(DDStartRow + 10).Choice = Choice11.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Twelfth choice box, offset 11. Example: StartRow = 4 and LastRow = 15 give row 15, which is
    ''' accepted.
    ''' </summary>
    Private Sub Choice12_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice12.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 11 <= LastRow Then
                If TransactionArray(StartRow + 11).Choice <> Choice12.Text Then
                    TransactionArray(StartRow + 11).Choice = Choice12.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Twelfth direct debit row, DDStartRow + 11.
            If DirectDebitArray(DDStartRow + 11).Choice <> Choice12.Text Then
                DirectDebitArray(DDStartRow + 11).Choice = Choice12.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choice13 writes offset 12, the deepest row the choice column reaches. Example: StartRow = 10
    ''' gives row 22, written only if LastRow is at least 22.
    ''' </summary>
    Private Sub Choice13_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice13.SelectedIndexChanged
        If ModeIndex = 2 Then
            If StartRow + 12 <= LastRow Then
                If TransactionArray(StartRow + 12).Choice <> Choice13.Text Then
                    TransactionArray(StartRow + 12).Choice = Choice13.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Thirteenth direct debit row, DDStartRow + 12. As in every handler above, a differing
            ' value sets ChangeMade and may reveal SaveButton.
            If DirectDebitArray(DDStartRow + 12).Choice <> Choice13.Text Then
                DirectDebitArray(DDStartRow + 12).Choice = Choice13.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If
    End Sub

End Class
