' Switches the main form between its display, update and set-up modes and runs the toolbar buttons
' that change the account, sort order, graph type and printing. ModeIndex, OrderIndex and
' GraphIndex hold the shared state. Each toolbar handler advances or reads one of them and then
' calls ShowVisualMode, which hides one mode's controls, moves data between the arrays and the
' controls, and shows the current mode. Form1_Load sets the starting state, and Form1_Paint draws
' the graph in display mode or clears the chart otherwise. Most handlers send any exception to
' Abort, but a failed print only shows a message.
Option Strict Off
Option Explicit On
Imports System
Imports System.collections
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the set-up controls. The header labels and the account boxes always appear, but the
    ''' fifteen editable rows and the scroll arrows appear only when at least one account exists.
    ''' </summary>
    Private Sub TurnOnSetUp()

        ' Any failure here, including a missing cursor file, ends in Abort rather than leaving the
        ' screen half built.
        Try
            ' The cursor is read from a file in RootFileDirectory, so a missing or unreadable file
            ' throws here, before any control has been shown.
            VisualModeToggle.Cursor = New Cursor(RootFileDirectory & "Display.cur")

            AccountNames.Visible = True
            AccountNameTitle.Visible = True
            OpeningBalances.Visible = True
            OpeningBalanceTitle.Visible = True

            DeleteLabel.Visible = True
            TransactionLabel1.Visible = True
            AmountLabel.Visible = True
            ChoiceLabel.Text = "Credit/Debit"
            ChoiceLabel.Visible = True
            DaysLabel.Visible = True
            OrLabel.Visible = True
            WeeksLabel.Visible = True

            ' The new-account box is offered only while NoOfAccounts is below MaxAccounts, so no
            ' more accounts can be added once the limit is reached.
            If NoOfAccounts < MaxAccounts Then
                NewAccountBox.Visible = True
                NewTitle.Visible = True
            End If

            ' With no accounts, the rows stay hidden and only the account boxes are usable.
            If NoOfAccounts > 0 Then

                Dim I As Integer
                ' The lists are emptied first because this method runs on every entry to set-up
                ' mode, and without the clear each entry would append another copy of the same
                ' entries.
                Choice1.Items.Clear()
                Choice2.Items.Clear()
                Choice3.Items.Clear()
                Choice4.Items.Clear()
                Choice5.Items.Clear()
                Choice6.Items.Clear()
                Choice7.Items.Clear()
                Choice8.Items.Clear()
                Choice9.Items.Clear()
                Choice10.Items.Clear()
                Choice11.Items.Clear()
                Choice12.Items.Clear()
                Choice13.Items.Clear()
                Choice14.Items.Clear()
                Choice15.Items.Clear()

                ' Each list receives the three entries at indices 0, 1 and 2 of CreditDebitArray,
                ' in that order, so every row offers the same choices.
                For I = 0 To 2
                    Choice1.Items.Add(CreditDebitArray(I))
                    Choice2.Items.Add(CreditDebitArray(I))
                    Choice3.Items.Add(CreditDebitArray(I))
                    Choice4.Items.Add(CreditDebitArray(I))
                    Choice5.Items.Add(CreditDebitArray(I))
                    Choice6.Items.Add(CreditDebitArray(I))
                    Choice7.Items.Add(CreditDebitArray(I))
                    Choice8.Items.Add(CreditDebitArray(I))
                    Choice9.Items.Add(CreditDebitArray(I))
                    Choice10.Items.Add(CreditDebitArray(I))
                    Choice11.Items.Add(CreditDebitArray(I))
                    Choice12.Items.Add(CreditDebitArray(I))
                    Choice13.Items.Add(CreditDebitArray(I))
                    Choice14.Items.Add(CreditDebitArray(I))
                    Choice15.Items.Add(CreditDebitArray(I))
                Next

                RemoveAccountBox.Visible = True
                RemoveTitle.Visible = True

                Description1.Visible = True
                Description2.Visible = True
                Description3.Visible = True
                Description4.Visible = True
                Description5.Visible = True
                Description6.Visible = True
                Description7.Visible = True
                Description8.Visible = True
                Description9.Visible = True
                Description10.Visible = True
                Description11.Visible = True
                Description12.Visible = True
                Description13.Visible = True
                Description14.Visible = True
                Description15.Visible = True

                Amount1.Visible = True
                Amount2.Visible = True
                Amount3.Visible = True
                Amount4.Visible = True
                Amount5.Visible = True
                Amount6.Visible = True
                Amount7.Visible = True
                Amount8.Visible = True
                Amount9.Visible = True
                Amount10.Visible = True
                Amount11.Visible = True
                Amount12.Visible = True
                Amount13.Visible = True
                Amount14.Visible = True
                Amount15.Visible = True

                Choice1.Visible = True
                Choice2.Visible = True
                Choice3.Visible = True
                Choice4.Visible = True
                Choice5.Visible = True
                Choice6.Visible = True
                Choice7.Visible = True
                Choice8.Visible = True
                Choice9.Visible = True
                Choice10.Visible = True
                Choice11.Visible = True
                Choice12.Visible = True
                Choice13.Visible = True
                Choice14.Visible = True
                Choice15.Visible = True

                Days1.Visible = True
                Days2.Visible = True
                Days3.Visible = True
                Days4.Visible = True
                Days5.Visible = True
                Days6.Visible = True
                Days7.Visible = True
                Days8.Visible = True
                Days9.Visible = True
                Days10.Visible = True
                Days11.Visible = True
                Days12.Visible = True
                Days13.Visible = True
                Days14.Visible = True
                Days15.Visible = True

                Weeks1.Visible = True
                Weeks2.Visible = True
                Weeks3.Visible = True
                Weeks4.Visible = True
                Weeks5.Visible = True
                Weeks6.Visible = True
                Weeks7.Visible = True
                Weeks8.Visible = True
                Weeks9.Visible = True
                Weeks10.Visible = True
                Weeks11.Visible = True
                Weeks12.Visible = True
                Weeks13.Visible = True
                Weeks14.Visible = True
                Weeks15.Visible = True


                Delete1.Visible = True
                Delete2.Visible = True
                Delete3.Visible = True
                Delete4.Visible = True
                Delete5.Visible = True
                Delete6.Visible = True
                Delete7.Visible = True
                Delete8.Visible = True
                Delete9.Visible = True
                Delete10.Visible = True
                Delete11.Visible = True
                Delete12.Visible = True
                Delete13.Visible = True
                Delete14.Visible = True
                Delete15.Visible = True

                ' DDStartRow is the index of the entry shown in the top row, so at 0 there is
                ' nothing above to scroll to.
                If DDStartRow = 0 Then
                    UpArrow.Visible = False
                Else
                    UpArrow.Visible = True
                End If

                ' The down arrow is hidden once DDStartRow + 15 passes the last slot, 19, as the
                ' arrow handlers do.
                If DDStartRow + ScreenSize > MaxDirectDebits - 1 Then
                    DownArrow.Visible = False
                Else
                    DownArrow.Visible = True
                End If

            End If

        Catch
            Call Abort("A system file is either missing or corrupted.")

        End Try

    End Sub
    ''' <summary>
    ''' Hides every set-up control, including both scroll arrows, without checking which ones
    ''' TurnOnSetUp made visible. It reads no files, so unlike TurnOnSetUp it has no exception
    ''' handler.
    ''' </summary>
    Private Sub TurnOffSetUp()

        AccountNames.Visible = False

        AccountNameTitle.Visible = False
        OpeningBalances.Visible = False
        OpeningBalanceTitle.Visible = False
        NewAccountBox.Visible = False
        NewTitle.Visible = False
        RemoveAccountBox.Visible = False
        RemoveTitle.Visible = False

        DeleteLabel.Visible = False
        TransactionLabel1.Visible = False
        AmountLabel.Visible = False
        ChoiceLabel.Visible = False
        DaysLabel.Visible = False
        OrLabel.Visible = False
        WeeksLabel.Visible = False

        Delete1.Visible = False
        Description1.Visible = False
        Amount1.Visible = False
        Choice1.Visible = False
        Days1.Visible = False
        Weeks1.Visible = False

        Delete2.Visible = False
        Description2.Visible = False
        Amount2.Visible = False
        Choice2.Visible = False
        Days2.Visible = False
        Weeks2.Visible = False

        Delete3.Visible = False
        Description3.Visible = False
        Amount3.Visible = False
        Choice3.Visible = False
        Days3.Visible = False
        Weeks3.Visible = False

        Delete4.Visible = False
        Description4.Visible = False
        Amount4.Visible = False
        Choice4.Visible = False
        Days4.Visible = False
        Weeks4.Visible = False

        Delete5.Visible = False
        Description5.Visible = False
        Amount5.Visible = False
        Choice5.Visible = False
        Days5.Visible = False
        Weeks5.Visible = False

        Delete6.Visible = False
        Description6.Visible = False
        Amount6.Visible = False
        Choice6.Visible = False
        Days6.Visible = False
        Weeks6.Visible = False

        Delete7.Visible = False
        Description7.Visible = False
        Amount7.Visible = False
        Choice7.Visible = False
        Days7.Visible = False
        Weeks7.Visible = False

        Delete8.Visible = False
        Description8.Visible = False
        Amount8.Visible = False
        Choice8.Visible = False
        Days8.Visible = False
        Weeks8.Visible = False

        Delete9.Visible = False
        Description9.Visible = False
        Amount9.Visible = False
        Choice9.Visible = False
        Days9.Visible = False
        Weeks9.Visible = False

        Delete10.Visible = False
        Description10.Visible = False
        Amount10.Visible = False
        Choice10.Visible = False
        Days10.Visible = False
        Weeks10.Visible = False

        Delete11.Visible = False
        Description11.Visible = False
        Amount11.Visible = False
        Choice11.Visible = False
        Days11.Visible = False
        Weeks11.Visible = False

        Delete12.Visible = False
        Description12.Visible = False
        Amount12.Visible = False
        Choice12.Visible = False
        Days12.Visible = False
        Weeks12.Visible = False

        Delete13.Visible = False
        Description13.Visible = False
        Amount13.Visible = False
        Choice13.Visible = False
        Days13.Visible = False
        Weeks13.Visible = False

        Delete14.Visible = False
        Description14.Visible = False
        Amount14.Visible = False
        Choice14.Visible = False
        Days14.Visible = False
        Weeks14.Visible = False

        Delete15.Visible = False
        Description15.Visible = False
        Amount15.Visible = False
        Choice15.Visible = False
        Days15.Visible = False
        Weeks15.Visible = False

        DownArrow.Visible = False
        UpArrow.Visible = False

    End Sub
    ''' <summary>
    ''' Acts on the current ModeIndex. Each case undoes the mode that comes before it in the 1 to 2
    ''' to 3 to 1 cycle: display turns off set-up, update turns off display, and set-up turns off
    ''' update. The toolbar handlers also call this without changing ModeIndex, which simply
    ''' rebuilds the current mode.
    ''' </summary>
    Private Sub ShowVisualMode()

        Select Case ModeIndex
            Case 1     'Display

                ModeIndicator.Text = "Display"

                ' GetSetupArray runs before TurnOffSetUp, so it still sees the set-up controls as
                ' they were.
                Call GetSetupArray()
                Call TurnOffSetUp()
                Call TurnOnDisplay()

            Case 2 'Update

                ModeIndicator.Text = "Update"
                Call TurnOffDisplay()
                ' PutUpdateArray runs after the display is turned off and before TurnOnUpdate
                ' shows the update controls it fills.
                Call PutUpdateArray()
                Call TurnOnUpdate()

            Case 3   'Setup

                ModeIndicator.Text = "Set-up"
                ' GetUpdateArray comes before TurnOffUpdate, and PutSetupArray comes before
                ' TurnOnSetUp, which matches the order in the display case.
                Call GetUpdateArray()
                Call TurnOffUpdate()
                Call PutSetupArray()
                Call TurnOnSetUp()

        End Select

    End Sub
    ''' <summary>
    ''' Wipes the whole drawing surface to the background colour, refills the plot area from (56,72)
    ''' to (856,428), and then draws a 2-pixel black frame.
    ''' </summary>
    Private Sub ClearChart()

        Dim BlackBrush As New SolidBrush(Color.Black)
        Dim SalmonBrush As New SolidBrush(Color.DarkSalmon)
        GraphicsChart.Clear(Color.DarkSalmon)
        GraphicsChart.FillRectangle(SalmonBrush, 56, 72, 800, 356)

        'Draw the edges of the graph
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 2, 428)
        ' The top bar runs from x 24 to 888 (24 + 864). The right bar starts at 888, and the
        ' bottom bar is 866 wide so it reaches x 890 and closes the corner under the right bar.
        GraphicsChart.FillRectangle(BlackBrush, 24, 40, 864, 2)
        GraphicsChart.FillRectangle(BlackBrush, 888, 40, 2, 428)
        GraphicsChart.FillRectangle(BlackBrush, 24, 468, 866, 2)
        ' The brushes are created on every call and disposed here, so repeated repaints do not
        ' leave GDI objects behind.
        BlackBrush.Dispose()
        SalmonBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Runs on every repaint. In display mode (ModeIndex 1) it draws the graph chosen by
    ''' GraphIndex, and a GraphIndex outside 1 to 4 draws nothing. In any other mode it only clears
    ''' the chart.
    ''' </summary>
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Try

            If ModeIndex = 1 Then

                If GraphIndex = 1 Then
                    Call DisplayGraph1()
                ElseIf GraphIndex = 2 Then
                    Call DisplayGraph2()
                ElseIf GraphIndex = 3 Then
                    Call DisplayGraph3()
                ElseIf GraphIndex = 4 Then
                    Call DisplayGraph4()
                End If

            Else

                Call ClearChart()

            End If

        Catch

            Call Abort("A system file is either missing or corrupted.")

        End Try

    End Sub
    ''' <summary>
    ''' Startup order: Initialise first, then the licence check, then ReadAccountFile, and then both
    ''' sorts, so the arrays are filled before any mode shows them.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Initialise()

            ' The licence dialog is modal, so loading waits for it to close. Key is hidden only if
            ' the dialog has set ValidLicence.
            If AccessNo > 1 And ValidLicence = False Then

                Dim LicenceF As New LicenceForm
                LicenceF.ShowDialog()
                If ValidLicence = True Then Key.Visible = False

            End If
            ReadAccountFile()
            SortUpdateArray()
            SortDisplayArray()

            ModeIndicator.Text = "Display"

            ' With accounts, the form starts in display mode and the toggle shows the active
            ' account's name.
            If NoOfAccounts > 0 Then

                AccountToggle.Text = Accounts(ActiveAccountNo).Name

            Else

                ' With no accounts, the form goes straight to set-up mode and calls TurnOffDisplay
                ' and TurnOnSetUp itself. This skips ShowVisualMode, so no array is read back from
                ' controls that were never filled.
                ModeIndex = 3
                ModeIndicator.Text = "Set-up"
                TurnOffDisplay()
                TurnOnSetUp()

                ' The field code is "1d" followed by the top row index, so a DDStartRow of 0 gives
                ' "1d0" and focus starts on the first set-up row.
                SelectedField = "1d" & Convert.ToString(DDStartRow)
                SetSelectedField(SelectedField)

            End If

        Catch

            Call Abort("A system file is either missing or corrupted.")

        End Try

    End Sub
    ''' <summary>
    ''' Makes the account chosen in the toggle the active one, reloads its data and rebuilds
    ''' whichever mode is on screen.
    ''' </summary>
    Private Sub AccountToggle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountToggle.SelectedIndexChanged

        Try

            ' Save removes the selected name from the list on a rename or a removal, which raises
            ' this event with nothing selected: there is no account to switch to then.
            If AccountToggle.SelectedIndex = -1 Then Exit Sub

            If NoOfAccounts > 0 Then

                Dim AccountsIndex As Integer
                ' Every slot up to MaxAccounts is checked and the last match wins. If no name
                ' matches, ActiveAccountNo keeps its old value, which the next check detects.
                For AccountsIndex = 0 To MaxAccounts - 1
                    If Accounts(AccountsIndex).Name = AccountToggle.Text Then
                        ActiveAccountNo = AccountsIndex
                    End If
                Next AccountsIndex
                ' This catches text that names no account, because the active account's name will
                ' then differ from the toggle text.
                If Accounts(ActiveAccountNo).Name <> AccountToggle.Text Then
                    MsgBox("Please select an account from the list.")
                    Exit Sub
                End If

                ' The file is reread and both arrays are sorted again before any controls are
                ' rebuilt, so each mode shows the new account's data.
                Call ReadAccountFile()
                Call SortDisplayArray()
                Call SortUpdateArray()

                If ModeIndex = 1 Then

                    ' PutSetupArray runs here in display mode as well, before the display is
                    ' rebuilt.
                    Call PutSetupArray()
                    Call TurnOffDisplay()
                    Call TurnOnDisplay()

                Else

                    If ModeIndex = 2 Then

                        TurnOffUpdate()
                        PutUpdateArray()
                        TurnOnUpdate()

                        ' As with set-up's "1d" codes, "1t" followed by StartRow puts focus on the
                        ' first visible update row.
                        SelectedField = "1t" & Convert.ToString(StartRow)
                        SetSelectedField(SelectedField)

                    Else

                        If ModeIndex = 3 Then

                            Call TurnOffSetUp()
                            Call PutSetupArray()
                            Call TurnOnSetUp()

                            SelectedField = "1d" & Convert.ToString(DDStartRow)
                            SetSelectedField(SelectedField)


                        End If

                    End If

                End If

            Else

                    MsgBox("No accounts currently exist. Create a new account in Set-up mode.")

            End If

        Catch

            Call Abort("A system file is either missing or corrupted.")

        End Try

    End Sub
    ''' <summary>
    ''' Advances the mode one step, so 1 becomes 2, 2 becomes 3, and 3 wraps back to 1, then
    ''' rebuilds the screen for the new mode.
    ''' </summary>
    Private Sub VisualModeToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualModeToggle.Click

        Try

            ModeIndex = ModeIndex + 1

            If ModeIndex > 3 Then
                ModeIndex = 1
            End If

            Call ShowVisualMode()

        Catch

            Call Abort("A system file is either missing or corrupted.")

        End Try

    End Sub
    ''' <summary>
    ''' Cycles the sort order 1, 2, 3 and back to 1, shows a matching button image, re-sorts the
    ''' display array and refreshes the current mode.
    ''' </summary>
    Private Sub OrderToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderToggle.Click

        Try

            'Change the order of the display array

            OrderIndex = OrderIndex + 1

            If OrderIndex > 3 Then OrderIndex = 1

            If OrderIndex = 1 Then
                ' Each image is loaded from RootFileDirectory, so a missing image file goes to
                ' Abort.
                OrderToggle.Image = Image.FromFile(RootFileDirectory & "Amount.jpg")
                OrderToggle.BackColor = Color.DarkSalmon
            ElseIf OrderIndex = 2 Then
                OrderToggle.Image = Image.FromFile(RootFileDirectory & "Alphabet.jpg")
                OrderToggle.BackColor = Color.DarkSalmon

            Else
                OrderToggle.Image = Image.FromFile(RootFileDirectory & "Date.jpg")
                ' Only the third order gives the button a white background, while the other two
                ' use DarkSalmon.
                OrderToggle.BackColor = Color.White
            End If

            ' The sort must come before ShowVisualMode, because the refresh shows the array in its
            ' new order.
            Call SortDisplayArray()
            Call ShowVisualMode()

        Catch

            Call Abort("A system file is either missing or corrupted.")

        End Try

    End Sub
    ''' <summary>
    ''' Cycles GraphIndex 1, 2, 3, 4 and back to 1, changes the button image to match, and refreshes
    ''' the current mode.
    ''' </summary>
    Private Sub GraphToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphToggle.Click

        Try

            GraphIndex = GraphIndex + 1

            If GraphIndex = 5 Then
                GraphIndex = 1
            End If

            If GraphIndex = 1 Then
                GraphToggle.Image = Image.FromFile(RootFileDirectory & "GraphBar.jpg")
            ElseIf GraphIndex = 2 Then
                GraphToggle.Image = Image.FromFile(RootFileDirectory & "GraphLine.jpg")
            ElseIf GraphIndex = 3 Then
                GraphToggle.Image = Image.FromFile(RootFileDirectory & "GraphPie.jpg")
            ElseIf GraphIndex = 4 Then
                GraphToggle.Image = Image.FromFile(RootFileDirectory & "GraphList.jpg")
            End If

            Call ShowVisualMode()

        Catch

            Call Abort("A system file is either missing or corrupted.")

        End Try

    End Sub
    ''' <summary>
    ''' Prints through the print document that matches GraphIndex. The final branch handles 4 and
    ''' any other value.
    ''' </summary>
    Private Sub Printer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Printer.Click

        Try

            If GraphIndex = 1 Then

                ' Every print document is given the same PrintPageSettings object, so orientation
                ' is set again on each print instead of relying on its last value.
                PrintGraph1.DefaultPageSettings = PrintPageSettings
                ' The settings object is shared with the charts, which set Landscape on it, so the
                ' statement sets portrait again.
                PrintGraph1.DefaultPageSettings.Landscape = False
                ' PrintNextLine is reset to FirstTransactionRow before each Print, so a new job
                ' starts from the first row rather than where the last job stopped.
                PrintNextLine = FirstTransactionRow
                PrintGraph1.Print()

            ElseIf GraphIndex = 2 Then

                PrintGraph2.DefaultPageSettings = PrintPageSettings
                PrintNextLine = FirstTransactionRow
                ' Graphs 2, 3 and 4 print in landscape, and only the bar graph prints in portrait.
                PrintGraph2.DefaultPageSettings.Landscape = True
                PrintGraph2.Print()

            ElseIf GraphIndex = 3 Then

                PrintGraph3.DefaultPageSettings = PrintPageSettings
                PrintNextLine = FirstTransactionRow
                PrintGraph3.DefaultPageSettings.Landscape = True
                PrintGraph3.Print()

            Else

                PrintGraph4.DefaultPageSettings = PrintPageSettings
                PrintNextLine = FirstTransactionRow
                PrintGraph4.DefaultPageSettings.Landscape = True
                PrintGraph4.Print()

            End If

        Catch

            ' Print errors only show a message instead of calling Abort, so the program keeps
            ' running after a failed print.
            MsgBox("A problem has been found whilst trying to print.")

        End Try

    End Sub

End Class
