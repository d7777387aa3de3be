''' <summary>
''' Translate and Dictionary Edit.
''' </summary>
Public Class DictionaryTests
    ''' <summary>
    ''' The dictionary window that the last menu click opened.
    ''' </summary>
    Private Function Dict() As TranslateModule
        ' Single throws unless exactly one TranslateModule is open, so each check also proves that
        ' the last menu click left one dictionary window.
        Return Application.OpenForms.OfType(Of TranslateModule).Single()
    End Function

    <Fact>
    Public Sub TranslateListsEveryRowOfTheSelectedWord()
        Start()
        frm.TB.Text = "ລາວ"
        frm.TB.SelectAll()
        frm.LaoEngM.PerformClick()
        Assert.Equal("ລາວ", Dict().SB.Text)
        Assert.False(Dict().EditB.Enabled)
        ' CB_SelectedIndexChanged takes TypeB from the row of found at the chosen index, here the
        ' row whose translation is Lao.
        Assert.Equal({"he", "she", "Lao"}, Dict().CB.Items.Cast(Of String))
        Dict().CB.SelectedIndex = 2
        Assert.Equal("noun", Dict().TypeB.Text)
        frm.EngLaoM.PerformClick()
        Dict().SB.Text = "House"
        Dict().GoB.PerformClick()
        ' GoB_Click chooses index 0, so CB.Text and PronB come from the first row found.
        Assert.Equal("ບ້ານ", Dict().CB.Text)
        Assert.Equal("ban", Dict().PronB.Text)
    End Sub

    ''' <summary>
    ''' Adds word to the table that edit writes and translate reads, then finds it; the word is not
    ''' in dictionary.sql, and is deleted before and after.
    ''' </summary>
    Private Sub AddThenTranslate(ByVal edit As MenuItem, ByVal translate As MenuItem, ByVal table As String, ByVal word As String, ByVal meaning As String)
        ' The key column follows the table; the one argument binds word to the single ?, and a
        ' message box it opens takes OK.
        Dim delete As Action = Sub()
                                   strSQL = "delete from " & table & " where " & If(table = "LaoEng", "LaoWord", "EngWord") & " = ?"
                                   Answer(Sub() Call New dbHandler().AllQuery(word), "OK")
                               End Sub
        ' Deleting first keeps a row left by an earlier run out of the single meaning checked
        ' below.
        delete()
        edit.PerformClick()
        Dict().SB.Text = word
        Dict().TransB.Text = meaning
        Dict().TypeB.Text = "noun"
        Dict().PronB.Text = "thot-long"
        ' EditB_Click passes SB, TransB, TypeB and PronB in the order of the insert's columns.
        Answer(Sub() Dict().EditB.PerformClick(), "OK")
        Assert.Equal("Word has been added to dictionary", Seen.Single())
        translate.PerformClick()
        Dict().SB.Text = word
        Dict().GoB.PerformClick()
        Assert.Equal({meaning}, Dict().CB.Items.Cast(Of String))
        Assert.Equal("thot-long", Dict().PronB.Text)
        delete()
    End Sub

    <Fact>
    Public Sub EditAddsAWordThatTranslateThenFinds()
        Start()
        AddThenTranslate(frm.LaoEng, frm.LaoEngM, "LaoEng", "ທົດລອງ", "trial")
        AddThenTranslate(frm.EngLao, frm.EngLaoM, "EngLao", "trial", "ທົດລອງ")
    End Sub

    <Fact>
    Public Sub AnEmptyBoxOrAMissingWordIsReportedInTheInterfaceLanguage()
        Start()
        frm.LaoEngM.PerformClick()
        ' With SB empty, noWord sets the message and GoB_Click returns before any query.
        Dict().GoB.PerformClick()
        Assert.Equal("Please enter a word", Dict().Label6.Text)
        Dict().SB.Text = "ບ້ານ"
        Dict().GoB.PerformClick()
        Dict().SB.Text = "house"
        Dict().GoB.PerformClick()
        Assert.Equal("Cannot find ""house"" in the dictionary", Dict().Label6.Text)
        ' GoB_Click clears CB and TypeB before it searches, so the rows of ບ້ານ found just before
        ' are gone.
        Assert.Empty(Dict().CB.Items)
        Assert.Equal("", Dict().TypeB.Text)

        Start("Lao")
        frm.EngLaoM.PerformClick()
        Dict().SB.Text = "ບ້ານ"
        Dict().GoB.PerformClick()
        Assert.Equal("ຄົ້ນຫາບໍ່ພົບ ""ບ້ານ"" ໃນວັດຈະນານຸກົມ", Dict().Label6.Text)
        frm.LaoEng.PerformClick()
        ' noWord stops EditB_Click before AllQuery, so no message box opens and Seen stays empty.
        Answer(Sub() Dict().EditB.PerformClick())
        Assert.Empty(Seen)
        Assert.Equal("ກະລຸນາປ້ອນຄຳສັບ", Dict().Label6.Text)
    End Sub
End Class
