Public Class TranslateModule
    Dim type As Byte
    ''' <summary>
    ''' The rows found by the last search; CB lists their translations in the same order.
    ''' </summary>
    Dim found As DataTable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Type 0 looks the word up in LaoEng and 1 in EngLao. Every row of the word fills CB, and the
    ''' first one is chosen.
    ''' </summary>
    Private Sub GoB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoB.Click
        Dim dbObj As New dbHandler
        CB.Items.Clear()
        TypeB.Text = ""
        PronB.Text = ""
        If noWord() Then
            Exit Sub
        End If
        If type = 0 Then
            strSQL = "select EngWord, WordType, Pronunciation from LaoEng where LaoWord = ?"
            found = dbObj.selectQuery("LaoEng", SB.Text).Tables(0)
        Else
            strSQL = "select LaoWord, WordType, Pronunciation from EngLao where EngWord = ?"
            found = dbObj.selectQuery("EngLao", SB.Text).Tables(0)
        End If
        For Each dRow As DataRow In found.Rows
            CB.Items.Add(dRow.Item(0))
        Next
        If CB.Items.Count = 0 Then
            If interfaceBit = 0 Then
                Label6.Text = "Cannot find """ & SB.Text & """ in the dictionary"
            Else
                Label6.Text = "ຄົ້ນຫາບໍ່ພົບ """ & SB.Text & """ ໃນວັດຈະນານຸກົມ"
            End If
        Else
            CB.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Clearing CB also raises this, with no item chosen.
    ''' </summary>
    Private Sub CB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB.SelectedIndexChanged
        If CB.SelectedIndex <> -1 Then
            TypeB.Text = found.Rows(CB.SelectedIndex).Item("WordType")
            PronB.Text = found.Rows(CB.SelectedIndex).Item("Pronunciation")
        End If
    End Sub

    ''' <summary>
    ''' Type 2 adds the word to LaoEng, any other type to EngLao. AllQuery reports the result.
    ''' </summary>
    Private Sub EditB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditB.Click
        Dim dbObj As New dbHandler
        If noWord() Then
            Exit Sub
        End If
        If type = 2 Then
            strSQL = "insert into LaoEng (LaoWord, EngWord, WordType, Pronunciation) values (?, ?, ?, ?)"
        Else
            strSQL = "insert into EngLao (EngWord, LaoWord, WordType, Pronunciation) values (?, ?, ?, ?)"
        End If
        If dbObj.AllQuery(SB.Text, TransB.Text, TypeB.Text, PronB.Text) AndAlso type = 2 Then
            ' A stored Lao word is known to the spell checker from now on, as if loaded at the start.
            ReDim Preserve spellCheck(spellCheck.Length)
            spellCheck(spellCheck.Length - 1) = SB.Text
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the message line, or asks for a word when SB is empty.
    ''' </summary>
    Private Function noWord() As Boolean
        Label6.Text = ""
        If SB.Text = "" Then
            If interfaceBit = 0 Then
                Label6.Text = "Please enter a word"
            Else
                Label6.Text = "ກະລຸນາປ້ອນຄຳສັບ"
            End If
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Types 0 and 1 translate. Editing types take the translation in TransB, in the place of the
    ''' hidden CB, and let the type and pronunciation be typed in.
    ''' </summary>
    Public Sub control(ByVal frm As Form1, ByVal type As Byte)
        Me.type = type
        If type >= 2 Then
            TransB.Visible = True
            TypeB.ReadOnly = False
            PronB.ReadOnly = False
        ElseIf SB.Text <> "" Then
            ' A word already selected in the editor is looked up at once.
            GoB.PerformClick()
        End If
    End Sub

End Class
