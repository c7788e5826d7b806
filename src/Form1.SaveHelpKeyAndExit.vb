' Handles the main form's Save, Help, Key and Exit buttons. Saving first copies on-screen edits
' into the arrays for the current mode, runs both validators, and only if FaultFound stays False
' takes one of three paths: create an account in a free slot, delete the active account's file, or
' rewrite the active account's file from its arrays, with each record encrypted. Afterwards the
' account file is reread, the arrays are re-sorted and the current mode's screen is redrawn before
' focus is restored. Every handler sends any exception to Abort.
Option Strict On
Option Explicit On 

Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters: edits must reach the arrays before validation, and validation must pass
    ''' before any file is written; ValidateUpdateArray runs only when ValidateSetupArray found no
    ''' fault.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Try
            ' Mode 1 copies nothing from the screen, mode 2 copies into the update array and mode
            ' 3 into the setup array.
            If ModeIndex = 1 Then
            Else
                If ModeIndex = 2 Then
                    Call GetUpdateArray()
                ElseIf ModeIndex = 3 Then
                    Call GetSetupArray()
                End If
            End If
            Call ValidateSetupArray()
            If FaultFound = False Then
                Call ValidateUpdateArray()
            End If

            If FaultFound = False Then
                ' The new-account path is taken when the active slot is flagged new or no accounts
                ' exist yet; otherwise a flagged removal is done, and otherwise the active account
                ' is rewritten.
                If (Accounts(ActiveAccountNo).NewAccount = True) Or (NoOfAccounts = 0) Then
                    Try
                        Dim Record As String
                        Dim TempCount As Integer
                        Dim TypedBalance As String
                        Dim AccountFound As Boolean = False
                        ' The typed balance is held in the open account's slot; it goes with the
                        ' new account.
                        TypedBalance = Accounts(ActiveAccountNo).OpeningBalance
                        ' Picks the lowest index whose Exists is False, and AccountFound stops
                        ' later free slots from replacing it; with slots 0 and 2 used and 1 free,
                        ' ActiveAccountNo becomes 1. If no slot is free, ActiveAccountNo keeps its
                        ' previous value.
                        For TempCount = 0 To MaxAccounts - 1
                            If (AccountFound = False) And (Accounts(TempCount).Exists = False) Then
                                ActiveAccountNo = TempCount
                                AccountFound = True
                            End If
                        Next
                        Accounts(ActiveAccountNo).Name = ActiveAccountName
                        Accounts(ActiveAccountNo).OpeningBalance = TypedBalance
                        Accounts(ActiveAccountNo).NewAccount = False
                        Accounts(ActiveAccountNo).RemoveAccount = False
                        Accounts(ActiveAccountNo).Exists = True
                        ' File names are one-based: slot 0 maps to AccountFile1.dat and slot 4 to
                        ' AccountFile5.dat. All three paths use this formula, so slot index and
                        ' file name stay in step.
                        AccountFileName = RootFileDirectory & "AccountFile" & Convert.ToString(ActiveAccountNo + 1) & ".dat"
                        FileOpen(1, AccountFileName, OpenMode.Output)
                        ' A type-1 header record, "1,name,amount," with a trailing comma, is all a
                        ' new account file holds; OpenMode.Output creates or truncates the file.
                        Record = "1," & Accounts(ActiveAccountNo).Name & "," & ConvertAmount(Accounts(ActiveAccountNo).OpeningBalance) & ","
                        WriteLine(1, EncryptString(Record))
                        FileClose(1)
                        NoOfAccounts = NoOfAccounts + 1
                        NewAccountBox.Checked = False
                        AccountToggle.Items.Add(Accounts(ActiveAccountNo).Name)
                        AccountToggle.Text = Accounts(ActiveAccountNo).Name
                    Catch
                        Call Abort("A system file is either missing or corrupted.")
                    End Try
                ElseIf Accounts(ActiveAccountNo).RemoveAccount = True Then
                    Try
                        Dim NameFound As Boolean = False
                        Dim TempCount As Integer = 0
                        ' The counter is advanced after a match, so TempCount - 1 is the index of
                        ' the first slot whose Name equals ActiveAccountName. If no name matches,
                        ' TempCount ends at MaxAccounts and the last slot is used.
                        Do Until (TempCount > MaxAccounts - 1) Or (NameFound = True)
                            If ActiveAccountName = Accounts(TempCount).Name Then
                                NameFound = True
                            End If
                            TempCount = TempCount + 1
                        Loop
                        ActiveAccountNo = TempCount - 1
                        AccountFileName = RootFileDirectory & "AccountFile" & Convert.ToString(ActiveAccountNo + 1) & ".dat"
                        System.IO.File.Delete(AccountFileName)
                        ' The list item is removed by name while Name still holds it, because the
                        ' following lines blank the slot.
                        AccountToggle.Items.Remove(Accounts(ActiveAccountNo).Name)
                        Accounts(ActiveAccountNo).Name = ""
                        Accounts(ActiveAccountNo).OpeningBalance = ""
                        Accounts(ActiveAccountNo).NewAccount = False
                        Accounts(ActiveAccountNo).RemoveAccount = False
                        Accounts(ActiveAccountNo).Exists = False
                        RemoveAccountBox.Checked = False
                        NoOfAccounts = NoOfAccounts - 1
                        Dim AccountFound As Boolean = False
                        ' Makes the lowest-indexed remaining account active and shows it in the
                        ' toggle; when none remain, ActiveAccountNo stays on the emptied slot.
                        If NoOfAccounts > 0 Then
                            For TempCount = 0 To MaxAccounts - 1
                                If (AccountFound = False) And (Accounts(TempCount).Exists = True) Then
                                    ActiveAccountNo = TempCount
                                    AccountToggle.Text = Accounts(ActiveAccountNo).Name
                                    AccountFound = True
                                End If
                            Next TempCount
                        End If
                    Catch
                        Call Abort("A system file is either missing or corrupted.")
                    End Try

                Else
                    Try
                        Dim OldName As String
                        Dim Record As String
                        Dim TempCount As Integer
                        ' The old name is kept so the toggle list can swap its entry if the
                        ' account was renamed.
                        OldName = Accounts(ActiveAccountNo).Name
                        Accounts(ActiveAccountNo).Name = ActiveAccountName
                        AccountFileName = RootFileDirectory & "AccountFile" & Convert.ToString(ActiveAccountNo + 1) & ".dat"
                        ' OpenMode.Output truncates the file, so the whole account is rewritten
                        ' from memory: the header, then type-2 direct debit records, then type-3
                        ' transaction records. Entries with a blank Description or Deleted = "y"
                        ' are left out and so vanish from the file.
                        FileOpen(1, AccountFileName, OpenMode.Output)
                        Record = "1," & Accounts(ActiveAccountNo).Name & "," & ConvertAmount(Accounts(ActiveAccountNo).OpeningBalance) & ","
                        WriteLine(1, EncryptString(Record))
                        For TempCount = 0 To MaxDirectDebits - 1
                            If (DirectDebitArray(TempCount).Description <> "") And (DirectDebitArray(TempCount).Deleted <> "y") Then
                                ' A non-blank DayNo marks a monthly debit (Period "m", DayWeekNo
                                ' from ConvertDayNo). Otherwise the debit is weekly (Period "w",
                                ' from WeekNo). The record is
                                ' "2,description,choice,amount,dayweek,period,".
                                If DirectDebitArray(TempCount).DayNo <> "" Then
                                    DirectDebitArray(TempCount).DayWeekNo = ConvertDayNo(DirectDebitArray(TempCount).DayNo)
                                    DirectDebitArray(TempCount).Period = "m"
                                Else
                                    DirectDebitArray(TempCount).DayWeekNo = ConvertWeekNo(DirectDebitArray(TempCount).WeekNo)
                                    DirectDebitArray(TempCount).Period = "w"
                                End If
                                Record = "2," & DirectDebitArray(TempCount).Description & "," & DirectDebitArray(TempCount).Choice & "," & ConvertAmount(DirectDebitArray(TempCount).Amount) & "," & DirectDebitArray(TempCount).DayWeekNo & "," & DirectDebitArray(TempCount).Period & ","
                                WriteLine(1, EncryptString(Record))
                            End If
                        Next
                        ' Only rows 0 through LastRow are written. The year, month and day strings
                        ' are joined in that order before ConvertYYYYMMDD, giving
                        ' "3,date,description,choice,amount,cleared,".
                        For TempCount = 0 To LastRow
                            If (TransactionArray(TempCount).Description <> "") And (TransactionArray(TempCount).Deleted <> "y") Then
                                TransactionArray(TempCount).DateYYYYMMDD = ConvertYYYYMMDD(TransactionArray(TempCount).DateYear & TransactionArray(TempCount).DateMonth & TransactionArray(TempCount).DateDay)
                                Record = "3," & TransactionArray(TempCount).DateYYYYMMDD
                                Record = Record & "," & TransactionArray(TempCount).Description & "," & TransactionArray(TempCount).Choice & "," & ConvertAmount(TransactionArray(TempCount).Amount) & "," & CStr(TransactionArray(TempCount).Cleared) & ","
                                WriteLine(1, EncryptString(Record))
                            End If
                        Next
                        FileClose(1)
                        ' The toggle list is changed only on a rename, so an unchanged name is not
                        ' added twice.
                        If Accounts(ActiveAccountNo).Name <> OldName Then
                            AccountToggle.Items.Remove(OldName)
                            AccountToggle.Items.Add(Accounts(ActiveAccountNo).Name)
                            AccountToggle.Text = Accounts(ActiveAccountNo).Name
                        End If
                        Accounts(ActiveAccountNo).NewAccount = False
                        Accounts(ActiveAccountNo).RemoveAccount = False
                        Accounts(ActiveAccountNo).Exists = True
                    Catch
                        Call Abort("A system file is either missing or corrupted.")
                    End Try
                End If
                ' After any of the three paths the account is reread from disk, so the arrays and
                ' screen reflect what was actually saved before sorting and redrawing.
                Call ReadAccountFile()
                Call SortDisplayArray()
                Call SortUpdateArray()
                If ModeIndex = 1 Then
                    Call PutSetupArray()
                    Call TurnOffDisplay()
                    Call TurnOnDisplay()
                    ' Each mode resets SelectedField to its own starting field, built from a mode
                    ' letter and a start row; for example, StartRow 5 in mode 2 gives "1t5".
                    SelectedField = "1s0"
                ElseIf ModeIndex = 2 Then
                    Call TurnOffUpdate()
                    Call PutUpdateArray()
                    Call TurnOnUpdate()
                    SelectedField = "1t" & Convert.ToString(StartRow)
                Else

                    Call TurnOffSetUp()
                    Call PutSetupArray()
                    Call TurnOnSetUp()
                    SelectedField = "1d" & Convert.ToString(DDStartRow)
                End If
            End If
            ' This also runs when validation failed, returning focus to SelectedField as it stood.
            Call SetSelectedField(SelectedField)
        Catch
            Call Abort("A system file is either missing or corrupted.")
        End Try
    End Sub


    Private Sub Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help.Click
        Try
            ' The help window is modal, so this handler waits until it closes.
            Dim HelpObject As New Money_Tracker.HelpForm
            HelpObject.ShowDialog()
        Catch
            Call Abort("A system file is either missing or corrupted.")
        End Try
    End Sub

    Private Sub Key_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Key.Click
        Try
            If ModeIndex = 1 Then
            Else
                If ModeIndex = 2 Then
                    Call GetUpdateArray()
                ElseIf ModeIndex = 3 Then
                    Call GetSetupArray()
                End If
            End If
            ' The flag is set before the licence dialog opens, and ValidLicence is read after it
            ' closes. On success the Key button is hidden, and Save is shown only if either
            ' ChangeMade or DDChangeMade records pending edits.
            LicenceButtonPressed = True
            Dim LicenceForm As New Money_Tracker.LicenceForm()
            LicenceForm.ShowDialog()
            If ValidLicence = True Then
                Key.Visible = False
                If (ChangeMade = True) Or (DDChangeMade = True) Then
                    SaveButton.Visible = True
                End If
            End If
        Catch ex As Exception
            Call Abort("A system file is either missing or corrupted.")
        End Try
    End Sub

    Private Sub ExitToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToggle.Click
        Try
            If ModeIndex = 1 Then
            Else
                If ModeIndex = 2 Then
                    Call GetUpdateArray()
                ElseIf ModeIndex = 3 Then
                    Call GetSetupArray()
                End If
            End If
            ' The first click shows ExitDoor and a second click hides it, so quitting needs two
            ' deliberate clicks.
            If ExitDoor.Visible = True Then
                ExitDoor.Visible = False
            Else
                ExitDoor.Visible = True
            End If
        Catch
            Call Abort("A system file is either missing or corrupted.")
        End Try
    End Sub
    ''' <summary>
    ''' End stops the program at once; edits not yet saved through SaveButton_Click are not written.
    ''' </summary>
    Private Sub ExitDoor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitDoor.Click
        End
    End Sub


End Class
