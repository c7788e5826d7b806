' Handlers on the main form that turn the entries of DirectDebitArray into new rows of
' TransactionArray, and that record edits to the account boxes and to the first five row delete
' boxes. The add-payments click checks that there are enough empty rows. For each entry it then
' finds the latest booking with the same description and writes new rows into slots given by
' FindNextSlot, splitting each YYYYMMDD date into year, MonthArray and DayArray fields. The edit
' handlers share one pattern: they write the new value to the shared account or row state only
' when it differs, set ChangeMade, and show SaveButton unless SaveDisabled is set.
Option Strict Off
Option Explicit On 
Public Partial Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Adds the due bookings for every non-empty entry of DirectDebitArray. Monthly entries get one
	''' row dated by AddMonth. Other entries get one row stepped by AddWeeks when DayWeekNo is above
	''' 4, or a run of rows covering the rest of the first booking's month when it is 4 or less.
	''' Afterwards it refreshes the button and arrow visibility and calls PutUpdateArray.
	''' </summary>
	Private Sub AddDirectDebits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddDirectDebits.Click
		Dim DirectDebitCount As Integer
		Dim LastDDDateFound As String
		Dim DDYYYYMMDD As String
		Dim TodaysDate As String
		Dim CurrentDDMonth As String
		Dim NextDDMonth As String
		Dim NumberOfZeroDescriptions As Integer
		Dim i As Integer
		Dim x As Integer
		Dim TodaysDateArray(9) As Char
		Dim TransactionDateArray(7) As Char
		
		' Rows with an empty Description in 0..LastRow count as free space for the new bookings.
		NumberOfZeroDescriptions = 0
		For i = 0 To LastRow
			If TransactionArray(i).Description = "" Then NumberOfZeroDescriptions = NumberOfZeroDescriptions + 1
		Next i
		DirectDebitCount = CalculateNoOfActualDD
		' If there are fewer free rows than CalculateNoOfActualDD returns, nothing is added and
		' the button stays visible.
		If NumberOfZeroDescriptions < DirectDebitCount Then
			MsgBox("Payments cannot be added at this time. Please perform save first.")
			Exit Sub
		End If
		
		' DateString is mm-dd-yyyy. Characters 6-9 (year), 0-1 (month) and 3-4 (day) are
		' rearranged into YYYYMMDD, so today compares as text against the stored DateYYYYMMDD
		' values.
		TodaysDateArray = DateString
		TodaysDate = TodaysDateArray(6) & TodaysDateArray(7) & TodaysDateArray(8) & TodaysDateArray(9) & TodaysDateArray(0) & TodaysDateArray(1) & TodaysDateArray(3) & TodaysDateArray(4)
		
		For i = 0 To MaxDirectDebits - 1
			' The sentinel "0" sorts below any eight-digit date, so the first match always
			' replaces it. If it is still "0" after the scan, no booking with this description
			' exists.
			LastDDDateFound = "0"
			If Not DirectDebitArray(i).Description = "" Then
				For x = 0 To LastRow
					
					' Text comparison orders dates correctly only because every value is eight
					' fixed-width digits. Rows marked Deleted are not excluded from the search.
					If DirectDebitArray(i).Description = TransactionArray(x).Description And TransactionArray(x).DateYYYYMMDD > LastDDDateFound Then LastDDDateFound = TransactionArray(x).DateYYYYMMDD
					
				Next x
				' There are three outcomes. With no earlier booking, the Else branch adds rows
				' from today. With a latest booking on or before today, the next one is added.
				' With a latest booking after today, nothing is added for this entry, so a second
				' click does not duplicate future bookings.
				If Not LastDDDateFound = "0" Then
					If LastDDDateFound <= TodaysDate Then
						
						' The slot is taken before the Period test because every branch below
						' fills it.
						x = FindNextSlot
						' AddMonth receives only DayWeekNo, so a monthly date does not depend on
						' LastDDDateFound.
						If DirectDebitArray(i).Period = "m" Then
							TransactionArray(x).Description = DirectDebitArray(i).Description
							TransactionArray(x).Amount = DirectDebitArray(i).Amount
							TransactionArray(x).Cleared = "n"
							TransactionArray(x).Deleted = "n"
							' Any Choice other than exactly "Credit" is stored as "Debit".
							If DirectDebitArray(i).Choice = "Credit" Then
								TransactionArray(x).Choice = "Credit"
							Else
								TransactionArray(x).Choice = "Debit"
							End If
							TransactionArray(x).DateYYYYMMDD = AddMonth(DirectDebitArray(i).DayWeekNo)
							' The eight characters split as 0-3 year, 4-5 month and 6-7 day. CInt
							' turns "07" into 7, which is then used as an index into MonthArray or
							' DayArray.
							TransactionDateArray = TransactionArray(x).DateYYYYMMDD
							TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
							TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
							TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
						Else
							' CDbl throws on a non-numeric DayWeekNo. Values above 4 add a single
							' row, and values of 4 or less fill the month in the branch below.
							If CDbl(DirectDebitArray(i).DayWeekNo) > 4 Then
								TransactionArray(x).Description = DirectDebitArray(i).Description
								TransactionArray(x).Amount = DirectDebitArray(i).Amount
								TransactionArray(x).Cleared = "n"
								TransactionArray(x).Deleted = "n"
								If DirectDebitArray(i).Choice = "Credit" Then
									TransactionArray(x).Choice = "Credit"
								Else
									TransactionArray(x).Choice = "Debit"
								End If
								TransactionArray(x).DateYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, LastDDDateFound)
								' If stepping from the last booking does not land after today, the
								' date is stepped from today instead, before it is split.
								If TransactionArray(x).DateYYYYMMDD <= TodaysDate Then TransactionArray(x).DateYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TodaysDate)
								TransactionDateArray = TransactionArray(x).DateYYYYMMDD
								TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
								TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
								TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
								
							Else
								
								' DayWeekNo of 4 or less: the first row is stepped from the last
								' booking, with the same fall-back to today, and then the loop
								' below adds further steps.
								TransactionArray(x).Description = DirectDebitArray(i).Description
								TransactionArray(x).Amount = DirectDebitArray(i).Amount
								TransactionArray(x).Cleared = "n"
								TransactionArray(x).Deleted = "n"
								If DirectDebitArray(i).Choice = "Credit" Then
									TransactionArray(x).Choice = "Credit"
								Else
									TransactionArray(x).Choice = "Debit"
								End If
								TransactionArray(x).DateYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, LastDDDateFound)
								If TransactionArray(x).DateYYYYMMDD <= TodaysDate Then TransactionArray(x).DateYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TodaysDate)
								TransactionDateArray = TransactionArray(x).DateYYYYMMDD
								TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
								TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
								TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
								' The loop compares the month of the next step, NextDDMonth, with the
								' month of this booking.
								CurrentDDMonth = CStr(TransactionDateArray(4)) & CStr(TransactionDateArray(5))
								
								' The following step is computed from this new booking, not from
								' LastDDDateFound.
								DDYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TransactionArray(x).DateYYYYMMDD)
								TransactionDateArray = DDYYYYMMDD
								NextDDMonth = CStr(TransactionDateArray(4)) & CStr(TransactionDateArray(5))
								
								' CurrentDDMonth is fixed at the first booking's month and is not
								' updated in the loop. Each pass writes the step already computed,
								' then computes the next one. For example, if the first booking is
								' in month 05 and the steps land in 05, 05, then 06, two extra
								' rows are added and the 06 step is never written. Only the month
								' digits are compared, not the year.
								Do While CurrentDDMonth = NextDDMonth
									
									' Each extra booking takes its own fresh slot from
									' FindNextSlot.
									x = FindNextSlot
									TransactionArray(x).Description = DirectDebitArray(i).Description
									TransactionArray(x).Amount = DirectDebitArray(i).Amount
									TransactionArray(x).Cleared = "n"
									TransactionArray(x).Deleted = "n"
									If DirectDebitArray(i).Choice = "Credit" Then
										TransactionArray(x).Choice = "Credit"
									Else
										TransactionArray(x).Choice = "Debit"
									End If
									TransactionArray(x).DateYYYYMMDD = DDYYYYMMDD
									TransactionDateArray = TransactionArray(x).DateYYYYMMDD
									TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
									TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
									TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
									
									DDYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TransactionArray(x).DateYYYYMMDD)
									TransactionDateArray = DDYYYYMMDD
									NextDDMonth = CStr(TransactionDateArray(4)) & CStr(TransactionDateArray(5))
								Loop 
							End If
						End If
					End If
				Else
					' There is no earlier booking for this description. Weekly dates are therefore
					' stepped directly from TodaysDate, and no fall-back check is needed.
					x = FindNextSlot
					If DirectDebitArray(i).Period = "m" Then
						TransactionArray(x).Description = DirectDebitArray(i).Description
						TransactionArray(x).Amount = DirectDebitArray(i).Amount
						TransactionArray(x).Cleared = "n"
						TransactionArray(x).Deleted = "n"
						If DirectDebitArray(i).Choice = "Credit" Then
							TransactionArray(x).Choice = "Credit"
						Else
							TransactionArray(x).Choice = "Debit"
						End If
						TransactionArray(x).DateYYYYMMDD = AddMonth(DirectDebitArray(i).DayWeekNo)
						TransactionDateArray = TransactionArray(x).DateYYYYMMDD
						TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
						TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
						TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
					Else
						' As above: values above 4 add one row stepped from today.
						If CDbl(DirectDebitArray(i).DayWeekNo) > 4 Then
							TransactionArray(x).Description = DirectDebitArray(i).Description
							TransactionArray(x).Amount = DirectDebitArray(i).Amount
							TransactionArray(x).Cleared = "n"
							TransactionArray(x).Deleted = "n"
							If DirectDebitArray(i).Choice = "Credit" Then
								TransactionArray(x).Choice = "Credit"
							Else
								TransactionArray(x).Choice = "Debit"
							End If
							TransactionArray(x).DateYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TodaysDate)
							TransactionDateArray = TransactionArray(x).DateYYYYMMDD
							TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
							TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
							TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
						Else
							' Values of 4 or less add a row stepped from today and then fill the
							' rest of that month with the same loop as above.
							TransactionArray(x).Description = DirectDebitArray(i).Description
							TransactionArray(x).Amount = DirectDebitArray(i).Amount
							TransactionArray(x).Cleared = "n"
							TransactionArray(x).Deleted = "n"
							If DirectDebitArray(i).Choice = "Credit" Then
								TransactionArray(x).Choice = "Credit"
							Else
								TransactionArray(x).Choice = "Debit"
							End If
							TransactionArray(x).DateYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TodaysDate)
							TransactionDateArray = TransactionArray(x).DateYYYYMMDD
							TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
							TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
							TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
							' The month of the first row is kept for the loop condition before
							' TransactionDateArray is reused for the next step.
							CurrentDDMonth = CStr(TransactionDateArray(4)) & CStr(TransactionDateArray(5))
							DDYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TransactionArray(x).DateYYYYMMDD)
							TransactionDateArray = DDYYYYMMDD
							NextDDMonth = CStr(TransactionDateArray(4)) & CStr(TransactionDateArray(5))
							
							' The loop stops at the first step whose month digits differ from the
							' first row's month, and that step is discarded.
							Do While CurrentDDMonth = NextDDMonth
								
								x = FindNextSlot
								TransactionArray(x).Description = DirectDebitArray(i).Description
								TransactionArray(x).Amount = DirectDebitArray(i).Amount
								TransactionArray(x).Cleared = "n"
								TransactionArray(x).Deleted = "n"
								If DirectDebitArray(i).Choice = "Credit" Then
									TransactionArray(x).Choice = "Credit"
								Else
									TransactionArray(x).Choice = "Debit"
								End If
								TransactionArray(x).DateYYYYMMDD = DDYYYYMMDD
								TransactionDateArray = TransactionArray(x).DateYYYYMMDD
								TransactionArray(x).DateYear = TransactionDateArray(0) & TransactionDateArray(1) & TransactionDateArray(2) & TransactionDateArray(3)
								TransactionArray(x).DateMonth = MonthArray(CInt(TransactionDateArray(4) & TransactionDateArray(5)))
								TransactionArray(x).DateDay = DayArray(CInt(TransactionDateArray(6) & TransactionDateArray(7)))
								DDYYYYMMDD = AddWeeks(DirectDebitArray(i).DayWeekNo, TransactionArray(x).DateYYYYMMDD)
								TransactionDateArray = DDYYYYMMDD
								NextDDMonth = CStr(TransactionDateArray(4)) & CStr(TransactionDateArray(5))
							Loop 
						End If
					End If
				End If
			End If
		Next i
		
		' The button is hidden once a pass has run through. The early exit above leaves it visible
		' so the user can save and try again.
		AddDirectDebits.Visible = False
		If SaveDisabled = False Then SaveButton.Visible = True
		' The up arrow is shown only when rows above StartRow exist.
		If StartRow > 0 Then
			UpArrow.Visible = True
		Else
			UpArrow.Visible = False
		End If
		' The down arrow is shown only when LastRow lies beyond StartRow + 14.
		If StartRow + 14 < LastRow Then
			DownArrow.Visible = True
		Else
			DownArrow.Visible = False
		End If
		' PutUpdateArray runs after every new row has been written, so it sees all of them.
		PutUpdateArray()
		
	End Sub
	''' <summary>
	''' Only a real difference from ActiveAccountName counts as an edit, so setting the box to its
	''' current value does not set ChangeMade.
	''' </summary>
	Private Sub AccountNames_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AccountNames.TextChanged
		
		If Not ActiveAccountName = AccountNames.Text Then
			ActiveAccountName = AccountNames.Text
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	
	Private Sub OpeningBalances_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpeningBalances.TextChanged
		
		' The box text is written into the active account only when it differs from the stored
		' opening balance.
		If Not Accounts(ActiveAccountNo).OpeningBalance = OpeningBalances.Text Then
			Accounts(ActiveAccountNo).OpeningBalance = OpeningBalances.Text
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	
	''' <summary>
	''' The checkbox state is mirrored into Accounts(ActiveAccountNo). An unchanged state leaves
	''' ChangeMade alone.
	''' </summary>
	Private Sub NewAccountBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewAccountBox.CheckedChanged
		
		If Not Accounts(ActiveAccountNo).NewAccount = NewAccountBox.Checked Then
			Accounts(ActiveAccountNo).NewAccount = NewAccountBox.Checked
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	
	''' <summary>
	''' The same pattern as NewAccountBox, applied to the RemoveAccount flag of the active account.
	''' </summary>
	Private Sub RemoveAccountBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RemoveAccountBox.CheckedChanged
		
		If Not Accounts(ActiveAccountNo).RemoveAccount = RemoveAccountBox.Checked Then
			Accounts(ActiveAccountNo).RemoveAccount = RemoveAccountBox.Checked
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	
	''' <summary>
	''' Delete1 acts on the first visible row: StartRow in TransactionArray when ModeIndex is 2,
	''' otherwise DDStartRow in DirectDebitArray.
	''' </summary>
	Private Sub Delete1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Delete1.CheckedChanged
		
		If ModeIndex = 2 Then
			' In transaction mode, a box whose row lies beyond LastRow is ignored.
			If StartRow <= LastRow Then
				' Only the change to checked is acted on. Clearing the box leaves Deleted as it
				' is, and a row already marked "y" is not changed again.
				If TransactionArray(StartRow).Deleted = "n" And Delete1.Checked Then
					TransactionArray(StartRow).Deleted = "y"
					ChangeMade = True
					If SaveDisabled = False Then SaveButton.Visible = True
				End If
			End If
		ElseIf DirectDebitArray(DDStartRow).Deleted = "n" And Delete1.Checked Then 
			DirectDebitArray(DDStartRow).Deleted = "y"
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	''' <summary>
	''' Delete2 acts on the second visible row, at offset 1 from StartRow or DDStartRow.
	''' </summary>
	Private Sub Delete2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Delete2.CheckedChanged
		
		If ModeIndex = 2 Then
			If StartRow + 1 <= LastRow Then
				If TransactionArray(StartRow + 1).Deleted = "n" And Delete2.Checked Then
					TransactionArray(StartRow + 1).Deleted = "y"
					ChangeMade = True
					If SaveDisabled = False Then SaveButton.Visible = True
				End If
			End If
		ElseIf DirectDebitArray(DDStartRow + 1).Deleted = "n" And Delete2.Checked Then 
			DirectDebitArray(DDStartRow + 1).Deleted = "y"
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	''' <summary>
	''' Delete3 acts on the third visible row, at offset 2 from StartRow or DDStartRow.
	''' </summary>
	Private Sub Delete3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Delete3.CheckedChanged
		
		If ModeIndex = 2 Then
			If StartRow + 2 <= LastRow Then
				If TransactionArray(StartRow + 2).Deleted = "n" And Delete3.Checked Then
					TransactionArray(StartRow + 2).Deleted = "y"
					ChangeMade = True
					If SaveDisabled = False Then SaveButton.Visible = True
				End If
			End If
		ElseIf DirectDebitArray(DDStartRow + 2).Deleted = "n" And Delete3.Checked Then 
			DirectDebitArray(DDStartRow + 2).Deleted = "y"
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	''' <summary>
	''' Delete4 acts on the fourth visible row, at offset 3 from StartRow or DDStartRow.
	''' </summary>
	Private Sub Delete4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Delete4.CheckedChanged
		
		If ModeIndex = 2 Then
			If StartRow + 3 <= LastRow Then
				If TransactionArray(StartRow + 3).Deleted = "n" And Delete4.Checked Then
					TransactionArray(StartRow + 3).Deleted = "y"
					ChangeMade = True
					If SaveDisabled = False Then SaveButton.Visible = True
				End If
			End If
		ElseIf DirectDebitArray(DDStartRow + 3).Deleted = "n" And Delete4.Checked Then 
			DirectDebitArray(DDStartRow + 3).Deleted = "y"
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
	
	''' <summary>
	''' Delete5 acts on the fifth visible row, at offset 4 from StartRow or DDStartRow. In
	''' transaction mode it is ignored once StartRow + 4 passes LastRow.
	''' </summary>
	Private Sub Delete5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Delete5.CheckedChanged
		
		If ModeIndex = 2 Then
			If StartRow + 4 <= LastRow Then
				If TransactionArray(StartRow + 4).Deleted = "n" And Delete5.Checked Then
					TransactionArray(StartRow + 4).Deleted = "y"
					ChangeMade = True
					If SaveDisabled = False Then SaveButton.Visible = True
				End If
			End If
		ElseIf DirectDebitArray(DDStartRow + 4).Deleted = "n" And Delete5.Checked Then 
			DirectDebitArray(DDStartRow + 4).Deleted = "y"
			ChangeMade = True
			If SaveDisabled = False Then SaveButton.Visible = True
		End If
	End Sub
End Class
