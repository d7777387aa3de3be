<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents FileM As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents NewM As System.Windows.Forms.MenuItem
    Friend WithEvents OpenM As System.Windows.Forms.MenuItem
    Friend WithEvents EditM As System.Windows.Forms.MenuItem
    Friend WithEvents UndoM As System.Windows.Forms.MenuItem
    Friend WithEvents CutM As System.Windows.Forms.MenuItem
    Friend WithEvents CopyM As System.Windows.Forms.MenuItem
    Friend WithEvents PasteM As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteM As System.Windows.Forms.MenuItem
    Friend WithEvents FindM As System.Windows.Forms.MenuItem
    Friend WithEvents FNextM As System.Windows.Forms.MenuItem
    Friend WithEvents ReplaceM As System.Windows.Forms.MenuItem
    Friend WithEvents SelectM As System.Windows.Forms.MenuItem
    Friend WithEvents TDM As System.Windows.Forms.MenuItem
    Friend WithEvents FormatM As System.Windows.Forms.MenuItem
    Friend WithEvents WrdWM As System.Windows.Forms.MenuItem
    Friend WithEvents Font As System.Windows.Forms.MenuItem
    Friend WithEvents HelpM As System.Windows.Forms.MenuItem
    Friend WithEvents TopicM As System.Windows.Forms.MenuItem
    Friend WithEvents AboutM As System.Windows.Forms.MenuItem
    Friend WithEvents SaveM As System.Windows.Forms.MenuItem
    Friend WithEvents SaveasM As System.Windows.Forms.MenuItem
    Friend WithEvents ExitM As System.Windows.Forms.MenuItem
    Friend WithEvents ViewM As System.Windows.Forms.MenuItem
    Friend WithEvents StatusM As System.Windows.Forms.MenuItem
    Friend WithEvents TB As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents DictM As System.Windows.Forms.MenuItem
    Friend WithEvents SpChkM As System.Windows.Forms.MenuItem
    Friend WithEvents SortM As System.Windows.Forms.MenuItem
    Friend WithEvents LBM As System.Windows.Forms.MenuItem
    Friend WithEvents WordM As System.Windows.Forms.MenuItem
    Friend WithEvents ConvM As System.Windows.Forms.MenuItem
    Friend WithEvents CombM As System.Windows.Forms.MenuItem
    Friend WithEvents AlphaM As System.Windows.Forms.MenuItem
    Friend WithEvents TransM As System.Windows.Forms.MenuItem
    Friend WithEvents DicEditM As System.Windows.Forms.MenuItem
    Friend WithEvents LaoEngM As System.Windows.Forms.MenuItem
    Friend WithEvents EngLaoM As System.Windows.Forms.MenuItem
    Friend WithEvents LaoEng As System.Windows.Forms.MenuItem
    Friend WithEvents EngLao As System.Windows.Forms.MenuItem
    Friend WithEvents interfaceM As System.Windows.Forms.MenuItem
    Friend WithEvents SyllableBreak As System.Windows.Forms.MenuItem
    Friend WithEvents WrdBrk As System.Windows.Forms.MenuItem
    Friend WithEvents OrderM As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents UndoM1 As System.Windows.Forms.MenuItem
    Friend WithEvents CutM1 As System.Windows.Forms.MenuItem
    Friend WithEvents CopyM1 As System.Windows.Forms.MenuItem
    Friend WithEvents PasteM1 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectAllM1 As System.Windows.Forms.MenuItem
    Friend WithEvents UtlM As System.Windows.Forms.MenuItem
    Friend WithEvents inter As System.Windows.Forms.MenuItem
    Friend WithEvents sug4 As System.Windows.Forms.MenuItem
    Friend WithEvents sug3 As System.Windows.Forms.MenuItem
    Friend WithEvents sug2 As System.Windows.Forms.MenuItem
    Friend WithEvents sug1 As System.Windows.Forms.MenuItem
    Friend WithEvents sug5 As System.Windows.Forms.MenuItem
    Friend WithEvents sug6 As System.Windows.Forms.MenuItem
    Friend WithEvents sep2 As System.Windows.Forms.MenuItem
    Friend WithEvents sep3 As System.Windows.Forms.MenuItem
    Friend WithEvents addDic As System.Windows.Forms.MenuItem
    Friend WithEvents sep4 As System.Windows.Forms.MenuItem
    Friend WithEvents sep5 As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.FileM = New System.Windows.Forms.MenuItem
        Me.NewM = New System.Windows.Forms.MenuItem
        Me.OpenM = New System.Windows.Forms.MenuItem
        Me.SaveM = New System.Windows.Forms.MenuItem
        Me.SaveasM = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.ExitM = New System.Windows.Forms.MenuItem
        Me.EditM = New System.Windows.Forms.MenuItem
        Me.UndoM = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.CutM = New System.Windows.Forms.MenuItem
        Me.CopyM = New System.Windows.Forms.MenuItem
        Me.PasteM = New System.Windows.Forms.MenuItem
        Me.DeleteM = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.FindM = New System.Windows.Forms.MenuItem
        Me.FNextM = New System.Windows.Forms.MenuItem
        Me.ReplaceM = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.SelectM = New System.Windows.Forms.MenuItem
        Me.TDM = New System.Windows.Forms.MenuItem
        Me.UtlM = New System.Windows.Forms.MenuItem
        Me.SortM = New System.Windows.Forms.MenuItem
        Me.CombM = New System.Windows.Forms.MenuItem
        Me.AlphaM = New System.Windows.Forms.MenuItem
        Me.OrderM = New System.Windows.Forms.MenuItem
        Me.LBM = New System.Windows.Forms.MenuItem
        Me.SyllableBreak = New System.Windows.Forms.MenuItem
        Me.WrdBrk = New System.Windows.Forms.MenuItem
        Me.ConvM = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.DictM = New System.Windows.Forms.MenuItem
        Me.TransM = New System.Windows.Forms.MenuItem
        Me.LaoEngM = New System.Windows.Forms.MenuItem
        Me.EngLaoM = New System.Windows.Forms.MenuItem
        Me.DicEditM = New System.Windows.Forms.MenuItem
        Me.LaoEng = New System.Windows.Forms.MenuItem
        Me.EngLao = New System.Windows.Forms.MenuItem
        Me.SpChkM = New System.Windows.Forms.MenuItem
        Me.WordM = New System.Windows.Forms.MenuItem
        Me.FormatM = New System.Windows.Forms.MenuItem
        Me.WrdWM = New System.Windows.Forms.MenuItem
        Me.Font = New System.Windows.Forms.MenuItem
        Me.inter = New System.Windows.Forms.MenuItem
        Me.interfaceM = New System.Windows.Forms.MenuItem
        Me.ViewM = New System.Windows.Forms.MenuItem
        Me.StatusM = New System.Windows.Forms.MenuItem
        Me.HelpM = New System.Windows.Forms.MenuItem
        Me.TopicM = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.AboutM = New System.Windows.Forms.MenuItem
        Me.TB = New System.Windows.Forms.RichTextBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.sug1 = New System.Windows.Forms.MenuItem
        Me.sug2 = New System.Windows.Forms.MenuItem
        Me.sug3 = New System.Windows.Forms.MenuItem
        Me.sug4 = New System.Windows.Forms.MenuItem
        Me.sug5 = New System.Windows.Forms.MenuItem
        Me.sug6 = New System.Windows.Forms.MenuItem
        Me.sep5 = New System.Windows.Forms.MenuItem
        Me.addDic = New System.Windows.Forms.MenuItem
        Me.sep4 = New System.Windows.Forms.MenuItem
        Me.UndoM1 = New System.Windows.Forms.MenuItem
        Me.sep2 = New System.Windows.Forms.MenuItem
        Me.CutM1 = New System.Windows.Forms.MenuItem
        Me.CopyM1 = New System.Windows.Forms.MenuItem
        Me.PasteM1 = New System.Windows.Forms.MenuItem
        Me.sep3 = New System.Windows.Forms.MenuItem
        Me.SelectAllM1 = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileM, Me.EditM, Me.UtlM, Me.FormatM, Me.ViewM, Me.HelpM})
        '
        'FileM
        '
        Me.FileM.Index = 0
        Me.FileM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.NewM, Me.OpenM, Me.SaveM, Me.SaveasM, Me.MenuItem9, Me.ExitM})
        Me.FileM.Text = "&File"
        '
        'NewM
        '
        Me.NewM.Index = 0
        Me.NewM.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.NewM.Text = "&New"
        '
        'OpenM
        '
        Me.OpenM.Index = 1
        Me.OpenM.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.OpenM.Text = "&Open..."
        '
        'SaveM
        '
        Me.SaveM.Index = 2
        Me.SaveM.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.SaveM.Text = "&Save"
        '
        'SaveasM
        '
        Me.SaveasM.Index = 3
        Me.SaveasM.Text = "Save &As..."
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 4
        Me.MenuItem9.Text = "-"
        '
        'ExitM
        '
        Me.ExitM.Index = 5
        Me.ExitM.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.ExitM.Text = "E&xit"
        '
        'EditM
        '
        Me.EditM.Index = 1
        Me.EditM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.UndoM, Me.MenuItem12, Me.CutM, Me.CopyM, Me.PasteM, Me.DeleteM, Me.MenuItem17, Me.FindM, Me.FNextM, Me.ReplaceM, Me.MenuItem21, Me.SelectM, Me.TDM})
        Me.EditM.Text = "&Edit"
        '
        'UndoM
        '
        Me.UndoM.Enabled = False
        Me.UndoM.Index = 0
        Me.UndoM.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.UndoM.Text = "&Undo"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "-"
        '
        'CutM
        '
        Me.CutM.Enabled = False
        Me.CutM.Index = 2
        Me.CutM.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.CutM.Text = "Cu&t"
        '
        'CopyM
        '
        Me.CopyM.Enabled = False
        Me.CopyM.Index = 3
        Me.CopyM.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.CopyM.Text = "&Copy"
        '
        'PasteM
        '
        Me.PasteM.Enabled = False
        Me.PasteM.Index = 4
        Me.PasteM.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.PasteM.Text = "&Paste"
        '
        'DeleteM
        '
        Me.DeleteM.Enabled = False
        Me.DeleteM.Index = 5
        Me.DeleteM.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.DeleteM.Text = "De&lete"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 6
        Me.MenuItem17.Text = "-"
        '
        'FindM
        '
        Me.FindM.Enabled = False
        Me.FindM.Index = 7
        Me.FindM.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.FindM.Text = "&Find"
        '
        'FNextM
        '
        Me.FNextM.Enabled = False
        Me.FNextM.Index = 8
        Me.FNextM.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.FNextM.Text = "Find &Next"
        '
        'ReplaceM
        '
        Me.ReplaceM.Enabled = False
        Me.ReplaceM.Index = 9
        Me.ReplaceM.Shortcut = System.Windows.Forms.Shortcut.CtrlH
        Me.ReplaceM.Text = "&Replace"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 10
        Me.MenuItem21.Text = "-"
        '
        'SelectM
        '
        Me.SelectM.Index = 11
        Me.SelectM.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.SelectM.Text = "Select &All"
        '
        'TDM
        '
        Me.TDM.Index = 12
        Me.TDM.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.TDM.Text = "Time/&Date"
        '
        'UtlM
        '
        Me.UtlM.Index = 2
        Me.UtlM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SortM, Me.LBM, Me.ConvM, Me.MenuItem7, Me.DictM, Me.SpChkM, Me.WordM})
        Me.UtlM.Text = "&Utilities"
        '
        'SortM
        '
        Me.SortM.Index = 0
        Me.SortM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CombM, Me.AlphaM, Me.OrderM})
        Me.SortM.RadioCheck = True
        Me.SortM.Text = "Sort &Data..."
        '
        'CombM
        '
        Me.CombM.Enabled = False
        Me.CombM.Index = 0
        Me.CombM.Text = "&Combinational"
        '
        'AlphaM
        '
        Me.AlphaM.Enabled = False
        Me.AlphaM.Index = 1
        Me.AlphaM.Text = "&Alphabetical"
        '
        'OrderM
        '
        Me.OrderM.Index = 2
        Me.OrderM.Text = "A&scending"
        '
        'LBM
        '
        Me.LBM.Index = 1
        Me.LBM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SyllableBreak, Me.WrdBrk})
        Me.LBM.Text = "&Line Breaking"
        '
        'SyllableBreak
        '
        Me.SyllableBreak.Index = 0
        Me.SyllableBreak.Text = "&Syllable Break"
        '
        'WrdBrk
        '
        Me.WrdBrk.Index = 1
        Me.WrdBrk.Text = "&Word Break"
        '
        'ConvM
        '
        Me.ConvM.Enabled = False
        Me.ConvM.Index = 2
        Me.ConvM.Text = "To &Unicode"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        '
        'DictM
        '
        Me.DictM.Index = 4
        Me.DictM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TransM, Me.DicEditM})
        Me.DictM.Text = "&Dictionary"
        '
        'TransM
        '
        Me.TransM.Index = 0
        Me.TransM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LaoEngM, Me.EngLaoM})
        Me.TransM.Text = "&Translate"
        '
        'LaoEngM
        '
        Me.LaoEngM.Index = 0
        Me.LaoEngM.Shortcut = System.Windows.Forms.Shortcut.ShiftF7
        Me.LaoEngM.Text = "To &English"
        '
        'EngLaoM
        '
        Me.EngLaoM.Index = 1
        Me.EngLaoM.Shortcut = System.Windows.Forms.Shortcut.ShiftF8
        Me.EngLaoM.Text = "To &Lao"
        '
        'DicEditM
        '
        Me.DicEditM.Index = 1
        Me.DicEditM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LaoEng, Me.EngLao})
        Me.DicEditM.Text = "&Edit"
        '
        'LaoEng
        '
        Me.LaoEng.Index = 0
        Me.LaoEng.Shortcut = System.Windows.Forms.Shortcut.ShiftF5
        Me.LaoEng.Text = "&Lao-English"
        '
        'EngLao
        '
        Me.EngLao.Index = 1
        Me.EngLao.Shortcut = System.Windows.Forms.Shortcut.ShiftF6
        Me.EngLao.Text = "&English-Lao"
        '
        'SpChkM
        '
        Me.SpChkM.Index = 5
        Me.SpChkM.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.SpChkM.Text = "Spell &Checker"
        '
        'WordM
        '
        Me.WordM.Index = 6
        Me.WordM.Text = "&Word Count"
        '
        'FormatM
        '
        Me.FormatM.Index = 3
        Me.FormatM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.WrdWM, Me.Font, Me.inter})
        Me.FormatM.Text = "F&ormat"
        '
        'WrdWM
        '
        Me.WrdWM.Index = 0
        Me.WrdWM.Text = "&Word Wrap (On)"
        '
        'Font
        '
        Me.Font.Index = 1
        Me.Font.Text = "&Font..."
        '
        'inter
        '
        Me.inter.Index = 2
        Me.inter.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.interfaceM})
        Me.inter.Text = "&Interface"
        '
        'interfaceM
        '
        Me.interfaceM.Index = 0
        Me.interfaceM.Text = "&Lao"
        '
        'ViewM
        '
        Me.ViewM.Index = 4
        Me.ViewM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.StatusM})
        Me.ViewM.Text = "&View"
        '
        'StatusM
        '
        Me.StatusM.Enabled = False
        Me.StatusM.Index = 0
        Me.StatusM.Text = "&Status Bar"
        '
        'HelpM
        '
        Me.HelpM.Index = 5
        Me.HelpM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TopicM, Me.MenuItem28, Me.AboutM})
        Me.HelpM.Text = "&Help"
        '
        'TopicM
        '
        Me.TopicM.Index = 0
        Me.TopicM.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.TopicM.ShowShortcut = False
        Me.TopicM.Text = "&Help Topics"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 1
        Me.MenuItem28.Text = "-"
        '
        'AboutM
        '
        Me.AboutM.Index = 2
        Me.AboutM.Text = "&About Laopad"
        '
        'TB
        '
        Me.TB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TB.Font = New System.Drawing.Font("Saysettha OT", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TB.Location = New System.Drawing.Point(0, 0)
        Me.TB.Name = "TB"
        Me.TB.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.TB.Size = New System.Drawing.Size(616, 436)
        Me.TB.TabIndex = 0
        Me.TB.Text = ""
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.sug1, Me.sug2, Me.sug3, Me.sug4, Me.sug5, Me.sug6, Me.sep5, Me.addDic, Me.sep4, Me.UndoM1, Me.sep2, Me.CutM1, Me.CopyM1, Me.PasteM1, Me.sep3, Me.SelectAllM1})
        '
        'sug1
        '
        Me.sug1.Index = 0
        Me.sug1.Text = ""
        Me.sug1.Visible = False
        '
        'sug2
        '
        Me.sug2.Index = 1
        Me.sug2.Text = ""
        Me.sug2.Visible = False
        '
        'sug3
        '
        Me.sug3.Index = 2
        Me.sug3.Text = ""
        Me.sug3.Visible = False
        '
        'sug4
        '
        Me.sug4.Index = 3
        Me.sug4.Text = ""
        Me.sug4.Visible = False
        '
        'sug5
        '
        Me.sug5.Index = 4
        Me.sug5.Text = ""
        Me.sug5.Visible = False
        '
        'sug6
        '
        Me.sug6.Index = 5
        Me.sug6.Text = ""
        Me.sug6.Visible = False
        '
        'sep5
        '
        Me.sep5.Index = 6
        Me.sep5.Text = "-"
        Me.sep5.Visible = False
        '
        'addDic
        '
        Me.addDic.Index = 7
        Me.addDic.Text = "Add To Dictionary"
        Me.addDic.Visible = False
        '
        'sep4
        '
        Me.sep4.Index = 8
        Me.sep4.Text = "-"
        Me.sep4.Visible = False
        '
        'UndoM1
        '
        Me.UndoM1.Enabled = False
        Me.UndoM1.Index = 9
        Me.UndoM1.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.UndoM1.ShowShortcut = False
        Me.UndoM1.Text = "&Undo"
        '
        'sep2
        '
        Me.sep2.Index = 10
        Me.sep2.Text = "-"
        '
        'CutM1
        '
        Me.CutM1.Enabled = False
        Me.CutM1.Index = 11
        Me.CutM1.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.CutM1.ShowShortcut = False
        Me.CutM1.Text = "Cu&t"
        '
        'CopyM1
        '
        Me.CopyM1.Enabled = False
        Me.CopyM1.Index = 12
        Me.CopyM1.Text = "&Copy"
        '
        'PasteM1
        '
        Me.PasteM1.Enabled = False
        Me.PasteM1.Index = 13
        Me.PasteM1.Text = "&Paste"
        '
        'sep3
        '
        Me.sep3.Index = 14
        Me.sep3.Text = "-"
        '
        'SelectAllM1
        '
        Me.SelectAllM1.Index = 15
        Me.SelectAllM1.Text = "Select &All"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(616, 437)
        Me.Controls.Add(Me.TB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Untitled - Laopad"
        Me.ResumeLayout(False)

    End Sub

End Class
