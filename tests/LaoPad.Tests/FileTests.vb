''' <summary>
''' File: New, Open, Save, Save As.
''' </summary>
Public Class FileTests
    ''' <summary>
    ''' Lao and English, with "é4" and "ດ" (U+0E94), both of which Mono's RTF writer puts as \'E94.
    ''' </summary>
    Const Lao As String = "ສະບາຍດີ ພີມລາວ Lao é4ດ"

    ''' <summary>
    ''' Builds the path inside a shared temp subfolder and removes any file an earlier run left
    ''' there. CreateDirectory returns the existing folder, and File.Delete does nothing when no
    ''' file is there, so each test starts without the file.
    ''' </summary>
    Private Function Temp(ByVal name As String) As String
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "LaoPadFileTests")).FullName
        File.Delete(Path.Combine(folder, name))
        Return Path.Combine(folder, name)
    End Function

    ''' <summary>
    ''' Runs once as plain text and once as .rtf, so both save paths must bring the Lao text, "é4"
    ''' and "ດ" back unchanged.
    ''' </summary>
    <Theory>
    <InlineData("lao.txt")>
    <InlineData("lao.rtf")>
    Public Sub LaoTextSurvivesSaveAsAndOpen(ByVal name As String)
        Dim saved = Temp(name)
        Start()
        frm.TB.Text = Lao
        ' Marks the text as changed, as typing would.
        frm.TB.Modified = True
        Answer(Sub() frm.SaveasM.PerformClick(), saved)
        ' The title drops the extension, so "lao.txt" and "lao.rtf" both show as "lao".
        Assert.Equal("lao - Laopad", frm.Text)
        Answer(Sub() frm.NewM.PerformClick())
        ' Just after a save, New clears the text without asking anything.
        Assert.Empty(Seen)
        Assert.Equal("", frm.TB.Text)
        Assert.Equal("Untitled - Laopad", frm.Text)
        Answer(Sub() frm.OpenM.PerformClick(), saved)
        Assert.Equal(Lao, frm.TB.Text)
        Assert.Equal("lao - Laopad", frm.Text)
    End Sub

    <Fact>
    Public Sub NewAsksToSaveAChangedTextAndCancelKeepsIt()
        Start()
        frm.TB.Text = Lao
        frm.TB.Modified = True
        Answer(Sub() frm.NewM.PerformClick(), "Cancel")
        Assert.Equal("The text in the Untitled - Laopad file has changed." & vbCrLf & vbCrLf & "Do you want to save the changes?", Seen.Single())
        ' "Yes" on an untitled text leads to Save As, and "Cancel" there keeps the text. That
        ' makes two prompts in all.
        Answer(Sub() frm.NewM.PerformClick(), "Yes", "Cancel")
        Assert.Equal(2, Seen.Count)
        Assert.Equal(Lao, frm.TB.Text)
        ' "No" discards the changes, and New empties the editor.
        Answer(Sub() frm.NewM.PerformClick(), "No")
        Assert.Equal("", frm.TB.Text)
    End Sub

    <Fact>
    Public Sub OpenSavesAChangedTextFirstAndCancelInTheDialogKeepsIt()
        Dim saved = Temp("first.txt"), other = Temp("other.txt")
        File.WriteAllLines(other, {"ພີມລາວ", "two"})
        Start()
        frm.TB.Text = Lao
        frm.TB.Modified = True
        ' Declining the save and then cancelling the open dialog leaves the changed text in place.
        Answer(Sub() frm.OpenM.PerformClick(), "No", "Cancel")
        Assert.Equal(Lao, frm.TB.Text)
        ' The three prompts are the save question, the Save As dialog for the untitled text (given
        ' `saved`) and the open dialog (given `other`).
        Answer(Sub() frm.OpenM.PerformClick(), "Yes", saved, other)
        Assert.Equal(3, Seen.Count)
        Assert.Equal(Lao, File.ReadAllLines(saved).Single())
        ' The two written lines come back joined by CR LF, with no line break after the last.
        Assert.Equal("ພີມລາວ" & vbCrLf & "two", frm.TB.Text)
        Assert.Equal("other - Laopad", frm.Text)
    End Sub

    <Fact>
    Public Sub SaveAsksForANameOnlyWhileUntitledAlsoInLao()
        Dim saved = Temp("ລາວ.txt")
        Start("Lao")
        frm.TB.Text = "one"
        Answer(Sub() frm.SaveM.PerformClick(), saved)
        ' While untitled, Save shows only the Save As dialog, and its title is in Lao.
        Assert.Equal("ບັນທຶກເປັນ", Seen.Single())
        Assert.Equal("ລາວ - ພີມລາວ", frm.Text)
        frm.TB.Text = Lao
        ' Once the file has a name, Save writes straight to it without a prompt, even though
        ' Modified was not set here.
        Answer(Sub() frm.SaveM.PerformClick())
        Assert.Empty(Seen)
        Assert.Equal(Lao, File.ReadAllLines(saved).Single())
    End Sub

    ''' <summary>
    ''' An .rtf file that cannot be read ("\'zz" is no hex code) leaves an untitled text, which
    ''' Save does not write over it. One that cannot be written (a folder now stands at its path)
    ''' keeps the text as not saved.
    ''' </summary>
    <Fact>
    Public Sub AnRtfFileThatCannotBeReadOrWrittenIsShownAndNotTakenAsSaved()
        Dim broken = Temp("broken.rtf"), saved = Temp("saved.rtf")
        File.WriteAllText(broken, "{\rtf1 \'zz ok}")
        Start()
        ' The replies are the broken path for the open dialog and then "OK" for the error box, so
        ' two prompts are expected.
        Answer(Sub() frm.OpenM.PerformClick(), broken, "OK")
        Assert.Equal(2, Seen.Count)
        Assert.Equal("Untitled - Laopad", frm.Text)
        Answer(Sub() frm.SaveM.PerformClick())
        Assert.Single(Seen)
        ' The failed open left the text untitled, so Save did not touch the unreadable file.
        Assert.Equal("{\rtf1 \'zz ok}", File.ReadAllText(broken))

        frm.TB.Text = Lao
        Answer(Sub() frm.SaveasM.PerformClick(), saved)
        File.Delete(saved)
        ' A folder at the saved path makes the next write fail.
        Directory.CreateDirectory(saved)
        frm.TB.Text = "ok"
        frm.TB.Modified = True
        Answer(Sub() frm.SaveM.PerformClick(), "OK")
        ' The folder goes before the asserts, because Temp's File.Delete would not clear a folder
        ' left by a failed run.
        Directory.Delete(saved)
        Assert.Single(Seen)
        ' After the failed write, the text still counts as changed.
        Assert.True(frm.TB.Modified)
    End Sub
End Class
