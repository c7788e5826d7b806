''' <summary>
''' Checks what a first start in a fresh folder shows and writes, and that a data line survives
''' EncryptString, WriteLine, LineInput and DecryptString unchanged.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartOpensInSetupAndCountsTheStart()
        OnUi(Sub()
                 NewFolder()
                 ' The copied index starts with a version 1.0 header, so the later check shows
                 ' that starting the program rewrote it.
                 Assert.Contains("version 1.0.", ReadData("AccountIndex.dat")(0))
                 Dim Said As List(Of String) = Nothing
                 Dim Program = Start(Said)
                 Assert.Empty(Said)
                 Assert.Equal("Set-up", Program.ModeIndicator.Text)
                 Assert.True(Program.AccountNames.Visible)
                 Assert.True(Program.NewAccountBox.Visible)
                 Assert.Equal(0, Program.AccountToggle.Items.Count)
                 Assert.Equal("""This is the Account Index file for Money Tracker, version 1.1.""", ReadData("AccountIndex.dat")(0))
                 Program.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub DataFileLinesComeBackExactlyThroughWriteLineAndLineInput()
        OnUi(Sub()
                 NewFolder()
                 ' The text mixes quotes, a carriage return, a line feed, non-ASCII letters and a
                 ' tilde followed by digits, and the encoding must carry all of them.
                 Dim Text = "3,20240105,Mum's ""gift"" " & ChrW(163) & "5 ~0041" & vbCr & "x" & vbLf & ChrW(233) & ",Credit,5.00,y,"
                 ' A quote or line break in the encoded text would break the quoted line that
                 ' WriteLine writes and LineInput reads back.
                 Assert.DoesNotMatch("[""\r\n]", EncryptString(Text))
                 Assert.NotEqual(Text, EncryptString(Text))
                 FileOpen(1, "Encoded.dat", OpenMode.Output)
                 WriteLine(1, EncryptString(Text))
                 FileClose(1)
                 FileOpen(1, "Encoded.dat", OpenMode.Input)
                 ' The quotes that WriteLine adds come back through LineInput and DecryptString,
                 ' so the expected text is quoted too.
                 Assert.Equal("""" & Text & """", DecryptString(LineInput(1)))
                 FileClose(1)
                 Assert.Equal("", DecryptString(Nothing))
                 ' This malformed input only has to come back without throwing.
                 DecryptString("""~12" & vbLf & "~zzzz""")
             End Sub)
    End Sub

End Class
