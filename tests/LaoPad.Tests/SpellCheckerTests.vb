''' <summary>
''' Spell Checker and right-click spelling suggestions. ປີ and ກີນ are not in the dictionary;
''' each is one word of its own.
''' </summary>
Public Class SpellCheckerTests
    Private Function Checker() As SpellChecker
        Return Application.OpenForms.OfType(Of SpellChecker)().SingleOrDefault()
    End Function

    ''' <summary>
    ''' The colour and underline of the text at start, as the editor shows it; Mono gives inserted
    ''' text the colour WindowText, which is black.
    ''' </summary>
    Private Function Look(ByVal start As Integer, ByVal length As Integer) As String
        frm.TB.Select(start, length)
        Dim colour As Color = frm.TB.SelectionColor
        Return If(colour.ToArgb() = Color.Black.ToArgb(), "Black", colour.Name) & If(frm.TB.SelectionFont.Underline, " underlined", "")
    End Function

    ''' <summary>
    ''' Releases the right mouse button over the editor, as a right click does. Mono shows the menu
    ''' in a loop of its own; the first message that the loop handles hides the menu again.
    ''' </summary>
    Private Sub RightClick()
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        frm.BeginInvoke(Sub() GetType(ContextMenu).GetMethod("Hide", flags).Invoke(frm.ContextMenu1, Nothing))
        GetType(Control).GetMethod("OnMouseUp", flags).Invoke(frm.TB, {New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub SpellCheckerIgnoresChangesAndAddsTheWrongWordsInTextOrder()
        Start("Lao")
        frm.TB.Text = "ສະບາຍດີ ປີ ກີນ ເຂົ້າ ປີ ກີນ ລາວ ປີ ກີນ"
        frm.SpChkM.PerformClick()
        Assert.Equal("ກວດຄຳສັບລາວ", Checker().Text)
        Assert.Equal("ປີ", Checker().WordB.Text)
        Assert.Equal({"ປາ", "ປຶ້ມ", "ປະເທດ", "ດີ", "ມີ", "ວັນ"}, Checker().SugL.Items.Cast(Of String))
        Assert.Equal(8, frm.TB.SelectionStart)
        Checker().NextB.PerformClick()
        Assert.Equal("ກີນ", frm.TB.SelectedText)
        Assert.Equal("ກິນ", Checker().SugL.SelectedItem)
        Checker().ChangeB.PerformClick()
        Assert.Equal(21, frm.TB.SelectionStart)
        Checker().SugL.SelectedIndex = 2
        Checker().ChangeAll.PerformClick()
        ' Each ປະເທດ is three characters longer than the ປີ it replaces.
        Assert.Equal(27, frm.TB.SelectionStart)
        Assert.Equal("ກີນ", frm.TB.SelectedText)
        Checker().AddDict.PerformClick()
        Assert.Equal("ກີນ", Application.OpenForms.OfType(Of TranslateModule)().Single().SB.Text)
        Checker().IgnoreA.PerformClick()
        Assert.Null(Checker())
        Assert.Equal("ສະບາຍດີ ປີ ກິນ ເຂົ້າ ປະເທດ ກີນ ລາວ ປະເທດ ກີນ", frm.TB.Text)
        Assert.Equal("HotPink underlined", Look(8, 2))
        Assert.Equal("Black", Look(11, 3))
        Assert.Equal("Black", Look(21, 5))
        Assert.Equal("HotPink underlined", Look(41, 3))
    End Sub

    ''' <summary>
    ''' The positions rest on the lengths of the words before: other scripts and a line break count
    ''' too. A text with no wrong word closes the checker at once.
    ''' </summary>
    <Fact>
    Public Sub EachWrongWordIsSelectedWhereItStandsAndTheCheckerClosesAfterTheLast()
        Start()
        frm.TB.Text = "ລາວ ປີ world" & vbCrLf & "ກີນ ປີ"
        frm.SpChkM.PerformClick()
        For Each pos In {4, 14, 18}
            Assert.Equal(pos, frm.TB.SelectionStart)
            Assert.Equal(Checker().WordB.Text, frm.TB.SelectedText)
            Checker().NextB.PerformClick()
        Next
        Assert.Null(Checker())
        frm.TB.Text = "ສະບາຍດີ ລາວ"
        frm.SpChkM.PerformClick()
        Assert.Null(Checker())
    End Sub

    ''' <summary>
    ''' Only a selection holding a HotPink mark gets the suggestions; the selection is kept.
    ''' </summary>
    <Fact>
    Public Sub RightClickOnAMarkedWordOffersItsSuggestionsAndReplacesIt()
        Start()
        frm.TB.Text = "ສະບາຍດີ ປີ ກີນ"
        frm.SpChkM.PerformClick()
        frm.TB.Select(0, 7)
        RightClick()
        Assert.False(frm.sug1.Visible Or frm.addDic.Visible)
        Assert.True(frm.SelectAllM1.Visible)
        Assert.NotNull(Checker())
        frm.TB.Select(8, 2)
        RightClick()
        Assert.Null(Checker())
        Assert.Equal({"ປາ", "ປຶ້ມ", "ປະເທດ", "ດີ", "ມີ", "ວັນ"}, {frm.sug1, frm.sug2, frm.sug3, frm.sug4, frm.sug5, frm.sug6}.Where(Function(m) m.Visible).Select(Function(m) m.Text))
        Assert.True(frm.addDic.Visible)
        Assert.False(frm.SelectAllM1.Visible)
        frm.addDic.PerformClick()
        Assert.Equal("ປີ", Application.OpenForms.OfType(Of TranslateModule)().Single().SB.Text)
        frm.sug3.PerformClick()
        Assert.Equal("ສະບາຍດີ ປະເທດ ກີນ", frm.TB.Text)
        Assert.Equal("Black", Look(8, 5))
    End Sub

    ''' <summary>
    ''' A word added from the right-click menu is known to the next check at once. Its row is
    ''' deleted before and after.
    ''' </summary>
    <Fact>
    Public Sub AWordAddedFromTheRightClickMenuIsNoLongerMarked()
        Dim delete As Action = Sub()
                                   strSQL = "delete from LaoEng where LaoWord = ?"
                                   Answer(Sub() Call New dbHandler().AllQuery("ກັບ"), "OK")
                               End Sub
        delete()
        Start()
        frm.TB.Text = "ສະບາຍດີ ກັບ ປີ"
        frm.SpChkM.PerformClick()
        frm.TB.Select(8, 3)
        RightClick()
        frm.addDic.PerformClick()
        Application.OpenForms.OfType(Of TranslateModule)().Single().TransB.Text = "with"
        Answer(Sub() Application.OpenForms.OfType(Of TranslateModule)().Single().EditB.PerformClick(), "OK")
        frm.SpChkM.PerformClick()
        Assert.Equal("ປີ", Checker().WordB.Text)
        Assert.Equal("Black", Look(8, 3))
        delete()
    End Sub

    ''' <summary>
    ''' After the checker has changed words, a second check marks what a check of the same text
    ''' afresh marks.
    ''' </summary>
    <Fact>
    Public Sub ASecondCheckAfterChangesMarksAsAFreshCheck()
        Dim marks As Func(Of String()) = Function() errorDetection.errors.Select(Function(i) errorDetection.words(i).txt).ToArray()
        Start()
        frm.TB.Text = "ສະບາຍດີ ຫລາຍ ຂ້ອຍ ໝາ ຫລາຍ ໝາ ຂອບໃຈ ຫລາຍ ເສືອ ໝູ ເສືອ"
        frm.SpChkM.PerformClick()
        For Each button In {Checker().NextB, Checker().IgnoreA, Checker().ChangeB, Checker().NextB, Checker().ChangeAll, Checker().NextB}
            button.PerformClick()
        Next
        Assert.Null(Checker())
        Dim text = frm.TB.Text
        frm.SpChkM.PerformClick()
        Dim second = marks()
        Start()
        frm.TB.Text = text
        frm.SpChkM.PerformClick()
        Assert.Equal({"ຫລາຍ", "ໝາ", "ໝາ", "ຫລາຍ", "ໝູ"}, marks())
        Assert.Equal(marks(), second)
    End Sub
End Class
