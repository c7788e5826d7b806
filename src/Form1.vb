' Declares the application's main window together with its entry point. Main starts the Windows
' Forms message loop with a new instance of this form, and the constructor builds the form's
' controls through InitializeComponent. Nearly every control is held in a Friend WithEvents field,
' so handler methods in the partial class can attach with Handles clauses. Many fields share a
' base name plus a numeric suffix (Description, Amount, Day, Days, Weeks, Month, Year, Choice,
' Cleared, Delete), so controls with the same number belong together. Dispose releases the
' designer's component container before the base form tears down its window and child controls.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for OLE-based features such as the
    ''' clipboard, drag and drop and common dialogs. Without this attribute, opening those dialogs
    ''' from the UI thread can throw a ThreadStateException.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' Run shows the form and blocks while it pumps messages. When this form closes, the loop
        ' ends, Main returns and the process exits. This single instance is the application's main
        ' form for its whole lifetime.
        System.Windows.Forms.Application.Run(New Form1())
    End Sub

    Public Sub New()
        ' The base Form constructor must run first so the inherited form state exists before
        ' InitializeComponent starts adding controls and setting properties on it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Close, or the end of Application.Run, calls this with disposing set to True. A finalizer
    ''' calls it with False, and in that case managed objects such as the component container must
    ''' not be touched, because they may already have been finalized.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer creates the components container only when the form holds non-visual
        ' components that need one, so it can be Nothing. AndAlso short-circuits, so the container
        ' is never dereferenced when it is Nothing or when called from a finalizer.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes every component registered in it in one call, so
            ' those components need no separate cleanup here.
            components.Dispose()
        End If
        ' This runs on both the True and False paths, so the base Form always gets to release its
        ' window handle and dispose the controls in its Controls collection.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Only the designer's InitializeComponent should assign this container. Components created
    ''' with it as their container are added to it and are released together by the Dispose override
    ''' above.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

    'Setup
    Dim PrintPageSettings As New System.Drawing.Printing.PageSettings
    ''' <summary>
    ''' PrintNextLine is a form field rather than a local, so its value carries over from one call
    ''' to the next.
    ''' </summary>
    Dim PrintNextLine As Integer

    ''' <summary>
    ''' Declaring a control WithEvents lets any method whose Handles clause names the field receive
    ''' that control's events. If the field is reassigned, handlers detach from the old control and
    ''' attach to the new one automatically, so replacing a control at run time does not need
    ''' AddHandler calls.
    ''' </summary>
    Friend WithEvents Amount9 As System.Windows.Forms.TextBox
    Friend WithEvents Month4 As System.Windows.Forms.ComboBox
    Friend WithEvents OpeningBalances As System.Windows.Forms.TextBox
    Friend WithEvents Description12 As System.Windows.Forms.TextBox
    Friend WithEvents AccountNames As System.Windows.Forms.TextBox
    Friend WithEvents Description13 As System.Windows.Forms.TextBox
    Friend WithEvents Description14 As System.Windows.Forms.TextBox
    Friend WithEvents Amount11 As System.Windows.Forms.TextBox
    Friend WithEvents Amount13 As System.Windows.Forms.TextBox
    Friend WithEvents Amount14 As System.Windows.Forms.TextBox
    Friend WithEvents Description15 As System.Windows.Forms.TextBox
    Friend WithEvents Description11 As System.Windows.Forms.TextBox
    Friend WithEvents Month3 As System.Windows.Forms.ComboBox
    Friend WithEvents Amount15 As System.Windows.Forms.TextBox
    Friend WithEvents Month5 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice15 As System.Windows.Forms.ComboBox
    Friend WithEvents Day15 As System.Windows.Forms.ComboBox
    Friend WithEvents Amount10 As System.Windows.Forms.TextBox
    Friend WithEvents Days15 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Buttons raise Click when pressed. Each button's behaviour is whatever method handles that
    ''' event through a Handles clause on this field.
    ''' </summary>
    Friend WithEvents Key As System.Windows.Forms.Button
    Friend WithEvents Description10 As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents Month15 As System.Windows.Forms.ComboBox
    Friend WithEvents Year15 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks15 As System.Windows.Forms.ComboBox
    Friend WithEvents Month2 As System.Windows.Forms.ComboBox
    Friend WithEvents Month6 As System.Windows.Forms.ComboBox
    Friend WithEvents Description9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Cleared and Delete fields are CheckBoxes whose numeric suffix ties each one to the
    ''' Description, Amount and date controls with the same number. Code that reads a row must use
    ''' the matching suffix for every control.
    ''' </summary>
    Friend WithEvents Cleared15 As System.Windows.Forms.CheckBox
    Friend WithEvents GraphToggle As System.Windows.Forms.Button
    Friend WithEvents OrderToggle As System.Windows.Forms.Button
    Friend WithEvents Amount8 As System.Windows.Forms.TextBox
    Friend WithEvents VisualModeToggle As System.Windows.Forms.Button
    Friend WithEvents ExitToggle As System.Windows.Forms.Button
    Friend WithEvents ExitDoor As System.Windows.Forms.Button
    Friend WithEvents Description8 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The ListBox shows items in order of its Items collection. Code that fills it decides what
    ''' each line contains.
    ''' </summary>
    Friend WithEvents DisplayBox As System.Windows.Forms.ListBox
    Friend WithEvents Delete1 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared1 As System.Windows.Forms.CheckBox
    Friend WithEvents Month7 As System.Windows.Forms.ComboBox
    Friend WithEvents Day12 As System.Windows.Forms.ComboBox
    Friend WithEvents Amount7 As System.Windows.Forms.TextBox
    Friend WithEvents Delete2 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared2 As System.Windows.Forms.CheckBox
    Friend WithEvents Delete3 As System.Windows.Forms.CheckBox
    Friend WithEvents Description7 As System.Windows.Forms.TextBox
    Friend WithEvents Cleared3 As System.Windows.Forms.CheckBox
    Friend WithEvents Delete4 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared4 As System.Windows.Forms.CheckBox
    Friend WithEvents Amount6 As System.Windows.Forms.TextBox
    Friend WithEvents Delete5 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared5 As System.Windows.Forms.CheckBox
    Friend WithEvents Month8 As System.Windows.Forms.ComboBox
    Friend WithEvents Delete6 As System.Windows.Forms.CheckBox
    Friend WithEvents Day11 As System.Windows.Forms.ComboBox
    Friend WithEvents Description6 As System.Windows.Forms.TextBox
    Friend WithEvents Cleared6 As System.Windows.Forms.CheckBox
    Friend WithEvents Delete7 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared7 As System.Windows.Forms.CheckBox
    Friend WithEvents Amount5 As System.Windows.Forms.TextBox
    Friend WithEvents Delete8 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared8 As System.Windows.Forms.CheckBox
    Friend WithEvents Delete9 As System.Windows.Forms.CheckBox
    Friend WithEvents Description5 As System.Windows.Forms.TextBox
    Friend WithEvents Cleared9 As System.Windows.Forms.CheckBox
    Friend WithEvents Month9 As System.Windows.Forms.ComboBox
    Friend WithEvents Delete10 As System.Windows.Forms.CheckBox
    Friend WithEvents Amount4 As System.Windows.Forms.TextBox
    Friend WithEvents Day10 As System.Windows.Forms.ComboBox
    Friend WithEvents Description4 As System.Windows.Forms.TextBox
    Friend WithEvents Cleared10 As System.Windows.Forms.CheckBox
    Friend WithEvents Amount3 As System.Windows.Forms.TextBox
    Friend WithEvents Description3 As System.Windows.Forms.TextBox
    Friend WithEvents Amount2 As System.Windows.Forms.TextBox
    Friend WithEvents Description2 As System.Windows.Forms.TextBox
    Friend WithEvents Amount1 As System.Windows.Forms.TextBox
    Friend WithEvents Delete11 As System.Windows.Forms.CheckBox
    Friend WithEvents Description1 As System.Windows.Forms.TextBox
    Friend WithEvents Month10 As System.Windows.Forms.ComboBox
    Friend WithEvents Delete15 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared14 As System.Windows.Forms.CheckBox
    Friend WithEvents Cleared13 As System.Windows.Forms.CheckBox
    Friend WithEvents Day9 As System.Windows.Forms.ComboBox
    Friend WithEvents Cleared11 As System.Windows.Forms.CheckBox
    Friend WithEvents Weeks14 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks13 As System.Windows.Forms.ComboBox
    Friend WithEvents Year14 As System.Windows.Forms.ComboBox
    Friend WithEvents Year13 As System.Windows.Forms.ComboBox
    Friend WithEvents Month14 As System.Windows.Forms.ComboBox
    Friend WithEvents Month13 As System.Windows.Forms.ComboBox
    Friend WithEvents Days14 As System.Windows.Forms.ComboBox
    Friend WithEvents Days13 As System.Windows.Forms.ComboBox
    Friend WithEvents Day14 As System.Windows.Forms.ComboBox
    Friend WithEvents Delete12 As System.Windows.Forms.CheckBox
    Friend WithEvents Month11 As System.Windows.Forms.ComboBox
    Friend WithEvents Day13 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice14 As System.Windows.Forms.ComboBox
    Friend WithEvents Day8 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice13 As System.Windows.Forms.ComboBox
    Friend WithEvents Delete14 As System.Windows.Forms.CheckBox
    Friend WithEvents Delete13 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Labels do not take focus or input. Their Text can be changed at run time to show state, as
    ''' any of these fields might be.
    ''' </summary>
    Friend WithEvents ChoiceLabel As System.Windows.Forms.Label
    Friend WithEvents WeeksLabel As System.Windows.Forms.Label
    Friend WithEvents ClearedLabel As System.Windows.Forms.Label
    Friend WithEvents OrLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel1 As System.Windows.Forms.Label
    Friend WithEvents DaysLabel As System.Windows.Forms.Label
    Friend WithEvents Month12 As System.Windows.Forms.ComboBox
    Friend WithEvents Cleared12 As System.Windows.Forms.CheckBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionLabel1 As System.Windows.Forms.Label
    Friend WithEvents Day7 As System.Windows.Forms.ComboBox
    Friend WithEvents RightArrow As System.Windows.Forms.Button
    Friend WithEvents LeftArrow As System.Windows.Forms.Button
    Friend WithEvents Help As System.Windows.Forms.Button
    ''' <summary>
    ''' Each PrintDocument is a separate non-visual component. Calling Print raises PrintPage once
    ''' per page until a handler sets HasMorePages to False, and each document can have its own
    ''' handler. A handler that prints across several pages has to keep its position between
    ''' PrintPage calls, because each call starts a new page.
    ''' </summary>
    Friend WithEvents PrintGraph1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintGraph3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintGraph2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents TransactionLabel2 As System.Windows.Forms.Label
    Friend WithEvents DateLabel2 As System.Windows.Forms.Label
    Friend WithEvents Year2 As System.Windows.Forms.ComboBox
    Friend WithEvents PrintGraph4 As System.Drawing.Printing.PrintDocument
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents DebitLabel As System.Windows.Forms.Label
    Friend WithEvents CreditLabel As System.Windows.Forms.Label
    Friend WithEvents Day6 As System.Windows.Forms.ComboBox
    Friend WithEvents DeleteLabel As System.Windows.Forms.Label
    Friend WithEvents Printer As System.Windows.Forms.Button
    ''' <summary>
    ''' A Label like this is available as an on-screen status readout. Its text is set only by code
    ''' that assigns to this field.
    ''' </summary>
    Friend WithEvents ModeIndicator As System.Windows.Forms.Label
    Friend WithEvents OpeningBalanceTitle As System.Windows.Forms.Label
    Friend WithEvents AccountNameTitle As System.Windows.Forms.Label
    Friend WithEvents RemoveTitle As System.Windows.Forms.Label
    Friend WithEvents NewTitle As System.Windows.Forms.Label
    Friend WithEvents Year3 As System.Windows.Forms.ComboBox
    Friend WithEvents Days12 As System.Windows.Forms.ComboBox
    Friend WithEvents Days11 As System.Windows.Forms.ComboBox
    Friend WithEvents Days10 As System.Windows.Forms.ComboBox
    Friend WithEvents Days9 As System.Windows.Forms.ComboBox
    Friend WithEvents Days8 As System.Windows.Forms.ComboBox
    Friend WithEvents Days7 As System.Windows.Forms.ComboBox
    Friend WithEvents Days6 As System.Windows.Forms.ComboBox
    Friend WithEvents Days5 As System.Windows.Forms.ComboBox
    Friend WithEvents Days4 As System.Windows.Forms.ComboBox
    Friend WithEvents Day5 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice4 As System.Windows.Forms.ComboBox
    Friend WithEvents Days3 As System.Windows.Forms.ComboBox
    Friend WithEvents Days2 As System.Windows.Forms.ComboBox
    Friend WithEvents Days1 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks12 As System.Windows.Forms.ComboBox
    Friend WithEvents UpArrow As System.Windows.Forms.Button
    Friend WithEvents Weeks11 As System.Windows.Forms.ComboBox
    Friend WithEvents DownArrow As System.Windows.Forms.Button
    Friend WithEvents Weeks10 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks9 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks8 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks7 As System.Windows.Forms.ComboBox
    Friend WithEvents Day4 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks6 As System.Windows.Forms.ComboBox
    Friend WithEvents Year4 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice1 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks3 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks5 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice2 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks4 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice3 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks2 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice8 As System.Windows.Forms.ComboBox
    Friend WithEvents Weeks1 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice5 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The RemoveAccountBox and NewAccountBox CheckBoxes raise CheckedChanged whenever their
    ''' Checked value flips, whether the user clicks them or code sets the value. Handlers attached
    ''' through these fields run in both cases.
    ''' </summary>
    Friend WithEvents RemoveAccountBox As System.Windows.Forms.CheckBox
    Friend WithEvents Day3 As System.Windows.Forms.ComboBox
    Friend WithEvents Year5 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice6 As System.Windows.Forms.ComboBox
    Friend WithEvents Amount12 As System.Windows.Forms.TextBox
    Friend WithEvents NewAccountBox As System.Windows.Forms.CheckBox
    Friend WithEvents Choice7 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ComboBox fields hold a selection in SelectedIndex and SelectedItem. SelectedIndex is -1 when
    ''' nothing is selected, so code reading these fields should handle the empty case.
    ''' </summary>
    Friend WithEvents AccountToggle As System.Windows.Forms.ComboBox
    Friend WithEvents Choice12 As System.Windows.Forms.ComboBox
    Friend WithEvents AddDirectDebits As System.Windows.Forms.Button
    Friend WithEvents Choice9 As System.Windows.Forms.ComboBox
    Friend WithEvents Year12 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice10 As System.Windows.Forms.ComboBox
    Friend WithEvents Year11 As System.Windows.Forms.ComboBox
    Friend WithEvents Choice11 As System.Windows.Forms.ComboBox
    Friend WithEvents Year6 As System.Windows.Forms.ComboBox
    Friend WithEvents Day2 As System.Windows.Forms.ComboBox
    Friend WithEvents Year10 As System.Windows.Forms.ComboBox
    Friend WithEvents Day1 As System.Windows.Forms.ComboBox
    Friend WithEvents Year9 As System.Windows.Forms.ComboBox
    Friend WithEvents Month1 As System.Windows.Forms.ComboBox
    Friend WithEvents Year8 As System.Windows.Forms.ComboBox
    Friend WithEvents Year1 As System.Windows.Forms.ComboBox
    Friend WithEvents Year7 As System.Windows.Forms.ComboBox
End Class
