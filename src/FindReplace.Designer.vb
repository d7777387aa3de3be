Partial Class FindReplace
    Inherits System.Windows.Forms.Form

    Friend WithEvents FB As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FNextB As System.Windows.Forms.Button
    Friend WithEvents Direction As System.Windows.Forms.GroupBox
    Friend WithEvents up As System.Windows.Forms.RadioButton
    Friend WithEvents Down As System.Windows.Forms.RadioButton
    Friend WithEvents Replace As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents repAll As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents RepB As System.Windows.Forms.Button
    Friend WithEvents match As System.Windows.Forms.CheckBox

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FB = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.FNextB = New System.Windows.Forms.Button
        Me.Direction = New System.Windows.Forms.GroupBox
        Me.Down = New System.Windows.Forms.RadioButton
        Me.up = New System.Windows.Forms.RadioButton
        Me.cancel = New System.Windows.Forms.Button
        Me.match = New System.Windows.Forms.CheckBox
        Me.Replace = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.repAll = New System.Windows.Forms.Button
        Me.RepB = New System.Windows.Forms.Button
        Me.Direction.SuspendLayout()
        Me.SuspendLayout()
        '
        'FB
        '
        Me.FB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FB.Font = New System.Drawing.Font("Saysettha OT", 8.25!)
        Me.FB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FB.Location = New System.Drawing.Point(72, 16)
        Me.FB.Name = "FB"
        Me.FB.Size = New System.Drawing.Size(216, 27)
        Me.FB.TabIndex = 0
        Me.FB.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "F&ind what:"
        '
        'FNextB
        '
        Me.FNextB.BackColor = System.Drawing.SystemColors.HighlightText
        Me.FNextB.Enabled = False
        Me.FNextB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FNextB.Location = New System.Drawing.Point(296, 16)
        Me.FNextB.Name = "FNextB"
        Me.FNextB.Size = New System.Drawing.Size(80, 24)
        Me.FNextB.TabIndex = 2
        Me.FNextB.Text = "&Find Next"
        '
        'Direction
        '
        Me.Direction.Controls.Add(Me.Down)
        Me.Direction.Controls.Add(Me.up)
        Me.Direction.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Direction.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Direction.Location = New System.Drawing.Point(152, 48)
        Me.Direction.Name = "Direction"
        Me.Direction.Size = New System.Drawing.Size(136, 56)
        Me.Direction.TabIndex = 3
        Me.Direction.TabStop = False
        Me.Direction.Text = "Direction"
        '
        'Down
        '
        Me.Down.Checked = True
        Me.Down.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Down.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Down.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Down.Location = New System.Drawing.Point(64, 24)
        Me.Down.Name = "Down"
        Me.Down.Size = New System.Drawing.Size(56, 24)
        Me.Down.TabIndex = 1
        Me.Down.TabStop = True
        Me.Down.Text = "&Down"
        '
        'up
        '
        Me.up.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.up.ForeColor = System.Drawing.SystemColors.ControlText
        Me.up.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.up.Location = New System.Drawing.Point(8, 24)
        Me.up.Name = "up"
        Me.up.Size = New System.Drawing.Size(40, 24)
        Me.up.TabIndex = 0
        Me.up.Text = "&Up"
        '
        'cancel
        '
        Me.cancel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cancel.Location = New System.Drawing.Point(296, 48)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(80, 24)
        Me.cancel.TabIndex = 4
        Me.cancel.Text = "Cancel"
        '
        'match
        '
        Me.match.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.match.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.match.Location = New System.Drawing.Point(16, 80)
        Me.match.Name = "match"
        Me.match.Size = New System.Drawing.Size(96, 24)
        Me.match.TabIndex = 5
        Me.match.Text = "Match &case"
        '
        'Replace
        '
        Me.Replace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Replace.Font = New System.Drawing.Font("Saysettha OT", 8.25!)
        Me.Replace.Location = New System.Drawing.Point(72, 48)
        Me.Replace.Name = "Replace"
        Me.Replace.Size = New System.Drawing.Size(216, 27)
        Me.Replace.TabIndex = 6
        Me.Replace.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Re&place:"
        '
        'repAll
        '
        Me.repAll.BackColor = System.Drawing.SystemColors.HighlightText
        Me.repAll.Enabled = False
        Me.repAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.repAll.Location = New System.Drawing.Point(296, 80)
        Me.repAll.Name = "repAll"
        Me.repAll.Size = New System.Drawing.Size(80, 24)
        Me.repAll.TabIndex = 11
        Me.repAll.Text = "Replace &All"
        '
        'RepB
        '
        Me.RepB.BackColor = System.Drawing.SystemColors.HighlightText
        Me.RepB.Enabled = False
        Me.RepB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RepB.Location = New System.Drawing.Point(296, 48)
        Me.RepB.Name = "RepB"
        Me.RepB.Size = New System.Drawing.Size(80, 24)
        Me.RepB.TabIndex = 12
        Me.RepB.Text = "&Replace"
        '
        'FindReplace
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 110)
        Me.Controls.Add(Me.RepB)
        Me.Controls.Add(Me.repAll)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Replace)
        Me.Controls.Add(Me.match)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.Direction)
        Me.Controls.Add(Me.FNextB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindReplace"
        Me.ShowInTaskbar = False
        Me.Text = "Find"
        Me.TopMost = True
        Me.Direction.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
