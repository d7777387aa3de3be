''' <summary>
''' Find, Find Next (F3), Replace and Replace All in the FindReplace dialog.
''' </summary>
Public Class FindTests
    ''' <summary>
    ''' Puts text in the editor, clicks the menu item and returns the dialog it shows.
    ''' </summary>
    Private Function Dialog(ByVal item As MenuItem, ByVal text As String) As FindReplace
        frm.TB.Text = text
        item.PerformClick()
        Return Application.OpenForms.OfType(Of FindReplace).Single()
    End Function

    ''' <summary>
    ''' F3 as a user presses it in the editor: the menu item runs on the key press, and the key's
    ''' release then reaches the text box.
    ''' </summary>
    Private Sub F3()
        frm.FNextM.PerformClick()
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.TB, {New KeyEventArgs(Keys.F3)})
    End Sub

    <Fact>
    Public Sub FindNextAndF3StepThroughTheMatchesAndSayWhenThereIsNoMore()
        Start()
        Dim fnd = Dialog(frm.FindM, "Hello world, hello World. hello")
        fnd.FB.Text = "hello"
        fnd.FNextB.PerformClick()
        Assert.Equal("0 5", frm.TB.SelectionStart & " " & frm.TB.SelectionLength)
        Assert.True(frm.TB.Focused)
        F3()
        Assert.Equal(13, frm.TB.SelectionStart)
        F3()
        Assert.Equal(26, frm.TB.SelectionStart)
        Answer(AddressOf F3, "OK")
        Assert.Equal("Cannot find ""hello""", Seen.Single())
    End Sub

    <Fact>
    Public Sub UpStepsBackFromTheMatchBeforeAndMatchCaseSkipsOtherCases()
        Start()
        Dim fnd = Dialog(frm.FindM, "Hello world, hello World. hello")
        fnd.FB.Text = "hello"
        fnd.FNextB.PerformClick()
        fnd.FNextB.PerformClick()
        fnd.FNextB.PerformClick()
        fnd.up.Checked = True
        frm.FNextM.PerformClick()
        Assert.Equal(13, frm.TB.SelectionStart)
        ' Answered, so that a wrong "not found" box cannot stop the test.
        Answer(Sub() frm.FNextM.PerformClick())
        Assert.Equal("0 5", frm.TB.SelectionStart & " " & frm.TB.SelectionLength)
        Answer(Sub() fnd.FNextB.PerformClick(), "OK")
        Assert.Equal("Cannot find ""hello""", Seen.Single())

        fnd.Down.Checked = True
        fnd.match.Checked = True
        fnd.FB.Text = "World"
        fnd.FNextB.PerformClick()
        Assert.Equal(19, frm.TB.SelectionStart)
    End Sub

    <Fact>
    Public Sub ReplaceAndReplaceAllLeaveNoMatchBehind()
        Start()
        Dim fnd = Dialog(frm.ReplaceM, "ດີດີ ດີ ດີ")
        fnd.FB.Text = "ດີ"
        fnd.Replace.Text = "ok!"
        fnd.RepB.PerformClick()
        Assert.Equal("ok!ດີ ດີ ດີ", frm.TB.Text)
        Answer(Sub() fnd.repAll.PerformClick(), "OK")
        Assert.Equal("ok!ok! ok! ok!", frm.TB.Text)
        Assert.Equal("Cannot find ""ດີ""", Seen.Single())

        ' Find Next and Enter only select the next match; Replace then replaces that one.
        fnd = Dialog(frm.ReplaceM, "ດີ ດີ ດີ")
        fnd.FB.Text = "ດີ"
        fnd.Replace.Text = "ok!"
        fnd.FNextB.PerformClick()
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fnd.FB, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal("ດີ ດີ ດີ", frm.TB.Text)
        Assert.Equal("3 2", frm.TB.SelectionStart & " " & frm.TB.SelectionLength)
        fnd.RepB.PerformClick()
        Assert.Equal("ດີ ok! ດີ", frm.TB.Text)
    End Sub
End Class
