Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Days15 = New System.Windows.Forms.ComboBox
        Me.Day15 = New System.Windows.Forms.ComboBox
        Me.Choice15 = New System.Windows.Forms.ComboBox
        Me.Amount15 = New System.Windows.Forms.TextBox
        Me.Description15 = New System.Windows.Forms.TextBox
        Me.Amount14 = New System.Windows.Forms.TextBox
        Me.Amount13 = New System.Windows.Forms.TextBox
        Me.Description14 = New System.Windows.Forms.TextBox
        Me.Description13 = New System.Windows.Forms.TextBox
        Me.AccountNames = New System.Windows.Forms.TextBox
        Me.OpeningBalances = New System.Windows.Forms.TextBox
        Me.Amount12 = New System.Windows.Forms.TextBox
        Me.Description12 = New System.Windows.Forms.TextBox
        Me.Amount11 = New System.Windows.Forms.TextBox
        Me.Description11 = New System.Windows.Forms.TextBox
        Me.Amount10 = New System.Windows.Forms.TextBox
        Me.Description10 = New System.Windows.Forms.TextBox
        Me.Amount9 = New System.Windows.Forms.TextBox
        Me.Description9 = New System.Windows.Forms.TextBox
        Me.Amount8 = New System.Windows.Forms.TextBox
        Me.Description8 = New System.Windows.Forms.TextBox
        Me.Amount7 = New System.Windows.Forms.TextBox
        Me.Description7 = New System.Windows.Forms.TextBox
        Me.Amount6 = New System.Windows.Forms.TextBox
        Me.Description6 = New System.Windows.Forms.TextBox
        Me.Amount5 = New System.Windows.Forms.TextBox
        Me.Description5 = New System.Windows.Forms.TextBox
        Me.Amount4 = New System.Windows.Forms.TextBox
        Me.Description4 = New System.Windows.Forms.TextBox
        Me.Amount3 = New System.Windows.Forms.TextBox
        Me.Description3 = New System.Windows.Forms.TextBox
        Me.Amount2 = New System.Windows.Forms.TextBox
        Me.Description2 = New System.Windows.Forms.TextBox
        Me.Amount1 = New System.Windows.Forms.TextBox
        Me.Description1 = New System.Windows.Forms.TextBox
        Me.Delete15 = New System.Windows.Forms.CheckBox
        Me.Cleared14 = New System.Windows.Forms.CheckBox
        Me.Cleared13 = New System.Windows.Forms.CheckBox
        Me.Weeks14 = New System.Windows.Forms.ComboBox
        Me.Weeks13 = New System.Windows.Forms.ComboBox
        Me.Year14 = New System.Windows.Forms.ComboBox
        Me.Year13 = New System.Windows.Forms.ComboBox
        Me.Month14 = New System.Windows.Forms.ComboBox
        Me.Month13 = New System.Windows.Forms.ComboBox
        Me.Days14 = New System.Windows.Forms.ComboBox
        Me.Days13 = New System.Windows.Forms.ComboBox
        Me.Day14 = New System.Windows.Forms.ComboBox
        Me.Day13 = New System.Windows.Forms.ComboBox
        Me.Choice14 = New System.Windows.Forms.ComboBox
        Me.Choice13 = New System.Windows.Forms.ComboBox
        Me.Delete14 = New System.Windows.Forms.CheckBox
        Me.Delete13 = New System.Windows.Forms.CheckBox
        Me.ChoiceLabel = New System.Windows.Forms.Label
        Me.WeeksLabel = New System.Windows.Forms.Label
        Me.ClearedLabel = New System.Windows.Forms.Label
        Me.OrLabel = New System.Windows.Forms.Label
        Me.DateLabel1 = New System.Windows.Forms.Label
        Me.DaysLabel = New System.Windows.Forms.Label
        Me.AmountLabel = New System.Windows.Forms.Label
        Me.TransactionLabel1 = New System.Windows.Forms.Label
        Me.RightArrow = New System.Windows.Forms.Button
        Me.LeftArrow = New System.Windows.Forms.Button
        Me.Key = New System.Windows.Forms.Button
        Me.Help = New System.Windows.Forms.Button
        Me.PrintGraph1 = New System.Drawing.Printing.PrintDocument
        Me.PrintGraph3 = New System.Drawing.Printing.PrintDocument
        Me.PrintGraph2 = New System.Drawing.Printing.PrintDocument
        Me.TransactionLabel2 = New System.Windows.Forms.Label
        Me.DateLabel2 = New System.Windows.Forms.Label
        Me.PrintGraph4 = New System.Drawing.Printing.PrintDocument
        Me.BalanceLabel = New System.Windows.Forms.Label
        Me.DebitLabel = New System.Windows.Forms.Label
        Me.CreditLabel = New System.Windows.Forms.Label
        Me.DeleteLabel = New System.Windows.Forms.Label
        Me.Printer = New System.Windows.Forms.Button
        Me.ModeIndicator = New System.Windows.Forms.Label
        Me.OpeningBalanceTitle = New System.Windows.Forms.Label
        Me.AccountNameTitle = New System.Windows.Forms.Label
        Me.RemoveTitle = New System.Windows.Forms.Label
        Me.NewTitle = New System.Windows.Forms.Label
        Me.Days12 = New System.Windows.Forms.ComboBox
        Me.Days11 = New System.Windows.Forms.ComboBox
        Me.Days10 = New System.Windows.Forms.ComboBox
        Me.Days9 = New System.Windows.Forms.ComboBox
        Me.Days8 = New System.Windows.Forms.ComboBox
        Me.Days7 = New System.Windows.Forms.ComboBox
        Me.Days6 = New System.Windows.Forms.ComboBox
        Me.Days5 = New System.Windows.Forms.ComboBox
        Me.Days4 = New System.Windows.Forms.ComboBox
        Me.Days3 = New System.Windows.Forms.ComboBox
        Me.Days2 = New System.Windows.Forms.ComboBox
        Me.Days1 = New System.Windows.Forms.ComboBox
        Me.Weeks12 = New System.Windows.Forms.ComboBox
        Me.Weeks11 = New System.Windows.Forms.ComboBox
        Me.Weeks10 = New System.Windows.Forms.ComboBox
        Me.Weeks9 = New System.Windows.Forms.ComboBox
        Me.Weeks8 = New System.Windows.Forms.ComboBox
        Me.Weeks7 = New System.Windows.Forms.ComboBox
        Me.Weeks6 = New System.Windows.Forms.ComboBox
        Me.Weeks3 = New System.Windows.Forms.ComboBox
        Me.Weeks5 = New System.Windows.Forms.ComboBox
        Me.Weeks4 = New System.Windows.Forms.ComboBox
        Me.Weeks2 = New System.Windows.Forms.ComboBox
        Me.Weeks1 = New System.Windows.Forms.ComboBox
        Me.RemoveAccountBox = New System.Windows.Forms.CheckBox
        Me.NewAccountBox = New System.Windows.Forms.CheckBox
        Me.AccountToggle = New System.Windows.Forms.ComboBox
        Me.AddDirectDebits = New System.Windows.Forms.Button
        Me.Year12 = New System.Windows.Forms.ComboBox
        Me.Year11 = New System.Windows.Forms.ComboBox
        Me.Year10 = New System.Windows.Forms.ComboBox
        Me.Year9 = New System.Windows.Forms.ComboBox
        Me.Year8 = New System.Windows.Forms.ComboBox
        Me.Year7 = New System.Windows.Forms.ComboBox
        Me.Year6 = New System.Windows.Forms.ComboBox
        Me.Year5 = New System.Windows.Forms.ComboBox
        Me.Year4 = New System.Windows.Forms.ComboBox
        Me.Year3 = New System.Windows.Forms.ComboBox
        Me.Year2 = New System.Windows.Forms.ComboBox
        Me.Month12 = New System.Windows.Forms.ComboBox
        Me.Month11 = New System.Windows.Forms.ComboBox
        Me.Month10 = New System.Windows.Forms.ComboBox
        Me.Month9 = New System.Windows.Forms.ComboBox
        Me.Month8 = New System.Windows.Forms.ComboBox
        Me.Month7 = New System.Windows.Forms.ComboBox
        Me.Month6 = New System.Windows.Forms.ComboBox
        Me.Month5 = New System.Windows.Forms.ComboBox
        Me.Month4 = New System.Windows.Forms.ComboBox
        Me.Month3 = New System.Windows.Forms.ComboBox
        Me.Month2 = New System.Windows.Forms.ComboBox
        Me.Day12 = New System.Windows.Forms.ComboBox
        Me.Day11 = New System.Windows.Forms.ComboBox
        Me.Day10 = New System.Windows.Forms.ComboBox
        Me.Day9 = New System.Windows.Forms.ComboBox
        Me.Day8 = New System.Windows.Forms.ComboBox
        Me.Day7 = New System.Windows.Forms.ComboBox
        Me.Day6 = New System.Windows.Forms.ComboBox
        Me.Day5 = New System.Windows.Forms.ComboBox
        Me.Day4 = New System.Windows.Forms.ComboBox
        Me.Day3 = New System.Windows.Forms.ComboBox
        Me.Day2 = New System.Windows.Forms.ComboBox
        Me.Year1 = New System.Windows.Forms.ComboBox
        Me.Month1 = New System.Windows.Forms.ComboBox
        Me.Day1 = New System.Windows.Forms.ComboBox
        Me.Choice11 = New System.Windows.Forms.ComboBox
        Me.Choice10 = New System.Windows.Forms.ComboBox
        Me.Choice9 = New System.Windows.Forms.ComboBox
        Me.Choice12 = New System.Windows.Forms.ComboBox
        Me.Choice7 = New System.Windows.Forms.ComboBox
        Me.Choice6 = New System.Windows.Forms.ComboBox
        Me.Choice5 = New System.Windows.Forms.ComboBox
        Me.Choice8 = New System.Windows.Forms.ComboBox
        Me.Choice3 = New System.Windows.Forms.ComboBox
        Me.Choice2 = New System.Windows.Forms.ComboBox
        Me.Choice1 = New System.Windows.Forms.ComboBox
        Me.Choice4 = New System.Windows.Forms.ComboBox
        Me.DownArrow = New System.Windows.Forms.Button
        Me.UpArrow = New System.Windows.Forms.Button
        Me.Cleared12 = New System.Windows.Forms.CheckBox
        Me.Delete12 = New System.Windows.Forms.CheckBox
        Me.Cleared11 = New System.Windows.Forms.CheckBox
        Me.Delete11 = New System.Windows.Forms.CheckBox
        Me.Cleared10 = New System.Windows.Forms.CheckBox
        Me.Delete10 = New System.Windows.Forms.CheckBox
        Me.Cleared9 = New System.Windows.Forms.CheckBox
        Me.Delete9 = New System.Windows.Forms.CheckBox
        Me.Cleared8 = New System.Windows.Forms.CheckBox
        Me.Delete8 = New System.Windows.Forms.CheckBox
        Me.Cleared7 = New System.Windows.Forms.CheckBox
        Me.Delete7 = New System.Windows.Forms.CheckBox
        Me.Cleared6 = New System.Windows.Forms.CheckBox
        Me.Delete6 = New System.Windows.Forms.CheckBox
        Me.Cleared5 = New System.Windows.Forms.CheckBox
        Me.Delete5 = New System.Windows.Forms.CheckBox
        Me.Cleared4 = New System.Windows.Forms.CheckBox
        Me.Delete4 = New System.Windows.Forms.CheckBox
        Me.Cleared3 = New System.Windows.Forms.CheckBox
        Me.Delete3 = New System.Windows.Forms.CheckBox
        Me.Cleared2 = New System.Windows.Forms.CheckBox
        Me.Delete2 = New System.Windows.Forms.CheckBox
        Me.Cleared1 = New System.Windows.Forms.CheckBox
        Me.Delete1 = New System.Windows.Forms.CheckBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.DisplayBox = New System.Windows.Forms.ListBox
        Me.ExitDoor = New System.Windows.Forms.Button
        Me.ExitToggle = New System.Windows.Forms.Button
        Me.VisualModeToggle = New System.Windows.Forms.Button
        Me.OrderToggle = New System.Windows.Forms.Button
        Me.GraphToggle = New System.Windows.Forms.Button
        Me.Cleared15 = New System.Windows.Forms.CheckBox
        Me.Weeks15 = New System.Windows.Forms.ComboBox
        Me.Year15 = New System.Windows.Forms.ComboBox
        Me.Month15 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Days15
        '
        Me.Days15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days15.Location = New System.Drawing.Point(640, 416)
        Me.Days15.Name = "Days15"
        Me.Days15.Size = New System.Drawing.Size(48, 21)
        Me.Days15.TabIndex = 686
        Me.Days15.Visible = False
        '
        'Day15
        '
        Me.Day15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day15.ItemHeight = 13
        Me.Day15.Location = New System.Drawing.Point(600, 416)
        Me.Day15.Name = "Day15"
        Me.Day15.Size = New System.Drawing.Size(48, 21)
        Me.Day15.TabIndex = 683
        Me.Day15.Visible = False
        '
        'Choice15
        '
        Me.Choice15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice15.Location = New System.Drawing.Point(496, 416)
        Me.Choice15.Name = "Choice15"
        Me.Choice15.Size = New System.Drawing.Size(80, 21)
        Me.Choice15.TabIndex = 682
        Me.Choice15.Visible = False
        '
        'Amount15
        '
        Me.Amount15.Location = New System.Drawing.Point(408, 416)
        Me.Amount15.Name = "Amount15"
        Me.Amount15.Size = New System.Drawing.Size(64, 20)
        Me.Amount15.TabIndex = 681
        Me.Amount15.Text = ""
        Me.Amount15.Visible = False
        '
        'Description15
        '
        Me.Description15.Location = New System.Drawing.Point(112, 416)
        Me.Description15.Name = "Description15"
        Me.Description15.Size = New System.Drawing.Size(272, 20)
        Me.Description15.TabIndex = 680
        Me.Description15.Text = ""
        Me.Description15.Visible = False
        '
        'Amount14
        '
        Me.Amount14.Location = New System.Drawing.Point(408, 392)
        Me.Amount14.Name = "Amount14"
        Me.Amount14.Size = New System.Drawing.Size(64, 20)
        Me.Amount14.TabIndex = 673
        Me.Amount14.Text = ""
        Me.Amount14.Visible = False
        '
        'Amount13
        '
        Me.Amount13.Location = New System.Drawing.Point(408, 368)
        Me.Amount13.Name = "Amount13"
        Me.Amount13.Size = New System.Drawing.Size(64, 20)
        Me.Amount13.TabIndex = 665
        Me.Amount13.Text = ""
        Me.Amount13.Visible = False
        '
        'Description14
        '
        Me.Description14.Location = New System.Drawing.Point(112, 392)
        Me.Description14.Name = "Description14"
        Me.Description14.Size = New System.Drawing.Size(272, 20)
        Me.Description14.TabIndex = 672
        Me.Description14.Text = ""
        Me.Description14.Visible = False
        '
        'Description13
        '
        Me.Description13.Location = New System.Drawing.Point(112, 368)
        Me.Description13.Name = "Description13"
        Me.Description13.Size = New System.Drawing.Size(272, 20)
        Me.Description13.TabIndex = 662
        Me.Description13.Text = ""
        Me.Description13.Visible = False
        '
        'AccountNames
        '
        Me.AccountNames.Location = New System.Drawing.Point(248, 520)
        Me.AccountNames.Name = "AccountNames"
        Me.AccountNames.Size = New System.Drawing.Size(192, 20)
        Me.AccountNames.TabIndex = 561
        Me.AccountNames.Text = ""
        Me.AccountNames.Visible = False
        '
        'OpeningBalances
        '
        Me.OpeningBalances.Location = New System.Drawing.Point(528, 520)
        Me.OpeningBalances.Name = "OpeningBalances"
        Me.OpeningBalances.Size = New System.Drawing.Size(72, 20)
        Me.OpeningBalances.TabIndex = 562
        Me.OpeningBalances.Text = ""
        Me.OpeningBalances.Visible = False
        '
        'Amount12
        '
        Me.Amount12.Location = New System.Drawing.Point(408, 344)
        Me.Amount12.Name = "Amount12"
        Me.Amount12.Size = New System.Drawing.Size(64, 20)
        Me.Amount12.TabIndex = 655
        Me.Amount12.Text = ""
        Me.Amount12.Visible = False
        '
        'Description12
        '
        Me.Description12.Location = New System.Drawing.Point(112, 344)
        Me.Description12.Name = "Description12"
        Me.Description12.Size = New System.Drawing.Size(272, 20)
        Me.Description12.TabIndex = 654
        Me.Description12.Text = ""
        Me.Description12.Visible = False
        '
        'Amount11
        '
        Me.Amount11.Location = New System.Drawing.Point(408, 320)
        Me.Amount11.Name = "Amount11"
        Me.Amount11.Size = New System.Drawing.Size(64, 20)
        Me.Amount11.TabIndex = 647
        Me.Amount11.Text = ""
        Me.Amount11.Visible = False
        '
        'Description11
        '
        Me.Description11.Location = New System.Drawing.Point(112, 320)
        Me.Description11.Name = "Description11"
        Me.Description11.Size = New System.Drawing.Size(272, 20)
        Me.Description11.TabIndex = 646
        Me.Description11.Text = ""
        Me.Description11.Visible = False
        '
        'Amount10
        '
        Me.Amount10.Location = New System.Drawing.Point(408, 296)
        Me.Amount10.Name = "Amount10"
        Me.Amount10.Size = New System.Drawing.Size(64, 20)
        Me.Amount10.TabIndex = 639
        Me.Amount10.Text = ""
        Me.Amount10.Visible = False
        '
        'Description10
        '
        Me.Description10.Location = New System.Drawing.Point(112, 296)
        Me.Description10.Name = "Description10"
        Me.Description10.Size = New System.Drawing.Size(272, 20)
        Me.Description10.TabIndex = 638
        Me.Description10.Text = ""
        Me.Description10.Visible = False
        '
        'Amount9
        '
        Me.Amount9.Location = New System.Drawing.Point(408, 272)
        Me.Amount9.Name = "Amount9"
        Me.Amount9.Size = New System.Drawing.Size(64, 20)
        Me.Amount9.TabIndex = 631
        Me.Amount9.Text = ""
        Me.Amount9.Visible = False
        '
        'Description9
        '
        Me.Description9.Location = New System.Drawing.Point(112, 272)
        Me.Description9.Name = "Description9"
        Me.Description9.Size = New System.Drawing.Size(272, 20)
        Me.Description9.TabIndex = 630
        Me.Description9.Text = ""
        Me.Description9.Visible = False
        '
        'Amount8
        '
        Me.Amount8.Location = New System.Drawing.Point(408, 248)
        Me.Amount8.Name = "Amount8"
        Me.Amount8.Size = New System.Drawing.Size(64, 20)
        Me.Amount8.TabIndex = 623
        Me.Amount8.Text = ""
        Me.Amount8.Visible = False
        '
        'Description8
        '
        Me.Description8.Location = New System.Drawing.Point(112, 248)
        Me.Description8.Name = "Description8"
        Me.Description8.Size = New System.Drawing.Size(272, 20)
        Me.Description8.TabIndex = 622
        Me.Description8.Text = ""
        Me.Description8.Visible = False
        '
        'Amount7
        '
        Me.Amount7.Location = New System.Drawing.Point(408, 224)
        Me.Amount7.Name = "Amount7"
        Me.Amount7.Size = New System.Drawing.Size(64, 20)
        Me.Amount7.TabIndex = 615
        Me.Amount7.Text = ""
        Me.Amount7.Visible = False
        '
        'Description7
        '
        Me.Description7.Location = New System.Drawing.Point(112, 224)
        Me.Description7.Name = "Description7"
        Me.Description7.Size = New System.Drawing.Size(272, 20)
        Me.Description7.TabIndex = 614
        Me.Description7.Text = ""
        Me.Description7.Visible = False
        '
        'Amount6
        '
        Me.Amount6.Location = New System.Drawing.Point(408, 200)
        Me.Amount6.Name = "Amount6"
        Me.Amount6.Size = New System.Drawing.Size(64, 20)
        Me.Amount6.TabIndex = 607
        Me.Amount6.Text = ""
        Me.Amount6.Visible = False
        '
        'Description6
        '
        Me.Description6.Location = New System.Drawing.Point(112, 200)
        Me.Description6.Name = "Description6"
        Me.Description6.Size = New System.Drawing.Size(272, 20)
        Me.Description6.TabIndex = 606
        Me.Description6.Text = ""
        Me.Description6.Visible = False
        '
        'Amount5
        '
        Me.Amount5.Location = New System.Drawing.Point(408, 176)
        Me.Amount5.Name = "Amount5"
        Me.Amount5.Size = New System.Drawing.Size(64, 20)
        Me.Amount5.TabIndex = 599
        Me.Amount5.Text = ""
        Me.Amount5.Visible = False
        '
        'Description5
        '
        Me.Description5.Location = New System.Drawing.Point(112, 176)
        Me.Description5.Name = "Description5"
        Me.Description5.Size = New System.Drawing.Size(272, 20)
        Me.Description5.TabIndex = 598
        Me.Description5.Text = ""
        Me.Description5.Visible = False
        '
        'Amount4
        '
        Me.Amount4.Location = New System.Drawing.Point(408, 152)
        Me.Amount4.Name = "Amount4"
        Me.Amount4.Size = New System.Drawing.Size(64, 20)
        Me.Amount4.TabIndex = 591
        Me.Amount4.Text = ""
        Me.Amount4.Visible = False
        '
        'Description4
        '
        Me.Description4.Location = New System.Drawing.Point(112, 152)
        Me.Description4.Name = "Description4"
        Me.Description4.Size = New System.Drawing.Size(272, 20)
        Me.Description4.TabIndex = 590
        Me.Description4.Text = ""
        Me.Description4.Visible = False
        '
        'Amount3
        '
        Me.Amount3.Location = New System.Drawing.Point(408, 128)
        Me.Amount3.Name = "Amount3"
        Me.Amount3.Size = New System.Drawing.Size(64, 20)
        Me.Amount3.TabIndex = 583
        Me.Amount3.Text = ""
        Me.Amount3.Visible = False
        '
        'Description3
        '
        Me.Description3.Location = New System.Drawing.Point(112, 128)
        Me.Description3.Name = "Description3"
        Me.Description3.Size = New System.Drawing.Size(272, 20)
        Me.Description3.TabIndex = 582
        Me.Description3.Text = ""
        Me.Description3.Visible = False
        '
        'Amount2
        '
        Me.Amount2.Location = New System.Drawing.Point(408, 104)
        Me.Amount2.Name = "Amount2"
        Me.Amount2.Size = New System.Drawing.Size(64, 20)
        Me.Amount2.TabIndex = 575
        Me.Amount2.Text = ""
        Me.Amount2.Visible = False
        '
        'Description2
        '
        Me.Description2.Location = New System.Drawing.Point(112, 104)
        Me.Description2.Name = "Description2"
        Me.Description2.Size = New System.Drawing.Size(272, 20)
        Me.Description2.TabIndex = 574
        Me.Description2.Text = ""
        Me.Description2.Visible = False
        '
        'Amount1
        '
        Me.Amount1.Location = New System.Drawing.Point(408, 80)
        Me.Amount1.Name = "Amount1"
        Me.Amount1.Size = New System.Drawing.Size(64, 20)
        Me.Amount1.TabIndex = 567
        Me.Amount1.Text = ""
        Me.Amount1.Visible = False
        '
        'Description1
        '
        Me.Description1.Location = New System.Drawing.Point(112, 80)
        Me.Description1.Name = "Description1"
        Me.Description1.Size = New System.Drawing.Size(272, 20)
        Me.Description1.TabIndex = 566
        Me.Description1.Text = ""
        Me.Description1.Visible = False
        '
        'Delete15
        '
        Me.Delete15.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete15.Location = New System.Drawing.Point(64, 416)
        Me.Delete15.Name = "Delete15"
        Me.Delete15.Size = New System.Drawing.Size(16, 16)
        Me.Delete15.TabIndex = 547
        Me.Delete15.TabStop = False
        Me.Delete15.Visible = False
        '
        'Cleared14
        '
        Me.Cleared14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared14.Location = New System.Drawing.Point(800, 392)
        Me.Cleared14.Name = "Cleared14"
        Me.Cleared14.Size = New System.Drawing.Size(16, 16)
        Me.Cleared14.TabIndex = 548
        Me.Cleared14.TabStop = False
        Me.Cleared14.Visible = False
        '
        'Cleared13
        '
        Me.Cleared13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared13.Location = New System.Drawing.Point(800, 368)
        Me.Cleared13.Name = "Cleared13"
        Me.Cleared13.Size = New System.Drawing.Size(16, 16)
        Me.Cleared13.TabIndex = 542
        Me.Cleared13.TabStop = False
        Me.Cleared13.Visible = False
        '
        'Weeks14
        '
        Me.Weeks14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks14.Location = New System.Drawing.Point(784, 392)
        Me.Weeks14.Name = "Weeks14"
        Me.Weeks14.Size = New System.Drawing.Size(40, 21)
        Me.Weeks14.TabIndex = 679
        Me.Weeks14.Visible = False
        '
        'Weeks13
        '
        Me.Weeks13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks13.Location = New System.Drawing.Point(784, 368)
        Me.Weeks13.Name = "Weeks13"
        Me.Weeks13.Size = New System.Drawing.Size(40, 21)
        Me.Weeks13.TabIndex = 671
        Me.Weeks13.Visible = False
        '
        'Year14
        '
        Me.Year14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year14.Location = New System.Drawing.Point(728, 392)
        Me.Year14.Name = "Year14"
        Me.Year14.Size = New System.Drawing.Size(48, 21)
        Me.Year14.TabIndex = 677
        Me.Year14.Visible = False
        '
        'Year13
        '
        Me.Year13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year13.Location = New System.Drawing.Point(728, 368)
        Me.Year13.Name = "Year13"
        Me.Year13.Size = New System.Drawing.Size(48, 21)
        Me.Year13.TabIndex = 669
        Me.Year13.Visible = False
        '
        'Month14
        '
        Me.Month14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month14.Location = New System.Drawing.Point(648, 392)
        Me.Month14.Name = "Month14"
        Me.Month14.Size = New System.Drawing.Size(80, 21)
        Me.Month14.TabIndex = 676
        Me.Month14.Visible = False
        '
        'Month13
        '
        Me.Month13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month13.Location = New System.Drawing.Point(648, 368)
        Me.Month13.Name = "Month13"
        Me.Month13.Size = New System.Drawing.Size(80, 21)
        Me.Month13.TabIndex = 668
        Me.Month13.Visible = False
        '
        'Days14
        '
        Me.Days14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days14.Location = New System.Drawing.Point(640, 392)
        Me.Days14.Name = "Days14"
        Me.Days14.Size = New System.Drawing.Size(48, 21)
        Me.Days14.TabIndex = 678
        Me.Days14.Visible = False
        '
        'Days13
        '
        Me.Days13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days13.Location = New System.Drawing.Point(640, 368)
        Me.Days13.Name = "Days13"
        Me.Days13.Size = New System.Drawing.Size(48, 21)
        Me.Days13.TabIndex = 670
        Me.Days13.Visible = False
        '
        'Day14
        '
        Me.Day14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day14.ItemHeight = 13
        Me.Day14.Location = New System.Drawing.Point(600, 392)
        Me.Day14.Name = "Day14"
        Me.Day14.Size = New System.Drawing.Size(48, 21)
        Me.Day14.TabIndex = 675
        Me.Day14.Visible = False
        '
        'Day13
        '
        Me.Day13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day13.Location = New System.Drawing.Point(600, 368)
        Me.Day13.Name = "Day13"
        Me.Day13.Size = New System.Drawing.Size(48, 21)
        Me.Day13.TabIndex = 667
        Me.Day13.Visible = False
        '
        'Choice14
        '
        Me.Choice14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice14.Location = New System.Drawing.Point(496, 392)
        Me.Choice14.Name = "Choice14"
        Me.Choice14.Size = New System.Drawing.Size(80, 21)
        Me.Choice14.TabIndex = 674
        Me.Choice14.Visible = False
        '
        'Choice13
        '
        Me.Choice13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice13.Location = New System.Drawing.Point(496, 368)
        Me.Choice13.Name = "Choice13"
        Me.Choice13.Size = New System.Drawing.Size(80, 21)
        Me.Choice13.TabIndex = 666
        Me.Choice13.Visible = False
        '
        'Delete14
        '
        Me.Delete14.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete14.Location = New System.Drawing.Point(64, 392)
        Me.Delete14.Name = "Delete14"
        Me.Delete14.Size = New System.Drawing.Size(16, 16)
        Me.Delete14.TabIndex = 528
        Me.Delete14.TabStop = False
        Me.Delete14.Visible = False
        '
        'Delete13
        '
        Me.Delete13.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete13.Location = New System.Drawing.Point(64, 368)
        Me.Delete13.Name = "Delete13"
        Me.Delete13.Size = New System.Drawing.Size(16, 16)
        Me.Delete13.TabIndex = 529
        Me.Delete13.TabStop = False
        Me.Delete13.Visible = False
        '
        'ChoiceLabel
        '
        Me.ChoiceLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.ChoiceLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChoiceLabel.Location = New System.Drawing.Point(480, 56)
        Me.ChoiceLabel.Name = "ChoiceLabel"
        Me.ChoiceLabel.Size = New System.Drawing.Size(112, 16)
        Me.ChoiceLabel.TabIndex = 708
        Me.ChoiceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChoiceLabel.Visible = False
        '
        'WeeksLabel
        '
        Me.WeeksLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.WeeksLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeeksLabel.Location = New System.Drawing.Point(736, 56)
        Me.WeeksLabel.Name = "WeeksLabel"
        Me.WeeksLabel.Size = New System.Drawing.Size(112, 16)
        Me.WeeksLabel.TabIndex = 707
        Me.WeeksLabel.Text = "every number of weeks"
        Me.WeeksLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WeeksLabel.Visible = False
        '
        'ClearedLabel
        '
        Me.ClearedLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.ClearedLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearedLabel.Location = New System.Drawing.Point(784, 56)
        Me.ClearedLabel.Name = "ClearedLabel"
        Me.ClearedLabel.Size = New System.Drawing.Size(48, 16)
        Me.ClearedLabel.TabIndex = 706
        Me.ClearedLabel.Text = "Cleared"
        Me.ClearedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClearedLabel.Visible = False
        '
        'OrLabel
        '
        Me.OrLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.OrLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrLabel.Location = New System.Drawing.Point(712, 56)
        Me.OrLabel.Name = "OrLabel"
        Me.OrLabel.Size = New System.Drawing.Size(16, 16)
        Me.OrLabel.TabIndex = 705
        Me.OrLabel.Text = "or"
        Me.OrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OrLabel.Visible = False
        '
        'DateLabel1
        '
        Me.DateLabel1.BackColor = System.Drawing.Color.DarkSalmon
        Me.DateLabel1.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel1.Location = New System.Drawing.Point(664, 56)
        Me.DateLabel1.Name = "DateLabel1"
        Me.DateLabel1.Size = New System.Drawing.Size(40, 16)
        Me.DateLabel1.TabIndex = 704
        Me.DateLabel1.Text = "Date"
        Me.DateLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DateLabel1.Visible = False
        '
        'DaysLabel
        '
        Me.DaysLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.DaysLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaysLabel.Location = New System.Drawing.Point(616, 56)
        Me.DaysLabel.Name = "DaysLabel"
        Me.DaysLabel.Size = New System.Drawing.Size(88, 16)
        Me.DaysLabel.TabIndex = 703
        Me.DaysLabel.Text = "Day of the month"
        Me.DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DaysLabel.Visible = False
        '
        'AmountLabel
        '
        Me.AmountLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.AmountLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(416, 56)
        Me.AmountLabel.Name = "AmountLabel"
        Me.AmountLabel.Size = New System.Drawing.Size(48, 16)
        Me.AmountLabel.TabIndex = 702
        Me.AmountLabel.Text = "Amount"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AmountLabel.Visible = False
        '
        'TransactionLabel1
        '
        Me.TransactionLabel1.BackColor = System.Drawing.Color.DarkSalmon
        Me.TransactionLabel1.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransactionLabel1.Location = New System.Drawing.Point(208, 56)
        Me.TransactionLabel1.Name = "TransactionLabel1"
        Me.TransactionLabel1.Size = New System.Drawing.Size(88, 16)
        Me.TransactionLabel1.TabIndex = 701
        Me.TransactionLabel1.Text = "Transaction"
        Me.TransactionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TransactionLabel1.Visible = False
        '
        'RightArrow
        '
        Me.RightArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RightArrow.Location = New System.Drawing.Point(824, 432)
        Me.RightArrow.Name = "RightArrow"
        Me.RightArrow.Size = New System.Drawing.Size(16, 16)
        Me.RightArrow.TabIndex = 700
        Me.RightArrow.Visible = False
        '
        'LeftArrow
        '
        Me.LeftArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LeftArrow.Location = New System.Drawing.Point(56, 432)
        Me.LeftArrow.Name = "LeftArrow"
        Me.LeftArrow.Size = New System.Drawing.Size(16, 16)
        Me.LeftArrow.TabIndex = 699
        Me.LeftArrow.Visible = False
        '
        'Key
        '
        Me.Key.BackColor = System.Drawing.Color.Black
        Me.Key.Location = New System.Drawing.Point(40, 616)
        Me.Key.Name = "Key"
        Me.Key.Size = New System.Drawing.Size(64, 24)
        Me.Key.TabIndex = 664
        Me.Key.Visible = False
        '
        'Help
        '
        Me.Help.BackColor = System.Drawing.Color.Blue
        Me.Help.Location = New System.Drawing.Point(24, 512)
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(40, 40)
        Me.Help.TabIndex = 663
        Me.Help.Visible = False
        '
        'PrintGraph1
        '
        '
        'PrintGraph3
        '
        '
        'PrintGraph2
        '
        '
        'TransactionLabel2
        '
        Me.TransactionLabel2.BackColor = System.Drawing.Color.DarkSalmon
        Me.TransactionLabel2.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransactionLabel2.Location = New System.Drawing.Point(616, 56)
        Me.TransactionLabel2.Name = "TransactionLabel2"
        Me.TransactionLabel2.Size = New System.Drawing.Size(64, 16)
        Me.TransactionLabel2.TabIndex = 698
        Me.TransactionLabel2.Text = "Transaction"
        Me.TransactionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TransactionLabel2.Visible = False
        '
        'DateLabel2
        '
        Me.DateLabel2.BackColor = System.Drawing.Color.DarkSalmon
        Me.DateLabel2.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel2.Location = New System.Drawing.Point(456, 56)
        Me.DateLabel2.Name = "DateLabel2"
        Me.DateLabel2.Size = New System.Drawing.Size(32, 16)
        Me.DateLabel2.TabIndex = 697
        Me.DateLabel2.Text = "Date"
        Me.DateLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DateLabel2.Visible = False
        '
        'PrintGraph4
        '
        '
        'BalanceLabel
        '
        Me.BalanceLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.BalanceLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalanceLabel.Location = New System.Drawing.Point(360, 56)
        Me.BalanceLabel.Name = "BalanceLabel"
        Me.BalanceLabel.Size = New System.Drawing.Size(48, 16)
        Me.BalanceLabel.TabIndex = 696
        Me.BalanceLabel.Text = "Balance"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BalanceLabel.Visible = False
        '
        'DebitLabel
        '
        Me.DebitLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.DebitLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DebitLabel.Location = New System.Drawing.Point(264, 56)
        Me.DebitLabel.Name = "DebitLabel"
        Me.DebitLabel.Size = New System.Drawing.Size(40, 16)
        Me.DebitLabel.TabIndex = 695
        Me.DebitLabel.Text = "Debit"
        Me.DebitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DebitLabel.Visible = False
        '
        'CreditLabel
        '
        Me.CreditLabel.BackColor = System.Drawing.Color.DarkSalmon
        Me.CreditLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreditLabel.Location = New System.Drawing.Point(168, 56)
        Me.CreditLabel.Name = "CreditLabel"
        Me.CreditLabel.Size = New System.Drawing.Size(40, 16)
        Me.CreditLabel.TabIndex = 694
        Me.CreditLabel.Text = "Credit"
        Me.CreditLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CreditLabel.Visible = False
        '
        'DeleteLabel
        '
        Me.DeleteLabel.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteLabel.Location = New System.Drawing.Point(56, 64)
        Me.DeleteLabel.Name = "DeleteLabel"
        Me.DeleteLabel.Size = New System.Drawing.Size(40, 16)
        Me.DeleteLabel.TabIndex = 693
        Me.DeleteLabel.Text = "delete"
        Me.DeleteLabel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Printer
        '
        Me.Printer.BackColor = System.Drawing.Color.White
        Me.Printer.Location = New System.Drawing.Point(80, 512)
        Me.Printer.Name = "Printer"
        Me.Printer.Size = New System.Drawing.Size(40, 40)
        Me.Printer.TabIndex = 560
        Me.Printer.Visible = False
        '
        'ModeIndicator
        '
        Me.ModeIndicator.BackColor = System.Drawing.Color.DarkSalmon
        Me.ModeIndicator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ModeIndicator.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeIndicator.Location = New System.Drawing.Point(400, 456)
        Me.ModeIndicator.Name = "ModeIndicator"
        Me.ModeIndicator.Size = New System.Drawing.Size(104, 24)
        Me.ModeIndicator.TabIndex = 692
        Me.ModeIndicator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpeningBalanceTitle
        '
        Me.OpeningBalanceTitle.BackColor = System.Drawing.Color.DarkSalmon
        Me.OpeningBalanceTitle.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpeningBalanceTitle.Location = New System.Drawing.Point(520, 496)
        Me.OpeningBalanceTitle.Name = "OpeningBalanceTitle"
        Me.OpeningBalanceTitle.Size = New System.Drawing.Size(88, 24)
        Me.OpeningBalanceTitle.TabIndex = 691
        Me.OpeningBalanceTitle.Text = "Opening Balance"
        Me.OpeningBalanceTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OpeningBalanceTitle.Visible = False
        '
        'AccountNameTitle
        '
        Me.AccountNameTitle.BackColor = System.Drawing.Color.DarkSalmon
        Me.AccountNameTitle.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountNameTitle.Location = New System.Drawing.Point(296, 504)
        Me.AccountNameTitle.Name = "AccountNameTitle"
        Me.AccountNameTitle.Size = New System.Drawing.Size(96, 16)
        Me.AccountNameTitle.TabIndex = 690
        Me.AccountNameTitle.Text = "Account Name"
        Me.AccountNameTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AccountNameTitle.Visible = False
        '
        'RemoveTitle
        '
        Me.RemoveTitle.BackColor = System.Drawing.Color.DarkSalmon
        Me.RemoveTitle.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveTitle.Location = New System.Drawing.Point(712, 504)
        Me.RemoveTitle.Name = "RemoveTitle"
        Me.RemoveTitle.Size = New System.Drawing.Size(88, 16)
        Me.RemoveTitle.TabIndex = 689
        Me.RemoveTitle.Text = "Remove Account"
        Me.RemoveTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RemoveTitle.Visible = False
        '
        'NewTitle
        '
        Me.NewTitle.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewTitle.Location = New System.Drawing.Point(624, 504)
        Me.NewTitle.Name = "NewTitle"
        Me.NewTitle.Size = New System.Drawing.Size(72, 16)
        Me.NewTitle.TabIndex = 688
        Me.NewTitle.Text = "New Account"
        Me.NewTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NewTitle.Visible = False
        '
        'Days12
        '
        Me.Days12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days12.Location = New System.Drawing.Point(640, 344)
        Me.Days12.Name = "Days12"
        Me.Days12.Size = New System.Drawing.Size(48, 21)
        Me.Days12.TabIndex = 660
        Me.Days12.Visible = False
        '
        'Days11
        '
        Me.Days11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days11.Location = New System.Drawing.Point(640, 320)
        Me.Days11.Name = "Days11"
        Me.Days11.Size = New System.Drawing.Size(48, 21)
        Me.Days11.TabIndex = 652
        Me.Days11.Visible = False
        '
        'Days10
        '
        Me.Days10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days10.Location = New System.Drawing.Point(640, 296)
        Me.Days10.Name = "Days10"
        Me.Days10.Size = New System.Drawing.Size(48, 21)
        Me.Days10.TabIndex = 644
        Me.Days10.Visible = False
        '
        'Days9
        '
        Me.Days9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days9.Location = New System.Drawing.Point(640, 272)
        Me.Days9.Name = "Days9"
        Me.Days9.Size = New System.Drawing.Size(48, 21)
        Me.Days9.TabIndex = 636
        Me.Days9.Visible = False
        '
        'Days8
        '
        Me.Days8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days8.Location = New System.Drawing.Point(640, 248)
        Me.Days8.Name = "Days8"
        Me.Days8.Size = New System.Drawing.Size(48, 21)
        Me.Days8.TabIndex = 628
        Me.Days8.Visible = False
        '
        'Days7
        '
        Me.Days7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days7.Location = New System.Drawing.Point(640, 224)
        Me.Days7.Name = "Days7"
        Me.Days7.Size = New System.Drawing.Size(48, 21)
        Me.Days7.TabIndex = 620
        Me.Days7.Visible = False
        '
        'Days6
        '
        Me.Days6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days6.Location = New System.Drawing.Point(640, 200)
        Me.Days6.Name = "Days6"
        Me.Days6.Size = New System.Drawing.Size(48, 21)
        Me.Days6.TabIndex = 612
        Me.Days6.Visible = False
        '
        'Days5
        '
        Me.Days5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days5.Location = New System.Drawing.Point(640, 176)
        Me.Days5.Name = "Days5"
        Me.Days5.Size = New System.Drawing.Size(48, 21)
        Me.Days5.TabIndex = 604
        Me.Days5.Visible = False
        '
        'Days4
        '
        Me.Days4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days4.Location = New System.Drawing.Point(640, 152)
        Me.Days4.Name = "Days4"
        Me.Days4.Size = New System.Drawing.Size(48, 21)
        Me.Days4.TabIndex = 596
        Me.Days4.Visible = False
        '
        'Days3
        '
        Me.Days3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days3.Location = New System.Drawing.Point(640, 128)
        Me.Days3.Name = "Days3"
        Me.Days3.Size = New System.Drawing.Size(48, 21)
        Me.Days3.TabIndex = 588
        Me.Days3.Visible = False
        '
        'Days2
        '
        Me.Days2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days2.Location = New System.Drawing.Point(640, 104)
        Me.Days2.Name = "Days2"
        Me.Days2.Size = New System.Drawing.Size(48, 21)
        Me.Days2.TabIndex = 580
        Me.Days2.Visible = False
        '
        'Days1
        '
        Me.Days1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Days1.Location = New System.Drawing.Point(640, 80)
        Me.Days1.Name = "Days1"
        Me.Days1.Size = New System.Drawing.Size(48, 21)
        Me.Days1.TabIndex = 572
        Me.Days1.Visible = False
        '
        'Weeks12
        '
        Me.Weeks12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks12.Location = New System.Drawing.Point(784, 344)
        Me.Weeks12.Name = "Weeks12"
        Me.Weeks12.Size = New System.Drawing.Size(40, 21)
        Me.Weeks12.TabIndex = 661
        Me.Weeks12.Visible = False
        '
        'Weeks11
        '
        Me.Weeks11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks11.Location = New System.Drawing.Point(784, 320)
        Me.Weeks11.Name = "Weeks11"
        Me.Weeks11.Size = New System.Drawing.Size(40, 21)
        Me.Weeks11.TabIndex = 653
        Me.Weeks11.Visible = False
        '
        'Weeks10
        '
        Me.Weeks10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks10.Location = New System.Drawing.Point(784, 296)
        Me.Weeks10.Name = "Weeks10"
        Me.Weeks10.Size = New System.Drawing.Size(40, 21)
        Me.Weeks10.TabIndex = 645
        Me.Weeks10.Visible = False
        '
        'Weeks9
        '
        Me.Weeks9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks9.Location = New System.Drawing.Point(784, 272)
        Me.Weeks9.Name = "Weeks9"
        Me.Weeks9.Size = New System.Drawing.Size(40, 21)
        Me.Weeks9.TabIndex = 637
        Me.Weeks9.Visible = False
        '
        'Weeks8
        '
        Me.Weeks8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks8.Location = New System.Drawing.Point(784, 248)
        Me.Weeks8.Name = "Weeks8"
        Me.Weeks8.Size = New System.Drawing.Size(40, 21)
        Me.Weeks8.TabIndex = 629
        Me.Weeks8.Visible = False
        '
        'Weeks7
        '
        Me.Weeks7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks7.Location = New System.Drawing.Point(784, 224)
        Me.Weeks7.Name = "Weeks7"
        Me.Weeks7.Size = New System.Drawing.Size(40, 21)
        Me.Weeks7.TabIndex = 621
        Me.Weeks7.Visible = False
        '
        'Weeks6
        '
        Me.Weeks6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks6.Location = New System.Drawing.Point(784, 200)
        Me.Weeks6.Name = "Weeks6"
        Me.Weeks6.Size = New System.Drawing.Size(40, 21)
        Me.Weeks6.TabIndex = 613
        Me.Weeks6.Visible = False
        '
        'Weeks3
        '
        Me.Weeks3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks3.Location = New System.Drawing.Point(784, 128)
        Me.Weeks3.Name = "Weeks3"
        Me.Weeks3.Size = New System.Drawing.Size(40, 21)
        Me.Weeks3.TabIndex = 589
        Me.Weeks3.Visible = False
        '
        'Weeks5
        '
        Me.Weeks5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks5.Location = New System.Drawing.Point(784, 176)
        Me.Weeks5.Name = "Weeks5"
        Me.Weeks5.Size = New System.Drawing.Size(40, 21)
        Me.Weeks5.TabIndex = 605
        Me.Weeks5.Visible = False
        '
        'Weeks4
        '
        Me.Weeks4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks4.Location = New System.Drawing.Point(784, 152)
        Me.Weeks4.Name = "Weeks4"
        Me.Weeks4.Size = New System.Drawing.Size(40, 21)
        Me.Weeks4.TabIndex = 597
        Me.Weeks4.Visible = False
        '
        'Weeks2
        '
        Me.Weeks2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks2.Location = New System.Drawing.Point(784, 104)
        Me.Weeks2.Name = "Weeks2"
        Me.Weeks2.Size = New System.Drawing.Size(40, 21)
        Me.Weeks2.TabIndex = 581
        Me.Weeks2.Visible = False
        '
        'Weeks1
        '
        Me.Weeks1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks1.Location = New System.Drawing.Point(784, 80)
        Me.Weeks1.Name = "Weeks1"
        Me.Weeks1.Size = New System.Drawing.Size(40, 21)
        Me.Weeks1.TabIndex = 573
        Me.Weeks1.Visible = False
        '
        'RemoveAccountBox
        '
        Me.RemoveAccountBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemoveAccountBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RemoveAccountBox.Location = New System.Drawing.Point(744, 520)
        Me.RemoveAccountBox.Name = "RemoveAccountBox"
        Me.RemoveAccountBox.Size = New System.Drawing.Size(16, 16)
        Me.RemoveAccountBox.TabIndex = 522
        Me.RemoveAccountBox.TabStop = False
        Me.RemoveAccountBox.Visible = False
        '
        'NewAccountBox
        '
        Me.NewAccountBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NewAccountBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewAccountBox.Location = New System.Drawing.Point(656, 520)
        Me.NewAccountBox.Name = "NewAccountBox"
        Me.NewAccountBox.Size = New System.Drawing.Size(16, 16)
        Me.NewAccountBox.TabIndex = 520
        Me.NewAccountBox.TabStop = False
        Me.NewAccountBox.Visible = False
        '
        'AccountToggle
        '
        Me.AccountToggle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AccountToggle.Location = New System.Drawing.Point(344, 24)
        Me.AccountToggle.Name = "AccountToggle"
        Me.AccountToggle.Size = New System.Drawing.Size(216, 21)
        Me.AccountToggle.TabIndex = 553
        '
        'AddDirectDebits
        '
        Me.AddDirectDebits.BackColor = System.Drawing.Color.White
        Me.AddDirectDebits.Location = New System.Drawing.Point(400, 504)
        Me.AddDirectDebits.Name = "AddDirectDebits"
        Me.AddDirectDebits.Size = New System.Drawing.Size(104, 56)
        Me.AddDirectDebits.TabIndex = 559
        Me.AddDirectDebits.Visible = False
        '
        'Year12
        '
        Me.Year12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year12.Location = New System.Drawing.Point(728, 344)
        Me.Year12.Name = "Year12"
        Me.Year12.Size = New System.Drawing.Size(48, 21)
        Me.Year12.TabIndex = 659
        Me.Year12.Visible = False
        '
        'Year11
        '
        Me.Year11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year11.Location = New System.Drawing.Point(728, 320)
        Me.Year11.Name = "Year11"
        Me.Year11.Size = New System.Drawing.Size(48, 21)
        Me.Year11.TabIndex = 651
        Me.Year11.Visible = False
        '
        'Year10
        '
        Me.Year10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year10.Location = New System.Drawing.Point(728, 296)
        Me.Year10.Name = "Year10"
        Me.Year10.Size = New System.Drawing.Size(48, 21)
        Me.Year10.TabIndex = 643
        Me.Year10.Visible = False
        '
        'Year9
        '
        Me.Year9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year9.Location = New System.Drawing.Point(728, 272)
        Me.Year9.Name = "Year9"
        Me.Year9.Size = New System.Drawing.Size(48, 21)
        Me.Year9.TabIndex = 635
        Me.Year9.Visible = False
        '
        'Year8
        '
        Me.Year8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year8.Location = New System.Drawing.Point(728, 248)
        Me.Year8.Name = "Year8"
        Me.Year8.Size = New System.Drawing.Size(48, 21)
        Me.Year8.TabIndex = 627
        Me.Year8.Visible = False
        '
        'Year7
        '
        Me.Year7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year7.Location = New System.Drawing.Point(728, 224)
        Me.Year7.Name = "Year7"
        Me.Year7.Size = New System.Drawing.Size(48, 21)
        Me.Year7.TabIndex = 619
        Me.Year7.Visible = False
        '
        'Year6
        '
        Me.Year6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year6.Location = New System.Drawing.Point(728, 200)
        Me.Year6.Name = "Year6"
        Me.Year6.Size = New System.Drawing.Size(48, 21)
        Me.Year6.TabIndex = 611
        Me.Year6.Visible = False
        '
        'Year5
        '
        Me.Year5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year5.Location = New System.Drawing.Point(728, 176)
        Me.Year5.Name = "Year5"
        Me.Year5.Size = New System.Drawing.Size(48, 21)
        Me.Year5.TabIndex = 603
        Me.Year5.Visible = False
        '
        'Year4
        '
        Me.Year4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year4.Location = New System.Drawing.Point(728, 152)
        Me.Year4.Name = "Year4"
        Me.Year4.Size = New System.Drawing.Size(48, 21)
        Me.Year4.TabIndex = 595
        Me.Year4.Visible = False
        '
        'Year3
        '
        Me.Year3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year3.Location = New System.Drawing.Point(728, 128)
        Me.Year3.Name = "Year3"
        Me.Year3.Size = New System.Drawing.Size(48, 21)
        Me.Year3.TabIndex = 587
        Me.Year3.Visible = False
        '
        'Year2
        '
        Me.Year2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year2.Location = New System.Drawing.Point(728, 104)
        Me.Year2.Name = "Year2"
        Me.Year2.Size = New System.Drawing.Size(48, 21)
        Me.Year2.TabIndex = 579
        Me.Year2.Visible = False
        '
        'Month12
        '
        Me.Month12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month12.Location = New System.Drawing.Point(648, 344)
        Me.Month12.Name = "Month12"
        Me.Month12.Size = New System.Drawing.Size(80, 21)
        Me.Month12.TabIndex = 658
        Me.Month12.Visible = False
        '
        'Month11
        '
        Me.Month11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month11.Location = New System.Drawing.Point(648, 320)
        Me.Month11.Name = "Month11"
        Me.Month11.Size = New System.Drawing.Size(80, 21)
        Me.Month11.TabIndex = 650
        Me.Month11.Visible = False
        '
        'Month10
        '
        Me.Month10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month10.Location = New System.Drawing.Point(648, 296)
        Me.Month10.Name = "Month10"
        Me.Month10.Size = New System.Drawing.Size(80, 21)
        Me.Month10.TabIndex = 642
        Me.Month10.Visible = False
        '
        'Month9
        '
        Me.Month9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month9.Location = New System.Drawing.Point(648, 272)
        Me.Month9.Name = "Month9"
        Me.Month9.Size = New System.Drawing.Size(80, 21)
        Me.Month9.TabIndex = 634
        Me.Month9.Visible = False
        '
        'Month8
        '
        Me.Month8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month8.Location = New System.Drawing.Point(648, 248)
        Me.Month8.Name = "Month8"
        Me.Month8.Size = New System.Drawing.Size(80, 21)
        Me.Month8.TabIndex = 626
        Me.Month8.Visible = False
        '
        'Month7
        '
        Me.Month7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month7.Location = New System.Drawing.Point(648, 224)
        Me.Month7.Name = "Month7"
        Me.Month7.Size = New System.Drawing.Size(80, 21)
        Me.Month7.TabIndex = 618
        Me.Month7.Visible = False
        '
        'Month6
        '
        Me.Month6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month6.Location = New System.Drawing.Point(648, 200)
        Me.Month6.Name = "Month6"
        Me.Month6.Size = New System.Drawing.Size(80, 21)
        Me.Month6.TabIndex = 610
        Me.Month6.Visible = False
        '
        'Month5
        '
        Me.Month5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month5.Location = New System.Drawing.Point(648, 176)
        Me.Month5.Name = "Month5"
        Me.Month5.Size = New System.Drawing.Size(80, 21)
        Me.Month5.TabIndex = 602
        Me.Month5.Visible = False
        '
        'Month4
        '
        Me.Month4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month4.Location = New System.Drawing.Point(648, 152)
        Me.Month4.Name = "Month4"
        Me.Month4.Size = New System.Drawing.Size(80, 21)
        Me.Month4.TabIndex = 594
        Me.Month4.Visible = False
        '
        'Month3
        '
        Me.Month3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month3.Location = New System.Drawing.Point(648, 128)
        Me.Month3.Name = "Month3"
        Me.Month3.Size = New System.Drawing.Size(80, 21)
        Me.Month3.TabIndex = 586
        Me.Month3.Visible = False
        '
        'Month2
        '
        Me.Month2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month2.Location = New System.Drawing.Point(648, 104)
        Me.Month2.Name = "Month2"
        Me.Month2.Size = New System.Drawing.Size(80, 21)
        Me.Month2.TabIndex = 578
        Me.Month2.Visible = False
        '
        'Day12
        '
        Me.Day12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day12.Location = New System.Drawing.Point(600, 344)
        Me.Day12.Name = "Day12"
        Me.Day12.Size = New System.Drawing.Size(48, 21)
        Me.Day12.TabIndex = 657
        Me.Day12.Visible = False
        '
        'Day11
        '
        Me.Day11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day11.Location = New System.Drawing.Point(600, 320)
        Me.Day11.Name = "Day11"
        Me.Day11.Size = New System.Drawing.Size(48, 21)
        Me.Day11.TabIndex = 649
        Me.Day11.Visible = False
        '
        'Day10
        '
        Me.Day10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day10.Location = New System.Drawing.Point(600, 296)
        Me.Day10.Name = "Day10"
        Me.Day10.Size = New System.Drawing.Size(48, 21)
        Me.Day10.TabIndex = 641
        Me.Day10.Visible = False
        '
        'Day9
        '
        Me.Day9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day9.Location = New System.Drawing.Point(600, 272)
        Me.Day9.Name = "Day9"
        Me.Day9.Size = New System.Drawing.Size(48, 21)
        Me.Day9.TabIndex = 633
        Me.Day9.Visible = False
        '
        'Day8
        '
        Me.Day8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day8.Location = New System.Drawing.Point(600, 248)
        Me.Day8.Name = "Day8"
        Me.Day8.Size = New System.Drawing.Size(48, 21)
        Me.Day8.TabIndex = 625
        Me.Day8.Visible = False
        '
        'Day7
        '
        Me.Day7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day7.Location = New System.Drawing.Point(600, 224)
        Me.Day7.Name = "Day7"
        Me.Day7.Size = New System.Drawing.Size(48, 21)
        Me.Day7.TabIndex = 617
        Me.Day7.Visible = False
        '
        'Day6
        '
        Me.Day6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day6.Location = New System.Drawing.Point(600, 200)
        Me.Day6.Name = "Day6"
        Me.Day6.Size = New System.Drawing.Size(48, 21)
        Me.Day6.TabIndex = 609
        Me.Day6.Visible = False
        '
        'Day5
        '
        Me.Day5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day5.Location = New System.Drawing.Point(600, 176)
        Me.Day5.Name = "Day5"
        Me.Day5.Size = New System.Drawing.Size(48, 21)
        Me.Day5.TabIndex = 601
        Me.Day5.Visible = False
        '
        'Day4
        '
        Me.Day4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day4.Location = New System.Drawing.Point(600, 152)
        Me.Day4.Name = "Day4"
        Me.Day4.Size = New System.Drawing.Size(48, 21)
        Me.Day4.TabIndex = 593
        Me.Day4.Visible = False
        '
        'Day3
        '
        Me.Day3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day3.Location = New System.Drawing.Point(600, 128)
        Me.Day3.Name = "Day3"
        Me.Day3.Size = New System.Drawing.Size(48, 21)
        Me.Day3.TabIndex = 585
        Me.Day3.Visible = False
        '
        'Day2
        '
        Me.Day2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day2.Location = New System.Drawing.Point(600, 104)
        Me.Day2.Name = "Day2"
        Me.Day2.Size = New System.Drawing.Size(48, 21)
        Me.Day2.TabIndex = 577
        Me.Day2.Visible = False
        '
        'Year1
        '
        Me.Year1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year1.Location = New System.Drawing.Point(728, 80)
        Me.Year1.Name = "Year1"
        Me.Year1.Size = New System.Drawing.Size(48, 21)
        Me.Year1.TabIndex = 571
        Me.Year1.Visible = False
        '
        'Month1
        '
        Me.Month1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month1.Location = New System.Drawing.Point(648, 80)
        Me.Month1.Name = "Month1"
        Me.Month1.Size = New System.Drawing.Size(80, 21)
        Me.Month1.TabIndex = 570
        Me.Month1.Visible = False
        '
        'Day1
        '
        Me.Day1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Day1.Location = New System.Drawing.Point(600, 80)
        Me.Day1.Name = "Day1"
        Me.Day1.Size = New System.Drawing.Size(48, 21)
        Me.Day1.TabIndex = 569
        Me.Day1.Visible = False
        '
        'Choice11
        '
        Me.Choice11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice11.Location = New System.Drawing.Point(496, 320)
        Me.Choice11.Name = "Choice11"
        Me.Choice11.Size = New System.Drawing.Size(80, 21)
        Me.Choice11.TabIndex = 648
        Me.Choice11.Visible = False
        '
        'Choice10
        '
        Me.Choice10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice10.Location = New System.Drawing.Point(496, 296)
        Me.Choice10.Name = "Choice10"
        Me.Choice10.Size = New System.Drawing.Size(80, 21)
        Me.Choice10.TabIndex = 640
        Me.Choice10.Visible = False
        '
        'Choice9
        '
        Me.Choice9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice9.Location = New System.Drawing.Point(496, 272)
        Me.Choice9.Name = "Choice9"
        Me.Choice9.Size = New System.Drawing.Size(80, 21)
        Me.Choice9.TabIndex = 632
        Me.Choice9.Visible = False
        '
        'Choice12
        '
        Me.Choice12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice12.Location = New System.Drawing.Point(496, 344)
        Me.Choice12.Name = "Choice12"
        Me.Choice12.Size = New System.Drawing.Size(80, 21)
        Me.Choice12.TabIndex = 656
        Me.Choice12.Visible = False
        '
        'Choice7
        '
        Me.Choice7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice7.Location = New System.Drawing.Point(496, 224)
        Me.Choice7.Name = "Choice7"
        Me.Choice7.Size = New System.Drawing.Size(80, 21)
        Me.Choice7.TabIndex = 616
        Me.Choice7.Visible = False
        '
        'Choice6
        '
        Me.Choice6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice6.Location = New System.Drawing.Point(496, 200)
        Me.Choice6.Name = "Choice6"
        Me.Choice6.Size = New System.Drawing.Size(80, 21)
        Me.Choice6.TabIndex = 608
        Me.Choice6.Visible = False
        '
        'Choice5
        '
        Me.Choice5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice5.Location = New System.Drawing.Point(496, 176)
        Me.Choice5.Name = "Choice5"
        Me.Choice5.Size = New System.Drawing.Size(80, 21)
        Me.Choice5.TabIndex = 600
        Me.Choice5.Visible = False
        '
        'Choice8
        '
        Me.Choice8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice8.Location = New System.Drawing.Point(496, 248)
        Me.Choice8.Name = "Choice8"
        Me.Choice8.Size = New System.Drawing.Size(80, 21)
        Me.Choice8.TabIndex = 624
        Me.Choice8.Visible = False
        '
        'Choice3
        '
        Me.Choice3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice3.Location = New System.Drawing.Point(496, 128)
        Me.Choice3.Name = "Choice3"
        Me.Choice3.Size = New System.Drawing.Size(80, 21)
        Me.Choice3.TabIndex = 584
        Me.Choice3.Visible = False
        '
        'Choice2
        '
        Me.Choice2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice2.Location = New System.Drawing.Point(496, 104)
        Me.Choice2.Name = "Choice2"
        Me.Choice2.Size = New System.Drawing.Size(80, 21)
        Me.Choice2.TabIndex = 576
        Me.Choice2.Visible = False
        '
        'Choice1
        '
        Me.Choice1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice1.Location = New System.Drawing.Point(496, 80)
        Me.Choice1.Name = "Choice1"
        Me.Choice1.Size = New System.Drawing.Size(80, 21)
        Me.Choice1.TabIndex = 568
        Me.Choice1.Visible = False
        '
        'Choice4
        '
        Me.Choice4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Choice4.Location = New System.Drawing.Point(496, 152)
        Me.Choice4.Name = "Choice4"
        Me.Choice4.Size = New System.Drawing.Size(80, 21)
        Me.Choice4.TabIndex = 592
        Me.Choice4.Visible = False
        '
        'DownArrow
        '
        Me.DownArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DownArrow.Location = New System.Drawing.Point(848, 416)
        Me.DownArrow.Name = "DownArrow"
        Me.DownArrow.Size = New System.Drawing.Size(16, 16)
        Me.DownArrow.TabIndex = 565
        Me.DownArrow.Visible = False
        '
        'UpArrow
        '
        Me.UpArrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpArrow.Location = New System.Drawing.Point(848, 80)
        Me.UpArrow.Name = "UpArrow"
        Me.UpArrow.Size = New System.Drawing.Size(16, 16)
        Me.UpArrow.TabIndex = 564
        Me.UpArrow.Visible = False
        '
        'Cleared12
        '
        Me.Cleared12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared12.Location = New System.Drawing.Point(800, 344)
        Me.Cleared12.Name = "Cleared12"
        Me.Cleared12.Size = New System.Drawing.Size(16, 16)
        Me.Cleared12.TabIndex = 532
        Me.Cleared12.TabStop = False
        Me.Cleared12.Visible = False
        '
        'Delete12
        '
        Me.Delete12.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete12.Location = New System.Drawing.Point(64, 344)
        Me.Delete12.Name = "Delete12"
        Me.Delete12.Size = New System.Drawing.Size(16, 16)
        Me.Delete12.TabIndex = 537
        Me.Delete12.TabStop = False
        Me.Delete12.Visible = False
        '
        'Cleared11
        '
        Me.Cleared11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared11.Location = New System.Drawing.Point(800, 320)
        Me.Cleared11.Name = "Cleared11"
        Me.Cleared11.Size = New System.Drawing.Size(16, 16)
        Me.Cleared11.TabIndex = 530
        Me.Cleared11.TabStop = False
        Me.Cleared11.Visible = False
        '
        'Delete11
        '
        Me.Delete11.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete11.Location = New System.Drawing.Point(64, 320)
        Me.Delete11.Name = "Delete11"
        Me.Delete11.Size = New System.Drawing.Size(16, 16)
        Me.Delete11.TabIndex = 544
        Me.Delete11.TabStop = False
        Me.Delete11.Visible = False
        '
        'Cleared10
        '
        Me.Cleared10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared10.Location = New System.Drawing.Point(800, 296)
        Me.Cleared10.Name = "Cleared10"
        Me.Cleared10.Size = New System.Drawing.Size(16, 16)
        Me.Cleared10.TabIndex = 550
        Me.Cleared10.TabStop = False
        Me.Cleared10.Visible = False
        '
        'Delete10
        '
        Me.Delete10.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete10.Location = New System.Drawing.Point(64, 296)
        Me.Delete10.Name = "Delete10"
        Me.Delete10.Size = New System.Drawing.Size(16, 16)
        Me.Delete10.TabIndex = 533
        Me.Delete10.TabStop = False
        Me.Delete10.Visible = False
        '
        'Cleared9
        '
        Me.Cleared9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared9.Location = New System.Drawing.Point(800, 272)
        Me.Cleared9.Name = "Cleared9"
        Me.Cleared9.Size = New System.Drawing.Size(16, 16)
        Me.Cleared9.TabIndex = 534
        Me.Cleared9.TabStop = False
        Me.Cleared9.Visible = False
        '
        'Delete9
        '
        Me.Delete9.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete9.Location = New System.Drawing.Point(64, 272)
        Me.Delete9.Name = "Delete9"
        Me.Delete9.Size = New System.Drawing.Size(16, 16)
        Me.Delete9.TabIndex = 531
        Me.Delete9.TabStop = False
        Me.Delete9.Visible = False
        '
        'Cleared8
        '
        Me.Cleared8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared8.Location = New System.Drawing.Point(800, 248)
        Me.Cleared8.Name = "Cleared8"
        Me.Cleared8.Size = New System.Drawing.Size(16, 16)
        Me.Cleared8.TabIndex = 535
        Me.Cleared8.TabStop = False
        Me.Cleared8.Visible = False
        '
        'Delete8
        '
        Me.Delete8.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete8.Location = New System.Drawing.Point(64, 248)
        Me.Delete8.Name = "Delete8"
        Me.Delete8.Size = New System.Drawing.Size(16, 16)
        Me.Delete8.TabIndex = 539
        Me.Delete8.TabStop = False
        Me.Delete8.Visible = False
        '
        'Cleared7
        '
        Me.Cleared7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared7.Location = New System.Drawing.Point(800, 224)
        Me.Cleared7.Name = "Cleared7"
        Me.Cleared7.Size = New System.Drawing.Size(16, 16)
        Me.Cleared7.TabIndex = 540
        Me.Cleared7.TabStop = False
        Me.Cleared7.Visible = False
        '
        'Delete7
        '
        Me.Delete7.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete7.Location = New System.Drawing.Point(64, 224)
        Me.Delete7.Name = "Delete7"
        Me.Delete7.Size = New System.Drawing.Size(16, 16)
        Me.Delete7.TabIndex = 538
        Me.Delete7.TabStop = False
        Me.Delete7.Visible = False
        '
        'Cleared6
        '
        Me.Cleared6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared6.Location = New System.Drawing.Point(800, 200)
        Me.Cleared6.Name = "Cleared6"
        Me.Cleared6.Size = New System.Drawing.Size(16, 16)
        Me.Cleared6.TabIndex = 536
        Me.Cleared6.TabStop = False
        Me.Cleared6.Visible = False
        '
        'Delete6
        '
        Me.Delete6.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete6.Location = New System.Drawing.Point(64, 200)
        Me.Delete6.Name = "Delete6"
        Me.Delete6.Size = New System.Drawing.Size(16, 16)
        Me.Delete6.TabIndex = 523
        Me.Delete6.TabStop = False
        Me.Delete6.Visible = False
        '
        'Cleared5
        '
        Me.Cleared5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared5.Location = New System.Drawing.Point(800, 176)
        Me.Cleared5.Name = "Cleared5"
        Me.Cleared5.Size = New System.Drawing.Size(16, 16)
        Me.Cleared5.TabIndex = 524
        Me.Cleared5.TabStop = False
        Me.Cleared5.Visible = False
        '
        'Delete5
        '
        Me.Delete5.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete5.Location = New System.Drawing.Point(64, 176)
        Me.Delete5.Name = "Delete5"
        Me.Delete5.Size = New System.Drawing.Size(16, 16)
        Me.Delete5.TabIndex = 521
        Me.Delete5.TabStop = False
        Me.Delete5.Visible = False
        '
        'Cleared4
        '
        Me.Cleared4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared4.Location = New System.Drawing.Point(800, 152)
        Me.Cleared4.Name = "Cleared4"
        Me.Cleared4.Size = New System.Drawing.Size(16, 16)
        Me.Cleared4.TabIndex = 525
        Me.Cleared4.TabStop = False
        Me.Cleared4.Visible = False
        '
        'Delete4
        '
        Me.Delete4.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete4.Location = New System.Drawing.Point(64, 152)
        Me.Delete4.Name = "Delete4"
        Me.Delete4.Size = New System.Drawing.Size(16, 16)
        Me.Delete4.TabIndex = 526
        Me.Delete4.TabStop = False
        Me.Delete4.Visible = False
        '
        'Cleared3
        '
        Me.Cleared3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared3.Location = New System.Drawing.Point(800, 128)
        Me.Cleared3.Name = "Cleared3"
        Me.Cleared3.Size = New System.Drawing.Size(16, 16)
        Me.Cleared3.TabIndex = 527
        Me.Cleared3.TabStop = False
        Me.Cleared3.Visible = False
        '
        'Delete3
        '
        Me.Delete3.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete3.Location = New System.Drawing.Point(64, 128)
        Me.Delete3.Name = "Delete3"
        Me.Delete3.Size = New System.Drawing.Size(16, 16)
        Me.Delete3.TabIndex = 552
        Me.Delete3.TabStop = False
        Me.Delete3.Visible = False
        '
        'Cleared2
        '
        Me.Cleared2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared2.Location = New System.Drawing.Point(800, 104)
        Me.Cleared2.Name = "Cleared2"
        Me.Cleared2.Size = New System.Drawing.Size(16, 16)
        Me.Cleared2.TabIndex = 551
        Me.Cleared2.TabStop = False
        Me.Cleared2.Visible = False
        '
        'Delete2
        '
        Me.Delete2.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete2.Location = New System.Drawing.Point(64, 104)
        Me.Delete2.Name = "Delete2"
        Me.Delete2.Size = New System.Drawing.Size(16, 16)
        Me.Delete2.TabIndex = 543
        Me.Delete2.TabStop = False
        Me.Delete2.Visible = False
        '
        'Cleared1
        '
        Me.Cleared1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared1.Location = New System.Drawing.Point(800, 80)
        Me.Cleared1.Name = "Cleared1"
        Me.Cleared1.Size = New System.Drawing.Size(16, 16)
        Me.Cleared1.TabIndex = 541
        Me.Cleared1.TabStop = False
        Me.Cleared1.Visible = False
        '
        'Delete1
        '
        Me.Delete1.BackColor = System.Drawing.Color.DarkSalmon
        Me.Delete1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Delete1.Location = New System.Drawing.Point(64, 80)
        Me.Delete1.Name = "Delete1"
        Me.Delete1.Size = New System.Drawing.Size(16, 16)
        Me.Delete1.TabIndex = 549
        Me.Delete1.TabStop = False
        Me.Delete1.Visible = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Black
        Me.SaveButton.Location = New System.Drawing.Point(136, 512)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(40, 40)
        Me.SaveButton.TabIndex = 563
        Me.SaveButton.Visible = False
        '
        'DisplayBox
        '
        Me.DisplayBox.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayBox.ForeColor = System.Drawing.Color.Black
        Me.DisplayBox.ItemHeight = 14
        Me.DisplayBox.Location = New System.Drawing.Point(48, 80)
        Me.DisplayBox.Name = "DisplayBox"
        Me.DisplayBox.Size = New System.Drawing.Size(800, 340)
        Me.DisplayBox.TabIndex = 545
        Me.DisplayBox.TabStop = False
        '
        'ExitDoor
        '
        Me.ExitDoor.BackColor = System.Drawing.Color.DarkSalmon
        Me.ExitDoor.Location = New System.Drawing.Point(808, 488)
        Me.ExitDoor.Name = "ExitDoor"
        Me.ExitDoor.Size = New System.Drawing.Size(64, 152)
        Me.ExitDoor.TabIndex = 556
        Me.ExitDoor.Visible = False
        '
        'ExitToggle
        '
        Me.ExitToggle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExitToggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitToggle.ForeColor = System.Drawing.Color.White
        Me.ExitToggle.Location = New System.Drawing.Point(504, 584)
        Me.ExitToggle.Name = "ExitToggle"
        Me.ExitToggle.Size = New System.Drawing.Size(112, 56)
        Me.ExitToggle.TabIndex = 555
        Me.ExitToggle.Text = "Exit"
        '
        'VisualModeToggle
        '
        Me.VisualModeToggle.BackColor = System.Drawing.Color.ForestGreen
        Me.VisualModeToggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualModeToggle.ForeColor = System.Drawing.Color.White
        Me.VisualModeToggle.Location = New System.Drawing.Point(288, 584)
        Me.VisualModeToggle.Name = "VisualModeToggle"
        Me.VisualModeToggle.Size = New System.Drawing.Size(112, 56)
        Me.VisualModeToggle.TabIndex = 554
        Me.VisualModeToggle.Text = "Select"
        '
        'OrderToggle
        '
        Me.OrderToggle.BackColor = System.Drawing.Color.DarkSalmon
        Me.OrderToggle.Location = New System.Drawing.Point(312, 504)
        Me.OrderToggle.Name = "OrderToggle"
        Me.OrderToggle.Size = New System.Drawing.Size(64, 56)
        Me.OrderToggle.TabIndex = 557
        '
        'GraphToggle
        '
        Me.GraphToggle.Location = New System.Drawing.Point(528, 504)
        Me.GraphToggle.Name = "GraphToggle"
        Me.GraphToggle.Size = New System.Drawing.Size(64, 56)
        Me.GraphToggle.TabIndex = 558
        '
        'Cleared15
        '
        Me.Cleared15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cleared15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cleared15.Location = New System.Drawing.Point(800, 416)
        Me.Cleared15.Name = "Cleared15"
        Me.Cleared15.Size = New System.Drawing.Size(16, 16)
        Me.Cleared15.TabIndex = 546
        Me.Cleared15.TabStop = False
        Me.Cleared15.Visible = False
        '
        'Weeks15
        '
        Me.Weeks15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Weeks15.Location = New System.Drawing.Point(784, 416)
        Me.Weeks15.Name = "Weeks15"
        Me.Weeks15.Size = New System.Drawing.Size(40, 21)
        Me.Weeks15.TabIndex = 687
        Me.Weeks15.Visible = False
        '
        'Year15
        '
        Me.Year15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Year15.Location = New System.Drawing.Point(728, 416)
        Me.Year15.Name = "Year15"
        Me.Year15.Size = New System.Drawing.Size(48, 21)
        Me.Year15.TabIndex = 685
        Me.Year15.Visible = False
        '
        'Month15
        '
        Me.Month15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Month15.Location = New System.Drawing.Point(648, 416)
        Me.Month15.Name = "Month15"
        Me.Month15.Size = New System.Drawing.Size(80, 21)
        Me.Month15.TabIndex = 684
        Me.Month15.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DarkSalmon
        Me.ClientSize = New System.Drawing.Size(936, 653)
        Me.Controls.Add(Me.Description15)
        Me.Controls.Add(Me.Amount14)
        Me.Controls.Add(Me.Amount13)
        Me.Controls.Add(Me.Description14)
        Me.Controls.Add(Me.Description13)
        Me.Controls.Add(Me.AccountNames)
        Me.Controls.Add(Me.OpeningBalances)
        Me.Controls.Add(Me.Amount12)
        Me.Controls.Add(Me.Description12)
        Me.Controls.Add(Me.Amount11)
        Me.Controls.Add(Me.Description11)
        Me.Controls.Add(Me.Amount10)
        Me.Controls.Add(Me.Description10)
        Me.Controls.Add(Me.Amount9)
        Me.Controls.Add(Me.Description9)
        Me.Controls.Add(Me.Amount8)
        Me.Controls.Add(Me.Description8)
        Me.Controls.Add(Me.Amount7)
        Me.Controls.Add(Me.Description7)
        Me.Controls.Add(Me.Amount6)
        Me.Controls.Add(Me.Description6)
        Me.Controls.Add(Me.Amount5)
        Me.Controls.Add(Me.Description5)
        Me.Controls.Add(Me.Amount4)
        Me.Controls.Add(Me.Description4)
        Me.Controls.Add(Me.Amount3)
        Me.Controls.Add(Me.Description3)
        Me.Controls.Add(Me.Amount2)
        Me.Controls.Add(Me.Description2)
        Me.Controls.Add(Me.Amount1)
        Me.Controls.Add(Me.Description1)
        Me.Controls.Add(Me.Delete15)
        Me.Controls.Add(Me.Cleared14)
        Me.Controls.Add(Me.Cleared13)
        Me.Controls.Add(Me.Weeks14)
        Me.Controls.Add(Me.Weeks13)
        Me.Controls.Add(Me.Year14)
        Me.Controls.Add(Me.Year13)
        Me.Controls.Add(Me.Month14)
        Me.Controls.Add(Me.Month13)
        Me.Controls.Add(Me.Days14)
        Me.Controls.Add(Me.Days13)
        Me.Controls.Add(Me.Day14)
        Me.Controls.Add(Me.Day13)
        Me.Controls.Add(Me.Choice14)
        Me.Controls.Add(Me.Choice13)
        Me.Controls.Add(Me.Delete14)
        Me.Controls.Add(Me.Delete13)
        Me.Controls.Add(Me.ChoiceLabel)
        Me.Controls.Add(Me.WeeksLabel)
        Me.Controls.Add(Me.ClearedLabel)
        Me.Controls.Add(Me.OrLabel)
        Me.Controls.Add(Me.DateLabel1)
        Me.Controls.Add(Me.DaysLabel)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.TransactionLabel1)
        Me.Controls.Add(Me.RightArrow)
        Me.Controls.Add(Me.LeftArrow)
        Me.Controls.Add(Me.Key)
        Me.Controls.Add(Me.Help)
        Me.Controls.Add(Me.TransactionLabel2)
        Me.Controls.Add(Me.DateLabel2)
        Me.Controls.Add(Me.BalanceLabel)
        Me.Controls.Add(Me.DebitLabel)
        Me.Controls.Add(Me.CreditLabel)
        Me.Controls.Add(Me.DeleteLabel)
        Me.Controls.Add(Me.Printer)
        Me.Controls.Add(Me.ModeIndicator)
        Me.Controls.Add(Me.OpeningBalanceTitle)
        Me.Controls.Add(Me.AccountNameTitle)
        Me.Controls.Add(Me.RemoveTitle)
        Me.Controls.Add(Me.NewTitle)
        Me.Controls.Add(Me.Days12)
        Me.Controls.Add(Me.Days11)
        Me.Controls.Add(Me.Days10)
        Me.Controls.Add(Me.Days9)
        Me.Controls.Add(Me.Days8)
        Me.Controls.Add(Me.Days7)
        Me.Controls.Add(Me.Days6)
        Me.Controls.Add(Me.Days5)
        Me.Controls.Add(Me.Days4)
        Me.Controls.Add(Me.Days3)
        Me.Controls.Add(Me.Days2)
        Me.Controls.Add(Me.Days1)
        Me.Controls.Add(Me.Weeks12)
        Me.Controls.Add(Me.Weeks11)
        Me.Controls.Add(Me.Weeks10)
        Me.Controls.Add(Me.Weeks9)
        Me.Controls.Add(Me.Weeks8)
        Me.Controls.Add(Me.Weeks7)
        Me.Controls.Add(Me.Weeks6)
        Me.Controls.Add(Me.Weeks3)
        Me.Controls.Add(Me.Weeks5)
        Me.Controls.Add(Me.Weeks4)
        Me.Controls.Add(Me.Weeks2)
        Me.Controls.Add(Me.Weeks1)
        Me.Controls.Add(Me.RemoveAccountBox)
        Me.Controls.Add(Me.NewAccountBox)
        Me.Controls.Add(Me.AccountToggle)
        Me.Controls.Add(Me.AddDirectDebits)
        Me.Controls.Add(Me.Year12)
        Me.Controls.Add(Me.Year11)
        Me.Controls.Add(Me.Year10)
        Me.Controls.Add(Me.Year9)
        Me.Controls.Add(Me.Year8)
        Me.Controls.Add(Me.Year7)
        Me.Controls.Add(Me.Year6)
        Me.Controls.Add(Me.Year5)
        Me.Controls.Add(Me.Year4)
        Me.Controls.Add(Me.Year3)
        Me.Controls.Add(Me.Year2)
        Me.Controls.Add(Me.Month12)
        Me.Controls.Add(Me.Month11)
        Me.Controls.Add(Me.Month10)
        Me.Controls.Add(Me.Month9)
        Me.Controls.Add(Me.Month8)
        Me.Controls.Add(Me.Month7)
        Me.Controls.Add(Me.Month6)
        Me.Controls.Add(Me.Month5)
        Me.Controls.Add(Me.Month4)
        Me.Controls.Add(Me.Month3)
        Me.Controls.Add(Me.Month2)
        Me.Controls.Add(Me.Day12)
        Me.Controls.Add(Me.Day11)
        Me.Controls.Add(Me.Day10)
        Me.Controls.Add(Me.Day9)
        Me.Controls.Add(Me.Day8)
        Me.Controls.Add(Me.Day7)
        Me.Controls.Add(Me.Day6)
        Me.Controls.Add(Me.Day5)
        Me.Controls.Add(Me.Day4)
        Me.Controls.Add(Me.Day3)
        Me.Controls.Add(Me.Day2)
        Me.Controls.Add(Me.Year1)
        Me.Controls.Add(Me.Month1)
        Me.Controls.Add(Me.Day1)
        Me.Controls.Add(Me.Choice11)
        Me.Controls.Add(Me.Choice10)
        Me.Controls.Add(Me.Choice9)
        Me.Controls.Add(Me.Choice12)
        Me.Controls.Add(Me.Choice7)
        Me.Controls.Add(Me.Choice6)
        Me.Controls.Add(Me.Choice5)
        Me.Controls.Add(Me.Choice8)
        Me.Controls.Add(Me.Choice3)
        Me.Controls.Add(Me.Choice2)
        Me.Controls.Add(Me.Choice1)
        Me.Controls.Add(Me.Choice4)
        Me.Controls.Add(Me.DownArrow)
        Me.Controls.Add(Me.UpArrow)
        Me.Controls.Add(Me.Cleared12)
        Me.Controls.Add(Me.Delete12)
        Me.Controls.Add(Me.Cleared11)
        Me.Controls.Add(Me.Delete11)
        Me.Controls.Add(Me.Cleared10)
        Me.Controls.Add(Me.Delete10)
        Me.Controls.Add(Me.Cleared9)
        Me.Controls.Add(Me.Delete9)
        Me.Controls.Add(Me.Cleared8)
        Me.Controls.Add(Me.Delete8)
        Me.Controls.Add(Me.Cleared7)
        Me.Controls.Add(Me.Delete7)
        Me.Controls.Add(Me.Cleared6)
        Me.Controls.Add(Me.Delete6)
        Me.Controls.Add(Me.Cleared5)
        Me.Controls.Add(Me.Delete5)
        Me.Controls.Add(Me.Cleared4)
        Me.Controls.Add(Me.Delete4)
        Me.Controls.Add(Me.Cleared3)
        Me.Controls.Add(Me.Delete3)
        Me.Controls.Add(Me.Cleared2)
        Me.Controls.Add(Me.Delete2)
        Me.Controls.Add(Me.Cleared1)
        Me.Controls.Add(Me.Delete1)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.DisplayBox)
        Me.Controls.Add(Me.ExitDoor)
        Me.Controls.Add(Me.ExitToggle)
        Me.Controls.Add(Me.VisualModeToggle)
        Me.Controls.Add(Me.OrderToggle)
        Me.Controls.Add(Me.GraphToggle)
        Me.Controls.Add(Me.Cleared15)
        Me.Controls.Add(Me.Weeks15)
        Me.Controls.Add(Me.Year15)
        Me.Controls.Add(Me.Month15)
        Me.Controls.Add(Me.Days15)
        Me.Controls.Add(Me.Day15)
        Me.Controls.Add(Me.Choice15)
        Me.Controls.Add(Me.Amount15)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Money Tracker"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
