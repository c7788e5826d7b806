' Handlers that copy each combo box the user changes back into the array row that box shows, for a
' screen of numbered slots. Slot k maps to row StartRow + k - 1 of TransactionArray for the Day
' and Month boxes, and to row DDStartRow + k - 1 of DirectDebitArray for the Days and Weeks boxes.
' The Choice boxes pick between the two arrays by ModeIndex. Each handler writes only when the box
' text differs from the stored field, then sets the shared ChangeMade flag and shows SaveButton
' unless SaveDisabled is set. StartRow, DDStartRow, LastRow and ModeIndex are read fresh on every
' event, so they must match the rows on screen before any box can fire.
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the fourteenth choice box, whose target list depends on the current mode. It stores
    ''' the box text in the Choice field of the fourteenth visible row, which is offset 13 from the
    ''' first displayed row of whichever list is showing. The row is edited in place, one field per
    ''' box.
    ''' </summary>
    Private Sub Choice14_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice14.SelectedIndexChanged

        ' ModeIndex 2 sends the value to TransactionArray with StartRow as the base. Any other
        ' mode value, including 0, sends it to DirectDebitArray with DDStartRow as the base.
        If ModeIndex = 2 Then
            ' Slot 14 may sit past the end of the transaction list on the last screen. With
            ' StartRow 40 and LastRow 50 the target is row 53, which fails 53 <= 50, so the
            ' selection is dropped and nothing is marked changed. With LastRow 60 the test passes
            ' and row 53 is updated.
            If StartRow + 13 <= LastRow Then
                ' SelectedIndexChanged also fires when the box is set from code. Comparing first
                ' keeps a box that merely shows the stored value from flagging an unsaved change.
                If TransactionArray(StartRow + 13).Choice <> Choice14.Text Then
                    TransactionArray(StartRow + 13).Choice = Choice14.Text
                    ' ChangeMade is raised whether or not saving is allowed, so the pending edit
                    ' is still recorded while SaveButton stays hidden.
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' This branch has no LastRow test, so DDStartRow + 13 has to be a valid index into
            ' DirectDebitArray whenever this box can fire outside mode 2.
            If DirectDebitArray(DDStartRow + 13).Choice <> Choice14.Text Then
                DirectDebitArray(DDStartRow + 13).Choice = Choice14.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same routine as the fourteenth choice box, for the fifteenth slot at offset 14. This is the
    ''' slot most likely to fall beyond LastRow when the last screen of transactions is only partly
    ''' filled.
    ''' </summary>
    Private Sub Choice15_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Choice15.SelectedIndexChanged

        If ModeIndex = 2 Then
            ' With StartRow 46 and LastRow 58 the target is row 60, beyond the end, so the change
            ' is ignored. The same StartRow with LastRow 60 lets row 60 be written.
            If StartRow + 14 <= LastRow Then
                If TransactionArray(StartRow + 14).Choice <> Choice15.Text Then
                    TransactionArray(StartRow + 14).Choice = Choice15.Text
                    ChangeMade = True
                    If SaveDisabled = False Then
                        SaveButton.Visible = True
                    End If
                End If
            End If
        Else
            ' Writes the Choice field of the direct-debit row at DDStartRow + 14 with no length
            ' check, so it relies on that index existing.
            If DirectDebitArray(DDStartRow + 14).Choice <> Choice15.Text Then
                DirectDebitArray(DDStartRow + 14).Choice = Choice15.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the first day box in DateDay of the first visible transaction row, StartRow itself.
    ''' Unlike the choice boxes, the day and month boxes ignore ModeIndex and only target
    ''' TransactionArray.
    ''' </summary>
    Private Sub Day1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day1.SelectedIndexChanged

        ' If StartRow is already greater than LastRow, even slot 1 has no row behind it and the
        ' selection is ignored.
        If StartRow <= LastRow Then
            If TransactionArray(StartRow).DateDay <> Day1.Text Then
                TransactionArray(StartRow).DateDay = Day1.Text
                ChangeMade = True
                ' These handlers only ever make the save button visible and never hide it.
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day2.SelectedIndexChanged

        If StartRow + 1 <= LastRow Then
            If TransactionArray(StartRow + 1).DateDay <> Day2.Text Then
                TransactionArray(StartRow + 1).DateDay = Day2.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day3.SelectedIndexChanged

        If StartRow + 2 <= LastRow Then
            If TransactionArray(StartRow + 2).DateDay <> Day3.Text Then
                TransactionArray(StartRow + 2).DateDay = Day3.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day4.SelectedIndexChanged

        If StartRow + 3 <= LastRow Then
            If TransactionArray(StartRow + 3).DateDay <> Day4.Text Then
                TransactionArray(StartRow + 3).DateDay = Day4.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub


    Private Sub Day5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day5.SelectedIndexChanged

        If StartRow + 4 <= LastRow Then
            If TransactionArray(StartRow + 4).DateDay <> Day5.Text Then
                TransactionArray(StartRow + 4).DateDay = Day5.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day6.SelectedIndexChanged

        If StartRow + 5 <= LastRow Then
            If TransactionArray(StartRow + 5).DateDay <> Day6.Text Then
                TransactionArray(StartRow + 5).DateDay = Day6.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day7.SelectedIndexChanged

        If StartRow + 6 <= LastRow Then
            If TransactionArray(StartRow + 6).DateDay <> Day7.Text Then
                TransactionArray(StartRow + 6).DateDay = Day7.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Slot 8 maps to offset 7. With StartRow 1 this box edits row 8, and with StartRow 16 it edits
    ''' row 23, provided LastRow is at least that.
    ''' </summary>
    Private Sub Day8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day8.SelectedIndexChanged

        If StartRow + 7 <= LastRow Then
            If TransactionArray(StartRow + 7).DateDay <> Day8.Text Then
                TransactionArray(StartRow + 7).DateDay = Day8.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day9.SelectedIndexChanged

        If StartRow + 8 <= LastRow Then
            If TransactionArray(StartRow + 8).DateDay <> Day9.Text Then
                TransactionArray(StartRow + 8).DateDay = Day9.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Offset 9. With StartRow 11 and LastRow 19 the target row 20 is past the end, so from this
    ''' slot onward the day boxes on that screen discard their selections.
    ''' </summary>
    Private Sub Day10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day10.SelectedIndexChanged

        If StartRow + 9 <= LastRow Then
            If TransactionArray(StartRow + 9).DateDay <> Day10.Text Then
                TransactionArray(StartRow + 9).DateDay = Day10.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day11.SelectedIndexChanged

        If StartRow + 10 <= LastRow Then
            If TransactionArray(StartRow + 10).DateDay <> Day11.Text Then
                TransactionArray(StartRow + 10).DateDay = Day11.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day12_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day12.SelectedIndexChanged

        If StartRow + 11 <= LastRow Then
            If TransactionArray(StartRow + 11).DateDay <> Day12.Text Then
                TransactionArray(StartRow + 11).DateDay = Day12.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day13_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day13.SelectedIndexChanged

        If StartRow + 12 <= LastRow Then
            If TransactionArray(StartRow + 12).DateDay <> Day13.Text Then
                TransactionArray(StartRow + 12).DateDay = Day13.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Day14_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day14.SelectedIndexChanged

        If StartRow + 13 <= LastRow Then
            If TransactionArray(StartRow + 13).DateDay <> Day14.Text Then
                TransactionArray(StartRow + 13).DateDay = Day14.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The fifteenth day box is the last transaction slot. Together with Day1 at offset 0 it bounds
    ''' the rows the day boxes can reach on one screen, StartRow to StartRow + 14.
    ''' </summary>
    Private Sub Day15_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Day15.SelectedIndexChanged

        If StartRow + 14 <= LastRow Then
            If TransactionArray(StartRow + 14).DateDay <> Day15.Text Then
                TransactionArray(StartRow + 14).DateDay = Day15.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The Days boxes write DayNo of DirectDebitArray at DDStartRow plus the slot offset. They
    ''' neither check ModeIndex nor compare against LastRow, so rows DDStartRow through DDStartRow +
    ''' 14 must exist whenever these boxes can raise the event.
    ''' </summary>
    Private Sub Days1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days1.SelectedIndexChanged

        ' The stored DayNo is rewritten only when it differs from the text, so reloading the same
        ' value into the box does not mark the form as changed.
        If DirectDebitArray(DDStartRow).DayNo <> Days1.Text Then
            DirectDebitArray(DDStartRow).DayNo = Days1.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days2.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 1).DayNo <> Days2.Text Then
            DirectDebitArray(DDStartRow + 1).DayNo = Days2.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days3.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 2).DayNo <> Days3.Text Then
            DirectDebitArray(DDStartRow + 2).DayNo = Days3.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days4.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 3).DayNo <> Days4.Text Then
            DirectDebitArray(DDStartRow + 3).DayNo = Days4.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days5.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 4).DayNo <> Days5.Text Then
            DirectDebitArray(DDStartRow + 4).DayNo = Days5.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days6.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 5).DayNo <> Days6.Text Then
            DirectDebitArray(DDStartRow + 5).DayNo = Days6.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days7.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 6).DayNo <> Days7.Text Then
            DirectDebitArray(DDStartRow + 6).DayNo = Days7.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Offset 7 from DDStartRow, so DDStartRow 30 makes this box edit row 37.
    ''' </summary>
    Private Sub Days8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days8.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 7).DayNo <> Days8.Text Then
            DirectDebitArray(DDStartRow + 7).DayNo = Days8.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub
    Private Sub Days9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days9.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 8).DayNo <> Days9.Text Then
            DirectDebitArray(DDStartRow + 8).DayNo = Days9.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days10.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 9).DayNo <> Days10.Text Then
            DirectDebitArray(DDStartRow + 9).DayNo = Days10.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub
    Private Sub Days11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days11.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 10).DayNo <> Days11.Text Then
            DirectDebitArray(DDStartRow + 10).DayNo = Days11.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Days12_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days12.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 11).DayNo <> Days12.Text Then
            DirectDebitArray(DDStartRow + 11).DayNo = Days12.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If
    End Sub

    Private Sub Days13_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days13.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 12).DayNo <> Days13.Text Then
            DirectDebitArray(DDStartRow + 12).DayNo = Days13.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If
    End Sub
    Private Sub Days14_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days14.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 13).DayNo <> Days14.Text Then
            DirectDebitArray(DDStartRow + 13).DayNo = Days14.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Last direct-debit day box, at offset 14, the highest row any Days box touches on one screen.
    ''' </summary>
    Private Sub Days15_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Days15.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 14).DayNo <> Days15.Text Then
            DirectDebitArray(DDStartRow + 14).DayNo = Days15.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The week boxes mirror the Days boxes on the same DirectDebitArray rows, writing WeekNo
    ''' instead of DayNo. For a given DDStartRow, Weeks1 and Days1 edit the same row, each touching
    ''' only its own field.
    ''' </summary>
    Private Sub Weeks1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks1.SelectedIndexChanged

        If DirectDebitArray(DDStartRow).WeekNo <> Weeks1.Text Then
            DirectDebitArray(DDStartRow).WeekNo = Weeks1.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks2.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 1).WeekNo <> Weeks2.Text Then
            DirectDebitArray(DDStartRow + 1).WeekNo = Weeks2.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks3.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 2).WeekNo <> Weeks3.Text Then
            DirectDebitArray(DDStartRow + 2).WeekNo = Weeks3.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks4.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 3).WeekNo <> Weeks4.Text Then
            DirectDebitArray(DDStartRow + 3).WeekNo = Weeks4.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks5.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 4).WeekNo <> Weeks5.Text Then
            DirectDebitArray(DDStartRow + 4).WeekNo = Weeks5.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks6.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 5).WeekNo <> Weeks6.Text Then
            DirectDebitArray(DDStartRow + 5).WeekNo = Weeks6.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks7.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 6).WeekNo <> Weeks7.Text Then
            DirectDebitArray(DDStartRow + 6).WeekNo = Weeks7.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' With DDStartRow 30 this box and Days8 both address row 37. A change in one does not alter
    ''' the field the other owns.
    ''' </summary>
    Private Sub Weeks8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks8.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 7).WeekNo <> Weeks8.Text Then
            DirectDebitArray(DDStartRow + 7).WeekNo = Weeks8.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub
    Private Sub Weeks9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks9.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 8).WeekNo <> Weeks9.Text Then
            DirectDebitArray(DDStartRow + 8).WeekNo = Weeks9.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks10.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 9).WeekNo <> Weeks10.Text Then
            DirectDebitArray(DDStartRow + 9).WeekNo = Weeks10.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub
    Private Sub Weeks11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks11.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 10).WeekNo <> Weeks11.Text Then
            DirectDebitArray(DDStartRow + 10).WeekNo = Weeks11.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    Private Sub Weeks12_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks12.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 11).WeekNo <> Weeks12.Text Then
            DirectDebitArray(DDStartRow + 11).WeekNo = Weeks12.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If
    End Sub

    Private Sub Weeks13_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks13.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 12).WeekNo <> Weeks13.Text Then
            DirectDebitArray(DDStartRow + 12).WeekNo = Weeks13.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If
    End Sub

    Private Sub Weeks14_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks14.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 13).WeekNo <> Weeks14.Text Then
            DirectDebitArray(DDStartRow + 13).WeekNo = Weeks14.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Offset 14, the last row reachable from the week boxes. Like the other direct-debit handlers,
    ''' it has no LastRow guard.
    ''' </summary>
    Private Sub Weeks15_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Weeks15.SelectedIndexChanged

        If DirectDebitArray(DDStartRow + 14).WeekNo <> Weeks15.Text Then
            DirectDebitArray(DDStartRow + 14).WeekNo = Weeks15.Text
            ChangeMade = True
            If SaveDisabled = False Then
                SaveButton.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The month boxes fill DateMonth on the same TransactionArray rows the day boxes use, so Day1
    ''' and Month1 together set the day and month of row StartRow. Each box is compared and stored
    ''' on its own, so changing one leaves the other field untouched.
    ''' </summary>
    Private Sub Month1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Month1.SelectedIndexChanged

        ' Same end-of-list guard as the day boxes. A slot with no row behind it drops the
        ' selection and leaves ChangeMade as it was.
        If StartRow <= LastRow Then
            If TransactionArray(StartRow).DateMonth <> Month1.Text Then
                TransactionArray(StartRow).DateMonth = Month1.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Month2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Month2.SelectedIndexChanged

        If StartRow + 1 <= LastRow Then
            If TransactionArray(StartRow + 1).DateMonth <> Month2.Text Then
                TransactionArray(StartRow + 1).DateMonth = Month2.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Offset 2. With StartRow 20 this box edits row 22 when LastRow is 22 or more.
    ''' </summary>
    Private Sub Month3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Month3.SelectedIndexChanged

        If StartRow + 2 <= LastRow Then
            If TransactionArray(StartRow + 2).DateMonth <> Month3.Text Then
                TransactionArray(StartRow + 2).DateMonth = Month3.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub Month4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Month4.SelectedIndexChanged

        If StartRow + 3 <= LastRow Then
            If TransactionArray(StartRow + 3).DateMonth <> Month4.Text Then
                TransactionArray(StartRow + 3).DateMonth = Month4.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fifth month box, offset 4. With StartRow 20 and LastRow 22 its target row 24 is out of range
    ''' and the selection is ignored, while Month3 at row 22 still saves.
    ''' </summary>
    Private Sub Month5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Month5.SelectedIndexChanged

        If StartRow + 4 <= LastRow Then
            If TransactionArray(StartRow + 4).DateMonth <> Month5.Text Then
                TransactionArray(StartRow + 4).DateMonth = Month5.Text
                ChangeMade = True
                If SaveDisabled = False Then
                    SaveButton.Visible = True
                End If
            End If
        End If

    End Sub


End Class
