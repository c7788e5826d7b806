Partial Public Class AbortForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Abort Form Load Event"

    'EventName Of this Procedure : Form.Load
    'Private Event Handled : AbortForm_Load
    'Event Created On : Dec 2004
    'Description : 
    '              Loading the icon, the picture of Picturebox and the reason of Termination from AbortMessage,
    '              which Abort sets before it shows this form
    '
    Private Sub AbortForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failure setting the icon, picture or message ends the program through the Catch
        ' instead of showing a partly built form.
        Try
            ' Plain concatenation, so RootFileDirectory must end with a path separator.
            Me.Icon = New Drawing.Icon(RootFileDirectory & "Abort.ico")
            PictureBox.Image = Drawing.Image.FromFile(RootFileDirectory & "Abort.jpg")
            Message.Text = AbortMessage
        Catch
            MsgBox("A system file is either missing or corrupted. The Money Tracker is having to stop.")
            End
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' End stops the whole process abruptly, skipping closing events.
    ''' </summary>
    Private Sub Terminate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Terminate.Click

        End

    End Sub

End Class
