''' <summary>
''' Drives a find and replace dialog over the editor form's rich text box TB, selecting matches and
''' optionally replacing them. decide sets the dialog up as Find or Replace and binds it to the
''' editor, so it must run first: every handler and search reads frm, and frm is set only there. The
''' integer current is the shared cursor. Searches start from it and move it past each match. The
''' dialog copies it and the search text back to frm.saveCurr and frm.findRequired, so a later
''' dialog or findF3 can continue. find and findF3 run the same forward or backward search, one
''' reading the text box and the other its arguments.
''' </summary>
Public Class FindReplace
    ''' <summary>
    ''' Editor form whose TB is searched and edited; it is assigned only by decide.
    ''' </summary>
    Dim frm As Form1
    ''' <summary>
    ''' Offset in frm.TB where the next forward search starts; it is shared by every search method
    ''' and copied to frm.saveCurr.
    ''' </summary>
    Public current As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Searches, then hands the search text and cursor to the editor and moves focus to TB, so the
    ''' selected match shows there while the dialog stays open.
    ''' </summary>
    Private Sub FNextB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FNextB.Click
        find()
        frm.findRequired = FB.Text
        frm.saveCurr = current
        frm.Activate()
        frm.TB.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the next match. A selection, such as the match that Find Next selected, is
    ''' searched from its start, so that match is the one replaced.
    ''' </summary>
    Private Sub RepB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepB.Click
        If frm.TB.SelectionLength > 0 Then current = frm.TB.SelectionStart
        ' With no selection the search starts at current, which after an earlier Replace lies just
        ' past the inserted text.
        find(True)

    End Sub

    Private Sub repAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles repAll.Click
        replaceAll()
    End Sub

    ''' <summary>
    ''' Saving findRequired and saveCurr before closing lets the next dialog and the editor continue
    ''' from the same point.
    ''' </summary>
    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click
        frm.findRequired = FB.Text
        frm.saveCurr = current
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on KeyUp. Enter searches only when there is text to find.
    ''' </summary>
    Private Sub FB_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FB.KeyUp
        If e.KeyValue = Keys.Enter And FB.Text <> "" Then
            find()
            frm.findRequired = FB.Text
            frm.saveCurr = current
            frm.Activate()
            frm.TB.Focus()
        ElseIf e.KeyValue = Keys.Escape Then
            frm.findRequired = FB.Text
            frm.saveCurr = current
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The buttons are usable only while there is text to find, and any edit restarts the search at
    ''' offset 0.
    ''' </summary>
    Private Sub FB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FB.TextChanged
        If FB.Text <> "" Then
            FNextB.Enabled = True
            RepB.Enabled = True
            repAll.Enabled = True
        Else
            FNextB.Enabled = False
            RepB.Enabled = False
            repAll.Enabled = False
        End If
        current = 0
    End Sub
    ''' <summary>
    ''' A type of 0 or 1 keeps the Find layout and hides the replace controls. Any other value
    ''' switches to Replace: it hides Direction, moves cancel and match down, grows the form by 32
    ''' pixels and retitles it. It then binds the editor and resumes from frm.saveCurr.
    ''' </summary>
    Public Sub decide(ByVal type As Byte, ByVal frm As Form1)
        If type = 0 Or type = 1 Then
            Label2.Visible = False
            Replace.Visible = False
            RepB.Visible = False
            repAll.Visible = False
        Else
            cancel.Location = New Point(cancel.Location.X, 112)
            Direction.Visible = False
            Me.Size = New Size(Me.Size.Width, Me.Size.Height + 32)
            Me.Text = "Replace"
            match.Location = New Point(match.Location.X, match.Location.Y + 20)
        End If
        Me.frm = frm
        current = frm.saveCurr
    End Sub
    ''' <summary>
    ''' current is the search start. After a match it points just past the match, so the next Find
    ''' cannot hit the same text again. Only the Replace button passes replacing, so Find Next and
    ''' Enter select the match in the Replace dialog too.
    ''' </summary>
    Public Sub find(Optional ByVal replacing As Boolean = False)
        Dim pos As Integer
        Dim allP() As Integer
        Dim length As Integer
        Dim i As Integer
        Try
            ' The search runs forward when Down is checked or when RepB is visible. Because
            ' Direction is hidden in the Replace layout, Replace always searches forward.
            If Down.Checked = True Or RepB.Visible = True Then
                If match.Checked = True Then
                    pos = frm.TB.Find(FB.Text, current, RichTextBoxFinds.MatchCase)
                Else
                    pos = frm.TB.Find(FB.Text, current, RichTextBoxFinds.None)
                End If
                If pos = -1 Then
                    If interfaceBit = 0 Then
                        MessageBox.Show("Cannot find """ & FB.Text & """", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ຄົ້ນຫາບໍ່ພົບ """ & FB.Text & """", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' On a miss the selection collapses to a caret at current, which stays
                    ' unchanged.
                    frm.TB.Select(current, 0)
                Else
                    ' current holds the match start only long enough for Select, then moves just
                    ' past the match.
                    current = pos
                    frm.TB.Select(current, FB.TextLength)
                    current = current + FB.TextLength
                    If replacing Then
                        frm.TB.SelectedText = Replace.Text
                        ' This re-bases current onto the end of the inserted text. Replacing "abc"
                        ' at 10 with "xy" gives 10 + 2 = 12. It counts from pos, because setting
                        ' SelectedText raises Form1's TB_TextChanged, which moves current to the caret.
                        current = pos + Replace.TextLength
                    End If
                End If
            Else
                ' With no backward Find here, searching up collects every match from the start and
                ' steps back one. Starting pos at minus the length makes the first Find begin at
                ' 0, and each later Find begins just after the previous match, so matches never
                ' overlap. The count ends one above the number of matches, because the final miss
                ' also increments length.
                pos = -FB.TextLength
                Do
                    If match.Checked = True Then
                        pos = frm.TB.Find(FB.Text, pos + FB.TextLength, RichTextBoxFinds.MatchCase)
                    Else
                        pos = frm.TB.Find(FB.Text, pos + FB.TextLength, RichTextBoxFinds.None)
                    End If
                    length = length + 1
                Loop Until pos = -1

                ' With no match, length is 1, allP stays Nothing and the not-found message
                ' follows. For "ab" in "ab ab ab", length reaches 4, so allP is sized to hold 0, 3
                ' and 6.
                If length >= 2 Then
                    ReDim allP(length - 2)
                    length = 0
                    pos = -FB.TextLength
                    Do
                        If match.Checked = True Then
                            pos = frm.TB.Find(FB.Text, pos + FB.TextLength, RichTextBoxFinds.MatchCase)
                        Else
                            pos = frm.TB.Find(FB.Text, pos + FB.TextLength, RichTextBoxFinds.None)
                        End If
                        If pos <> -1 Then
                            allP(length) = pos
                            length = length + 1
                        End If
                    Loop Until pos = -1
                End If
                If allP Is Nothing Then
                    If interfaceBit = 0 Then
                        MessageBox.Show("Cannot find """ & FB.Text & """", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ຄົ້ນຫາບໍ່ພົບ """ & FB.Text & """", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    ' A match counts as the current one when current sits just past it. With
                    ' current 8 and allP 0, 3, 6, the check hits i = 2, selects 3 and leaves
                    ' current at 5. The first match (i = 0), or a current that is not at a match
                    ' end, has no earlier match, so the message shows.
                    For i = 0 To allP.Length - 1
                        If (current - FB.TextLength = allP(i) And i <> 0) Then
                            current = allP(i - 1)
                            frm.TB.Select(current, FB.TextLength)
                            current = current + FB.TextLength
                            Exit Sub
                        End If
                    Next
                    If interfaceBit = 0 Then
                        MessageBox.Show("Cannot find """ & FB.Text & """", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ຄົ້ນຫາບໍ່ພົບ """ & FB.Text & """", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    frm.TB.Select(current, 0)
                End If
            End If
        Catch ex As Exception
            ' An exception, such as the one RichTextBox.Find throws when current lies past the end
            ' of a shortened text, ends the search without a message and skips the saveCurr update
            ' below.
            Exit Sub
        End Try
        ' Storing current on the editor lets a later dialog's decide resume from here.
        frm.saveCurr = current
    End Sub
    ''' <summary>
    ''' Repeats find's search for a given string from a given offset and returns the offset just
    ''' past the selected match, or val on a miss. An exception returns 0 through Exit Function. It
    ''' does not write frm.saveCurr, so the caller has to keep the result.
    ''' </summary>
    Public Function findF3(ByVal str As String, ByVal val As Integer) As Integer
        Dim pos As Integer
        Dim allP() As Integer
        Dim length As Integer
        Dim i As Integer
        FB.Text = str
        ' Setting FB.Text can raise FB_TextChanged, which zeroes current, so current takes val
        ' only after that assignment.
        current = val
        Try
            If Down.Checked = True Or RepB.Visible = True Then
                If match.Checked = True Then
                    pos = frm.TB.Find(str, val, RichTextBoxFinds.MatchCase)
                Else
                    pos = frm.TB.Find(str, val, RichTextBoxFinds.None)
                End If
                If pos = -1 Then
                    If interfaceBit = 0 Then
                        MessageBox.Show("Cannot find """ & str & """", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ຄົ້ນຫາບໍ່ພົບ """ & str & """", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    frm.TB.Select(val, 0)
                Else
                    current = pos
                    frm.TB.Select(current, str.Length)
                    current = current + str.Length
                End If
            Else
                pos = -str.Length
                Do
                    If match.Checked = True Then
                        pos = frm.TB.Find(str, pos + str.Length, RichTextBoxFinds.MatchCase)
                    Else
                        pos = frm.TB.Find(str, pos + str.Length, RichTextBoxFinds.None)
                    End If
                    length = length + 1
                Loop Until pos = -1

                If length >= 2 Then
                    ReDim allP(length - 2)
                    length = 0
                    pos = -str.Length
                    Do
                        If match.Checked = True Then
                            pos = frm.TB.Find(str, pos + str.Length, RichTextBoxFinds.MatchCase)
                        Else
                            pos = frm.TB.Find(str, pos + str.Length, RichTextBoxFinds.None)
                        End If
                        If pos <> -1 Then
                            allP(length) = pos
                            length = length + 1
                        End If
                    Loop Until pos = -1
                End If
                If allP Is Nothing Then
                    If interfaceBit = 0 Then
                        MessageBox.Show("Cannot find """ & str & """", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ຄົ້ນຫາບໍ່ພົບ """ & str & """", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    For i = 0 To allP.Length - 1
                        ' As in find, val must be the end of an earlier match for the step back to
                        ' succeed.
                        If (current - str.Length = allP(i) And i <> 0) Then
                            current = allP(i - 1)
                            frm.TB.Select(current, str.Length)
                            current = current + str.Length
                            Return current
                        End If
                    Next
                    If interfaceBit = 0 Then
                        MessageBox.Show("Cannot find """ & str & """", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ຄົ້ນຫາບໍ່ພົບ """ & str & """", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    frm.TB.Select(current, 0)
                End If
            End If
        Catch ex As Exception
            Exit Function
        End Try
        Return current
    End Function
    ''' <summary>
    ''' Replaces every match from current to the end of the text, one at a time through the text box
    ''' selection, then resets current to 0.
    ''' </summary>
    Private Sub replaceAll()
        Dim pos As Integer
        Try
            ' pos starts at 0, so the loop runs at least once. The miss that ends it also shows
            ' the not-found message, even after replacements.
            While pos <> -1
                If match.Checked = True Then
                    pos = frm.TB.Find(FB.Text, current, RichTextBoxFinds.MatchCase)
                Else
                    pos = frm.TB.Find(FB.Text, current, RichTextBoxFinds.None)
                End If
                If pos = -1 Then
                    If interfaceBit = 0 Then
                        MessageBox.Show("Cannot find """ & FB.Text & """", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("ຄົ້ນຫາບໍ່ພົບ """ & FB.Text & """", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    frm.TB.Select(current, 0)
                Else
                    current = pos
                    frm.TB.Select(current, FB.TextLength)
                    current = current + FB.TextLength
                    frm.TB.SelectedText = Replace.Text
                    ' Resuming after the inserted text keeps a replacement that contains the
                    ' search text from being matched again. Replacing "a" with "aa" would
                    ' otherwise never finish.
                    current = pos + Replace.TextLength
                End If
            End While

            ' Resetting current makes the next search start at the top of the text; an exception
            ' skips this.
            current = 0
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

End Class
