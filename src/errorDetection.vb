' Splits a RichTextBox's text into syllables at zero-width spaces (8203) and groups them into
' words by looking up runs of up to six syllables in spellCheck. It then either rewrites the text
' with one separator per word and counts words, spaces and paragraphs, or highlights unknown
' words. control runs these steps in order through the shared syllables and words arrays, and
' markErrors leaves the flagged word indices in errors. correctionControl separately ranks
' spellCheck entries against a misspelt word by a shared-character score.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Module errorDetection

    '***********************Member Variables*************************
    Dim syllables() As String
    '****************************************************************
    Public words() As Word
    ''' <summary>
    ''' Holds the index into words of each word flagged by markErrors, in text order; it is empty
    ''' when none are flagged.
    ''' </summary>
    Public errors() As Integer
    '***********************End Of Member Variables******************

    '============================================================================================================
    '****************************** checking for spell checking *******************************************
    '==============================================================================================================
    Public Sub correctionControl(ByRef correction() As String, ByVal err As String)
        '************* local variables *************************************
        Dim i, diff, lowest As Integer
        ' sortArray and correction are parallel: six scores, all starting at 0, each with the
        ' entry kept for it. Array.Sort keeps them in ascending score order, so the best candidate
        ' ends up in slot 5.
        Dim sortArray(5) As Integer
        ReDim correction(5)

        '*****************************************************************************
        For i = 1 To spellCheck.Length - 1
            ' Entry 0 is never scored, and an entry equal to the one before it is skipped, so a
            ' run of adjacent duplicates is scored once.
            If (String.Compare(spellCheck(i), spellCheck(i - 1)) <> 0) Then
                diff = myCompare(err, spellCheck(i))
                ' A candidate replaces slot 0, which holds the lowest kept score; lowest tracks
                ' that score, and ties also replace it.
                If (diff >= lowest) Then
                    sortArray(0) = diff
                    correction(0) = spellCheck(i)
                    Array.Sort(sortArray, correction)
                    ' Since lowest starts at 0, the first six distinct entries always enter. After
                    ' that, kept scores 0,1,2,2,3,4 plus a new score 2 become 1,2,2,2,3,4, and
                    ' lowest becomes 1.
                    lowest = sortArray(0)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' A candidate is scored only if it shares its first character with str or matches str after
    ''' the first character. The score counts the positions of str whose character appears anywhere
    ''' in str1, so aab against ab scores 3. An empty string throws inside the Try and gives 0.
    ''' </summary>
    Private Function myCompare(ByVal str() As Char, ByVal str1() As Char) As Integer
        '************* local variables *************************************
        Dim i, j, diff As Integer
        Dim myStr As String = New String(str)
        Dim myStr1 As String = New String(str1)
        '*****************************************************************************

        Try
            If ((str(0) = str1(0)) Or (String.Compare(myStr.Substring(1), myStr1.Substring(1)) = 0)) Then
                For i = 0 To str.Length - 1
                    For j = 0 To str1.Length - 1
                        If (str(i) = str1(j)) Then
                            diff += 1
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch e As Exception
            'do nothing
        End Try
        Return diff
    End Function

    '****************************** end of spell checking *********************************************

    '============================================================================================================
    '****************************** for error detection ***************************************************
    '==============================================================================================================
    Public Sub control(ByVal tb As RichTextBox, ByVal type As Byte)
        ' seperateSyllables must run first because defineWordBoundries reads syllables. Type 2
        ' highlights unknown words, any other type rewrites the text, and type 0 also shows the
        ' counts.
        Call seperateSyllables(tb)
        Call defineWordBoundries(tb)
        If (type = 2) Then
            Call markErrors(tb)
        Else
            Call writeToTextBox(tb, type)
        End If
    End Sub

    '*************************************
    Private Sub seperateSyllables(ByVal tb As RichTextBox)
        Dim i, count As Integer
        Dim str() As Char = tb.Text

        For i = 0 To str.Length - 1
            If (str(i) = Convert.ToChar(8203)) Then
                count += 1
            End If
        Next
        ' ReDim takes an upper bound, so n separators give n + 1 slots, one per segment. A segment
        ' after a trailing separator, or between two adjacent ones, stays Nothing; for example, a,
        ' 8203, b, 8203 gives a, b and Nothing.
        ReDim syllables(count)
        count = 0

        For i = 0 To str.Length - 1
            If (str(i) = Convert.ToChar(8203)) Then
                count += 1
            Else
                syllables(count) += str(i)
            End If
        Next
    End Sub

    '*************************************
    Private Sub defineWordBoundries(ByVal tb As RichTextBox)
        Dim i, j, k, l, m, spaceCount, analyzeBit As Integer
        Dim wordIndex, x As Integer
        Dim prev(5), flag(5) As Integer
        Dim accumulativeWord As String
        Dim candidates() As String

        ' words gets syllables.Length + 1 slots: at most one word per syllable, plus one slot that
        ' the later loops never read.
        ReDim words(syllables.Length)
        For i = 0 To words.Length - 1
            words(i) = New Word
        Next

        '-----------------------------------------------------------
        i = 0
        Do While (i <> syllables.Length)
            accumulativeWord = ""
            ReDim prev(5)
            ReDim candidates(5)
            ' k remembers where this pass starts, because the loop below moves i up to six
            ' syllables ahead. Every branch then sets i just past the syllables it consumed.
            k = i
            analyzeBit = 0
            ' candidates(j) is the concatenation of j + 1 syllables starting at k. Near the end
            ' fewer are built, and the rest stay Nothing.
            For j = 0 To 5
                If (i < syllables.Length) Then
                    accumulativeWord = accumulativeWord + syllables(i)
                    candidates(j) = accumulativeWord
                    i = i + 1
                End If
            Next

            '*****************************************************************************************************
            For m = 0 To spellCheck.Length - 1
                For j = 0 To 5
                    If (String.Compare(spellCheck(m), candidates(j)) = 0) Then
                        ' String.Compare treats two Nothing values as equal, so this check keeps a
                        ' Nothing entry of spellCheck from matching an unbuilt candidate.
                        If (candidates(j) IsNot Nothing) Then
                            prev(j) = 1
                            analyzeBit = 1
                        End If
                    End If
                Next
            Next
            '*****************************************************************************************************

            If (analyzeBit = 1) Then
                ' The longest match wins: scanning j downward, the first mark gives a word of j +
                ' 1 syllables whose num is the index of its last syllable. For example, k = 4 with
                ' marks 0 and 2 gives syllables 4 to 6 and num 6.
                For j = 5 To 0 Step -1
                    If (prev(j) = 1) Then
                        For x = 0 To j
                            words(wordIndex).txt += syllables(k + x)
                        Next
                        words(wordIndex).typ = "v"
                        words(wordIndex).num = k + j
                        i = k + j + 1

                        wordIndex = wordIndex + 1

                        Exit For
                    End If
                Next
            Else
                '*****************************************************************************************************
                spaceCount = 0
                For j = 0 To 5
                    If (flag(j) = 1) Then
                        spaceCount = spaceCount + 1
                    End If
                Next
                '*****************************************************************************************************
                If (spaceCount > 1) Then
                    ' Backtracking clears the previous pass's longest mark and cuts the previous
                    ' word back to its next shorter match; l is the number of syllables that this
                    ' gives back, and the l + 1 syllables ending at k are looked up. For example,
                    ' with a previous word of 3..5 (num 5, marks 0 and 2, so l = 2) and k = 6,
                    ' syllables 4..6 are tried. On a hit, the previous word gets num 3 and the new
                    ' word ends at 6; with marks 1 and 2, l = 1, 5..6 are tried and num becomes 4.
                    accumulativeWord = ""
                    ReDim prev(5)
                    For l = 5 To 0 Step -1
                        If (flag(l) = 1) Then        ' next marked in the flag
                            flag(l) = 0
                            Exit For
                        End If
                    Next
                    For j = l - 1 To 0 Step -1
                        If (flag(j) = 1) Then
                            l = l - j
                            Exit For
                        End If
                    Next

                    accumulativeWord = ""

                    For j = l To 0 Step -1
                        accumulativeWord = accumulativeWord & syllables(k - j)
                    Next
                    analyzeBit = 0
                    For m = 0 To spellCheck.Length - 1
                        If (String.Compare(spellCheck(m), accumulativeWord) = 0) Then
                            words(wordIndex - 1).num = words(wordIndex - 1).num - l
                            words(wordIndex - 1).txt = ""

                            ' The shortened word is rebuilt from the syllable after its
                            ' predecessor's num, or from syllable 0 when it is the first word.
                            If ((wordIndex - 2 = -2) Or (wordIndex - 2 = -1)) Then
                                For j = 0 To words(wordIndex - 1).num
                                    words(wordIndex - 1).txt = words(wordIndex - 1).txt & syllables(j)
                                Next
                            Else
                                For j = words(wordIndex - 2).num + 1 To words(wordIndex - 1).num
                                    words(wordIndex - 1).txt = words(wordIndex - 1).txt & syllables(j)
                                Next
                            End If
                            words(wordIndex).txt = accumulativeWord
                            words(wordIndex).typ = "v"
                            words(wordIndex).num = k
                            i = k + 1
                            wordIndex = wordIndex + 1

                            analyzeBit = 1
                            Exit For
                        End If
                    Next
                    ' When the shorter split finds no word either, syllable k stands alone as an
                    ' unknown word, and the previous word keeps its length.
                    If (analyzeBit <> 1) Then
                        words(wordIndex).txt = syllables(k)
                        words(wordIndex).num = k
                        words(wordIndex).typ = "i"
                        i = k + 1
                        wordIndex = wordIndex + 1
                    End If
                Else
                    words(wordIndex).txt = syllables(k)
                    words(wordIndex).num = k
                    words(wordIndex).typ = "i"
                    i = k + 1
                    wordIndex = wordIndex + 1
                End If
            End If
            ' This copies the array reference. The ReDim of prev at the start of the next pass
            ' gives prev a new array, so flag keeps this pass's marks.
            flag = prev
        Loop
    End Sub

    '*************************************
    Private Sub writeToTextBox(ByVal tb As RichTextBox, ByVal type As Byte)
        ' Rewrites the text with a zero-width space after each word and counts words by their
        ' first character. A space counts as a space, LF (10) or CR (13) as a paragraph, and
        ' anything else as a word.
        Dim i, paragraph, spaces, wordCount As Integer
        Dim arr() As Char

        tb.Text = ""
        i = 0
        ' The loop stops at the first word with empty text and never reads the last slot.
        Do While (words(i).txt <> Nothing And i < words.Length - 1)
            ' Each word is appended to Text followed by one zero-width space, so the rebuilt text
            ' has exactly one separator after each word read.
            tb.Text += words(i).txt
            tb.Text += Convert.ToChar(8203)

            arr = words(i).txt.ToCharArray
            If (arr.Length <> 0) Then
                If (arr(0) = " ") Then
                    spaces += 1
                ElseIf (arr(0) = vbLf Or arr(0) = vbCr) Then
                    paragraph += 1
                Else
                    wordCount += 1
                End If
            End If
            i += 1
        Loop

        ' Counts are shown only for type 0. When interfaceBit is nonzero, the message is in Lao
        ' and the numbers pass through laoDigits.
        If (type = 0) Then
            If (interfaceBit = 0) Then
                MessageBox.Show("Total number of words          : " & wordCount & vbCrLf & _
                                     "Total number of spaces         : " & spaces & vbCrLf & _
                                     "Total number of paragraphs  : " & paragraph & vbCrLf, _
                                     "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("ຈຳນວນທັງໝົດຂອງຄຳສັບ   : " & laoDigits(wordCount) & vbCrLf & _
                                     "ຈຳນວນທັງໝົດຂອງບ່ອນວ່າງ : " & laoDigits(spaces) & vbCrLf & _
                                     "ຈຳນວນທັງໝົດຂອງຍໍ້ໜ້າ    : " & laoDigits(paragraph) & vbCrLf, _
                                     "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces each ASCII digit of num's decimal form with the Lao digit in the same position and
    ''' leaves any other character as it is, so 305 becomes ໓໐໕.
    ''' </summary>
    Private Function laoDigits(ByVal num As Integer) As String
        Dim i As Integer
        Dim strArray() As Char = Convert.ToString(num)

        For i = 0 To strArray.Length - 1
            Select Case strArray(i)
                Case "0" : strArray(i) = "໐"
                Case "1" : strArray(i) = "໑"
                Case "2" : strArray(i) = "໒"
                Case "3" : strArray(i) = "໓"
                Case "4" : strArray(i) = "໔"
                Case "5" : strArray(i) = "໕"
                Case "6" : strArray(i) = "໖"
                Case "7" : strArray(i) = "໗"
                Case "8" : strArray(i) = "໘"
                Case "9" : strArray(i) = "໙"
            End Select
        Next
        Return New String(strArray)
    End Function

    '************************************
    Private Sub markErrors(ByVal tb As RichTextBox)
        Dim i, errCount, pos1, flag, count1, j As Integer
        Dim lengths(), positions() As Integer
        Dim chars() As Char

        i = 0
        Do While (words(i).txt <> Nothing And i < words.Length - 1)
            flag = 0
            ' Only unmatched words are checked. One containing a character code above 3584 and at
            ' most 3839 is flagged; any other unmatched word, such as a lone space, is retyped v
            ' and not marked.
            If (words(i).typ = "i") Then
                chars = words(i).txt.ToCharArray
                For j = 0 To chars.Length - 1
                    If ((Convert.ToInt32(chars(j)) > 3584) And (Convert.ToInt32(chars(j)) <= 3839)) Then
                        flag = 1
                        Exit For
                    End If
                Next
                If (flag = 1) Then
                    '-----marking errors
                    errCount = errCount + 1
                Else
                    words(i).typ = "v"
                End If
            End If
            i = i + 1
        Loop

        ' errCount sizes the arrays. With no flags, ReDim to -1 gives empty arrays, and the
        ' highlight loop below does nothing.
        ReDim errorDetection.errors(errCount - 1)
        ReDim lengths(errCount - 1)
        ReDim positions(errCount - 1)

        pos1 = 0
        ' The text is rebuilt without separators, and pos1 is the running length of the words
        ' already written, so positions are offsets into this new text. For example, words ab, xyz
        ' and c with xyz flagged give position 2 and length 3.
        tb.Text = ""
        i = 0
        Do While (words(i).txt <> Nothing And i < words.Length - 1)
            tb.Text += words(i).txt
            If (words(i).typ = "i") Then
                errorDetection.errors(count1) = i
                lengths(count1) = words(i).txt.Length
                positions(count1) = pos1
                count1 = count1 + 1
            End If
            pos1 = pos1 + words(i).txt.Length
            i = i + 1
        Loop

        For i = 0 To lengths.Length - 1
            ' Each flagged word is selected and shown hot pink and underlined, keeping the
            ' selection's font name and size.
            tb.Select(positions(i), lengths(i))
            tb.SelectionColor = Color.HotPink
            tb.SelectionFont = New Font(tb.SelectionFont.Name, tb.SelectionFont.Size, FontStyle.Underline)
        Next
    End Sub

    '************************************

    '******************End of errorDetection****************************
End Module
