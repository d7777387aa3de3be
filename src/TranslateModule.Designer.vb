Partial Class TranslateModule
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SB As System.Windows.Forms.TextBox
    Friend WithEvents GoB As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CB As System.Windows.Forms.ComboBox
    Friend WithEvents TransB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TypeB As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PronB As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents EditB As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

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
        Me.Label1 = New System.Windows.Forms.Label
        Me.SB = New System.Windows.Forms.TextBox
        Me.GoB = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.CB = New System.Windows.Forms.ComboBox
        Me.TransB = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TypeB = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PronB = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.EditB = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Search:"
        '
        'SB
        '
        Me.SB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SB.Font = New System.Drawing.Font("Saysettha OT", 8.25!)
        Me.SB.Location = New System.Drawing.Point(112, 16)
        Me.SB.Name = "SB"
        Me.SB.Size = New System.Drawing.Size(200, 27)
        Me.SB.TabIndex = 1
        Me.SB.Text = ""
        '
        'GoB
        '
        Me.GoB.BackColor = System.Drawing.SystemColors.HighlightText
        Me.GoB.Location = New System.Drawing.Point(320, 16)
        Me.GoB.Name = "GoB"
        Me.GoB.Size = New System.Drawing.Size(80, 28)
        Me.GoB.TabIndex = 2
        Me.GoB.Text = "&Go"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Translation:"
        '
        'CB
        '
        Me.CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB.Font = New System.Drawing.Font("Saysettha OT", 8.25!)
        Me.CB.Location = New System.Drawing.Point(112, 52)
        Me.CB.Name = "CB"
        Me.CB.Size = New System.Drawing.Size(200, 27)
        Me.CB.TabIndex = 4
        '
        'TransB
        '
        Me.TransB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TransB.Font = New System.Drawing.Font("Saysettha OT", 8.25!)
        Me.TransB.Location = New System.Drawing.Point(112, 52)
        Me.TransB.Name = "TransB"
        Me.TransB.Size = New System.Drawing.Size(200, 27)
        Me.TransB.TabIndex = 5
        Me.TransB.Text = ""
        Me.TransB.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(8, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 24)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Type:"
        '
        'TypeB
        '
        Me.TypeB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TypeB.Location = New System.Drawing.Point(112, 88)
        Me.TypeB.Name = "TypeB"
        Me.TypeB.ReadOnly = True
        Me.TypeB.Size = New System.Drawing.Size(200, 20)
        Me.TypeB.TabIndex = 7
        Me.TypeB.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(8, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 24)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Pronunciation:"
        '
        'PronB
        '
        Me.PronB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PronB.Location = New System.Drawing.Point(112, 120)
        Me.PronB.Name = "PronB"
        Me.PronB.ReadOnly = True
        Me.PronB.Size = New System.Drawing.Size(200, 20)
        Me.PronB.TabIndex = 9
        Me.PronB.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Saysettha OT", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(8, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(392, 24)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = ""
        '
        'EditB
        '
        Me.EditB.BackColor = System.Drawing.SystemColors.HighlightText
        Me.EditB.Enabled = False
        Me.EditB.Location = New System.Drawing.Point(320, 52)
        Me.EditB.Name = "EditB"
        Me.EditB.Size = New System.Drawing.Size(80, 28)
        Me.EditB.TabIndex = 11
        Me.EditB.Text = "OK"
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Cancel.Location = New System.Drawing.Point(320, 88)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(80, 28)
        Me.Cancel.TabIndex = 12
        Me.Cancel.Text = "Cancel"
        '
        'TranslateModule
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 184)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.EditB)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PronB)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TypeB)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TransB)
        Me.Controls.Add(Me.CB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GoB)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TranslateModule"
        Me.ShowInTaskbar = False
        Me.Text = "Translate"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
