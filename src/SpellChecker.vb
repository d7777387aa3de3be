''' <summary>
''' The Spell Checker window. It takes the words that errorDetection marked, in text order, and
''' selects each in the editor with its suggestions, best first.
''' </summary>
Public Class SpellChecker
    Dim frm As Form1
    ''' <summary>
    ''' The wrong words, their start in frm.TB and whether they are passed over, in the order of
    ''' errorDetection.errors.
    ''' </summary>
    Dim wrong() As String
    Dim positions() As Integer
    Dim passed() As Boolean
    ''' <summary>
    ''' Index of the word shown.
    ''' </summary>
    Dim current As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub NextB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextB.Click
        Call showNext()
    End Sub

    Private Sub IgnoreA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IgnoreA.Click
        Dim i As Integer
        For i = current + 1 To wrong.Length - 1
            If wrong(i) = wrong(current) Then
                passed(i) = True
            End If
        Next
        Call showNext()
    End Sub

    Private Sub ChangeB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeB.Click
        Call change(current)
        Call showNext()
    End Sub

    Private Sub ChangeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeAll.Click
        Dim i As Integer
        For i = current To wrong.Length - 1
            If wrong(i) = wrong(current) Then
                Call change(i)
                passed(i) = True
            End If
        Next
        Call showNext()
    End Sub

    ''' <summary>
    ''' Opens the Lao-English edit window with the word, as the right-click Add To Dictionary does.
    ''' </summary>
    Private Sub AddDict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddDict.Click
        frm.TB.Select(positions(current), wrong(current).Length)
        frm.searchWord(2)
    End Sub

    ''' <summary>
    ''' Puts the chosen suggestion in place of word n, in the regular black font as Form1.sug1_Click
    ''' does. The words after it move by the change in length: "ປີ" at 8 changed to "ປະເທດ" moves a
    ''' word at 11 to 14.
    ''' </summary>
    Private Sub change(ByVal n As Integer)
        Dim i As Integer
        frm.TB.Select(positions(n), wrong(n).Length)
        frm.TB.SelectionFont = New Font(frm.TB.SelectionFont.Name, frm.TB.SelectionFont.Size, FontStyle.Regular)
        frm.TB.SelectionColor = Color.Black
        frm.TB.SelectedText = SugL.SelectedItem
        For i = n + 1 To wrong.Length - 1
            positions(i) = positions(i) + SugL.SelectedItem.Length - wrong(n).Length
        Next
    End Sub

    ''' <summary>
    ''' Goes to the next word that is not passed over, selects it in the editor and lists its
    ''' suggestions. After the last word the checker closes.
    ''' </summary>
    Private Sub showNext()
        Dim suggested(5) As String
        Dim i As Integer
        Do
            current = current + 1
        Loop While current < wrong.Length AndAlso passed(current)
        If current = wrong.Length Then
            Me.Close()
            Exit Sub
        End If
        frm.TB.Select(positions(current), wrong(current).Length)
        WordB.Text = wrong(current)
        SugL.Items.Clear()
        Call errorDetection.correctionControl(suggested, wrong(current))
        ' correctionControl sorts ascending by score, so the best is last, as in spellingOptions.
        For i = 5 To 0 Step -1
            If Not suggested(i) Is Nothing Then
                SugL.Items.Add(suggested(i))
            End If
        Next
        If SugL.Items.Count > 0 Then
            SugL.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Takes the wrong words from errorDetection and shows the first. markErrors rebuilt the text
    ''' from words, so a word starts where the lengths of the words before it end.
    ''' </summary>
    Public Sub controller(ByVal frm As Form1)
        Dim i, j, pos As Integer
        Me.frm = frm
        ReDim wrong(errorDetection.errors.Length - 1)
        ReDim positions(errorDetection.errors.Length - 1)
        ReDim passed(errorDetection.errors.Length - 1)
        For i = 0 To errorDetection.errors.Length - 1
            Do While j < errorDetection.errors(i)
                pos = pos + errorDetection.words(j).txt.Length
                j = j + 1
            Loop
            wrong(i) = errorDetection.words(j).txt
            positions(i) = pos
        Next
        current = -1
        Call showNext()
    End Sub

End Class
