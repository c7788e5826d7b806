''' <summary>
''' Covers the dialogs around help, the licence key, the run count and damaged system files. The run
''' count sits at the end of AccountIndex.dat after the fixed Index header and is followed by a
''' period. Each start adds one to the count and writes it back. Tests seed that file through
''' WriteData before calling Start.
''' </summary>
Public Class HelpLicenceAbortTests

    Private Const Index As String = "This is the Account Index file for Money Tracker, version 1."

    <Fact>
    Public Sub HelpShowsTheHelpDocumentUntilFinished()
        OnUi(Sub()
                 NewFolder()
                 Dim Program = Start()
                 Dim Closed As DialogResult
                 ' The second handler runs while the help dialog is open; pressing Finished closes
                 ' it with OK.
                 Dim Said = Dialogs(Sub() Program.Help.PerformClick(),
                                    Sub(Dialog)
                                        CType(Dialog, HelpForm).Finished.PerformClick()
                                        Closed = Dialog.DialogResult
                                    End Sub)
                 Assert.Equal(DialogResult.OK, Closed)
                 ' The dialog text must begin with the help file's contents, with line endings
                 ' normalised to LF first.
                 Assert.StartsWith(File.ReadAllText("HelpDocument.hlp").Replace(vbCrLf, vbLf).Trim(), Said.Single().Trim())
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AWrongKeyIsRefusedAndPurchaseOpensThePaymentPage()
        OnUi(Sub()
                 NewFolder()
                 ' A stored count of 4 makes this start the 5th, which the first message states.
                 WriteData("AccountIndex.dat", Index & "4.")
                 Dim Said As List(Of String) = Nothing
                 Dim Program = Start(Said)
                 Assert.Contains("You are about to run Money Tracker for the 5th time.", Said.Single())
                 Dim Before = File.ReadAllText("AccountIndex.dat")
                 Dim Browser As SHDocVw.InternetExplorerClass = Nothing
                 Said = Dialogs(Sub() Program.Key.PerformClick(),
                                Sub(Dialog)
                                    Dim Licence = CType(Dialog, LicenceForm)
                                    Licence.KeyCode.Text = "abc123"
                                    Licence.SubmitButton.PerformClick()
                                    Licence.Purchase.PerformClick()
                                    ' Cast to the class so the address and visibility it was given
                                    ' can be read after the dialog closes.
                                    Browser = CType(Licence.Explorer, SHDocVw.InternetExplorerClass)
                                    Licence.ReturnBack.PerformClick()
                                End Sub)
                 ' Both sentences are in the one message shown for the refused key, which repeats
                 ' the run count.
                 Assert.Contains("So far you have run Money Tracker 5 times.", Said.Single())
                 Assert.Contains("Sorry, but that is not a valid Licence Key.", Said.Single())
                 Assert.Equal("http://www.paypal.com/", Browser.LocationURL)
                 Assert.True(Browser.Visible)
                 ' A refused key leaves the index file untouched, and the Key button stays
                 ' visible.
                 Assert.Equal(Before, File.ReadAllText("AccountIndex.dat"))
                 Assert.False(ValidLicence)
                 Assert.True(Program.Key.Visible)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub The21stStartDisablesSavingAndStillCounts()
        OnUi(Sub()
                 NewFolder()
                 WriteData("AccountIndex.dat", Index & "20.")
                 WriteData("AccountFile1.dat", "1,Current,100.00,")
                 Dim Said As List(Of String) = Nothing
                 Dim Program = Start(Said)
                 Assert.Contains("21st time", Said.Single())
                 ' The count 20 is rewritten as 21, inside quotes, as soon as the program starts.
                 Assert.Equal("""" & Index & "21.""", ReadData("AccountIndex.dat")(0))
                 Program.VisualModeToggle.PerformClick()
                 Program.VisualModeToggle.PerformClick()
                 Program.AccountNames.Text = "Renamed"
                 Program.Description1.Text = "Rent"
                 ' Past 20 runs, Save stays hidden even after edits, though the count above still
                 ' rose.
                 Assert.False(Program.SaveButton.Visible)
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub AMissingOrBrokenSystemFileShowsTheAbortMessage()
        OnUi(Sub()
                 NewFolder()
                 Dim Program = Start()
                 ' The file is deleted after start, so the abort comes only when Help reads it.
                 File.Delete("HelpDocument.hlp")
                 Dim Said = Dialogs(Sub() Program.Help.PerformClick())
                 Assert.Contains("A system file is either missing or corrupted.", Said(0))
                 Program.Close()

                 ' A count that is not a number makes the next start abort, with that message as
                 ' its only dialog.
                 WriteData("AccountIndex.dat", Index & "x.")
                 Program = Start(Said)
                 Assert.Contains("A system file is either missing or corrupted.", Said.Single())
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitShowsTheExitDoor()
        OnUi(Sub()
                 NewFolder()
                 Dim Program = Start()
                 Assert.False(Program.ExitDoor.Visible)
                 Program.ExitToggle.PerformClick()
                 Assert.True(Program.ExitDoor.Visible)
                 Program.Close()
             End Sub)
    End Sub

End Class
