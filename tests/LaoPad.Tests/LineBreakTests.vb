''' <summary>
''' Syllable Break, Word Break and Word Count, and the syllable patterns of Line_Break
''' that rest on Sort-Break\mapping.txt. In the expected texts "|" stands for U+200B.
''' </summary>
Public Class LineBreakTests
    Private Shared Function Marked(ByVal text As String) As String
        Return text.Replace(ChrW(8203), "|")
    End Function

    <Fact>
    Public Sub SyllableBreakPutsAZeroWidthSpaceAfterEachSyllable()
        Start()
        frm.TB.Text = "ສະບາຍດີ ຂອບໃຈ ໂຮງຮຽນ ປະເທດລາວ ເຂົ້າ" & vbLf & "Hello ສະບາຍດີ world"
        Answer(Sub() frm.SyllableBreak.PerformClick())
        Assert.Empty(Seen)
        Assert.Equal("ສະ|ບາຍ|ດີ| |ຂອບ|ໃຈ| |ໂຮງ|ຮຽນ| |ປະ|ເທດ|ລາວ| |ເຂົ້າ|" & vbLf & "Hello |ສະ|ບາຍ|ດີ| world", Marked(frm.TB.Text))
        ' ໃຈ takes no optional marks, whatever ຂອບ took before it: a stray sign after it leaves it whole.
        frm.TB.Text = "ຂອບໃຈະ"
        Answer(Sub() frm.SyllableBreak.PerformClick())
        Assert.Equal("ຂອບ|ໃຈ|ະ|", Marked(frm.TB.Text))
    End Sub

    <Fact>
    Public Sub WordBreakGroupsTheSyllablesIntoTheDictionarysWords()
        Start()
        frm.TB.Text = "ສະບາຍດີ ຂອບໃຈ"
        Answer(Sub() frm.WrdBrk.PerformClick())
        Assert.Equal("ສະບາຍດີ| |ຂອບໃຈ|", Marked(frm.TB.Text))
        ' With no syllables to group, the words are as many as the syllables.
        frm.TB.Text = "ກາກາ world"
        Answer(Sub() frm.WrdBrk.PerformClick())
        Assert.Equal("ກາ|ກາ| world|", Marked(frm.TB.Text))
        ' A word that the next syllable cannot follow gives back syllables to its next shorter match.
        spellCheck = {"ກາກາ", "ກາກາກາ", "ກາໄປ"}
        frm.TB.Text = "ກາກາກາໄປ"
        Answer(Sub() frm.WrdBrk.PerformClick())
        Assert.Equal("ກາກາ|ກາໄປ|", Marked(frm.TB.Text))
    End Sub

    ''' <summary>
    ''' File > Open joins the lines with CR LF, which Mono's RichTextBox keeps in its Text.
    ''' </summary>
    <Fact>
    Public Sub WordCountShowsWordsSpacesAndParagraphsInLaoDigits()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "laopad-wordcount.txt")
        File.WriteAllText(path, "ສະບາຍດີ ຂອບໃຈ" & vbLf & "ໂຮງຮຽນ ລາວ ເຂົ້າ" & vbLf & "ມື້ນີ້ ກາກາ" & vbLf)
        Start("Lao")
        Answer(Sub() frm.OpenM.PerformClick(), path)
        Answer(Sub() frm.WordM.PerformClick(), "OK")
        File.Delete(path)
        Assert.Equal("ຈຳນວນທັງໝົດຂອງຄຳສັບ   : ໘" & vbCrLf & "ຈຳນວນທັງໝົດຂອງບ່ອນວ່າງ : ໔" & vbCrLf & "ຈຳນວນທັງໝົດຂອງຍໍ້ໜ້າ    : ໒" & vbCrLf, Seen.Single())
    End Sub

    ''' <summary>
    ''' Each code unit of an emoji, above 32767, goes through as it is.
    ''' </summary>
    <Fact>
    Public Sub TextWithAnEmojiIsBrokenCountedAndChecked()
        Start()
        frm.TB.Text = "😀 ສະບາຍດີ ປີ"
        Answer(Sub() frm.SyllableBreak.PerformClick())
        Assert.Equal("😀 |ສະ|ບາຍ|ດີ| |ປີ|", Marked(frm.TB.Text))
        Answer(Sub() frm.WordM.PerformClick(), "OK")
        Assert.StartsWith("Total number of words          : 3", Seen.Single())
        frm.SpChkM.PerformClick()
        Assert.Equal("ປີ", frm.TB.SelectedText)
    End Sub

    ''' <summary>
    ''' Each row is one kind of syllable, cut where Line_Break.controller sets b = 1.
    ''' </summary>
    <Theory>
    <InlineData("ເທດ|ເຂົ້າ|ເພື່ອນ|ເກາະ|ເປັນ|ແລະ|ໄປ|ເສັຽ|")>
    <InlineData("ໃຫຍ່|ຫວານ|ຫຼາຍ|ເຫງົາ|")>
    <InlineData("ລູກ|ດີ|ຄົນ|ຮຽນ|ພວກ|ປະ|ຄຳ|ຜົວະ|ຄວາມ|")>
    <InlineData("ບາຍ|ຂອບ|ນົກ|ມື້|ນີ້|ຈັນທ໌|")>
    <InlineData("ບໍ່|ກ່ອນ|ນ້ຳ|ບ່ໍ|")>
    Public Sub SyllablesEndAfterTheirLastSign(ByVal syllables As String)
        Dim text As String = syllables.Replace("|", "")
        Dim cols = text.Select(Function(c) New collLaoChar With {.u = AscW(c)}).ToArray()
        Assert.Equal(1, CInt(Line_Break.controller(cols)))
        Assert.Equal(syllables, String.Concat(cols.Select(Function(c, i) text(i) & If(c.b = 1, "|", ""))))
    End Sub

    ''' <summary>
    ''' The weights of a syllable, in its sorted order: the leading vowel 21, the consonant 0, the
    ''' vowels and the signs after it, the tone mark late (250).
    ''' </summary>
    <Fact>
    Public Sub WeightsPutTheConsonantFirstAndTheToneMarkLate()
        Dim cols = "ໃຫຍ່ເຂ້ົາ".Select(Function(c) New collLaoChar With {.u = AscW(c)}).ToArray()
        Line_Break.controller(cols)
        Assert.Equal({24, 1, 0, 250, 21, 0, 36, 250, 51}, cols.Select(Function(c) c.w).ToArray())
    End Sub
End Class
