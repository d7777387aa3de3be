Module Sorting
    ' The characters that part the items of a list. An opened file's lines end in CR LF, the
    ' text box's own in LF.
    Const separators As String = " " & vbCr & vbLf

    ''' <summary>
    ''' Sorts the items of charArr in place. The items are the runs between separators, and a
    ''' separator ends the item before it, so the last item needs the trailing space that collation
    ''' appends. The separators stay at their places, in turn, and the sorted items fill the runs
    ''' between them, so charArr keeps its length. type 0 is Combinational and 1 Alphabetical; order
    ''' 0 is ascending and 1 descending. When Line_Break finds no mapping file, the message is shown
    ''' and charArr is left untouched.
    ''' </summary>
    Public Sub controller(ByVal charArr() As Char, ByVal type As Byte, ByVal order As Byte)
        Dim items As New List(Of String)
        Dim keys As New List(Of List(Of Integer))
        Dim item As String = ""
        Dim text As String = ""
        Dim k As Integer = 0
        Dim m As Integer = 0

        For k = 0 To charArr.Length - 1
            If separators.IndexOf(charArr(k)) < 0 Then
                item = item & charArr(k)
            ElseIf item <> "" Then
                items.Add(item)
                keys.Add(key(item, type))
                item = ""
                If keys(keys.Count - 1) Is Nothing Then
                    If interfaceBit = 0 Then
                        MessageBox.Show("Could not find system file.", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("ບໍ່ສາມາດຊອກຫາລະບົບແຟ້ມໄດ້", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
            End If
        Next

        ' A bubble sort as in Line_Break. Order 0 swaps a pair whose first item compares higher,
        ' order 1 one whose first item compares lower, so equal items keep their order either way.
        For m = 0 To items.Count - 2
            For k = 0 To items.Count - 2
                If compare(keys(k), keys(k + 1)) = 1 - 2 * order Then
                    items.Reverse(k, 2)
                    keys.Reverse(k, 2)
                End If
            Next
        Next

        ' The separators are copied in their order, and before each one that ends an item the next
        ' sorted item is put.
        m = 0
        For k = 0 To charArr.Length - 1
            If separators.IndexOf(charArr(k)) >= 0 Then
                If k > 0 AndAlso separators.IndexOf(charArr(k - 1)) < 0 Then
                    text = text & items(m)
                    m = m + 1
                End If
                text = text & charArr(k)
            End If
        Next
        text.CopyTo(0, charArr, 0, charArr.Length)
    End Sub

    ''' <summary>
    ''' The values an item is compared by, one syllable after another, with -1 (below every
    ''' character) after each syllable, so that a syllable comes before the longer ones it begins.
    ''' Alphabetical takes the whole item as one syllable, its characters as written and by their
    ''' codes. Combinational takes the syllables that Line_Break ends with b = 1 and the characters
    ''' of each in the order of w, equal weights in their written order; the consonants count in
    ''' the order of the Lao alphabet. Returns Nothing when the mapping file is missing.
    ''' </summary>
    Private Function key(ByVal item As String, ByVal type As Byte) As List(Of Integer)
        Dim cols(item.Length - 1) As collLaoChar
        Dim values As New List(Of Integer)
        Dim alphabet() As Integer = {}
        Dim swap As collLaoChar
        Dim k As Integer = 0
        Dim m As Integer = 0
        Dim l As Integer = 0
        Dim start As Integer = 0
        Dim place As Integer = 0

        For k = 0 To cols.Length - 1
            cols(k) = New collLaoChar
            cols(k).u = AscW(item.Chars(k))
        Next
        If type = 0 Then
            If Line_Break.controller(cols) = 0 Then Return Nothing
            ' Group 2 of the mapping that Line_Break has just read, line 3 of the file, holds the
            ' consonants in the order of the Lao alphabet.
            alphabet = Line_Break.Mapping(2)
        End If

        For k = 0 To cols.Length - 1
            If cols(k).b = 1 Or k = cols.Length - 1 Then
                ' The syllable start..k is sorted by w as Line_Break.bubbleSort does.
                For m = start To k - 1
                    For l = start To k - 1
                        If cols(l).w > cols(l + 1).w Then
                            swap = cols(l)
                            cols(l) = cols(l + 1)
                            cols(l + 1) = swap
                        End If
                    Next
                Next
                ' A consonant counts as ກ followed by its place in the alphabet, so that ສ comes
                ' after ຈ, not after ວ as its code would put it; any other character counts by its
                ' code. Times 32 leaves room for the 29 places between ກ and the next code.
                For m = start To k
                    place = Array.IndexOf(alphabet, cols(m).u)
                    If place < 0 Then
                        values.Add(cols(m).u * 32)
                    Else
                        values.Add(AscW("ກ"c) * 32 + place)
                    End If
                Next
                values.Add(-1)
                start = k + 1
            End If
        Next
        Return values
    End Function

    ''' <summary>
    ''' Compares two keys value by value: -1 when a comes first, 1 when b does, 0 when they are the
    ''' same. A key that is the beginning of the other comes first.
    ''' </summary>
    Private Function compare(ByVal a As List(Of Integer), ByVal b As List(Of Integer)) As Integer
        Dim k As Integer = 0

        For k = 0 To Math.Min(a.Count, b.Count) - 1
            If a(k) <> b(k) Then Return Math.Sign(a(k) - b(k))
        Next
        Return Math.Sign(a.Count - b.Count)
    End Function
End Module
