Partial Class SpellChecker
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WordB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SugL As System.Windows.Forms.ListBox
    Friend WithEvents NextB As System.Windows.Forms.Button
    Friend WithEvents IgnoreA As System.Windows.Forms.Button
    Friend WithEvents ChangeB As System.Windows.Forms.Button
    Friend WithEvents ChangeAll As System.Windows.Forms.Button
    Friend WithEvents AddDict As System.Windows.Forms.Button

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
        Me.WordB = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SugL = New System.Windows.Forms.ListBox
        Me.NextB = New System.Windows.Forms.Button
        Me.IgnoreA = New System.Windows.Forms.Button
        Me.ChangeB = New System.Windows.Forms.Button
        Me.ChangeAll = New System.Windows.Forms.Button
        Me.AddDict = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Not in dictionary:"
        '
        'WordB
        '
        Me.WordB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WordB.Font = New System.Drawing.Font("Saysettha OT", 10.0!)
        Me.WordB.Location = New System.Drawing.Point(8, 28)
        Me.WordB.Name = "WordB"
        Me.WordB.ReadOnly = True
        Me.WordB.Size = New System.Drawing.Size(184, 28)
        Me.WordB.TabIndex = 1
        Me.WordB.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Suggestions:"
        '
        'SugL
        '
        Me.SugL.Font = New System.Drawing.Font("Saysettha OT", 10.0!)
        Me.SugL.Location = New System.Drawing.Point(8, 84)
        Me.SugL.Name = "SugL"
        Me.SugL.Size = New System.Drawing.Size(184, 108)
        Me.SugL.TabIndex = 3
        '
        'NextB
        '
        Me.NextB.BackColor = System.Drawing.SystemColors.HighlightText
        Me.NextB.Location = New System.Drawing.Point(8, 200)
        Me.NextB.Name = "NextB"
        Me.NextB.Size = New System.Drawing.Size(184, 28)
        Me.NextB.TabIndex = 4
        Me.NextB.Text = "&Ignore"
        '
        'IgnoreA
        '
        Me.IgnoreA.BackColor = System.Drawing.SystemColors.HighlightText
        Me.IgnoreA.Location = New System.Drawing.Point(8, 232)
        Me.IgnoreA.Name = "IgnoreA"
        Me.IgnoreA.Size = New System.Drawing.Size(184, 28)
        Me.IgnoreA.TabIndex = 5
        Me.IgnoreA.Text = "I&gnore All"
        '
        'ChangeB
        '
        Me.ChangeB.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ChangeB.Location = New System.Drawing.Point(8, 268)
        Me.ChangeB.Name = "ChangeB"
        Me.ChangeB.Size = New System.Drawing.Size(184, 28)
        Me.ChangeB.TabIndex = 6
        Me.ChangeB.Text = "&Change"
        '
        'ChangeAll
        '
        Me.ChangeAll.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ChangeAll.Location = New System.Drawing.Point(8, 300)
        Me.ChangeAll.Name = "ChangeAll"
        Me.ChangeAll.Size = New System.Drawing.Size(184, 28)
        Me.ChangeAll.TabIndex = 7
        Me.ChangeAll.Text = "Change A&ll"
        '
        'AddDict
        '
        Me.AddDict.BackColor = System.Drawing.SystemColors.HighlightText
        Me.AddDict.Location = New System.Drawing.Point(8, 336)
        Me.AddDict.Name = "AddDict"
        Me.AddDict.Size = New System.Drawing.Size(184, 28)
        Me.AddDict.TabIndex = 8
        Me.AddDict.Text = "&Add to Dictionary"
        '
        'SpellChecker
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(200, 372)
        Me.Controls.Add(Me.AddDict)
        Me.Controls.Add(Me.ChangeAll)
        Me.Controls.Add(Me.ChangeB)
        Me.Controls.Add(Me.IgnoreA)
        Me.Controls.Add(Me.NextB)
        Me.Controls.Add(Me.SugL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WordB)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(648, 121)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SpellChecker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Spell Checker"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
