Imports System.IO

Public Class LicenceForm
    ''' <summary>
    ''' Holds the browser instance that Purchase_Click creates; WithEvents lets the form handle its
    ''' events, and the field keeps the instance referenced after the handler returns.
    ''' </summary>
    Public WithEvents Explorer As SHDocVw.InternetExplorer

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills in the icon, the picture and every instruction label when the form opens, and picks
    ''' the second instruction from AccessNo and LicenceButtonPressed.
    ''' </summary>
    Private Sub LicenceForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '***
        'Code to set up form and risk free abort if an error occurs
        '***

        Try
            ' RootFileDirectory is joined directly to the file name, so it must already end with a
            ' path separator.
            Me.Icon = New System.Drawing.Icon(RootFileDirectory + "Licence.ico")
            Purchase.Image = System.Drawing.Image.FromFile(RootFileDirectory + "Purchase.jpg")

            ThanksLabel.Text = "Thank you for your interest in the Money Tracker."

            Instruction1.Text = "Money Tracker is shareware which means that you will only be able to save changes the first twenty" & vbLf & "times that it is run. After this it needs to be purchased before you will be able to save any more changes."

            If AccessNo = 1 Then
                Instruction2.Text = "This is the first time you have run Money Tracker." & vbLf & vbLf & "Once you have purchased Money Tracker you will be sent a Licence Code, via email, which should be entered below: -"
            Else
                Dim Suffix As String
                Dim Count As String

                ' When the licence button opened the form, the text reports runs so far as a plain
                ' number rather than as an ordinal.
                If LicenceButtonPressed = True Then
                    Instruction2.Text = "So far you have run Money Tracker " + Convert.ToString(AccessNo) + " times." + vbLf + vbLf + "Once you have purchased Money Tracker you will be sent " & "a Licence Code, via email, which should be entered below: -"
                Else
                    ' Eleven to thirteen are checked before the last-digit rule, since their last
                    ' digits would otherwise give "st", "nd" or "rd".
                    If AccessNo = 11 Or AccessNo = 12 Or AccessNo = 13 Then
                        Suffix = "th"
                    Else
                        Suffix = Convert.ToString(AccessNo)

                        ' Keeps only the last digit, so 22 becomes "2" and then "nd", and 14
                        ' becomes "4" and then "th".
                        If Suffix.Length > 1 Then
                            Suffix = Suffix.Remove(0, Suffix.Length - 1)
                        End If

                        If Suffix = "1" Then
                            Suffix = "st"
                        ElseIf Suffix = "2" Then
                            Suffix = "nd"
                        ElseIf Suffix = "3" Then
                            Suffix = "rd"
                        Else
                            Suffix = "th"
                        End If
                    End If

                    ' For example, an AccessNo of 3 gives "3rd" and 12 gives "12th".
                    Count = Convert.ToString(AccessNo) & Suffix
                    Instruction2.Text = "You are about to run Money Tracker for the " + Count + " time." + vbLf + vbLf + "Once you have purchased Money Tracker " & "you will be sent a Licence Code, via email, which should be entered below: -"
                End If
            End If

            Instruction3.Text = "To purchase Money Tracker you will need a PayPal account, see www.paypal.com for details. From your PayPal account, please pay £10 to sales@vendor.example."

            Instruction4.Text = "If this is a problem, please email support@vendor.example so that an alternative payment method can be found."

            Instruction5.Text = "Please press the button below to go to the Money Tracker: -"

        Catch
            ' The bare Catch means any failure in the block, such as a missing icon or picture,
            ' ends in Abort.
            Abort("A system file is either missing or corrupted.")


        End Try
    End Sub

    Private Sub SubmitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        '***
        'Code to handle a licence key being submitted
        '***

        Dim Line As String

        Try
            ' The comparison is exact and case-sensitive, with surrounding spaces counted; on a
            ' mismatch the form stays open and shows the error.
            If Not KeyCode.Text = "w4hcf7" Then
                ErrorLabel.Text = "Sorry, but that is not a valid Licence Key."
                Exit Sub
            End If

            'Create or overwrite existing file
            AccountFileName = RootFileDirectory & "AccountIndex.dat"
            ' OpenMode.Output creates the file or truncates an existing one, and file number 1
            ' must not already be open, or the error goes to the Catch below.
            FileOpen(1, AccountFileName, OpenMode.Output)

            'Write line to file
            Line = "This is the Account Index file for Money Tracker, version 1.w4hcf7."
            ' Each line goes through EncryptString before it is written, so the file never holds
            ' these sentences in plain text.
            WriteLine(1, EncryptString(Line))

            'Write line to file
            Line = "This file, along with all other data files, associated with Money Tracker are encrypted."
            WriteLine(1, EncryptString(Line))

            'Write line to file
            Line = "If you have managed to decode this and the other files, well done."
            WriteLine(1, EncryptString(Line))

            'Write line to file
            Line = "However, the purpose of this file will hopefully remain a mystery."
            WriteLine(1, EncryptString(Line))

            'Close file
            FileClose(1)

            'Valid key code has been entered
            ValidLicence = True
            ' These flags change only after the file has been written and closed, so a write
            ' failure leaves them as they were.
            SaveDisabled = False

            ' Setting DialogResult closes the modal form and returns OK to whoever showed it.
            DialogResult = DialogResult.OK

        Catch
            Abort("A system file is either missing or corrupted.")

        End Try
    End Sub

    Private Sub Purchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Purchase.Click
        '***
        'Code to load the PayPal site
        '***

        Explorer = New SHDocVw.InternetExplorerClass

        ' A new browser window is created on every click, and it must be made visible explicitly.
        Explorer.Visible = True
        Explorer.Navigate("http://www.paypal.com/")
    End Sub

    ''' <summary>
    ''' Returns the same OK result as a valid key, so only ValidLicence tells the two outcomes
    ''' apart.
    ''' </summary>
    Private Sub ReturnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnBack.Click
        '***
        'Code to return back to Money Tracker
        '***

        DialogResult = DialogResult.OK
    End Sub
End Class
