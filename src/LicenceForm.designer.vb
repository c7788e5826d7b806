Partial Class LicenceForm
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
    Friend WithEvents Instruction2 As System.Windows.Forms.Label
    Friend WithEvents Instruction1 As System.Windows.Forms.Label
    Friend WithEvents Instruction5 As System.Windows.Forms.Label
    Friend WithEvents Instruction4 As System.Windows.Forms.Label
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ThanksLabel As System.Windows.Forms.Label
    Friend WithEvents Instruction3 As System.Windows.Forms.Label
    Friend WithEvents ReturnBack As System.Windows.Forms.Button
    Friend WithEvents KeyCode As System.Windows.Forms.TextBox
    Friend WithEvents Purchase As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Instruction2 = New System.Windows.Forms.Label
        Me.Instruction1 = New System.Windows.Forms.Label
        Me.Instruction5 = New System.Windows.Forms.Label
        Me.Instruction4 = New System.Windows.Forms.Label
        Me.SubmitButton = New System.Windows.Forms.Button
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.ThanksLabel = New System.Windows.Forms.Label
        Me.Instruction3 = New System.Windows.Forms.Label
        Me.ReturnBack = New System.Windows.Forms.Button
        Me.KeyCode = New System.Windows.Forms.TextBox
        Me.Purchase = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Instruction2
        '
        Me.Instruction2.Location = New System.Drawing.Point(24, 96)
        Me.Instruction2.Name = "Instruction2"
        Me.Instruction2.Size = New System.Drawing.Size(520, 48)
        Me.Instruction2.TabIndex = 55
        Me.Instruction2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Instruction1
        '
        Me.Instruction1.Location = New System.Drawing.Point(24, 64)
        Me.Instruction1.Name = "Instruction1"
        Me.Instruction1.Size = New System.Drawing.Size(528, 24)
        Me.Instruction1.TabIndex = 54
        Me.Instruction1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Instruction5
        '
        Me.Instruction5.Location = New System.Drawing.Point(96, 416)
        Me.Instruction5.Name = "Instruction5"
        Me.Instruction5.Size = New System.Drawing.Size(376, 24)
        Me.Instruction5.TabIndex = 53
        Me.Instruction5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Instruction4
        '
        Me.Instruction4.Location = New System.Drawing.Point(16, 352)
        Me.Instruction4.Name = "Instruction4"
        Me.Instruction4.Size = New System.Drawing.Size(528, 24)
        Me.Instruction4.TabIndex = 52
        Me.Instruction4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SubmitButton
        '
        Me.SubmitButton.BackColor = System.Drawing.Color.ForestGreen
        Me.SubmitButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SubmitButton.ForeColor = System.Drawing.Color.White
        Me.SubmitButton.Location = New System.Drawing.Point(248, 184)
        Me.SubmitButton.Name = "SubmitButton"
        Me.SubmitButton.Size = New System.Drawing.Size(80, 24)
        Me.SubmitButton.TabIndex = 46
        Me.SubmitButton.Text = "Submit"
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(16, 216)
        Me.ErrorLabel.Name = "ErrorLabel"
        Me.ErrorLabel.Size = New System.Drawing.Size(520, 24)
        Me.ErrorLabel.TabIndex = 51
        Me.ErrorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThanksLabel
        '
        Me.ThanksLabel.Location = New System.Drawing.Point(88, 16)
        Me.ThanksLabel.Name = "ThanksLabel"
        Me.ThanksLabel.Size = New System.Drawing.Size(408, 24)
        Me.ThanksLabel.TabIndex = 50
        Me.ThanksLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Instruction3
        '
        Me.Instruction3.Location = New System.Drawing.Point(16, 264)
        Me.Instruction3.Name = "Instruction3"
        Me.Instruction3.Size = New System.Drawing.Size(528, 24)
        Me.Instruction3.TabIndex = 49
        Me.Instruction3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReturnBack
        '
        Me.ReturnBack.BackColor = System.Drawing.Color.Red
        Me.ReturnBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReturnBack.ForeColor = System.Drawing.Color.White
        Me.ReturnBack.Location = New System.Drawing.Point(224, 448)
        Me.ReturnBack.Name = "ReturnBack"
        Me.ReturnBack.Size = New System.Drawing.Size(120, 24)
        Me.ReturnBack.TabIndex = 48
        Me.ReturnBack.Text = "Money Tracker"
        '
        'KeyCode
        '
        Me.KeyCode.Location = New System.Drawing.Point(248, 152)
        Me.KeyCode.Name = "KeyCode"
        Me.KeyCode.Size = New System.Drawing.Size(80, 20)
        Me.KeyCode.TabIndex = 45
        Me.KeyCode.Text = ""
        '
        'Purchase
        '
        Me.Purchase.BackColor = System.Drawing.Color.White
        Me.Purchase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Purchase.Location = New System.Drawing.Point(224, 296)
        Me.Purchase.Name = "Purchase"
        Me.Purchase.Size = New System.Drawing.Size(120, 48)
        Me.Purchase.TabIndex = 47
        '
        'LicenceForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DarkSalmon
        Me.ClientSize = New System.Drawing.Size(576, 493)
        Me.Controls.Add(Me.Instruction2)
        Me.Controls.Add(Me.Instruction1)
        Me.Controls.Add(Me.Instruction5)
        Me.Controls.Add(Me.Instruction4)
        Me.Controls.Add(Me.SubmitButton)
        Me.Controls.Add(Me.ErrorLabel)
        Me.Controls.Add(Me.ThanksLabel)
        Me.Controls.Add(Me.Instruction3)
        Me.Controls.Add(Me.ReturnBack)
        Me.Controls.Add(Me.KeyCode)
        Me.Controls.Add(Me.Purchase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "LicenceForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licence"
        Me.ResumeLayout(False)

    End Sub

End Class
