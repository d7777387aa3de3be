''' <summary>
''' Runs a Lao and English text editor around the rich text box TB. It offers file New, Open, Save
''' and Save As for .txt or .rtf, clipboard editing, word wrap, fonts, syllable and word breaking,
''' spell checking with suggestions in the context menu, sorting, dictionary lookup and editing,
''' find and replace, and a switch between English and Lao menus. currentFile holds either the open
''' file's path or an untitled title, and it drives both the title bar and Save. TB.Modified decides
''' whether New, Open and Exit first ask to save. Word wrap, sort order and interface language are
''' kept in currSetting.txt beside the executable; they are read at load and rewritten whenever one
''' of them is toggled.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the full path of the last opened or saved file, or one of the two untitled titles
    ''' (English or Lao). SaveM_Click compares it with both titles to decide whether a name must be
    ''' asked for, and printName builds the window title from it.
    ''' </summary>
    Private currentFile As String = "Untitled - Laopad"
    ''' <summary>
    ''' The child windows fndObj, helpObj, spllObj and dict are kept so that a new one replaces the
    ''' old one, and so that changeInterface can close them all.
    ''' </summary>
    Dim fndObj As FindReplace
    Dim helpObj As Help
    Dim spllObj As SpellChecker
    Dim dict As TranslateModule
    ''' <summary>
    ''' The text that Find Next searches for. While it is Nothing or empty, Find Next opens the
    ''' dialog instead, because VB's = treats Nothing as equal to "".
    ''' </summary>
    Public findRequired As String
    ''' <summary>
    ''' Offset in TB where the next Find Next search starts. Key up, mouse up and text changes move
    ''' it, and find replaces it with the value findF3 returns.
    ''' </summary>
    Public saveCurr As Integer
    ''' <summary>
    ''' Cancels the close and runs the Exit path instead, so unsaved text is offered for saving;
    ''' ExitM_Click removes this handler before exiting, so the final close is not cancelled again.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Call ExitM_Click(sender, e)
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' Paste starts enabled only when the clipboard already holds text at startup.
        Dim iData As IDataObject = Clipboard.GetDataObject
        Dim dbObj As dbHandler
        If iData IsNot Nothing AndAlso iData.GetDataPresent(DataFormats.Text) Then
            PasteM.Enabled = True
            PasteM1.Enabled = True
        End If

        TB.WordWrap = True
        'Load Lao dictionary for suggestion mecharnism
        dbObj = New dbHandler()
        strSQL = "select LaoWord from LaoEng"
        dataSet = dbObj.selectQuery("LaoEng")
        ' First pass counts the rows so spellCheck can be sized exactly. With no rows, ReDim to -1
        ' gives an empty array.
        For Each dRow In dataSet.Tables(0).Rows
            i = i + 1
        Next
        ReDim spellCheck(i - 1)
        i = 0
        For Each dRow In dataSet.Tables(0).Rows
            ' A row whose LaoWord cannot be stored leaves its slot Nothing. The index still
            ' advances, so slot i always matches row i.
            Try
                spellCheck(i) = dRow.Item("LaoWord")
            Catch ex As System.Exception

            End Try
            
            i = i + 1
        Next
        ' Settings come last, once the form and dictionary are ready, because a stored "Lao" line
        ' calls changeInterface on the built menus.
        Call loadCurrentSettings()
    End Sub
    Private Sub NewM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewM.Click
        Dim savedFile As String
        Dim retDialog As DialogResult
        ' The prompt appears only for text that is both non-empty and changed. Choosing Yes always
        ' goes through the Save As dialog, even for a file that already has a name.
        If TB.Text <> "" And TB.Modified = True Then
            If interfaceBit = 0 Then
                retDialog = MessageBox.Show("The text in the " + currentFile + " file has changed." + vbCrLf + vbCrLf + "Do you want to save the changes?", "Laopad", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            Else
                retDialog = MessageBox.Show("ຂໍ້ຄວາມຢູ່ໃນ " + currentFile + " ແຟ້ມໄດ້ປ່ຽນແລ້ວ." + vbCrLf + vbCrLf + "ທ່ານຕ້ອງການບັນທຶກສີ່ງທີ່ປ່ຽນແປງບໍ່?", "ພີມລາວ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            End If

            If retDialog = DialogResult.Yes Then
                savedFile = browse(1)
                ' Cancelling the save dialog, or a failed save, abandons New and keeps the current
                ' text.
                If savedFile = "" Then
                    Exit Sub
                Else
                    If Not saveFile(savedFile) Then Exit Sub
                End If
            ElseIf retDialog = DialogResult.No Then
                ' No skips saving and jumps to the label on the End If below, which falls through
                ' to the clearing code.
                GoTo nosave
            Else
                Exit Sub
            End If
        Else
nosave: End If
            ' Resets TB and the edit items, then gives the window the untitled title of the
            ' current interface language.
            Call clear()
            If interfaceBit = 0 Then
                currentFile = "Untitled - Laopad"
            Else
                currentFile = "ບໍ່ທັນໄດ້ຕັ້ງຊື່ - ພີມລາວ"
            End If

            Me.Text = currentFile
    End Sub

    Private Sub OpenM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenM.Click
        Dim savedFile As String
        Dim retDialog As DialogResult
        Dim fileName As String
        ' Same save prompt as New. Yes saves under a chosen name, No discards the changes, and
        ' Cancel or a failed save keeps everything.
        If TB.Text <> "" And TB.Modified = True Then
            If interfaceBit = 0 Then
                retDialog = MessageBox.Show("The text in the " + currentFile + " file has changed." + vbCrLf + vbCrLf + "Do you want to save the changes?", "LaoPad", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            Else
                retDialog = MessageBox.Show("ຂໍ້ຄວາມຢູ່ໃນ " + currentFile + " ແຟ້ມໄດ້ປ່ຽນແລ້ວ." + vbCrLf + vbCrLf + "ທ່ານຕ້ອງການບັນທຶກສີ່ງທີ່ປ່ຽນແປງບໍ່?", "ພີມລາວ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            End If

            If retDialog = DialogResult.Yes Then
                savedFile = browse(1)
                If savedFile = "" Then
                    Exit Sub
                End If
                If Not saveFile(savedFile) Then Exit Sub
            ElseIf retDialog = DialogResult.No Then
                GoTo nosave
            Else
                Exit Sub
            End If
        End If

' Reached after the prompt, or directly when nothing changed. Cancelling the Open dialog leaves
' the current text and name untouched.
nosave: fileName = browse(0)
        If fileName = "" Then
            GoTo exitAction
        Else
            OpenFile(fileName)
        End If
exitAction:
    End Sub


    Private Sub SaveM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveM.Click
        Dim fileName As String

        ' An untitled text in either language has no path yet, so a name is asked for; otherwise
        ' the file on disk is overwritten.
        If String.Compare("Untitled - Laopad", currentFile) = 0 Or String.Compare("ບໍ່ທັນໄດ້ຕັ້ງຊື່ - ພີມລາວ", currentFile) = 0 Then
            fileName = browse(1)
            If fileName = "" Then
                Exit Sub
            End If
            If Not saveFile(fileName) Then Exit Sub

        Else
            If Not saveFile(currentFile) Then Exit Sub
        End If
        ' Only reached after a successful save, so a failed .rtf write keeps the text marked as
        ' changed.
        TB.Modified = False
    End Sub

    Private Sub SaveasM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveasM.Click
        Dim fileName As String

        fileName = browse(1)
        If fileName = "" Then
            GoTo exitAction
        Else
            ' saveFile has already set currentFile and the title, so later plain Saves go to this
            ' new name.
            If Not saveFile(fileName) Then Exit Sub
            TB.Modified = False
        End If
exitAction:

    End Sub

    Private Sub ExitM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitM.Click
        Dim savedFile As String
        Dim retDialog As DialogResult
        ' Same prompt as New and Open, but No or a completed save both lead to leaving the
        ' application.
        If TB.Text <> "" And TB.Modified = True Then
            If interfaceBit = 0 Then
                retDialog = MessageBox.Show("The text in the " + currentFile + " file has changed." + vbCrLf + vbCrLf + "Do you want to save the changes?", "LaoPad", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            Else
                retDialog = MessageBox.Show("ຂໍ້ຄວາມຢູ່ໃນ " + currentFile + " ແຟ້ມໄດ້ປ່ຽນແລ້ວ." + vbCrLf + vbCrLf + "ທ່ານຕ້ອງການບັນທຶກສີ່ງທີ່ປ່ຽນແປງບໍ່?", "ພີມລາວ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            End If

            If retDialog = DialogResult.Yes Then
                savedFile = browse(1)
                If savedFile = "" Then
                    Exit Sub
                Else
                    If Not saveFile(savedFile) Then Exit Sub
                End If
            ElseIf retDialog = DialogResult.No Then
                GoTo exitApp
            Else
                Exit Sub
            End If

        End If
' Without removing the handler, the close raised by Application.Exit would be cancelled and would
' prompt again.
exitApp: RemoveHandler MyBase.Closing, AddressOf Form1_Closing
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The context-menu items (suffix 1) forward to the main-menu handlers, so both menus behave
    ''' the same.
    ''' </summary>
    Private Sub UndoM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoM1.Click
        Call UndoM_Click(sender, e)
    End Sub

    Private Sub CutM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutM1.Click
        Call CutM_Click(sender, e)
    End Sub

    Private Sub CopyM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyM1.Click
        Call CopyM_Click(sender, e)
    End Sub

    Private Sub PasteM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteM1.Click
        Call PasteM_Click(sender, e)
    End Sub

    Private Sub SelectAllM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllM1.Click
        Call SelectM_Click(sender, e)
    End Sub

    Private Sub UndoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoM.Click
        TB.Undo()
        ' Mono's Undo does not repaint what it takes away.
        TB.Invalidate()
        ' Undo can change the selection, so the selection-dependent items are re-evaluated.
        updateSelectionItems()
    End Sub

    Private Sub PasteM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteM.Click
        Dim iData As IDataObject = Clipboard.GetDataObject
        ' The clipboard is checked again because its contents can have changed since Paste was
        ' enabled.
        If iData IsNot Nothing AndAlso iData.GetDataPresent(DataFormats.Text) Then
            TB.Paste()
            UndoM.Enabled = True
            UndoM1.Enabled = True
        End If
    End Sub


    Private Sub CopyM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyM.Click
        If TB.SelectionLength > 0 Then
            ' Mono's Copy adds RTF that garbles Lao (see saveFile), and its Paste prefers that RTF.
            Clipboard.SetDataObject(TB.SelectedText)
            PasteM.Enabled = True
            PasteM1.Enabled = True
        End If

    End Sub

    Private Sub CutM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutM.Click
        ' Captured before Cut, since Cut removes the selection from TB.
        Dim cutText As String = TB.SelectedText
        If TB.SelectedText <> "" Then
            TB.Cut()
            ' As in Copy: text alone, not Mono's RTF.
            Clipboard.SetDataObject(cutText)
            UndoM.Enabled = True
            UndoM1.Enabled = True
        End If
        Call updateSelectionItems()
    End Sub

    Private Sub DeleteM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteM.Click
        ' The clipboard is read before the cut so its earlier text can be restored afterwards.
        ' Example: with "abc" on the clipboard, deleting "xy" ends with "abc" back on the
        ' clipboard; with no text there before, "xy" stays.
        Dim iData As IDataObject = Clipboard.GetDataObject
        Dim cutText As String = TB.SelectedText
        If TB.SelectedText <> "" Then
            TB.Cut()
            ' As in Cut: text alone, not Mono's RTF.
            Clipboard.SetDataObject(cutText)
            UndoM.Enabled = True
            UndoM1.Enabled = True
        End If
        If iData IsNot Nothing AndAlso iData.GetDataPresent(DataFormats.Text) Then
            ' Mono's object put back whole gives Lao as "?": its Unicode text is put back.
            Clipboard.SetDataObject(iData.GetData(DataFormats.UnicodeText))
        End If
        Call updateSelectionItems()
    End Sub

    Private Sub SelectM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectM.Click
        TB.SelectAll()
        Call updateSelectionItems()
    End Sub

    Private Sub WrdWM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WrdWM.Click
        ' Remembered so the toggle does not change whether the text counts as edited.
        Dim modBit As Boolean = TB.Modified
        If interfaceBit = 0 Then
            ' Horizontal scrolling is forced only when lines no longer wrap; the menu label shows
            ' the new state in the current language.
            If TB.WordWrap = True Then
                TB.WordWrap = False
                WrdWM.Text = "&Word Wrap (Off)"
                TB.ScrollBars = RichTextBoxScrollBars.ForcedBoth
            Else
                TB.WordWrap = True
                WrdWM.Text = "&Word Wrap (On)"
                TB.ScrollBars = RichTextBoxScrollBars.ForcedVertical
            End If
        Else
            If TB.WordWrap = True Then
                TB.WordWrap = False
                WrdWM.Text = "ເ&ລິ້ມຄຳຢູ່ແຖວໃໝ່ (ປິດ)"
                TB.ScrollBars = RichTextBoxScrollBars.ForcedBoth
            Else
                TB.WordWrap = True
                WrdWM.Text = "ເ&ລິ້ມຄຳຢູ່ແຖວໃໝ່ (ເປິດ)"
                TB.ScrollBars = RichTextBoxScrollBars.ForcedVertical
            End If
        End If

        ' Switching WordWrap can mark the text changed; the state from before the toggle is put back,
        ' so New, Open and Exit still prompt for a changed text and only for one.
        TB.Modified = modBit
        Call saveCurrentSettings()
    End Sub

    Private Sub Font_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Font.Click
        ' In the English interface the standard dialog starts from the selection's font and
        ' colour, and Cancel changes nothing; in the Lao interface the myFont dialog receives this
        ' form and works on it.
        If interfaceBit = 0 Then
            Dim fontDLG As New FontDialog
            Dim fontDLG_ret As DialogResult

            fontDLG.ShowColor = True
            fontDLG.Font = TB.SelectionFont
            fontDLG.Color = TB.SelectionColor
            fontDLG_ret = fontDLG.ShowDialog()

            If fontDLG_ret = DialogResult.OK Then
                TB.SelectionFont = fontDLG.Font
                TB.SelectionColor = fontDLG.Color
                Call updateSelectionItems()
            Else
                Exit Sub
            End If
        Else
            Dim myfnt As New myFont
            myfnt.passObj(Me)
            myfnt.ShowDialog()

        End If
    End Sub

    Private Sub SyllableBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SyllableBreak.Click
        Call lineBreaking()
    End Sub

    Private Sub WrdBrk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WrdBrk.Click
        Call errorDetect(1)
    End Sub

    Private Sub OrderM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderM.Click
        ' The menu label itself is the stored sort order. collation and saveCurrentSettings read
        ' it by comparing it with the ascending label in either language.
        Dim text As String
        text = OrderM.Text
        If interfaceBit = 0 Then
            If String.Compare("A&scending", text) = 0 Then
                OrderM.Text = "De&scending"
            Else
                OrderM.Text = "A&scending"
            End If
        Else
            If String.Compare("ລຽງແຕ່ນ້ອຍຫ&າໃຫຍ່", text) = 0 Then
                OrderM.Text = "ລຽງແຕ່ໃຫຍ່ຫ&ານ້ອຍ"
            Else
                OrderM.Text = "ລຽງແຕ່ນ້ອຍຫ&າໃຫຍ່"
            End If
        End If
        Call saveCurrentSettings()
    End Sub

    Private Sub CombM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombM.Click
        Call collation(0)
    End Sub
    Private Sub AlphaM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlphaM.Click
        Call collation(1)
    End Sub

    Private Sub FindM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindM.Click
        ' find takes 0 for Find, 1 for Find Next and 2 for Replace.
        Call find(0)
    End Sub

    Private Sub FNextM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FNextM.Click
        Call find(1)
    End Sub

    Private Sub ReplaceM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceM.Click
        Call find(2)
    End Sub

    Private Sub LaoEngM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaoEngM.Click
        ' The type chooses the dictionary window's mode: 0 Lao to English, 1 English to Lao, 2
        ' editing the Lao-English dictionary, 3 editing the English-Lao one.
        searchWord(0)
    End Sub

    Private Sub EngLaoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EngLaoM.Click
        searchWord(1)
    End Sub

    Private Sub LaoEng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaoEng.Click
        searchWord(2)
    End Sub

    Private Sub EngLao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EngLao.Click
        searchWord(3)
    End Sub

    Private Sub ConvM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvM.Click
        Call conversion("Unicode")
    End Sub

    Private Sub interfaceM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles interfaceM.Click
        ' A label of "&Lao" means the English interface is showing. The toLao helper runs before
        ' switching to Lao, and toEng runs after switching back, each only if its file exists.
        If interfaceM.Text = "&Lao" Then
            If IO.File.Exists(Application.StartupPath & "\Change Font\toLao.exe") Then
                Shell(Application.StartupPath & "\Change Font\toLao.exe", AppWinStyle.MinimizedFocus)
            End If
            Call changeInterface(1)

        Else
            Call changeInterface(0)
            If IO.File.Exists(Application.StartupPath & "\Change Font\toEng.exe") Then
                Shell(Application.StartupPath & "\Change Font\toEng.exe", AppWinStyle.MinimizedFocus)
            End If
        End If
        Call saveCurrentSettings()
    End Sub

    Private Sub WordM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordM.Click
        Call errorDetect(0)
    End Sub

    Private Sub TopicM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopicM.Click
        ' Any earlier help window is closed, so only one is open at a time.
        If Not helpObj Is Nothing Then
            helpObj.Close()
        End If

        helpObj = New Help
        Me.Size = New Size(524, 495)
        Me.Location = New Point(3, 121)


        helpObj.Show()

    End Sub

    Private Sub SpChkM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpChkM.Click
        ' Only with text: errorDetect(2) marks the text first, then a fresh SpellChecker window is
        ' shown, given Lao labels if needed, and handed this form.
        If TB.Text <> "" Then
            Call errorDetect(2)
            If Not spllObj Is Nothing Then
                spllObj.Close()
            End If
            spllObj = New SpellChecker
            Me.Size = New Size(624, 495)
            Me.Location = New Point(23, 121)

            If IO.File.Exists(Application.StartupPath & "\Change Font\toLao.exe") Then
                Shell(Application.StartupPath & "\Change Font\toLao.exe", AppWinStyle.MinimizedFocus)
            End If
            spllObj.Show()
            If interfaceBit = 1 Then
                Call laoInterface.spellCheckModule(spllObj)
            End If
            spllObj.controller(Me)
        End If

    End Sub

    Private Sub AboutM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutM.Click
        Dim aboutObj As New About
        aboutObj.Show()
        If interfaceBit = 1 Then
            aboutObj.Text = "ກ່ຽວກັບ ພີມລາວ"
        End If
    End Sub

    ''' <summary>
    ''' Opens the Lao-English dictionary in edit mode, prefilled with the selected word.
    ''' </summary>
    Private Sub addDic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addDic.Click
        Call searchWord(2)
    End Sub

    Private Sub sug1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sug1.Click
        ' Replaces the selected word with this suggestion in regular black text, dropping the
        ' marking that spellingOptions looks for.
        TB.SelectionFont = New Font(TB.SelectionFont.Name, TB.SelectionFont.Size, FontStyle.Regular)
        TB.SelectionColor = Color.Black
        TB.SelectedText = sug1.Text
    End Sub

    Private Sub sug2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sug2.Click
        TB.SelectionFont = New Font(TB.SelectionFont.Name, TB.SelectionFont.Size, FontStyle.Regular)
        TB.SelectionColor = Color.Black
        TB.SelectedText = sug2.Text
    End Sub

    Private Sub sug3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sug3.Click
        TB.SelectionFont = New Font(TB.SelectionFont.Name, TB.SelectionFont.Size, FontStyle.Regular)
        TB.SelectionColor = Color.Black
        TB.SelectedText = sug3.Text
    End Sub

    Private Sub sug4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sug4.Click
        TB.SelectionFont = New Font(TB.SelectionFont.Name, TB.SelectionFont.Size, FontStyle.Regular)
        TB.SelectionColor = Color.Black
        TB.SelectedText = sug4.Text
    End Sub

    Private Sub sug5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sug5.Click
        TB.SelectionFont = New Font(TB.SelectionFont.Name, TB.SelectionFont.Size, FontStyle.Regular)
        TB.SelectionColor = Color.Black
        TB.SelectedText = sug5.Text
    End Sub

    Private Sub sug6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sug6.Click
        TB.SelectionFont = New Font(TB.SelectionFont.Name, TB.SelectionFont.Size, FontStyle.Regular)
        TB.SelectionColor = Color.Black
        TB.SelectedText = sug6.Text
    End Sub

    Private Sub TB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB.KeyUp
        ' Any edit enables Undo and the find items. The Find Next start moves to the end of the
        ' selection, so searching continues after the caret.
        If TB.Modified = True Then
            UndoM.Enabled = True
            UndoM1.Enabled = True
            FindM.Enabled = True
            FNextM.Enabled = True
            ReplaceM.Enabled = True
        End If
        If Not fndObj Is Nothing Then
            fndObj.current = TB.SelectionStart + TB.SelectionLength
            saveCurr = TB.SelectionStart + TB.SelectionLength
        End If
        Call updateSelectionItems()
    End Sub

    Private Sub TDM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDM.Click
        ' Puts the time at the caret, in place of the selection; the rest keeps its formatting.
        TB.SelectedText = Convert.ToString(Now)
        TB.Modified = True
    End Sub

    Private Sub TB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB.TextChanged
        ' Find and Replace are usable only while there is text to search.
        If TB.Text = "" Then
            FindM.Enabled = False
            FNextM.Enabled = False
            ReplaceM.Enabled = False
        Else
            ReplaceM.Enabled = True
            FindM.Enabled = True
            FNextM.Enabled = True
        End If
        If Not fndObj Is Nothing Then
            ' After a text change, Find Next restarts from the caret position.
            fndObj.current = TB.SelectionStart
            saveCurr = TB.SelectionStart
        End If
    End Sub

    Private Sub TB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TB.MouseUp
        Dim p As Point
        ' Under Mono a click does not give a RichTextBox the keyboard back after a modal window.
        TB.Focus()
        ' A right-click rebuilds the context menu from its default state: suggestion items hidden
        ' and normal items shown, before spellingOptions may swap them.
        If e.Button = MouseButtons.Right Then
            ' Converts the cursor's screen position to TB coordinates, so the menu opens where the
            ' click was.
            p = TB.PointToClient(Cursor.Position)

            sug1.Visible = False
            sug2.Visible = False
            sug3.Visible = False
            sug4.Visible = False
            sug5.Visible = False
            sug6.Visible = False
            addDic.Visible = False
            sep4.Visible = False
            sep5.Visible = False

            sep2.Visible = True
            sep3.Visible = True
            UndoM1.Visible = True
            SelectAllM1.Visible = True

            If TB.SelectionLength > 0 Then
                Call spellingOptions()
            End If

            ContextMenu1.Show(TB, p)
        End If
        ' A click sets the Find Next start to the selection start; a key up uses the selection end
        ' instead.
        If Not fndObj Is Nothing Then
            fndObj.current = TB.SelectionStart
            saveCurr = TB.SelectionStart
        End If
        Call updateSelectionItems()
    End Sub

    Private Sub spellingOptions()
        ' Six slots, 0 to 5. correctionControl fills them, and slots left Nothing keep their menu
        ' items hidden.
        Dim suggested(5) As String
        Dim errBit As Byte
        Dim err As Integer
        Dim misspelledWord As String
        Dim st As Integer
        Dim ed As Integer

        ' Each selected character is selected in turn, to see whether any carries the HotPink
        ' marking from error detection.
        st = TB.SelectionStart
        misspelledWord = TB.SelectedText
        ed = st + misspelledWord.Length - 1

        For err = st To ed
            TB.Select(err, 1)
            If TB.SelectionColor.Equals(Color.HotPink) Then
                errBit = 1
                Exit For
            End If
        Next
        ' The scan moved the selection, so the user's original range is reselected. Example: start
        ' 10, length 4 checks offsets 10 to 13, then selects 10 to 13 again.
        TB.Select(st, misspelledWord.Length)

        If errBit = 1 Then
            ' Suggestions are sought only for a selection containing a marked character.
            Call errorDetection.correctionControl(suggested, misspelledWord)

            If Not spllObj Is Nothing Then
                spllObj.Close()
            End If
            'these two options will not bee present in context menu.
            UndoM1.Visible = False
            SelectAllM1.Visible = False
            sep4.Visible = True
            sep5.Visible = True
            addDic.Visible = True
            sep2.Visible = False
            sep3.Visible = False

            'Show suggestion according to spell checking
            If Not suggested(5) Is Nothing Then
                sug1.Visible = True
                sug1.Text = suggested(5)
            End If
            If Not suggested(4) Is Nothing Then
                sug2.Visible = True
                sug2.Text = suggested(4)
            End If
            If Not suggested(3) Is Nothing Then
                sug3.Visible = True
                sug3.Text = suggested(3)
            End If
            If Not suggested(2) Is Nothing Then
                sug4.Visible = True
                sug4.Text = suggested(2)
            End If
            If Not suggested(1) Is Nothing Then
                sug5.Visible = True
                sug5.Text = suggested(1)
            End If
            If Not suggested(0) Is Nothing Then
                sug6.Visible = True
                sug6.Text = suggested(0)
            End If
        End If
    End Sub


    Private Sub errorDetect(ByVal type As Byte)

        ' Rebuilding TB.Text marks the text as changed, so the earlier state is kept and restored
        ' below.
        Dim modBit As Boolean
        Dim i As Integer
        Dim charArr() As Char
        modBit = TB.Modified

        charArr = TB.Text
        TB.Text = ""
        ' Drops every character 8203 (U+200B, zero width space) left by earlier breaking, so
        ' lineBreaking does not insert the marks twice.
        For i = 0 To charArr.Length - 1
            If Convert.ToInt32(charArr(i)) <> 8203 Then
                TB.Text += charArr(i)
            End If
        Next

        ' Breaks are inserted again before errorDetection.control checks the text in the mode
        ' given by type.
        Call lineBreaking()
        Call errorDetection.control(TB, type)

        ' A text that was unchanged before the check is reported as unchanged again.
        If Not modBit Then
            TB.Modified = False
        End If
    End Sub

    Private Sub changeInterface(ByVal type As Byte)
        ' Type 1 applies the Lao interface and type 0 the English one; interfaceBit is set to
        ' match.
        If type = 1 Then

            Call laoInterface.changeInterface(Me, 1)
            interfaceBit = 1
            ' An untitled window gets the untitled title of the new language; a named file keeps
            ' its name, and printName rewrites only the suffix.
            If String.Compare("Untitled - Laopad", currentFile) = 0 Then
                currentFile = "ບໍ່ທັນໄດ້ຕັ້ງຊື່ - ພີມລາວ"
                Me.Text = currentFile
            Else
                Call printName()
            End If

        Else
            Call laoInterface.changeInterface(Me, 0)
            interfaceBit = 0
            If String.Compare("ບໍ່ທັນໄດ້ຕັ້ງຊື່ - ພີມລາວ", currentFile) = 0 Then
                currentFile = "Untitled - Laopad"
                Me.Text = currentFile
            Else
                Call printName()
            End If
        End If
        ' Every open child window is closed, so none keeps the old language.
        If Not spllObj Is Nothing Then
            spllObj.Close()
        End If
        If Not helpObj Is Nothing Then
            helpObj.Close()
        End If
        If Not fndObj Is Nothing Then
            fndObj.Close()
        End If
        If Not dict Is Nothing Then
            dict.Close()
        End If

    End Sub

    Private Sub conversion(ByVal dest As String)
        Dim convObj As New Conversion
        Dim source As String
        ' The source encoding comes from the selection's font name; Alice_0 and Alice_5 are passed
        ' on as Alice_4.
        source = TB.SelectionFont.Name
        If String.Compare(source, "Alice_4", True) = 0 Or String.Compare(source, "Alice_0", True) = 0 Or String.Compare(source, "Alice_5", True) = 0 Then
            source = "Alice_4"
        End If
        convObj.control(source, dest, TB)
        ' Conversion disables itself. updateSelectionItems enables it again only for a non-empty
        ' selection in one of its listed fonts.
        ConvM.Enabled = False
        UndoM.Enabled = True
        UndoM1.Enabled = True
    End Sub
    Public Sub searchWord(ByVal type As Byte)
        ' Any earlier dictionary window is closed and its list and label are emptied before a new
        ' one replaces it.
        If Not dict Is Nothing Then
            dict.Close()
            dict.CB.Items.Clear()
            dict.Label6.Text = ""

        End If
        dict = New TranslateModule
        Me.Size = New Size(624, 495)
        Me.Location = New Point(23, 121)

        dict.Show()

        If type = 0 Then
            dict.Text = "Translate to English"
        ElseIf type = 1 Then
            dict.Text = "Translate to Lao"
        ElseIf type = 2 Then
            dict.Text = "Edit Lao-English Dictionary"
            ' The edit modes hide Go and the word list and enable Edit; the label names the
            ' language of the word being edited.
            dict.GoB.Visible = False
            dict.EditB.Enabled = True
            dict.CB.Visible = False
            dict.Label1.Text = "Lao Word"
        Else
            dict.Text = "Edit English-Lao Dictionary"
            dict.GoB.Visible = False
            dict.EditB.Enabled = True
            dict.CB.Visible = False
            dict.Label1.Text = "English Word"
        End If
        If interfaceBit = 1 Then
            Call laoInterface.translationModule(dict, type)
        End If
        ' The selected text is placed in SB before control starts, so a lookup can begin from the
        ' selection.
        dict.SB.Text = TB.SelectedText
        dict.control(Me, type)
    End Sub

  
    Private Sub find(ByVal type As Byte)
        ' Find and Replace always open a new dialog placed beside the main form; Find Next opens
        ' it only while there is no search text, and otherwise continues from saveCurr.
        If type = 0 Or type = 2 Or findRequired = "" Then
            Dim hFindDialog As Point
            hFindDialog.X = Me.Location.X + 100
            hFindDialog.Y = Me.Location.Y + 100
            If Not fndObj Is Nothing Then
                fndObj.Close()
            End If
            fndObj = New FindReplace
            fndObj.FB.Text = findRequired
            fndObj.decide(type, Me)

            If interfaceBit = 1 Then
                Call laoInterface.findReplaceModule(fndObj)
            End If
            fndObj.Show()
            fndObj.Location = hFindDialog
            fndObj.FB.Text = findRequired
        Else
            ' findF3 returns the position the next search starts from, which is kept for the
            ' following Find Next.
            saveCurr = fndObj.findF3(findRequired,saveCurr)
        End If

    End Sub

    Private Sub lineBreaking()
        Dim cols() As collLaoChar
        Dim charArr() As Char
        Dim i As Integer
        Dim res As Integer

        charArr = TB.Text

        ' One collLaoChar per UTF-16 code unit. For an empty text, ReDim to -1 gives an empty
        ' array.
        ReDim cols(charArr.Length - 1)
        For i = 0 To cols.Length - 1
            cols(i) = New collLaoChar
        Next

        For i = 0 To charArr.Length - 1
            ' Each UTF-16 code unit goes in as its value, 0 to 65535; an emoji gives its two
            ' surrogate halves.
            cols(i).u = Convert.ToInt32(charArr(i))
        Next

        ' A result of 0 reports that a system file could not be found and leaves the text
        ' unchanged.
        res = Line_Break.controller(cols)
        If res = 0 Then
            If interfaceBit = 0 Then
                MessageBox.Show("Could not find system file.", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("ບໍ່ສາມາດຊອກຫາລະບົບແຟ້ມໄດ້", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Exit Sub
        Else
            ' The text is rebuilt with character 8203 after each position whose b is 1. Example:
            ' "ab" with b set on the first character becomes "a", 8203, "b".
            TB.Text = ""
            For i = 0 To cols.Length - 1
                TB.Text += Convert.ToChar(cols(i).u)
                If cols(i).b = 1 Then
                    TB.Text += Convert.ToChar(8203)
                End If
            Next

        End If

    End Sub

    Private Sub collation(ByVal type As Byte)
        ' Works only on a selection; a space is appended before the characters go to
        ' Sorting.controller.
        If TB.SelectedText <> "" Then
            Dim charArr() As Char
            charArr = TB.SelectedText
            charArr = (New [String](charArr) & " ").ToCharArray
            ' The order label selects 0 for ascending and 1 for descending, in either language.
            If OrderM.Text = "A&scending" Or OrderM.Text = "ລຽງແຕ່ນ້ອຍຫ&າໃຫຍ່" Then
                Sorting.controller(charArr, type, 0)
            Else
                Sorting.controller(charArr, type, 1)
            End If
            charArr(charArr.Length - 1) = ""
            ' The sorted characters replace the selection, and the change is marked as an edit
            ' that can be undone.
            TB.SelectedText = charArr
            Call updateSelectionItems()
            TB.Modified = True
            UndoM.Enabled = True
            UndoM1.Enabled = True
        End If

    End Sub
    Public Sub updateSelectionItems()
        ' Cut, Delete, Copy and both sort items are enabled exactly when something is selected.
        If TB.SelectionLength <> 0 Then
            CutM.Enabled = True
            DeleteM.Enabled = True
            CopyM.Enabled = True
            CutM1.Enabled = True
            CopyM1.Enabled = True
            CombM.Enabled = True
            AlphaM.Enabled = True
            ' SelectionFont is Nothing when the selection mixes fonts. Reading .Name then throws,
            ' and the conversion item stays disabled, as it does for a font not listed here.
            ConvM.Enabled = False
            ' Conversion is offered only for a selection in one of these fonts, compared
            ' case-insensitively.
            Try
                Dim name As String
                name = TB.SelectionFont.Name
                If String.Compare(name, "Saysettha Lao", True) = 0 Or String.Compare(name, "Alice_4", True) = 0 Or _
                    String.Compare(name, "Alice_0", True) = 0 Or String.Compare(name, "Alice_5", True) = 0 Or _
                    String.Compare(name, "Saysettha 2000", True) = 0 Or String.Compare(name, "LAO ISO", True) = 0 Or _
                    String.Compare(name, "IBM-STENO", True) = 0 Then
                    ConvM.Enabled = True
                End If

            Catch ex As Exception
            End Try

        

        Else
            CutM.Enabled = False
            CutM1.Enabled = False
            CopyM1.Enabled = False
            DeleteM.Enabled = False
            CopyM.Enabled = False
            CombM.Enabled = False
            AlphaM.Enabled = False

            ConvM.Enabled = False
        End If

    End Sub
    Private Function browse(ByVal type As Byte) As String
        ' retrieves file name from the system
        If type = 0 Then
            Dim openF As New OpenFileDialog
            Dim retDialog As DialogResult
            openF.DefaultExt = "*.txt"
            openF.Filter = "txt files (*.txt)|*.txt|rtf files (*.rtf*)|*.rtf*"
            If interfaceBit = 1 Then
                openF.Title = "ເປີດ"
            End If
            retDialog = openF.ShowDialog()

            If retDialog = DialogResult.Cancel Then
                Return ""
            Else
                Return openF.FileName
            End If
        Else
            Dim saveF As New SaveFileDialog
            Dim retDialog As DialogResult
            saveF.DefaultExt = "*.txt"
            saveF.Filter = "txt files (*.txt)|*.txt|rtf files (*.rtf*)|*.rtf*"
            If interfaceBit = 1 Then
                saveF.Title = "ບັນທຶກເປັນ"
            End If
            retDialog = saveF.ShowDialog()

            If retDialog = DialogResult.Cancel Then
                Return ""
            Else
                Return saveF.FileName
            End If

        End If
    End Function

    Private Sub OpenFile(ByVal fileName As String)
        Dim objReader As System.IO.StreamReader
        Dim ext As String
        Dim res As String
        ' The path is taken as the current file before the file is checked or read.
        currentFile = fileName

        TB.Text = ""
        If System.IO.File.Exists(fileName) Then

            ' The last three characters, compared case-insensitively, choose the format. Example:
            ' "notes.RTF" gives "RTF" and loads as rich text; any other ending is read as plain
            ' text.
            ext = fileName.Substring(fileName.Length - 3)
            If String.Compare(ext, "rtf", True) = 0 Then
                Try
                    TB.LoadFile(fileName, RichTextBoxStreamType.RichText)
                    ' Mono reads the \par that closes the document as one more line break.
                    If TB.Text.EndsWith(vbLf) Then
                        TB.Select(TB.TextLength - 1, 1)
                        TB.SelectedText = ""
                    End If
                    TB.Modified = False
                Catch ex As System.Exception
                    ' A file that cannot be read is shown as an error and leaves a new, untitled
                    ' text, so that Save cannot overwrite the file with nothing.
                    If interfaceBit = 0 Then
                        MessageBox.Show(ex.Message, "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show(ex.Message, "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Call NewM_Click(Nothing, Nothing)
                    Exit Sub
                End Try
            Else
                ' Lines are joined with CRLF, so the file's last line ending is not kept. An empty
                ' file yields Nothing, which leaves TB empty.
                objReader = System.IO.File.OpenText(fileName)
                res = objReader.ReadLine()
                TB.Text = res
                Do Until res Is Nothing
                    res = objReader.ReadLine()
                    If Not res Is Nothing Then
                        TB.Text += vbCrLf + res
                    End If
                Loop
                objReader.Close()
            End If

            ' The title is updated only after a successful read.
            Call printName()

        End If


    End Sub

    ''' <summary>
    ''' Returns False when an .rtf file could not be written; the error is shown, and the caller
    ''' keeps the text as not saved.
    ''' </summary>
    Private Function saveFile(ByVal fileName As String) As Boolean
        ' The new path is taken at once, so the title and later Saves use it.
        currentFile = fileName
        ' An existing file is deleted before anything is written.
        If System.IO.File.Exists(fileName) Then
            System.IO.File.Delete(fileName)
        End If

        Dim ext As String
        Dim objWriter As System.IO.StreamWriter
        Dim res As String
        ext = fileName.Substring(fileName.Length - 3)

        If String.Compare(ext, "rtf", True) = 0 Then
            Try
                ' Mono writes each character above U+007F as \' and its whole hex code, which for one
                ' above U+00FF (U+0EAA as \'EAA) no reader takes back. Going through them in text order,
                ' those are written as \uN? instead. (An RTF without such codes is written unchanged.)
                Dim rtf As New System.Text.StringBuilder
                Dim i, at As Integer
                res = TB.Rtf
                ' Characters are taken in text order, and each search starts at at, so each
                ' character above 127 is paired with the next \' code in the RTF.
                For Each c As Char In TB.Text
                    If AscW(c) > 127 Then
                        i = res.IndexOf("\'" & Hex(AscW(c)), at, StringComparison.Ordinal)
                        ' If a code is not found, the loop stops and the rest of the RTF is copied
                        ' as it is.
                        If i < 0 Then Exit For
                        rtf.Append(res, at, i - at).Append(If(AscW(c) > 255, "\u" & AscW(c) & "?", "\'" & Hex(AscW(c))))
                        ' Moves past the backslash, the quote and the hex digits, 2 + 3 characters
                        ' for EAA.
                        at = i + 2 + Hex(AscW(c)).Length
                    End If
                Next
                ' Appends everything after the last replaced code and writes the result in one
                ' call.
                System.IO.File.WriteAllText(fileName, rtf.Append(res, at, res.Length - at).ToString())
                TB.Modified = False
            Catch ex As System.Exception
                If interfaceBit = 0 Then
                    MessageBox.Show(ex.Message, "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show(ex.Message, "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End Try
        Else
            ' Plain text is written with a final line ending. OpenFile drops the last line ending
            ' on reading, so opening and saving again keeps the same text.
            objWriter = System.IO.File.CreateText(fileName)
            res = TB.Text
            objWriter.WriteLine(res)
            objWriter.Close()
        End If

        ' The title shows the saved file's name.
        Call printName()
        Return True
    End Function

    ''' <summary>
    ''' Returns the editor to an empty, unchanged state with Undo, Cut, Copy, Delete and find items
    ''' disabled; Paste is left as it was.
    ''' </summary>
    Private Sub clear()
        TB.Modified = False
        TB.Text = ""
        UndoM.Enabled = False
        CutM.Enabled = False
        CopyM.Enabled = False

        UndoM1.Enabled = False
        CutM1.Enabled = False
        CopyM1.Enabled = False

        DeleteM.Enabled = False
        FindM.Enabled = False
        ReplaceM.Enabled = False
        FNextM.Enabled = False

    End Sub

    Private Sub printName()
        Dim str As String
        Dim charArr() As Char
        Dim i As Integer
        Dim slash As Integer

        ' The title is the part after the last slash or backslash, with the last four characters
        ' removed. Example: "C:\docs\notes.txt" gives slash 7, "C:\docs\notes", then "notes",
        ' shown as "notes - Laopad".
        str = currentFile
        charArr = currentFile

        slash = 0
        For i = 0 To charArr.Length - 1
            If String.Compare(charArr(i), "\") = 0 Or String.Compare(charArr(i), "/") = 0 Then
                slash = i
            End If
        Next

        Me.Text = str.Substring(0, str.Length - 4).Substring(slash + 1)
        If interfaceBit = 0 Then
            Me.Text += " - Laopad"
        Else
            Me.Text += " - ພີມລາວ"
        End If

    End Sub


    Private Sub loadCurrentSettings()
        ' Each line is read in turn, so the order of lines does not matter. Only "Off",
        ' "Descending" and "Lao" change anything; other lines keep the defaults.
        If IO.File.Exists(Application.StartupPath + "\" + "currSetting.txt") Then

            Dim str As String
            Dim objReader As IO.StreamReader

            objReader = IO.File.OpenText(Application.StartupPath + "\" + "currSetting.txt")

            str = objReader.ReadLine()
            ' Any error while reading is ignored, and the settings applied so far are kept.
            Try

                While Not str Is Nothing
                    If String.Compare("Off", str) = 0 Then
                        WrdWM.Text = "&Word Wrap (Off)"
                        TB.WordWrap = False
                    End If
                    If String.Compare("Descending", str) = 0 Then
                        OrderM.Text = "De&scending"
                    End If
                    If String.Compare("Lao", str) = 0 Then
                        Call changeInterface(1)
                    End If
                    str = objReader.ReadLine()
                End While

                objReader.Close()
            Catch ex As System.Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' The file is rewritten completely with three lines: wrap, sort order and interface, using the
    ''' words loadCurrentSettings recognises.
    ''' </summary>
    Private Sub saveCurrentSettings()
        Dim str As String
        Dim objWriter As System.IO.StreamWriter


        If IO.File.Exists(Application.StartupPath + "\" + "currSetting.txt") Then
            IO.File.Delete(Application.StartupPath + "\" + "currSetting.txt")
        End If
        objWriter = IO.File.CreateText(Application.StartupPath + "\" + "currSetting.txt")

        If TB.WordWrap = False Then
            str = "Off"
        Else
            str = "On"
        End If
        objWriter.WriteLine(str)

        ' The order is read from the menu label in either language, as collation does.
        If OrderM.Text = "A&scending" Or OrderM.Text = "ລຽງແຕ່ນ້ອຍຫ&າໃຫຍ່" Then
            str = "Ascending"
        Else
            str = "Descending"
        End If
        objWriter.WriteLine(str)

        If interfaceBit = 0 Then
            str = "English"
        Else
            str = "Lao"
        End If
        objWriter.WriteLine(str)

        objWriter.Close()

    End Sub

End Class
