Partial Public Class HelpForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents HelpBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Finished As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.HelpBox = New System.Windows.Forms.RichTextBox
        Me.Finished = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'HelpBox
        '
        Me.HelpBox.Location = New System.Drawing.Point(24, 24)
        Me.HelpBox.Name = "HelpBox"
        Me.HelpBox.Size = New System.Drawing.Size(512, 472)
        Me.HelpBox.TabIndex = 5
        Me.HelpBox.Text = ""
        '
        'Finished
        '
        Me.Finished.BackColor = System.Drawing.Color.Red
        Me.Finished.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Finished.ForeColor = System.Drawing.Color.White
        Me.Finished.Location = New System.Drawing.Point(240, 520)
        Me.Finished.Name = "Finished"
        Me.Finished.Size = New System.Drawing.Size(80, 40)
        Me.Finished.TabIndex = 4
        Me.Finished.Text = "Finished"
        '
        'HelpForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DarkSalmon
        Me.ClientSize = New System.Drawing.Size(560, 581)
        Me.Controls.Add(Me.HelpBox)
        Me.Controls.Add(Me.Finished)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "HelpForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.ResumeLayout(False)

    End Sub

End Class
