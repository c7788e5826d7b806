' Copies edits from a page of screen rows back into TransactionArray: the month and year combo
' boxes and the Cleared check boxes each write one field of the record their row currently shows.
' Control number n stands for record StartRow + n - 1, so the same control points at a different
' record whenever StartRow moves, and a control whose record would lie past LastRow does nothing.
' Each handler that actually alters a record sets ChangeMade and, unless SaveDisabled is true,
' shows SaveButton. None of them hides the button again or clears ChangeMade. Year and Cleared
' handlers cover rows 1 to 15, and the Month handlers here cover rows 6 to 15.
Option Explicit On 
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Combo Box Code "

#Region " Month "

    ''' <summary>
    ''' Month6 edits row 6 of the visible page, which holds record StartRow + 5; with StartRow at
    ''' 40, the month chosen here is stored in record 45.
    ''' </summary>
    Private Sub Month6_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month6.SelectedIndexChanged

        ' Rows past LastRow hold no record. With StartRow 40 and LastRow 43, this test reads 45 <=
        ' 43, fails, and the selection is dropped without touching the array.
        If (StartRow + 5) <= LastRow Then
            ' Comparing before writing keeps a non-edit from counting, since SelectedIndexChanged
            ' also fires when code rather than the user changes the selection; putting the
            ' record's own month back leaves ChangeMade as it was.
            If Not TransactionArray(StartRow + 5).DateMonth = Month6.Text Then
                TransactionArray(StartRow + 5).DateMonth = Month6.Text
                ' None of these handlers lowers ChangeMade, so once set it stays true as the page
                ' moves on to other records.
                ChangeMade = True
                ' SaveDisabled only suppresses the button; the edit is still written and
                ' ChangeMade still set, so the change is kept in memory either way.
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Month7 maps to offset 6, so with StartRow 1 it edits record 7; in every handler here the
    ''' offset is the control number minus one.
    ''' </summary>
    Private Sub Month7_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month7.SelectedIndexChanged

        If (StartRow + 6) <= LastRow Then
            ' DateMonth takes the combo box Text as it stands, with no further check of the value
            ' in this handler.
            If Not TransactionArray(StartRow + 6).DateMonth = Month7.Text Then
                TransactionArray(StartRow + 6).DateMonth = Month7.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Month8_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles Month8.SelectedIndexChanged

        ' LastRow is compared as the highest usable index, so StartRow 10 with LastRow 17 lets
        ' this row (record 17) through but not row 9 (record 18).
        If (StartRow + 7) <= LastRow Then
            If Not TransactionArray(StartRow + 7).DateMonth = Month8.Text Then
                TransactionArray(StartRow + 7).DateMonth = Month8.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Month9 handles record StartRow + 8; the Month, Year and Cleared handlers for one screen row
    ''' share the same offset, so row 9 of each column edits the same record.
    ''' </summary>
    Private Sub Month9_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month9.SelectedIndexChanged

        If (StartRow + 8) <= LastRow Then
            ' Only DateMonth is written; the year and the cleared flag of this record are changed
            ' by Year9 and Cleared9.
            If Not TransactionArray(StartRow + 8).DateMonth = Month9.Text Then
                TransactionArray(StartRow + 8).DateMonth = Month9.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Month10 edits record StartRow + 9: with StartRow 100 and LastRow 108, that is record 109,
    ''' which the guard below rejects.
    ''' </summary>
    Private Sub Month10_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month10.SelectedIndexChanged

        If (StartRow + 9) <= LastRow Then
            If Not TransactionArray(StartRow + 9).DateMonth = Month10.Text Then
                TransactionArray(StartRow + 9).DateMonth = Month10.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Month11_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month11.SelectedIndexChanged

        If (StartRow + 10) <= LastRow Then
            ' Choosing the same month again makes this comparison false, so nothing is written and
            ' the Save button state is left as it was.
            If Not TransactionArray(StartRow + 10).DateMonth = Month11.Text Then
                TransactionArray(StartRow + 10).DateMonth = Month11.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Month12 writes record StartRow + 11, the twelfth row of the page.
    ''' </summary>
    Private Sub Month12_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month12.SelectedIndexChanged

        ' The guard runs before any array access, so on a short final page, where LastRow -
        ' StartRow is under 11, this handler does nothing.
        If (StartRow + 11) <= LastRow Then
            If Not TransactionArray(StartRow + 11).DateMonth = Month12.Text Then
                TransactionArray(StartRow + 11).DateMonth = Month12.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Month13_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month13.SelectedIndexChanged

        If (StartRow + 12) <= LastRow Then
            If Not TransactionArray(StartRow + 12).DateMonth = Month13.Text Then
                TransactionArray(StartRow + 12).DateMonth = Month13.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Month14 maps to StartRow + 13; a page with StartRow 0 and LastRow 12 ends at row 13, so this
    ''' handler writes nothing there.
    ''' </summary>
    Private Sub Month14_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month14.SelectedIndexChanged

        If (StartRow + 13) <= LastRow Then
            If Not TransactionArray(StartRow + 13).DateMonth = Month14.Text Then
                TransactionArray(StartRow + 13).DateMonth = Month14.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Month15, the bottom row, edits record StartRow + 14, so a full page spans records StartRow
    ''' through StartRow + 14.
    ''' </summary>
    Private Sub Month15_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Month15.SelectedIndexChanged

        ' This row is used only when LastRow - StartRow is 14 or more, that is, at least fifteen
        ' records from StartRow on.
        If (StartRow + 14) <= LastRow Then
            If Not TransactionArray(StartRow + 14).DateMonth = Month15.Text Then
                TransactionArray(StartRow + 14).DateMonth = Month15.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

#End Region

#Region " Year "

    ''' <summary>
    ''' Year1 is the top row of the page and edits record StartRow itself, with no offset added.
    ''' </summary>
    Private Sub Year1_SelectedIndexChanged( _
       ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles Year1.SelectedIndexChanged

        ' Even row 1 is guarded: whenever StartRow exceeds LastRow, for example StartRow 5 with
        ' LastRow 4, no control on the page writes to the array.
        If StartRow <= LastRow Then
            ' The year is copied from the box Text in the same way as the month, and a selection
            ' equal to the stored year is treated as no edit.
            If Not TransactionArray(StartRow).DateYear = Year1.Text Then
                TransactionArray(StartRow).DateYear = Year1.Text
                ' Year edits raise the same ChangeMade flag as month and cleared edits, so there
                ' is one unsaved-changes state for the whole array.
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Year2 edits record StartRow + 1; with StartRow 20, that is record 21.
    ''' </summary>
    Private Sub Year2_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year2.SelectedIndexChanged

        If (StartRow + 1) <= LastRow Then
            If Not TransactionArray(StartRow + 1).DateYear = Year2.Text Then
                TransactionArray(StartRow + 1).DateYear = Year2.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year3_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year3.SelectedIndexChanged

        If (StartRow + 2) <= LastRow Then
            If Not TransactionArray(StartRow + 2).DateYear = Year3.Text Then
                TransactionArray(StartRow + 2).DateYear = Year3.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year4_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year4.SelectedIndexChanged

        ' Year4 edits StartRow + 3; StartRow 20 with LastRow 22 fails here (23 > 22), while Year3
        ' on record 22 still writes.
        If (StartRow + 3) <= LastRow Then
            If Not TransactionArray(StartRow + 3).DateYear = Year4.Text Then
                TransactionArray(StartRow + 3).DateYear = Year4.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Year5 edits record StartRow + 4, the same record as the Cleared5 box further down.
    ''' </summary>
    Private Sub Year5_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year5.SelectedIndexChanged

        If (StartRow + 4) <= LastRow Then
            If Not TransactionArray(StartRow + 4).DateYear = Year5.Text Then
                TransactionArray(StartRow + 4).DateYear = Year5.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Year6 shares record StartRow + 5 with Month6, so picking both a month and a year on row 6
    ''' makes two separate writes to one record.
    ''' </summary>
    Private Sub Year6_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year6.SelectedIndexChanged

        If (StartRow + 5) <= LastRow Then
            If Not TransactionArray(StartRow + 5).DateYear = Year6.Text Then
                TransactionArray(StartRow + 5).DateYear = Year6.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year7_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year7.SelectedIndexChanged

        If (StartRow + 6) <= LastRow Then
            If Not TransactionArray(StartRow + 6).DateYear = Year7.Text Then
                TransactionArray(StartRow + 6).DateYear = Year7.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Year8 writes record StartRow + 7 and reads no state besides StartRow, LastRow, SaveDisabled,
    ''' the array and its own combo box.
    ''' </summary>
    Private Sub Year8_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year8.SelectedIndexChanged

        If (StartRow + 7) <= LastRow Then
            If Not TransactionArray(StartRow + 7).DateYear = Year8.Text Then
                TransactionArray(StartRow + 7).DateYear = Year8.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year9_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year9.SelectedIndexChanged

        If (StartRow + 8) <= LastRow Then
            If Not TransactionArray(StartRow + 8).DateYear = Year9.Text Then
                TransactionArray(StartRow + 8).DateYear = Year9.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Year10 writes record StartRow + 9; with StartRow 50, that is record 59.
    ''' </summary>
    Private Sub Year10_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year10.SelectedIndexChanged

        If (StartRow + 9) <= LastRow Then
            If Not TransactionArray(StartRow + 9).DateYear = Year10.Text Then
                TransactionArray(StartRow + 9).DateYear = Year10.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year11_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year11.SelectedIndexChanged

        If (StartRow + 10) <= LastRow Then
            If Not TransactionArray(StartRow + 10).DateYear = Year11.Text Then
                TransactionArray(StartRow + 10).DateYear = Year11.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year12_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year12.SelectedIndexChanged

        ' Year12 writes record StartRow + 11 only when LastRow reaches that index; with StartRow
        ' 0, LastRow must be 11 or more.
        If (StartRow + 11) <= LastRow Then
            If Not TransactionArray(StartRow + 11).DateYear = Year12.Text Then
                TransactionArray(StartRow + 11).DateYear = Year12.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year13_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year13.SelectedIndexChanged

        If (StartRow + 12) <= LastRow Then
            If Not TransactionArray(StartRow + 12).DateYear = Year13.Text Then
                TransactionArray(StartRow + 12).DateYear = Year13.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Year14_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year14.SelectedIndexChanged

        If (StartRow + 13) <= LastRow Then
            If Not TransactionArray(StartRow + 13).DateYear = Year14.Text Then
                TransactionArray(StartRow + 13).DateYear = Year14.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Year15 handles the bottom row, record StartRow + 14.
    ''' </summary>
    Private Sub Year15_SelectedIndexChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Year15.SelectedIndexChanged

        ' With StartRow 30 and LastRow 44, this is record 44, the last one, and the page is
        ' exactly full.
        If (StartRow + 14) <= LastRow Then
            If Not TransactionArray(StartRow + 14).DateYear = Year15.Text Then
                TransactionArray(StartRow + 14).DateYear = Year15.Text
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

#End Region

#End Region

#Region " Check Box Code "

#Region " Cleared "

    ''' <summary>
    ''' Cleared1 ties the top row's check box to the Cleared field of record StartRow, which these
    ''' handlers test for "n" and set to "y".
    ''' </summary>
    Private Sub Cleared1_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared1.CheckedChanged

        ' As with the combo boxes, a box on a row with no record can change state, but the guard
        ' keeps that state out of the array.
        If StartRow <= LastRow Then
            ' The change is one-way: a record is written only when the box becomes checked while
            ' it reads "n", so unchecking leaves the record at "y", and any other stored value is
            ' not altered here.
            If TransactionArray(StartRow).Cleared = "n" And Cleared1.Checked = True Then
                ' Setting "y" makes this test false afterwards, so CheckedChanged firing again on
                ' a checked box does not raise ChangeMade a second time.
                TransactionArray(StartRow).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cleared2 edits record StartRow + 1; with StartRow 7, a tick here marks record 8.
    ''' </summary>
    Private Sub Cleared2_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared2.CheckedChanged

        If (StartRow + 1) <= LastRow Then
            ' CheckedChanged also fires when code sets Checked; a record already at "y" shown with
            ' a ticked box fails the "n" test and is not counted as an edit.
            If TransactionArray(StartRow + 1).Cleared = "n" And Cleared2.Checked = True Then
                TransactionArray(StartRow + 1).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared3_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared3.CheckedChanged

        If (StartRow + 2) <= LastRow Then
            If TransactionArray(StartRow + 2).Cleared = "n" And Cleared3.Checked = True Then
                TransactionArray(StartRow + 2).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared4_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared4.CheckedChanged

        If (StartRow + 3) <= LastRow Then
            If TransactionArray(StartRow + 3).Cleared = "n" And Cleared4.Checked = True Then
                TransactionArray(StartRow + 3).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cleared5 edits record StartRow + 4; with StartRow 10, a tick marks record 14.
    ''' </summary>
    Private Sub Cleared5_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared5.CheckedChanged

        If (StartRow + 4) <= LastRow Then
            If TransactionArray(StartRow + 4).Cleared = "n" And Cleared5.Checked = True Then
                TransactionArray(StartRow + 4).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cleared6 edits record StartRow + 5, the record also edited by Month6 and Year6.
    ''' </summary>
    Private Sub Cleared6_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared6.CheckedChanged

        If (StartRow + 5) <= LastRow Then
            If TransactionArray(StartRow + 5).Cleared = "n" And Cleared6.Checked = True Then
                TransactionArray(StartRow + 5).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared7_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared7.CheckedChanged

        If (StartRow + 6) <= LastRow Then
            If TransactionArray(StartRow + 6).Cleared = "n" And Cleared7.Checked = True Then
                TransactionArray(StartRow + 6).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared8_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared8.CheckedChanged

        ' Cleared8 edits StartRow + 7; StartRow 12 with LastRow 18 blocks it, since 19 > 18.
        If (StartRow + 7) <= LastRow Then
            If TransactionArray(StartRow + 7).Cleared = "n" And Cleared8.Checked = True Then
                TransactionArray(StartRow + 7).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared9_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared9.CheckedChanged

        If (StartRow + 8) <= LastRow Then
            If TransactionArray(StartRow + 8).Cleared = "n" And Cleared9.Checked = True Then
                TransactionArray(StartRow + 8).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cleared10 edits record StartRow + 9; with StartRow 0, that is record 9.
    ''' </summary>
    Private Sub Cleared10_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared10.CheckedChanged

        If (StartRow + 9) <= LastRow Then
            If TransactionArray(StartRow + 9).Cleared = "n" And Cleared10.Checked = True Then
                TransactionArray(StartRow + 9).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared11_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared11.CheckedChanged

        If (StartRow + 10) <= LastRow Then
            If TransactionArray(StartRow + 10).Cleared = "n" And Cleared11.Checked = True Then
                TransactionArray(StartRow + 10).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared12_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared12.CheckedChanged

        If (StartRow + 11) <= LastRow Then
            ' And evaluates both operands, so the array element is read even when the box is
            ' unchecked; the outer test has already limited the index to LastRow.
            If TransactionArray(StartRow + 11).Cleared = "n" And Cleared12.Checked = True Then
                TransactionArray(StartRow + 11).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Cleared13_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared13.CheckedChanged

        If (StartRow + 12) <= LastRow Then
            If TransactionArray(StartRow + 12).Cleared = "n" And Cleared13.Checked = True Then
                TransactionArray(StartRow + 12).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cleared14 edits record StartRow + 13; StartRow 2 needs LastRow 15 or more for it to write.
    ''' </summary>
    Private Sub Cleared14_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared14.CheckedChanged

        If (StartRow + 13) <= LastRow Then
            If TransactionArray(StartRow + 13).Cleared = "n" And Cleared14.Checked = True Then
                TransactionArray(StartRow + 13).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cleared15, the last check box, edits record StartRow + 14, matching Month15 and Year15 on
    ''' the bottom row.
    ''' </summary>
    Private Sub Cleared15_CheckedChanged( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Cleared15.CheckedChanged

        If (StartRow + 14) <= LastRow Then
            ' Unticking this box after a tick leaves record StartRow + 14 at "y", with ChangeMade
            ' still true.
            If TransactionArray(StartRow + 14).Cleared = "n" And Cleared15.Checked = True Then
                TransactionArray(StartRow + 14).Cleared = "y"
                ChangeMade = True
                If SaveDisabled = False Then SaveButton.Visible = True
            End If
        End If

    End Sub

#End Region

#End Region 'Codes to handle changes to a control

End Class
