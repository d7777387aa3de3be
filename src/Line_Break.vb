''' <summary>
''' Marks break points and assigns ordering weights for a run of character codes, working in place
''' on the caller's collLaoChar array. controller copies each u into input, runs loadMapping,
''' classifyInput, filterInput, reOrder, testConditions and unFilterInput in that order, then copies
''' b and w back. classifyInput tags entries with category codes in pb from twelve tables read from
''' a file. filterInput moves codes 3713 to 3805 into list with their original index in ps, reOrder
''' sorts some runs by weight, and testConditions matches fifteen patterns to place breaks and final
''' weights. All steps share the module fields, and each call rebuilds them.
''' </summary>
Module Line_Break
    ''' <summary>
    ''' Working copy of the caller's codes. controller sizes it one longer than the caller's array,
    ''' and that last entry never gets a u from the caller.
    ''' </summary>
    Dim input() As LaoChar
    ''' <summary>
    ''' Holds only the entries whose u is 3713 to 3805, in their input order, followed by two extra
    ''' entries; filterInput rebuilds it on every call and unFilterInput reads it back.
    ''' </summary>
    Dim list() As LaoChar
    ''' <summary>
    ''' Slots 0 to 11 hold the code tables that initMapping sizes, loadMapping fills and
    ''' classifyInput reads. Being Friend, they stay readable after a call.
    ''' </summary>
    Friend Mapping(12)() As Integer
    ''' <summary>
    ''' Shared counter: controller stores the caller's length in it, and filterInput reuses it first
    ''' for the in-range total and then as the write index into list.
    ''' </summary>
    Dim count As Integer = 0

    ''' <summary>
    ''' Returns 0 without touching array when the mapping file is missing, else 1 after writing b
    ''' and w into every element. Only u is read from array. Codes outside 3713 to 3805 never reach
    ''' list, so they come back with the b set by filterInput and the w set by classifyInput.
    ''' </summary>
    Public Function controller(ByVal array() As collLaoChar) As Byte
        Dim k As Integer = 0

        ' Exit Function leaves the Byte result at its default of 0, which is the only failure
        ' signal the caller gets.
        If loadMapping() = 0 Then
            Exit Function
        Else
            count = array.Length
            ' ReDim input(count) makes count + 1 slots, indices 0 to count; for a caller array of
            ' 3 that is 4 slots, and the loop below gives each one a new LaoChar, the extra slot
            ' too.
            ReDim input(count)
            For k = 0 To count
                input(k) = New LaoChar
            Next
            ' Only u is copied, so pb, b and w start from a fresh LaoChar for every entry on every
            ' call.
            For k = 0 To count - 1
                input(k).u = array(k).u
            Next

            ' The order matters: filterInput reads the pb and w that classifyInput set, reOrder
            ' and testConditions work on the list it builds, and unFilterInput needs the ps
            ' indices it recorded.
            classifyInput()
            filterInput()
            reOrder()
            testConditions()
            unFilterInput()

            ' Runs to array.Length - 1, so the extra input slot is never copied back.
            For k = 0 To array.Length - 1
                array(k).b = input(k).b
                array(k).w = input(k).w
            Next

            Return 1
        End If
    End Function

    ''' <summary>
    ''' Returns 1 after reading all tables, 0 if the file does not exist. The file is read as a
    ''' fixed layout: two leading bytes, then the twelve tables in slot order, each value two bytes
    ''' with the low byte first, and four discarded bytes between tables. That is 2 + 75 * 2 + 11 *
    ''' 4 = 196 bytes, and the loop bounds must match the sizes in initMapping.
    ''' </summary>
    Private Function loadMapping() As Byte
        Dim k As Integer = 0
        Dim path As String = Application.StartupPath & "\Sort-Break" & "\mapping.txt"

        ' Only existence is checked before reading. If the file ends early, FileStream.ReadByte
        ' returns -1, so a missing pair reads as -1 + -1 * 256 = -257 rather than raising an
        ' error.
        If System.IO.File.Exists(path) Then
            Dim file As New System.IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)

            ' initMapping must run before the reads, because it allocates the arrays the loops
            ' index into; each load also replaces the tables from an earlier call.
            initMapping()
            ' The first two bytes of the file are skipped without being checked.
            file.ReadByte()
            file.ReadByte()
            ' Each value is a 16-bit pair with the low byte first, and the two ReadByte calls are
            ' evaluated left to right. For example, bytes 129 and 14 give 129 + 14 * 256 = 3713.
            For k = 0 To 4
                Mapping(0)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            ' Four bytes separate each table from the next and are discarded; the same skip recurs
            ' before every later table.
            For k = 0 To 3
                file.ReadByte()
            Next k
            For k = 0 To 0
                Mapping(1)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            ' Table 2 holds 29 values. classifyInput turns a value's index into its code (index
            ' times 10), so the order of these values in the file fixes their codes.
            For k = 0 To 28
                Mapping(2)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            For k = 0 To 3
                Mapping(3)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            For k = 0 To 1
                Mapping(4)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            ' Table 5's seven values, in file order, become codes 11 to 17 in classifyInput.
            For k = 0 To 6
                Mapping(5)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            For k = 0 To 3
                Mapping(6)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            ' Tables 7 and 8 each hold three values, which become codes 21 to 23 and 31 to 33 by
            ' position.
            For k = 0 To 2
                Mapping(7)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            For k = 0 To 2
                Mapping(8)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            For k = 0 To 7
                Mapping(9)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            For k = 0 To 5
                Mapping(10)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            For k = 0 To 3
                file.ReadByte()
            Next k
            ' Table 11's three values become codes 41 to 43 by position.
            For k = 0 To 2
                Mapping(11)(k) = file.ReadByte + file.ReadByte * 256
            Next k
            ' The stream is closed only on this path, after the last table is read.
            file.Close()
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Allocates the twelve tables at fixed lengths; New Integer(n) {} makes n + 1 elements, so
    ''' Mapping(2) holds 29. loadMapping and classifyInput loop over these same lengths, so a change
    ''' here must be made in all three places.
    ''' </summary>
    Private Sub initMapping()
        Mapping(0) = New Integer(4) {}
        Mapping(1) = New Integer(0) {}
        Mapping(2) = New Integer(28) {}
        Mapping(3) = New Integer(3) {}
        Mapping(4) = New Integer(1) {}
        Mapping(5) = New Integer(6) {}
        Mapping(6) = New Integer(3) {}
        Mapping(7) = New Integer(2) {}
        Mapping(8) = New Integer(2) {}
        Mapping(9) = New Integer(7) {}
        Mapping(10) = New Integer(5) {}
        Mapping(11) = New Integer(2) {}
    End Sub

    ''' <summary>
    ''' For every input entry, the extra last one included, compares u with each table in slot order
    ''' and appends one code per match to pb. It also sets a first-stage weight w for some groups,
    ''' and when more than one applies, the later table's weight is the one kept.
    ''' </summary>
    Private Sub classifyInput()
        Dim k As Integer = 0
        Dim j As Integer = 0
        Dim m As Integer = 0

        For k = 0 To input.Length - 1
            ' j is the next free pb slot and restarts per entry. A u found at index 3 of table 2
            ' and also in table 9 ends with pb(0) = 30 and pb(1) = 55, which is why later code
            ' looks for 55 in pb(1) to pb(3).
            j = 0
            m = 0

            ' Table 0 gives index plus one, codes 1 to 5; these are the lead codes that
            ' conditionOne to conditionSeven, conditionThirteen and conditionFourteen accept as a
            ' pattern's first entry.
            Do
                If input(k).u = Mapping(0)(m) Then
                    input(k).pb(j) = m + 1
                    j = j + 1
                End If
                m = m + 1
            Loop Until m = 5

            m = 0
            ' Table 1 has a single value, coded 51. The patterns take a 51 only when the entry
            ' after it holds one of seven chosen base codes.
            Do
                If input(k).u = Mapping(1)(m) Then
                    input(k).pb(j) = 51
                    j = j + 1
                End If
                m = m + 1
            Loop Until m = 1

            m = 0
            ' Base codes are index times 10, so 0, 10, ... 280. Of all the codes set here, only
            ' these are multiples of 10, which the Mod 10 = 0 tests in reOrder and the patterns
            ' rely on.
            Do
                If input(k).u = Mapping(2)(m) Then
                    input(k).pb(j) = m * 10
                    j = j + 1
                End If
                m = m + 1
            Loop Until m = 29

            m = 0
            Do
                ' Table 3 values get code 52, the optional entry right after a base in every
                ' pattern.
                If input(k).u = Mapping(3)(m) Then
                    input(k).pb(j) = 52
                    j = j + 1
                End If
                ' This test compares u with a fixed number, not a table entry, and gives the same
                ' result on each of the four passes; its w = 1 may be replaced by a later table's
                ' weight.
                If input(k).u = 3772 Then input(k).w = 1
                m = m + 1
            Loop Until m = 4

            m = 0
            Do
                ' Table 4 gives code 53, which conditionEight requires, and first-stage weight 2.
                If input(k).u = Mapping(4)(m) Then
                    input(k).pb(j) = 53
                    j = j + 1
                    input(k).w = 2
                End If
                m = m + 1
            Loop Until m = 2

            m = 0
            Do
                ' Table 5 gives 11 + m, so 11 to 17, with weight 3; these codes can open a run in
                ' reOrder.
                If input(k).u = Mapping(5)(m) Then
                    input(k).pb(j) = 11 + m
                    j = j + 1
                    input(k).w = 3
                End If
                m = m + 1
            Loop Until m = 7

            m = 0
            Do
                ' Table 6 gives code 54 with weight 4.
                If input(k).u = Mapping(6)(m) Then
                    input(k).pb(j) = 54
                    j = j + 1
                    input(k).w = 4
                End If
                m = m + 1
            Loop Until m = 4

            m = 0
            Do
                ' Table 7 gives 21 to 23. The 3773 test, like the 3772 test above, does not depend
                ' on a table match.
                If input(k).u = Mapping(7)(m) Then
                    input(k).pb(j) = 21 + m
                    j = j + 1
                End If
                If input(k).u = 3773 Then input(k).w = 5
                m = m + 1
            Loop Until m = 3

            m = 0
            Do
                ' Table 8 gives 31 to 33. u = 3762 gets weight 6, the largest of the weights set
                ' here, so within a sorted run it ends up after entries with lower weights.
                If input(k).u = Mapping(8)(m) Then
                    input(k).pb(j) = 31 + m
                    j = j + 1
                End If
                If input(k).u = 3762 Then input(k).w = 6
                m = m + 1
            Loop Until m = 3

            m = 0
            Do
                ' Table 9 gives 55 with no weight; the patterns look for it only in pb(1) to
                ' pb(3).
                If input(k).u = Mapping(9)(m) Then
                    input(k).pb(j) = 55
                    j = j + 1
                End If
                m = m + 1
            Loop Until m = 8

            m = 0
            Do
                ' Table 10 gives 56 with no weight; the patterns take a 56 only when the next
                ' entry's pb(0) is 43.
                If input(k).u = Mapping(10)(m) Then
                    input(k).pb(j) = 56
                    j = j + 1
                End If
                m = m + 1
            Loop Until m = 6

            m = 0
            Do
                ' Table 11 gives 41 to 43. They stop a run in reOrder, and most patterns take them
                ' as final trailers with weight 300.
                If input(k).u = Mapping(11)(m) Then
                    input(k).pb(j) = 41 + m
                    j = j + 1
                End If
                m = m + 1
            Loop Until m = 3
        Next
    End Sub
    ''' <summary>
    ''' Builds list from the entries whose u is 3713 to 3805 inclusive, recording each one's input
    ''' index in ps so unFilterInput can put it back. It also sets b on input entries at the edges
    ''' of each in-range run. Entries outside the range never enter list, so reOrder and
    ''' testConditions never see or move them.
    ''' </summary>
    Private Sub filterInput()
        Dim k As Integer = 0
        Dim m As Integer = 0
        Dim j As Integer = 0

        ' The first pass only counts, to size list.
        count = 0
        For k = 0 To input.Length - 1
            If input(k).u >= 3713 And input(k).u <= 3805 Then count = count + 1
        Next k
        ' Upper bound count + 1 gives count + 2 slots, the real entries plus two new LaoChar
        ' entries at the end. With 5 in-range entries list has 7 slots, 0 to 6, and the lookahead
        ' reads in the patterns land in slots 5 and 6.
        ReDim list(count + 1)
        For k = 0 To list.Length - 1
            list(k) = New LaoChar
        Next k
        ' count is reset and reused as the write index, and it ends equal to the in-range total
        ' again.
        count = 0
        For k = 0 To input.Length - 1
            If input(k).u >= 3713 And input(k).u <= 3805 Then
                list(count).u = input(k).u
                list(count).w = input(k).w
                ' ps links the entry to its input slot; bubbleSort swaps ps values back so that
                ' each list slot keeps its original ps.
                list(count).ps = k
                list(count).pb = input(k).pb
                count = count + 1
            Else
                ' count <> 0 means an in-range entry has already been seen, which also keeps k - 1
                ' from being -1. Breaks are set on both sides of a run: after its last entry, and
                ' on an outside entry that comes right before a run, the first run too.
                If count <> 0 Then
                    If input(k - 1).u >= 3713 And input(k - 1).u <= 3805 Then input(k - 1).b = 1
                End If
                ' Guards the k + 1 read at the last input entry.
                If k + 1 <= input.Length - 1 Then
                    If input(k + 1).u >= 3713 And input(k + 1).u <= 3805 Then input(k).b = 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Starts a run at each entry whose first code is 52, 53, 54, 11–17, 23 or 31. The run extends
    ''' until one of these: an entry with a base code in pb(0) to pb(3), an entry whose first code
    ''' is 32, 33, 41–43 or 1–5, or the first extra entry. The run end is left out of the sort.
    ''' These are the classifyInput weights (1 to 6), not the final ones.
    ''' </summary>
    Private Sub reOrder()
        Dim k As Integer = 0
        Dim start As Integer = 0
        Dim stop1 As Integer = 0

        start = 0
        stop1 = 0
        For k = 0 To list.Length - 1
            ' VB's And binds tighter than Or, so the 11 to 17 test reads as one range check among
            ' the start codes.
            If list(k).pb(0) = 52 Or list(k).pb(0) = 53 Or list(k).pb(0) = 54 Or (list(k).pb(0) >= 11) And list(k).pb(0) <= 17 Or list(k).pb(0) = 23 Or list(k).pb(0) = 31 Then
                start = k
                ' VB's And does not short-circuit, so every term is evaluated on each step. The
                ' start entry itself must pass, so a start entry that also carries a base code or
                ' a 41 to 43 gives an empty run. k < list.Length - 2 stops the walk at the first
                ' extra entry.
                Do While (list(k).pb(0) Mod 10) <> 0 And (list(k).pb(1) Mod 10) <> 0 And (list(k).pb(2) Mod 10) <> 0 And _
                    (list(k).pb(3) Mod 10) <> 0 And list(k).pb(0) <> 32 And list(k).pb(0) <> 33 And list(k).pb(0) <> 41 And list(k).pb(0) <> 42 And _
                    list(k).pb(0) <> 43 And (k < list.Length - 2) And (list(k).pb(0) < 1 Or list(k).pb(0) > 5)
                    ' This moves the For variable too, so after Next the scan resumes just past
                    ' the stop entry, which is never tested as a start.
                    k = k + 1
                Loop
                stop1 = k
                ' stop1 - 1 leaves the stop entry out of the sort. When the walk stops at start
                ' itself, last is start - 1 and bubbleSort's loops run zero times.
                bubbleSort(start, stop1 - 1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sorts list(start) to list(last) by ascending w and swaps only on a strict greater-than, so
    ''' equal weights keep their order. The ps values are swapped against the objects, so each slot
    ''' keeps its ps. With w 3 at ps 4 and w 1 at ps 5, after the swap the w = 1 entry carries ps 4
    ''' and unFilterInput writes it to input(4).
    ''' </summary>
    Private Sub bubbleSort(ByVal start As Integer, ByVal last As Integer)
        Dim m As Integer = 0
        Dim l As Integer = 0
        Dim position As Integer = 0
        Dim swap As LaoChar

        ' A one-entry range needs no sort; with last below start the For loops simply do not run.
        If start <> last Then
            ' last - start sweeps are enough, since each sweep carries the heaviest remaining
            ' entry to the end of the range.
            For m = start To last - 1
                For l = start To last - 1
                    If list(l).w > list(l + 1).w Then
                        position = list(l).ps
                        list(l).ps = list(l + 1).ps
                        list(l + 1).ps = position
                        swap = list(l)
                        list(l) = list(l + 1)
                        list(l + 1) = swap
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Pattern: a lead code 1 to 3, an optional 51, then a base. matched becomes 1 once the base is
    ''' taken, and the optional 52, 11 or 12, 54, 31, 55, 56-before-43 and 41 to 43 entries after it
    ''' are taken in that fixed order, each setting oFlag. start is ByRef and ends one past the last
    ''' entry taken, even on failure. With collBit = 0 nothing is written; with 1 each entry taken
    ''' gets its final weight.
    ''' </summary>
    Private Function conditionOne(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 1 Or list(start).pb(0) = 2 Or list(start).pb(0) = 3 Then
            ' Final weights shared by all the patterns: a lead becomes 20 + code (21 to 25), 51
            ' becomes 1, the base 0, 52 usually 2, 11 to 17 become 31 to 37, 21 to 23 become 41 to
            ' 43, 31 to 33 become 51 to 53, 55 and 56 become 200, 54 becomes 250, and 41 to 43
            ' become 300.
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            ' The 51 is taken only if the entry after it holds one of the seven listed base codes.
            ' Otherwise start stays on it, and the base test below fails unless that entry also
            ' carries a base in pb(1).
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            ' pb(1) is checked as well, because a u that is also in table 0 or 1 gets that table's
            ' code in pb(0) first.
            If (list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0) Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                matched = 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                    oFlag = 1
                End If
                ' Only 11 and 12, weights 31 and 32, are taken here; the other codes from 11 to 17
                ' belong to other patterns.
                If list(start).pb(0) = 11 Or list(start).pb(0) = 12 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 31 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    oFlag = 1
                End If
                ' 55 is looked for only in pb(1) to pb(3), never in pb(0), so a u found in table 9
                ' alone never matches here.
                If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                ' A 56 counts only with a 43 right after it, and only the 56 is taken here; the 43
                ' is then taken by the 41 to 43 test below.
                If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 300
                    start = start + 1
                    oFlag = 1
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern: lead 1, optional 51, base, optional 52, then 13 or 14, an optional 54, and an entry
    ''' with 22 in pb(1), where matched is set. The 55, 56-before-43 and 41 to 43 trailers after it
    ''' set oFlag. If the 13 or 14 is missing, it returns 0 with start already past the base.
    ''' </summary>
    Private Function conditionTwo(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 1 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If (list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0) Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If
                If list(start).pb(0) = 13 Or list(start).pb(0) = 14 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    If list(start).pb(0) = 54 Then
                        If collBit = 1 Then list(start).w = 250
                        start = start + 1
                    End If
                    ' 22 is tested in pb(1), so the entry must also hold a code from an earlier
                    ' table in pb(0); its weight is 20 + 22 = 42.
                    If list(start).pb(1) = 22 Then
                        If collBit = 1 Then list(start).w = 20 + list(start).pb(1)
                        start = start + 1
                        matched = 1
                        If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                            If collBit = 1 Then list(start).w = 200
                            start = start + 1
                            oFlag = 1
                        End If
                        If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                            If collBit = 1 Then list(start).w = 200
                            start = start + 1
                            oFlag = 1
                        End If
                        If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                            If collBit = 1 Then list(start).w = 300
                            start = start + 1
                            oFlag = 1
                        End If
                    End If
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern: lead 1, optional 51, base, optional 52, optional 31, then a required 32. oFlag is
    ''' never set, so a win by this pattern never triggers the give-back in testConditions.
    ''' </summary>
    Private Function conditionThree(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 1 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If (list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0) Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If
                If list(start).pb(0) = 31 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                End If
                If list(start).pb(0) = 32 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    matched = 1
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern: lead 1, optional 51, base, optional 52, required 16, optional 54, required 31,
    ''' where matched is set; the 55, 56-before-43 and 41 to 43 trailers after it set oFlag.
    ''' </summary>
    Private Function conditionFour(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 1 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If (list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0) Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If
                If list(start).pb(0) = 16 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    If list(start).pb(0) = 54 Then
                        If collBit = 1 Then list(start).w = 250
                        start = start + 1
                    End If
                    If list(start).pb(0) = 31 Then
                        If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                        start = start + 1
                        matched = 1
                        If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                            If collBit = 1 Then list(start).w = 200
                            start = start + 1
                            oFlag = 1
                        End If
                        If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                            If collBit = 1 Then list(start).w = 200
                            start = start + 1
                            oFlag = 1
                        End If
                        If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                            If collBit = 1 Then list(start).w = 300
                            start = start + 1
                            oFlag = 1
                        End If
                    End If
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern: lead 1 or 2, optional 51, base, optional 52, required 17, optional 54, then an
    ''' entry carrying 55 in pb(1) to pb(3), where matched is set; only the 56-before-43 and 41 to
    ''' 43 trailers set oFlag.
    ''' </summary>
    Private Function conditionFive(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 1 Or list(start).pb(0) = 2 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If (list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0) Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If
                If list(start).pb(0) = 17 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    If list(start).pb(0) = 54 Then
                        If collBit = 1 Then list(start).w = 250
                        start = start + 1
                    End If
                    If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                        If collBit = 1 Then list(start).w = 200
                        start = start + 1
                        matched = 1
                        If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                            If collBit = 1 Then list(start).w = 200
                            start = start + 1
                            oFlag = 1
                        End If
                        If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                            If collBit = 1 Then list(start).w = 300
                            start = start + 1
                            oFlag = 1
                        End If
                    End If
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern: lead 1, optional 51, base, then an optional 52, 17 and 54 in that order, and a
    ''' required 23. An entry out of that order, such as a 54 before the 17, leaves start on the 17
    ''' and the 23 test fails. oFlag is never set.
    ''' </summary>
    Private Function conditionThirteen(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 1 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If
                If list(start).pb(0) = 17 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                End If
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                End If
                If list(start).pb(0) = 23 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    matched = 1
                    start = start + 1
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern: lead 3, optional 51, base, optional 52, required 17, where matched is set. An
    ''' optional 54 and then a 55 are taken and weighted but do not set oFlag, so testConditions
    ''' never gives them back.
    ''' </summary>
    Private Function conditionFourteen(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 3 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If (list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0) Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If
                If list(start).pb(0) = 17 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    matched = 1
                    If list(start).pb(0) = 54 Then
                        If collBit = 1 Then list(start).w = 250
                        start = start + 1
                    End If
                    If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                        If collBit = 1 Then list(start).w = 200
                        start = start + 1
                    End If
                End If
            End If
        End If
        Return matched
    End Function


    ''' <summary>
    ''' Pattern: lead 2 or 3, optional 51, base, optional 52, optional 54, required 32; it has no
    ''' trailers and never sets oFlag.
    ''' </summary>
    Private Function conditionSix(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 2 Or list(start).pb(0) = 3 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                End If
                If list(start).pb(0) = 32 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    matched = 1
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern: lead 4 or 5, optional 51, base; matched is set as soon as the base is taken, so a
    ''' lead and a base alone already match. Every later entry it takes (52, 54, 21 in pb(2),
    ''' 56-before-43, 41 to 43) sets oFlag.
    ''' </summary>
    Private Function conditionSeven(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 4 Or list(start).pb(0) = 5 Then
            If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
            start = start + 1
            If list(start).pb(0) = 51 Then
                If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                    list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                    list(start + 1).pb(0) = 230 Then
                    If collBit = 1 Then list(start).w = 1
                    start = start + 1
                End If
            End If
            If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
                matched = 1
                If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                    oFlag = 1
                End If
                ' 21 is checked in pb(2), so the entry must have matched two earlier tables; its
                ' weight is 20 + 21 = 41.
                If list(start).pb(2) = 21 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(2)
                    start = start + 1
                    oFlag = 1
                End If
                If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 300
                    start = start + 1
                    oFlag = 1
                End If
            End If
        End If
        Return matched
    End Function

    ''' <summary>
    ''' Pattern without a lead: optional 51, base, optional 52, required 53, where matched is set;
    ''' the 54, 55, 56-before-43 and 41 to 43 trailers set oFlag.
    ''' </summary>
    Private Function conditionEight(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 51 Then
            If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                list(start + 1).pb(0) = 230 Then
                If collBit = 1 Then list(start).w = 1
                start = start + 1
            End If
        End If
        If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
            If collBit = 1 Then list(start).w = 0
            start = start + 1
            If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                If collBit = 1 Then list(start).w = 2
                start = start + 1
            End If
            If list(start).pb(0) = 53 Then
                ' 53 - 27 gives weight 26, between the lead weights 21 to 25 and the 31 to 37
                ' given to codes 11 to 17.
                If collBit = 1 Then list(start).w = list(start).pb(0) - 27
                start = start + 1
                matched = 1
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 300
                    start = start + 1
                    oFlag = 1
                End If
            End If
        End If
        Return matched
    End Function
    ''' <summary>
    ''' Pattern without a lead: optional 51, base, optional 52, then one of 11 to 15, where matched
    ''' is set; the 54, 31, 55, 56-before-43 and 41 to 43 trailers set oFlag.
    ''' </summary>
    Private Function conditionNine(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 51 Then
            If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                list(start + 1).pb(0) = 230 Then
                If collBit = 1 Then list(start).w = 1
                start = start + 1
            End If
        End If
        If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
            If collBit = 1 Then list(start).w = 0
            start = start + 1
            If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                ' Here, as in conditionFifteen, a 52 gets weight 0, the same as the base; the
                ' other patterns give it 2.
                If collBit = 1 Then list(start).w = 0
                start = start + 1
            End If
            If list(start).pb(0) >= 11 And list(start).pb(0) <= 15 Then
                If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                start = start + 1
                matched = 1
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 31 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 300
                    start = start + 1
                    oFlag = 1
                End If
            End If
        End If

        Return matched
    End Function
    ''' <summary>
    ''' Pattern without a lead: optional 51, base, optional 52, 16 or 17, optional 54, an optional
    ''' 21 in pb(2), then a required 55 in pb(1) to pb(3), where matched is set. The 56-before-43
    ''' and 41 to 43 trailers set oFlag.
    ''' </summary>
    Private Function conditionTen(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        Dim after17 As Byte = 0
        If list(start).pb(0) = 51 Then
            If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                list(start + 1).pb(0) = 230 Then
                If collBit = 1 Then list(start).w = 1
                start = start + 1
            End If
        End If
        If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
            If collBit = 1 Then list(start).w = 0
            start = start + 1
            If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                If collBit = 1 Then list(start).w = 2
                start = start + 1
            End If
            If list(start).pb(0) = 16 Or list(start).pb(0) = 17 Then
                ' after17 allows the 21 step only after a 17, never after a 16.
                If list(start).pb(0) = 17 Then after17 = 1
                If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                start = start + 1
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                End If
                If after17 = 1 Then
                    If list(start).pb(2) = 21 Then
                        If collBit = 1 Then list(start).w = 20 + list(start).pb(2)
                        start = start + 1
                    End If
                End If
                If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    matched = 1
                    If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                        If collBit = 1 Then list(start).w = 200
                        start = start + 1
                        oFlag = 1
                    End If
                    If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                        If collBit = 1 Then list(start).w = 300
                        start = start + 1
                        oFlag = 1
                    End If
                End If
            End If
        End If
        Return matched
    End Function
    ''' <summary>
    ''' Pattern without a lead: optional 51, base, optional 52 (weight 0), required 16, optional 54,
    ''' a required 21 in pb(2), then a required 32. matched is set only on the 32, and it has no
    ''' trailers or oFlag.
    ''' </summary>
    Private Function conditionFifteen(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 51 Then
            If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                list(start + 1).pb(0) = 230 Then
                If collBit = 1 Then list(start).w = 1
                start = start + 1
            End If
        End If
        If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
            If collBit = 1 Then list(start).w = 0
            start = start + 1
            If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                If collBit = 1 Then list(start).w = 0
                start = start + 1
            End If
            If list(start).pb(0) = 16 Then
                If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                start = start + 1
                If list(start).pb(0) = 54 Then
                    If collBit = 1 Then list(start).w = 250
                    start = start + 1
                End If
                If list(start).pb(2) = 21 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(2)
                    start = start + 1
                    If list(start).pb(0) = 32 Then
                        If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                        start = start + 1
                        matched = 1
                    End If
                End If
            End If
        End If
        Return matched
    End Function
    ''' <summary>
    ''' Pattern without a lead: optional 51, base, a 52 taken under a lookahead rule, optional 54,
    ''' then either a 21 in pb(2) or an entry with 22 in pb(1) or 23 in pb(0). matched is set on
    ''' that entry, and the 55, 56-before-43 and 41 to 43 trailers after it set oFlag.
    ''' </summary>
    Private Function conditionEleven(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 51 Then
            If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                list(start + 1).pb(0) = 230 Then
                If collBit = 1 Then list(start).w = 1
                start = start + 1
            End If
        End If
        If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
            If collBit = 1 Then list(start).w = 0
            start = start + 1
            ' A 52 that also carries 21 in pb(2) is consumed as a 52 only when one of two things
            ' follows, optionally past a 54. The first is a 21 and then a 55; the second is a 23
            ' or a pb(1) of 22. Otherwise start stays on it, and the 21 test below takes it as a
            ' 21. ahead is only a lookahead index.
            If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                Dim ahead As Integer = start
                If list(ahead).pb(2) = 21 Then
                    If list(ahead + 1).pb(0) = 54 Then
                        ahead = ahead + 1
                    End If
                    If list(ahead + 1).pb(2) = 21 Then
                        If list(ahead + 2).pb(1) = 55 Or list(ahead + 2).pb(2) = 55 Or list(ahead + 2).pb(3) = 55 Then
                            If collBit = 1 Then list(start).w = 2
                            start = start + 1
                        End If
                    Else
                        If list(ahead + 1).pb(0) = 23 Or list(ahead + 1).pb(1) = 22 Then
                            If collBit = 1 Then list(start).w = 2
                            start = start + 1
                        End If
                    End If
                Else
                    If collBit = 1 Then list(start).w = 2
                    start = start + 1
                End If

            End If
            If list(start).pb(0) = 54 Then
                If collBit = 1 Then list(start).w = 250
                start = start + 1
            End If
            If list(start).pb(2) = 21 Then
                If collBit = 1 Then list(start).w = 20 + list(start).pb(2)
                start = start + 1
                matched = 1
                ' After the 21, a 31 or 23 may follow as a trailer that sets oFlag.
                If list(start).pb(0) = 31 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    oFlag = 1
                ElseIf list(start).pb(0) = 23 Or list(start).pb(0) = 31 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    start = start + 1
                    oFlag = 1
                ElseIf list(start).pb(0) = 33 Then
                    If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                    matched = 0
                    oFlag = 0
                    If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                        If collBit = 1 Then list(start).w = 200
                        start = start + 1
                        matched = 1
                    End If
                End If
                ' After a 33 that failed, these checks can still move start and set oFlag, but
                ' matched stays 0.
                If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 300
                    start = start + 1
                    oFlag = 1
                End If
            ElseIf list(start).pb(1) = 22 Or list(start).pb(0) = 23 Then
                If collBit = 1 Then
                    If list(start).pb(2) = 21 Then
                        list(start).w = 20 + list(start).pb(2)
                    ElseIf list(start).pb(1) = 22 Then
                        list(start).w = 20 + list(start).pb(1)
                    Else
                        list(start).w = 20 + list(start).pb(0)
                    End If
                End If
                start = start + 1
                matched = 1
                If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
                If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                    If collBit = 1 Then list(start).w = 300
                    start = start + 1
                    oFlag = 1
                End If
            End If
        End If
        Return matched
    End Function
    ''' <summary>
    ''' Pattern without a lead: optional 51, base, optional 52 and 54, an optional 21, 22 or 23,
    ''' then a required 32, 31 or 33, where matched is set. After a 32 it returns at once; after a
    ''' 31 an optional 55 may follow. Then the 56-before-43 and 41 to 43 trailers set oFlag.
    ''' </summary>
    Private Function conditionTwelve(ByRef start As Integer, ByRef oFlag As Integer, ByVal collBit As Byte) As Byte
        Dim matched As Byte = 0
        If list(start).pb(0) = 51 Then
            If list(start + 1).pb(0) = 30 Or list(start + 1).pb(0) = 70 Or list(start + 1).pb(0) = 120 Or _
                list(start + 1).pb(0) = 190 Or list(start + 1).pb(0) = 210 Or list(start + 1).pb(0) = 220 Or _
                list(start + 1).pb(0) = 230 Then
                If collBit = 1 Then list(start).w = 1
                start = start + 1
            End If
        End If
        If list(start).pb(0) Mod 10 = 0 Or list(start).pb(1) Mod 10 = 0 Then
            If collBit = 1 Then list(start).w = 0
            start = start + 1
            If list(start).pb(0) = 52 Or list(start).pb(1) = 52 Then
                If collBit = 1 Then list(start).w = 2
                start = start + 1
            End If
            If list(start).pb(0) = 54 Then
                If collBit = 1 Then list(start).w = 250
                start = start + 1
            End If
            If list(start).pb(2) = 21 Or list(start).pb(0) = 23 Or list(start).pb(1) = 22 Then
                If collBit = 1 Then
                    ' An entry carrying several of these gets the weight of the first test that
                    ' holds: 21 in pb(2), then 22 in pb(1), then pb(0). So pb(1) = 22 with pb(2) =
                    ' 21 gives 41.
                    If list(start).pb(2) = 21 Then
                        list(start).w = 20 + list(start).pb(2)
                    ElseIf list(start).pb(1) = 22 Then
                        list(start).w = 20 + list(start).pb(1)
                    Else
                        list(start).w = 20 + list(start).pb(0)
                    End If
                End If
                start = start + 1
            End If
            If list(start).pb(0) = 32 Then
                If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                matched = 1
                start = start + 1
                ' Returns before the trailer checks, so nothing after a 32 is taken.
                Return matched
            ElseIf list(start).pb(0) = 31 Then
                If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                matched = 1
                start = start + 1
                If list(start).pb(1) = 55 Or list(start).pb(2) = 55 Or list(start).pb(3) = 55 Then
                    If collBit = 1 Then list(start).w = 200
                    start = start + 1
                    oFlag = 1
                End If
            ElseIf list(start).pb(0) = 33 Then
                If collBit = 1 Then list(start).w = 20 + list(start).pb(0)
                matched = 1
                start = start + 1
            End If

            ' Reached after a 31 or 33, and also when none of the three matched; in that case
            ' oFlag can be set while matched stays 0.
            If (list(start).pb(0) = 56 Or list(start).pb(1) = 56) And list(start + 1).pb(0) = 43 Then
                If collBit = 1 Then list(start).w = 200
                start = start + 1
                oFlag = 1
            End If
            If list(start).pb(0) = 41 Or list(start).pb(0) = 42 Or list(start).pb(0) = 43 Then
                If collBit = 1 Then list(start).w = 300
                start = start + 1
                oFlag = 1
            End If
        End If
        Return matched
    End Function


    ''' <summary>
    ''' Marks syllable ends in list (b = 1 means a break after that entry) and writes the final
    ''' ordering weights. Each pass tries all fifteen patterns from the same start; winner is the
    ''' number of the pattern that won, and matchEnd = 0 doubles as "no match". Every pattern consumes at least two entries, so a real match never
    ''' ends at index 0.
    ''' </summary>
    Private Sub testConditions()
        ' p is the scan position that the conditions advance through their ByRef start.
        Dim p As Integer = 0
        Dim matchEnd As Integer = 0
        Dim winnerFlag As Integer = 0
        Dim oFlg As Integer = 0
        ' bnd records what the previous pass did: 0 after a match, 1 after giving one entry back,
        ' 2 while skipping entries where no pattern starts.
        Dim bnd As Integer = 0
        Dim passStart As Integer = 0
        Dim winner As Byte = 0

        p = 0
        winner = 0
        ' The test reads passStart, which is the start of the pass just made or the stepped-back
        ' start. It compares passStart with list.Length - 2, the number of real entries. The two
        ' extra entries at the end of list give the start + 1 lookahead something to read past the
        ' last real entry.
        Do While passStart < list.Length - 2
            ' matchEnd and winner restart at 0 on every pass. winnerFlag is not reset, so when the
            ' no-match branch reads it, it still holds the flag of the most recent winning pass.
            matchEnd = 0
            winner = 0
            passStart = p
            oFlg = 0
            ' Each pattern is first tried as a dry run with collBit = 0, which only moves p and
            ' sets oFlg; weights are written once, later, for the winner alone.
            If conditionOne(p, oFlg, 0) = 1 Then
                ' p - 1 is the last index the pattern took. The >= lets a later pattern take over
                ' on a tie: if conditionOne and conditionSeven both end at index 5, winner is 7.
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    ' winnerFlag keeps the winner's oFlag. A value of 1 means the winner consumed
                    ' optional trailing entries, and the no-match branch below may give the last
                    ' of those back.
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 1
                End If
            End If
            ' The start is put back and oFlg cleared before each dry run, because the conditions
            ' move p through their ByRef parameter even when they fail, and never clear oFlg: a
            ' pattern that does not win must not leave its 1 in winnerFlag.
            p = passStart
            oFlg = 0
            If conditionTwo(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 2
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionThree(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 3
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionFour(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 4
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionFive(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 5
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionSix(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 6
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionSeven(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 7
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionEight(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 8
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionNine(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 9
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionTen(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 10
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionEleven(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 11
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionTwelve(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 12
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionThirteen(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 13
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionFourteen(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 14
                End If
            End If
            p = passStart
            oFlg = 0
            If conditionFifteen(p, oFlg, 0) = 1 Then
                If p - 1 >= matchEnd Then
                    matchEnd = p - 1
                    winnerFlag = oFlg
                    oFlg = 0
                    winner = 15
                End If
            End If


            ' p goes back to the pass's first entry for both branches below.
            p = passStart
            If matchEnd = 0 Then
                If bnd = 0 Then
                    ' The last match took optional trailing marks (winnerFlag = 1), so its break
                    ' moves one entry earlier and the next pass starts from the entry given back. For
                    ' example, a match covers 4..7 and the pass at 8 fails: p becomes 7, list(7).b
                    ' is cleared, list(6).b is set and passStart becomes 7. p - 1 is never below 0
                    ' here, because the match that set bnd to 0 ended at index 1 or later.
                    If winnerFlag = 1 Then
                        bnd = 1
                        p = p - 1
                        list(p).b = 0
                        list(p - 1).b = 1
                        passStart = p
                    Else
                        ' No match right after a match without trailers: step over one entry and
                        ' enter skip mode.
                        p = p + 1
                        bnd = 2
                    End If
                ElseIf bnd = 1 Then
                    list(p - 1).b = 0
                    list(p).b = 1
                    p = p + 2
                    bnd = 2
                ElseIf bnd = 2 Then
                    ' Skip mode: entries where no pattern starts are passed one at a time, and
                    ' none of them gets a break here.
                    p = p + 1
                End If
            Else
                ' A match sets a break after its last entry and, unless it starts at 0, after the
                ' entry before it, so any skipped entries between two matches form their own
                ' segment.
                list(matchEnd).b = 1
                If p <> 0 Then
                    list(p - 1).b = 1
                End If
                ' Second, writing run of the winning pattern from the same start. Its branches
                ' read only pb, so it takes the same path as the dry run, and only the entries
                ' that match took get final weights. The p and oFlg it leaves are not used.
                If winner = 1 Then
                    conditionOne(p, oFlg, 1)
                ElseIf winner = 2 Then
                    conditionTwo(p, oFlg, 1)
                ElseIf winner = 3 Then
                    conditionThree(p, oFlg, 1)
                ElseIf winner = 4 Then
                    conditionFour(p, oFlg, 1)
                ElseIf winner = 5 Then
                    conditionFive(p, oFlg, 1)
                ElseIf winner = 6 Then
                    conditionSix(p, oFlg, 1)
                ElseIf winner = 7 Then
                    conditionSeven(p, oFlg, 1)
                ElseIf winner = 8 Then
                    conditionEight(p, oFlg, 1)
                ElseIf winner = 9 Then
                    conditionNine(p, oFlg, 1)
                ElseIf winner = 10 Then
                    conditionTen(p, oFlg, 1)
                ElseIf winner = 11 Then
                    conditionEleven(p, oFlg, 1)
                ElseIf winner = 12 Then
                    conditionTwelve(p, oFlg, 1)
                ElseIf winner = 13 Then
                    conditionThirteen(p, oFlg, 1)
                ElseIf winner = 14 Then
                    conditionFourteen(p, oFlg, 1)
                ElseIf winner = 15 Then
                    conditionFifteen(p, oFlg, 1)
                End If
                ' The next pass starts right after the match; bnd = 0 records that this pass
                ' matched.
                p = matchEnd + 1
                bnd = 0
            End If

        Loop

    End Sub
    ''' <summary>
    ''' Writes the real list entries back over the input objects at their ps, leaving out the two
    ''' extra entries. Whole objects are replaced, so these input slots end up with list's b and w,
    ''' and keep the break that filterInput set after a run.
    ''' </summary>
    Private Sub unFilterInput()
        Dim k As Integer = 0
        ' list.Length - 3 is the last real index: with 5 real entries list has 7 slots, and k runs
        ' from 0 to 4.
        For k = 0 To list.Length - 3
            If input(list(k).ps).b = 1 Then list(k).b = 1
            ' Each slot keeps its original ps, so input(ps) receives whichever object bubbleSort
            ' left in that slot, and the sorted order takes effect in input.
            input(list(k).ps) = list(k)
        Next k
    End Sub

    ''' <summary>
    ''' Appends the codes in input as two-byte values, low byte first, adds the pair 32, 0 after
    ''' each entry whose b is 1, and ends with the pairs 13, 0 and 10, 0. The bytes 255 and 254 are
    ''' written at the start of every call, including when the file already has content. Only
    ''' indices up to input.Length - 3 are written.
    ''' </summary>
    Private Sub writeFile()
        Dim k As Integer = 0
        Dim file As System.IO.FileStream
        Dim position As Byte
        Dim x As Byte = 0
        Dim y As Byte = 0

        position = 0
        file = New System.IO.FileStream("c:\file.txt", IO.FileMode.Append, IO.FileAccess.Write)
        file.WriteByte(255)
        file.WriteByte(254)
        ' k is moved inside the body as well, and the For loop continues from the changed value.
        For k = 0 To input.Length - 3
            Try
                ' A u below 0 or at 65536 or more makes a Byte assignment throw OverflowException
                ' before anything is written, and the Catch drops that entry.
                x = input(k).u Mod 256
                y = input(k).u \ 256
                ' On a code of 0, k moves ahead to the next entry strictly between 3713 and 3805,
                ' or until it passes input.Length - 3. The entries passed over are not written,
                ' and the b test below reads the entry k stopped on.
                If x = 0 And y = 0 Then
                    k = k + 1
                    Do While input(k).u <= 3713 Or input(k).u >= 3805
                        k = k + 1
                        If k > input.Length - 3 Then
                            Exit Do
                        End If
                    Loop
                End If
                file.WriteByte(x) ' low byte
                file.WriteByte(y) ' High byte
                If input(k).b = 1 Then
                    file.WriteByte(32)
                    file.WriteByte(0)
                End If
            Catch ex As OverflowException

            End Try
        Next k
        file.WriteByte(13)
        file.WriteByte(0)
        file.WriteByte(10)
        file.WriteByte(0)
        file.Close()

    End Sub

End Module
