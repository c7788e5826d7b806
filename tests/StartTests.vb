Public Class StartTests

    <Fact>
    Public Sub FirstStartOpensInSetupAndCountsTheStart()
        OnUi(Sub()
                 NewFolder()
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

End Class
