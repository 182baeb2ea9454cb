<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuizFeedbackOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Refer to the Windows Form Designer to modify this procedure. 
    'You can modify it using the Visual Basic editor.  Do not 
    'modify it using the code editor.  
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(16, 12)
        Me.CheckBox1.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox1.Text = "Allow multiple answers"
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 0
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(16, 36)
        Me.CheckBox2.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox2.Text = "Hide the correct answer"
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 1
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(16, 60)
        Me.CheckBox3.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox3.Text = "Hide immediate feedback"
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 2
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(16, 84)
        Me.CheckBox4.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox4.Text = "Remove the Calculate Results button"
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 3
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(16, 108)
        Me.CheckBox5.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox5.Text = "Hide question hints"
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 4
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(16, 132)
        Me.CheckBox6.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox6.Text = "No close button"
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 5
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(16, 156)
        Me.CheckBox7.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox7.Text = "Show the score at the end"
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabIndex = 6
        '
        'ButtonOK
        '
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOK.Location = New System.Drawing.Point(120, 184)
        Me.ButtonOK.Size = New System.Drawing.Size(80, 24)
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.TabIndex = 7
        '
        'QuizFeedbackOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 220)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QuizFeedbackOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quiz Feedback Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
