''' <summary>
''' Sort Data: Sorting.controller through Utilities > Sort Data, on the selected list.
''' </summary>
Public Class SortingTests
    Private Shared Sub SortSelection(ByVal item As MenuItem, ByVal start As Integer, ByVal length As Integer)
        frm.TB.Select(start, length)
        Answer(Sub() item.PerformClick())
    End Sub

    ''' <summary>
    ''' Only the selected items move; the space, the CR LF of an opened file and the LF stay where
    ''' they are. Descending, once chosen, gives the reverse order.
    ''' </summary>
    <Fact>
    Public Sub SortDataSortsTheSelectedListInPlace()
        Start()
        frm.TB.Text = "ລາຍການ" & vbLf & "ໂຮງ ເກ ສາ" & vbCrLf & "ກາ" & vbLf & "ຈົບ"
        SortSelection(frm.CombM, 7, 13)
        Assert.Empty(Seen)
        Assert.Equal("ລາຍການ" & vbLf & "ກາ ເກ ສາ" & vbCrLf & "ໂຮງ" & vbLf & "ຈົບ", frm.TB.Text)
        Assert.True(frm.TB.Modified)
        frm.OrderM.PerformClick()
        SortSelection(frm.AlphaM, 7, 13)
        Assert.Equal("ລາຍການ" & vbLf & "ໂຮງ ເກ ສາ" & vbCrLf & "ກາ" & vbLf & "ຈົບ", frm.TB.Text)
    End Sub

    ''' <summary>
    ''' Combinational takes a leading vowel after its consonant, the consonants in the order of the
    ''' Lao alphabet (ສ after ຈ) and the items syllable by syllable (ກາ|ເກ before ກາກ);
    ''' Alphabetical takes the characters as written, by their codes.
    ''' </summary>
    <Theory>
    <InlineData("ໄກ ຂາ ເກ ກາ", "ກາ ເກ ໄກ ຂາ", "ກາ ຂາ ເກ ໄກ")>
    <InlineData("ວາ ຊາ ສາ ຈາ", "ຈາ ສາ ຊາ ວາ", "ຈາ ຊາ ວາ ສາ")>
    <InlineData("ກາກ ກາເກ ກາ", "ກາ ກາເກ ກາກ", "ກາ ກາກ ກາເກ")>
    <InlineData("pear apple Banana", "Banana apple pear", "Banana apple pear")>
    Public Sub CombinationalAndAlphabeticalCompareDifferently(ByVal list As String, ByVal combinational As String, ByVal alphabetical As String)
        Start()
        frm.TB.Text = list
        SortSelection(frm.CombM, 0, list.Length)
        Assert.Equal(combinational, frm.TB.Text)
        frm.TB.Text = list
        SortSelection(frm.AlphaM, 0, list.Length)
        Assert.Equal(alphabetical, frm.TB.Text)
    End Sub

    <Fact>
    Public Sub WithoutTheMappingFileCombinationalSaysSoAndLeavesTheList()
        Dim mapping As String = Path.Combine(Application.StartupPath, "Sort-Break", "mapping.txt")
        Start("Lao")
        frm.TB.Text = "ຂາ ກາ"
        File.Move(mapping, mapping & ".away")
        Try
            SortSelection(frm.CombM, 0, 5)
            Assert.Equal("ບໍ່ສາມາດຊອກຫາລະບົບແຟ້ມໄດ້", Seen.Single())
            Assert.Equal("ຂາ ກາ", frm.TB.Text)
            SortSelection(frm.AlphaM, 0, 5)
            Assert.Equal("ກາ ຂາ", frm.TB.Text)
        Finally
            File.Move(mapping & ".away", mapping)
        End Try
    End Sub
End Class
