Partial Class myFont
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FB As System.Windows.Forms.ListBox
    Friend WithEvents SB As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SzB As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Okb As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FBT As System.Windows.Forms.TextBox
    Friend WithEvents SBT As System.Windows.Forms.TextBox
    Friend WithEvents SzBT As System.Windows.Forms.TextBox
    Friend WithEvents SM As System.Windows.Forms.RichTextBox
    Friend WithEvents ColorB As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.FB = New System.Windows.Forms.ListBox
        Me.FBT = New System.Windows.Forms.TextBox
        Me.SBT = New System.Windows.Forms.TextBox
        Me.SB = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SzBT = New System.Windows.Forms.TextBox
        Me.SzB = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Okb = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ColorB = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.SM = New System.Windows.Forms.RichTextBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ຊຸດຕົວພິມ:"
        '
        'FB
        '
        Me.FB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FB.Location = New System.Drawing.Point(16, 64)
        Me.FB.Name = "FB"
        Me.FB.ScrollAlwaysVisible = True
        Me.FB.Size = New System.Drawing.Size(136, 93)
        Me.FB.TabIndex = 1
        '
        'FBT
        '
        Me.FBT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FBT.Location = New System.Drawing.Point(16, 40)
        Me.FBT.Name = "FBT"
        Me.FBT.Size = New System.Drawing.Size(136, 20)
        Me.FBT.TabIndex = 2
        Me.FBT.Text = ""
        '
        'SBT
        '
        Me.SBT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SBT.Font = New System.Drawing.Font("Saysettha OT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SBT.Location = New System.Drawing.Point(168, 40)
        Me.SBT.Name = "SBT"
        Me.SBT.Size = New System.Drawing.Size(136, 27)
        Me.SBT.TabIndex = 3
        Me.SBT.Text = ""
        '
        'SB
        '
        Me.SB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SB.Font = New System.Drawing.Font("Saysettha OT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SB.ItemHeight = 18
        Me.SB.Items.AddRange(New Object() {"ປົກກະຕິ", "ຕົວອັກສອນແບບຕົວເນີ້ງ", "ຕົວອັກສອນແບບຕົວເຂັ້ມ", "ຕົວອັກສອນແບບຕົວເນີ້ງເຂັ້ມ"})
        Me.SB.Location = New System.Drawing.Point(168, 64)
        Me.SB.Name = "SB"
        Me.SB.Size = New System.Drawing.Size(136, 92)
        Me.SB.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(168, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ຮູບແບບຕົວພິມ:"
        '
        'SzBT
        '
        Me.SzBT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SzBT.Font = New System.Drawing.Font("Saysettha OT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SzBT.Location = New System.Drawing.Point(320, 40)
        Me.SzBT.Name = "SzBT"
        Me.SzBT.Size = New System.Drawing.Size(56, 27)
        Me.SzBT.TabIndex = 6
        Me.SzBT.Text = ""
        '
        'SzB
        '
        Me.SzB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SzB.Font = New System.Drawing.Font("Saysettha OT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SzB.ItemHeight = 18
        Me.SzB.Items.AddRange(New Object() {"໘", "໙", "໑໐", "໑໑", "໑໒", "໑໔", "໑໖", "໑໘", "໒໐", "໒໒", "໒໔", "໒໖", "໒໘", "໓໖", "໔໘", "໗໒"})
        Me.SzB.Location = New System.Drawing.Point(320, 64)
        Me.SzB.Name = "SzB"
        Me.SzB.ScrollAlwaysVisible = True
        Me.SzB.Size = New System.Drawing.Size(56, 92)
        Me.SzB.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(320, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 24)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ຂະໜາດ:"
        '
        'Okb
        '
        Me.Okb.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Okb.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Okb.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Okb.Location = New System.Drawing.Point(384, 40)
        Me.Okb.Name = "Okb"
        Me.Okb.Size = New System.Drawing.Size(64, 26)
        Me.Okb.TabIndex = 10
        Me.Okb.Text = "ໂອກເຄ"
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Cancel.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel.Location = New System.Drawing.Point(384, 72)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(64, 26)
        Me.Cancel.TabIndex = 11
        Me.Cancel.Text = "ຍົກເລີກ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ColorB)
        Me.GroupBox1.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 168)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 136)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ລວດລາຍ"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(16, 48)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(96, 24)
        Me.CheckBox2.TabIndex = 14
        Me.CheckBox2.Text = "ຂີດກ້ອງ"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(16, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(96, 24)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "ຂີດອອກ"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 24)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "ສີ:"
        '
        'ColorB
        '
        Me.ColorB.Font = New System.Drawing.Font("Saysettha OT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ColorB.Items.AddRange(New Object() {"     ສີດຳ", "     ສີແດງມ້ວງເຂັ້ມອົມນ້ຳຕານ", "     ສີຂຽວ", "     ສີຂຽວເຂັ້ມປົນເຫຼືອງ", "     ສີນ້ຳເງິນເຂັ້ມ", "     ສີມ້ວງ", "     ສີຂຽວອົມຟ້າ", "     ສີເທົາ", "     ສີເງິນ", "     ສີແດງ", "     ສີເຫຼືອງແກມຂຽວ", "     ສີເຫຼືອງ", "     ສີຟ້າ", "     ສີບົວເຂັ້ມ", "     ສີນ້ຳທະເລ", "     ສີຂາ" & _
                    "ວ"})
        Me.ColorB.Location = New System.Drawing.Point(8, 96)
        Me.ColorB.MaxDropDownItems = 16
        Me.ColorB.Name = "ColorB"
        Me.ColorB.Size = New System.Drawing.Size(160, 26)
        Me.ColorB.TabIndex = 13
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SM)
        Me.GroupBox2.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(200, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(184, 72)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ຕົວຢ່າງ"
        '
        'SM
        '
        Me.SM.BackColor = System.Drawing.SystemColors.Control
        Me.SM.Location = New System.Drawing.Point(16, 24)
        Me.SM.Name = "SM"
        Me.SM.ReadOnly = True
        Me.SM.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.SM.Size = New System.Drawing.Size(152, 32)
        Me.SM.TabIndex = 0
        Me.SM.Text = "     AaBbYyZz"
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("Saysettha OT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ComboBox2.Items.AddRange(New Object() {"ຕາເວັນຕົກ"})
        Me.ComboBox2.Location = New System.Drawing.Point(208, 280)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(184, 26)
        Me.ComboBox2.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Saysettha OT", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(208, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "ແບບຕົວຂຽນ:"
        '
        'myFont
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(458, 346)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Okb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SzB)
        Me.Controls.Add(Me.SzBT)
        Me.Controls.Add(Me.SBT)
        Me.Controls.Add(Me.FBT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.FB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ComboBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(20, 20)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "myFont"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ຊຸດຕົວພິມ"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
