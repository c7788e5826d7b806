' Shows a modal help window. On load it sets the icon and fills HelpBox with the whole text of
' HelpDocument.hlp from RootFileDirectory, sending any failure to Abort. Finished closes it with
' OK.
Imports System.Windows.Forms
Imports System.IO

Partial Public Class HelpForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub HelpForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = New System.Drawing.Icon(RootFileDirectory & "Help.ico")
            Dim HelpReader As StreamReader
            HelpReader = New StreamReader(RootFileDirectory & "HelpDocument.hlp")
            HelpBox.Text = HelpReader.ReadToEnd
            HelpReader.Close()
            ' Select(0, 0) puts the caret at the start with nothing selected, so the text does not
            ' appear highlighted.
            HelpBox.Select(0, 0)
        Catch
            Call Abort("A system file is either missing or corrupted.")
        End Try
    End Sub

    Private Sub Finished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Finished.Click
        ' Setting DialogResult closes the modal form and returns control to ShowDialog in
        ' Help_Click.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
