''' <summary>
''' Edit (the Edit menu and the right-click menu), Time/Date and Word Wrap.
''' </summary>
Public Class EditTests
    ''' <summary>
    ''' Fourteen characters: ສະບາຍດີ takes 0 to 6, the space 7 and ພີມລາວ 8 to 13, which the
    ''' selections below count on.
    ''' </summary>
    Const Lao As String = "ສະບາຍດີ ພີມລາວ"

    <Fact>
    Public Sub EditMenuCopiesPastesAndUndoesLaoText()
        Start()
        frm.TB.Text = Lao
        frm.SelectM.PerformClick()
        Assert.True(frm.CutM.Enabled And frm.CopyM.Enabled And frm.DeleteM.Enabled And frm.CutM1.Enabled And frm.CopyM1.Enabled)
        frm.CopyM.PerformClick()
        Assert.True(frm.PasteM.Enabled And frm.PasteM1.Enabled)
        frm.TB.Select(frm.TB.TextLength, 0)
        frm.PasteM.PerformClick()
        Assert.Equal(Lao & Lao, frm.TB.Text)
        frm.UndoM.PerformClick()
        Assert.Equal(Lao, frm.TB.Text)
        Assert.False(frm.CutM.Enabled Or frm.CopyM.Enabled Or frm.DeleteM.Enabled Or frm.CutM1.Enabled Or frm.CopyM1.Enabled)
    End Sub

    <Fact>
    Public Sub RightClickMenuCutsAndPastesLaoText()
        Start()
        frm.TB.Text = Lao
        ' Seven characters take ສະບາຍດີ without its space, which stays at the start.
        frm.TB.Select(0, 7)
        frm.CutM1.PerformClick()
        Assert.Equal(" ພີມລາວ", frm.TB.Text)
        frm.TB.Select(frm.TB.TextLength, 0)
        frm.PasteM1.PerformClick()
        Assert.Equal(" ພີມລາວສະບາຍດີ", frm.TB.Text)
        frm.UndoM1.PerformClick()
        Assert.Equal(" ພີມລາວ", frm.TB.Text)
        frm.SelectAllM1.PerformClick()
        Assert.Equal(frm.TB.TextLength, frm.TB.SelectionLength)
        Assert.True(frm.CutM1.Enabled And frm.CopyM1.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteLeavesTheCopiedLaoTextOnTheClipboardElseTheDeletedText()
        Start()
        Clipboard.Clear()
        frm.TB.Text = Lao
        frm.TB.Select(0, 8)
        frm.DeleteM.PerformClick()
        frm.TB.Select(frm.TB.TextLength, 0)
        ' Paste is not enabled: Ctrl+V pastes as the text box does.
        frm.TB.Paste()
        ' Nothing was copied, so Delete put the deleted ສະບາຍດີ and its space on the cleared
        ' clipboard, and the paste at the end adds them.
        Assert.Equal("ພີມລາວສະບາຍດີ ", frm.TB.Text)
        frm.TB.Text = Lao
        frm.TB.Select(8, 6)
        frm.CopyM.PerformClick()
        frm.TB.Select(0, 8)
        ' The copy of ພີມລາວ stays on the clipboard through this Delete, so the paste at 0 doubles
        ' it.
        frm.DeleteM.PerformClick()
        Assert.Equal("ພີມລາວ", frm.TB.Text)
        frm.TB.Select(0, 0)
        frm.PasteM.PerformClick()
        Assert.Equal("ພີມລາວພີມລາວ", frm.TB.Text)
    End Sub

    ''' <summary>
    ''' After a message box, a click in the text gives it the keyboard again.
    ''' </summary>
    <Fact>
    Public Sub AClickGivesTheTextTheKeyboardAfterAMessageBox()
        Start()
        frm.TB.Text = Lao
        frm.TB.Modified = True
        Answer(Sub() frm.NewM.PerformClick(), "Cancel")
        ' OnMouseUp is protected, so it is called by reflection to raise the release of a left
        ' click in the text.
        Dim mouseUp = GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        mouseUp.Invoke(frm.TB, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.True(frm.TB.Focused)
    End Sub

    ''' <summary>
    ''' The time goes in at the caret; the rest of the text keeps its words and its size.
    ''' </summary>
    <Fact>
    Public Sub TimeDateGoesInAtTheCaret()
        Start()
        frm.TB.Text = Lao
        frm.TB.SelectAll()
        frm.TB.SelectionFont = New Font(frm.TB.Font.FontFamily, 14)
        ' The caret sits at 8, before ພີມລາວ.
        frm.TB.Select(8, 0)
        frm.TDM.PerformClick()
        Assert.StartsWith("ສະບາຍດີ ", frm.TB.Text)
        Assert.EndsWith("ພີມລາວ", frm.TB.Text)
        ' The inserted time starts at 8 and is 14 characters shorter than the text; it must parse
        ' to a moment within the last minute.
        Assert.InRange(Date.Parse(frm.TB.Text.Substring(8, frm.TB.TextLength - Lao.Length)), Now.AddMinutes(-1), Now)
        Assert.True(frm.TB.Modified)
        frm.TB.Select(frm.TB.TextLength - 6, 6)
        ' The last six characters are ພີມລາວ; size 14 shows that the insert left the font of the
        ' text after it.
        Assert.Equal(14, frm.TB.SelectionFont.Size)
    End Sub

    <Fact>
    Public Sub WordWrapTogglesAndTheNextStartAppliesIt()
        Start()
        frm.WrdWM.PerformClick()
        Assert.False(frm.TB.WordWrap)
        Assert.Equal("&Word Wrap (Off)", frm.WrdWM.Text)
        ' The toggle writes the settings at once; the other two lines keep their defaults.
        Assert.Equal({"Off", "Ascending", "English"}, File.ReadAllLines(SettingsFile))
        ' Reset deletes and rewrites the file with the same lines, so this start reads the saved
        ' Off.
        Start(File.ReadAllLines(SettingsFile))
        Assert.False(frm.TB.WordWrap)
        Assert.Equal("&Word Wrap (Off)", frm.WrdWM.Text)
        frm.WrdWM.PerformClick()
        Assert.True(frm.TB.WordWrap)
        Assert.Equal("On", File.ReadLines(SettingsFile).First())
    End Sub

    ''' <summary>
    ''' A toggle leaves the text changed or unchanged: Exit still asks to save a changed text, and
    ''' ends at once for an unchanged one.
    ''' </summary>
    <Fact>
    Public Sub WordWrapInLaoTogglesTheLaoCaptionAndKeepsTheSavePrompt()
        ' The form belongs to Run's thread, so its controls are used through frm.Invoke.
        Dim program = Run("Lao")
        frm.Invoke(Sub()
                       frm.TB.Text = Lao
                       frm.TB.Modified = True
                       frm.WrdWM.PerformClick()
                       Answer(Sub() frm.ExitM.PerformClick(), "Cancel")
                   End Sub)
        Assert.Equal("ເ&ລິ້ມຄຳຢູ່ແຖວໃໝ່ (ປິດ)", frm.WrdWM.Text)
        ' One message box, the save question for the changed text.
        Assert.Single(Seen)
        frm.Invoke(Sub()
                       frm.TB.Modified = False
                       frm.WrdWM.PerformClick()
                       Answer(Sub() frm.ExitM.PerformClick())
                   End Sub)
        Assert.Empty(Seen)
        ' With the text unchanged Exit ends at once, so the program's thread ends within ten
        ' seconds.
        Assert.True(program.Join(10000))
        ' Two toggles bring word wrap back to On, and the Lao interface stays in the third line.
        Assert.Equal({"On", "Ascending", "Lao"}, File.ReadAllLines(SettingsFile))
    End Sub
End Class
