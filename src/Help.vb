''' <summary>
''' Builds a help window whose topic tree and text pane are driven by the shared `interfaceBit`
''' value. Load creates a fixed set of TreeNode objects in `arr`, captions them in English when
''' `interfaceBit` is 0 and in Lao otherwise, wires them into one hierarchy under a root node and
''' selects the overview topic. AfterSelect identifies the chosen topic by comparing the selected
''' node against entries of `arr`. In English mode it writes built-in text into `RTB` and then
''' colours headings and menu names by character offset. Otherwise it loads a per-topic RTF file
''' from the Help folder beside the executable. `arr` is the only link between the two handlers, so
''' Load must have filled it before any selection is handled.
''' </summary>
Public Class Help

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds every topic node by fixed index. Load assigns each index a caption and a place in the
    ''' tree, and AfterSelect maps the same index to a topic body, so an index must keep one meaning
    ''' in all three places.
    ''' </summary>
    Dim arr() As TreeNode
    ''' <summary>
    ''' The built-in topics break their lines with these. Mono's RichTextBox keeps a CRLF as two
    ''' characters, while the Select offsets below count each break as one, so here both are a
    ''' bare LF, which is one character there and on Windows.
    ''' </summary>
    Const vbCrLf As String = vbLf
    Const vbNewLine As String = vbLf
    Private Sub Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ReDim with an upper bound of 25 makes 26 slots, indices 0 through 25.
        ReDim arr(25)

        Dim i As Integer
        ' Every slot gets a fresh node before any Text is set or any Nodes.Add is called, so
        ' neither step touches Nothing.
        For i = 0 To arr.Length - 1

            arr(i) = New TreeNode()

        Next
        ' `interfaceBit` is read once here, so the captions are fixed for the life of the form.
        ' AfterSelect reads it again on every selection, so a later change alters the topic bodies
        ' but not the tree captions.
        If interfaceBit = 0 Then
            arr(0).Text = "Laopad - Help Book"
            arr(1).Text = "Over View"
            arr(2).Text = "Utilities"
            arr(3).Text = "Sorting"
            arr(4).Text = "Line Breaking"
            arr(5).Text = "Syllable Break"
            arr(6).Text = "Word Break"
            arr(7).Text = "Conversion"
            arr(8).Text = "Dictionary"
            arr(9).Text = "Translation Module"
            arr(10).Text = "Editing Module"
            arr(11).Text = "Spell Checker"
            arr(12).Text = "Word Count"
            arr(13).Text = "Edit"
            arr(14).Text = "Format"
            arr(15).Text = "Find"
            arr(16).Text = "Find Replace"
            arr(17).Text = "Go To"
            arr(18).Text = "Cut-Paste"
            arr(19).Text = "Insert Date/Time"
            arr(20).Text = "Word Wrap"
            arr(21).Text = "Font"
            arr(22).Text = "Lao Interface"
        Else
            ' The Lao branch captions the same 23 indices as the English branch, so the tree
            ' wiring below and the identity checks in AfterSelect work the same for either
            ' language.
            arr(0).Text = "ພາສາລາວ-ປື້ມການຊ່ວຍເຫຼືອ"
            arr(1).Text = "ການອະທິບາຍໂດຍລວມ"
            arr(2).Text = "ອຸປະກອນຕ່າງໆ"
            arr(3).Text = "ລຽງຄຳສັບ"
            arr(4).Text = "ການຕັດແ໗ວ"
            arr(5).Text = "ການຕັດພະຍາງ"
            arr(6).Text = "ການຕັດຄຳ"
            arr(7).Text = "ປ່ຽນລະຫັດໂຕໜັງສື"
            arr(8).Text = "ວັດຈະນານຸກົມ"
            arr(9).Text = "ພາກການແປ"
            arr(10).Text = "ພາກການດັດແກ້"
            arr(11).Text = "ກວດຄຳຜິດ"
            arr(12).Text = "ນັບຄຳ"
            arr(13).Text = "ດັດແກ້"
            arr(14).Text = "ການຈັດໜ້າ"
            arr(15).Text = "ຊອກຫາ"
            arr(16).Text = "ຊອກຫາເພື່ອປ່ຽນແທນ"
            arr(17).Text = "ໄປທີ່"
            arr(18).Text = "ຕັດອອກ-ແທນໃສ່"
            arr(19).Text = "ໃສ່ວັນ/ເວລາ"
            arr(20).Text = "ເລີ່ມຄຳຢູ່ແຖວໃໝ່"
            arr(21).Text = "ຊຸດຕົວພິມ"
            arr(22).Text = "ການກຳນົດໜ້າຕາເປັນພາສາລາວ"
            ' Only this branch changes the form caption and the TreeView font; English mode keeps
            ' whatever the designer set. `RTB` gets no font here, because in Lao mode its content
            ' comes from RTF files.
            Me.Text = "ຊ່ວຍເຫຼືອ"
            Me.TreeView1.Font = New Font("Saysettha OT", 10, FontStyle.Regular)


        End If
        ' Children appear in the order of the Add calls, not in index order. Root 0 gets Overview
        ' 1, Utilities 2, Edit 13 and Format 14. Line Breaking 4 gets Syllable Break 5 and Word
        ' Break 6. Dictionary 8 gets Translation 9 and Editing 10. Edit 13 gets Find 15 through
        ' Insert Date/Time 19. Format 14 gets Word Wrap 20, Font 21 and Lao Interface 22.
        arr(0).Nodes.Add(arr(1))
        arr(0).Nodes.Add(arr(2))
        ' Utilities therefore lists Line Breaking, Dictionary, Sorting, Conversion, Spell Checker
        ' and Word Count, because Conversion, Spell Checker and Word Count are added after the
        ' Sorting node even though their indices differ.
        arr(2).Nodes.Add(arr(4))
        arr(2).Nodes.Add(arr(8))
        arr(2).Nodes.Add(arr(3))

        arr(4).Nodes.Add(arr(5))
        arr(4).Nodes.Add(arr(6))

        arr(2).Nodes.Add(arr(7))

        arr(8).Nodes.Add(arr(9))
        arr(8).Nodes.Add(arr(10))

        arr(2).Nodes.Add(arr(11))
        arr(2).Nodes.Add(arr(12))

        arr(0).Nodes.Add(arr(13))
        arr(0).Nodes.Add(arr(14))
        arr(13).Nodes.Add(arr(15))
        arr(13).Nodes.Add(arr(16))
        arr(13).Nodes.Add(arr(17))
        arr(13).Nodes.Add(arr(18))
        arr(13).Nodes.Add(arr(19))
        arr(14).Nodes.Add(arr(20))
        arr(14).Nodes.Add(arr(21))
        arr(14).Nodes.Add(arr(22))
        ' Only the root is added to the TreeView directly; all the other nodes reach it through
        ' the root's subtree.
        Me.TreeView1.Nodes.Add(arr(0))
        ' Setting SelectedNode raises AfterSelect, so the overview topic is drawn into `RTB` as
        ' the form opens.
        Me.TreeView1.SelectedNode = arr(1)
        ' ExpandAll opens every level, so the whole topic list is visible without clicking.
        Me.TreeView1.ExpandAll()


    End Sub

    ''' <summary>
    ''' One branch exists for each leaf topic. Selecting the root or a group node (indices 0, 2, 4,
    ''' 8, 13 and 14) matches no branch and leaves `RTB` unchanged.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Set on every selection before the content is replaced. The built-in bodies are mostly
        ' single long paragraphs that rely on wrapping to fit the box.
        Me.RTB.WordWrap = True

        ' Comparison uses `Is`, which checks node identity rather than caption text, so the same
        ' branches serve both the English and the Lao captions.
        If Me.TreeView1.SelectedNode Is arr(1) Then
            ' In each branch, English mode composes the body in code, and any other value loads a
            ' prepared RTF file instead.
            If interfaceBit = 0 Then
                RTB.Text = ""

                ' The `vbCrLf` and `vbNewLine` constants are single LF characters, so every offset
                ' below counts one character per break. Formatting must follow the last Text
                ' assignment, because assigning Text replaces the whole content and drops
                ' formatting already applied.
                RTB.Text = vbCrLf & vbTab
                RTB.Text = RTB.Text & "Laopad Overview"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "Laopad is a mingle of Windows Notepad and WordPad. The interface is just like Notepad but it has rich text features that WordPad processes. Therefore files can be saved both as *.txt and *.rtf, the text and the rich text format respectively. Other than features of basic editor Laopad has additional features to support Lao Language. These are listed below:"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine & "1.Sorting Utility"
                RTB.Text = RTB.Text & vbNewLine & "2.Line Breaking"
                RTB.Text = RTB.Text & vbNewLine & "3.ASCII to Unicode Conversion Utility"
                RTB.Text = RTB.Text & vbNewLine & "4.Lao-Englis-Lao Dictionary with Edit facility"
                RTB.Text = RTB.Text & vbNewLine & "5.WordCount"
                RTB.Text = RTB.Text & vbNewLine & "6.Lao/English Interface"
                ' The heading line is LF, Tab and "Laopad Overview": 1 + 1 + 15 = 17 characters,
                ' so Select(0, 17) bolds exactly that first line.
                RTB.Select(0, 17)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)

            Else
                'Loads the converted RTF file file 
                Try
                    ' The file path is the executable's folder, then "\Help\", then a per-topic
                    ' file name; every Lao branch follows this pattern. Any exception from
                    ' LoadFile is caught and discarded, so a missing or unreadable file is never
                    ' reported.
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "ov.rtf")
                Catch ex As Exception
                End Try
            End If
        ElseIf Me.TreeView1.SelectedNode Is arr(5) Then
            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Based on Syllable Boundaries"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "Using this option would break the text into possible syllables, hence breaking the line at syllable boundary. Go to  Utilities click Syllable Break sub-menu under menu Line-Breaking."

                ' The leading LF sits at 0, and the 28-character heading "Based on Syllable
                ' Boundaries" runs from 1 to 28. LFs follow at 29 and 30, and the body begins at
                ' 31. Select(0, 30) therefore covers the heading and the first LF.
                RTB.Select(0, 30)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                ' In the body, "Utilities" starts at offset 117, after the double space in "Go to
                ' ", so its position is 31 + 117 = 148. The highlight is 9 characters, exactly the
                ' word.
                RTB.Select(148, 9)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' "Syllable Break" begins 7 characters after "Utilities" ends, that is 157 + 7 =
                ' 164, and spans exactly its 14 characters.
                RTB.Select(164, 14)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' Offset 198 is the space before "Line-Breaking", which occupies 199 to 211. The
                ' 15 characters therefore run to 212, taking in that space and the closing period,
                ' which is the last character of the text.
                RTB.Select(198, 15)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red

            Else

                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "sb.rtf")

                Catch ex As Exception
                End Try
            End If
        ElseIf Me.TreeView1.SelectedNode Is arr(6) Then
            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf

                RTB.Text = RTB.Text & "Based on Word Boundaries    "
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "Using this option would define the proper word, hence breaking the line at word boundary. Go to Utilities click Word Break sub-menu under menu Line-Breaking."
                ' This heading is "Based on Word Boundaries" plus four trailing spaces, 28
                ' characters, the same as the syllable heading. Select(0, 30) again covers the
                ' heading and one LF, and the body starts at 31. "Utilities" sits at body offset
                ' 96, so its position is 31 + 96 = 127.
                RTB.Select(0, 30)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(127, 9)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' "Word Break" starts at 143 and is 10 characters long, so a length of 11 also
                ' colours the following space.
                RTB.Select(143, 11)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(173, 15)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red

            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "wb.rtf")

                Catch ex As Exception
                End Try
            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(9) Then

            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Translation Module"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "Laopad has Lao-English and English-Lao Dictionaries, having more than 40,000 words each. Other than meaning word type and proper pronunciation is shown." & vbNewLine & vbNewLine & "1. Go to Dictionary sub menu Translate sub-menu To Lao or To English or alternatively press Shift + F7 for Lao-English Dictionary and Shift+F8 for English-Lao Dictionary." & vbNewLine & "2. A new window opens. If some word was already selected the new windows brings the information along, other wise you can type the word and search."
                ' "\nTranslation Module" is 19 characters, so 20 also takes the first LF, and the
                ' body starts at 21. "Dictionary" is at body offset 163, giving 21 + 163 = 184.
                ' "Translate" follows 20 characters later, at 204.
                RTB.Select(0, 20)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(184, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(204, 9)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(222, 7)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(232, 11)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red

            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "tm.rtf")

                Catch ex As Exception
                End Try

            End If


        ElseIf Me.TreeView1.SelectedNode Is arr(10) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Editing Module"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "1.Go to Dictionary sub menu Edit sub-menu English-Lao or Lao-English or alternatively press Shift+F6 for English-Lao or Shift+F5 to edit Lao-English Dictionary." & vbNewLine & " 2.A new window opens; you can give all the required information and press OK to save the changes." & vbNewLine & "3.Next time you search the word it would be found."
                ' The heading "\nEditing Module" is 15 characters, so 17 covers both LFs, and the
                ' body begins at 17. "1.Go to " is 8 characters, which puts "Dictionary" at 25.
                RTB.Select(0, 17)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(25, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(44, 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(59, 11)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(74, 11)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red

            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "em.rtf")

                Catch ex As Exception
                End Try

            End If
        ElseIf Me.TreeView1.SelectedNode Is arr(3) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Sorting Lao Strings"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "1. Select the list you want to sort." & vbNewLine & "2. Go to Utilities click Combinational or Alphabetical sub-menus under section Sorting." & vbNewLine & "3. You can change the mode to ascending or descending."
                ' Here 20 covers only the LF and the 19-character heading, and the body starts at
                ' 22. Its first line is 36 characters plus an LF, so "2. Go to " begins at 59 and
                ' "Utilities" begins at 59 + 9 = 68.
                RTB.Select(0, 20)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(68, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(84, 13)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(101, 13)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(138, 7)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red


            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "ss.rtf")

                Catch ex As Exception
                End Try

            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(7) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Conversion"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "Conversion Utility can be used to convert ASCII fonts to Unicode encoding. For the time being only these fonts are supported." & _
                                      vbNewLine & _
                                     vbNewLine & " i. Alice_0(, Alice_4, Alice_5)" & vbNewLine & " ii. IBM(STENO)" & vbNewLine & _
                                     " iii. Lao-ISO" & vbNewLine & " iv. Saysettha Lao" & vbNewLine & _
                                     " v. Saysettha(2000)" & _
                                    "" & vbNewLine & vbNewLine & vbNewLine & "1.Select the text to be converted to Unicode. " & _
                                     vbNewLine & "2.Select one of the above given fonts. This would enable the option To Unicode under option Utilities." & _
                                     vbNewLine & "3.Click it and the selected text is converted into Unicode. Its font has been automatically changed to a Unicode font."
                ' "\nConversion" is 11 characters, so 12 adds the first LF.
                RTB.Select(0, 12)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(358, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(382, 9)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "cm.rtf")

                Catch ex As Exception
                End Try
            End If


        ElseIf Me.TreeView1.SelectedNode Is arr(12) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Word Count"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "Go to Utilities sub menu Word Count. This option would count number of words " & _
                                        "in the document, number of space characters and number of paragraphs."
                RTB.Select(0, 12)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(18, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(38, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "wc.rtf")

                Catch ex As Exception
                End Try
            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(11) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Spell Checker"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "Go to Utilities sub menu Spell Checker or alternatively press F7. It would detect all the errors and give possible corrections. User can right click to select one of the possible corrections."
                ' "\nSpell Checker" is exactly 14 characters, so this heading highlight stops
                ' before the LF, unlike most other topics. "Utilities" starts at 16 + 6 = 22, and
                ' Select(21, 10) includes the space before it.
                RTB.Select(0, 14)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(21, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(41, 14)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "sc.rtf")

                Catch ex As Exception
                End Try
            End If


        ElseIf Me.TreeView1.SelectedNode Is arr(22) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Lao/English User Interface"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "You can switch between Lao and English interface. Click Format and then sub-menu Interface to switch between Lao and English."
                ' The heading with its leading LF is 27 characters, and 28 adds one LF, so the
                ' body starts at 29. "Format" sits at body offset 56, that is at 85, and
                ' Select(84, 8) takes a space on each side of it.
                RTB.Select(0, 28)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(84, 8)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(109, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "le.rtf")

                Catch ex As Exception
                End Try

            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(21) Then

            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Font"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "To change the font style and size:" & vbNewLine & vbNewLine & "1.Select the text" & vbNewLine & "2.On the Format menu, click Font." & vbNewLine & "3.Make your selections in Font, Font style, and Size."
                ' "\nFont" is 5 characters, so 6 adds one LF. The body starts at 7, and its first
                ' line is 34 characters followed by two LFs. "1.Select the text" then fills 43 to
                ' 59, with an LF at 60. "2.On the " begins at 61, putting "Format" at 70.
                RTB.Select(0, 6)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(70, 7)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' "Format menu, click " is 19 characters, so "Font" starts at 89, and the 5
                ' characters from 88 take the space before it.
                RTB.Select(88, 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red

            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "fnt.rtf")

                Catch ex As Exception
                End Try
            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(20) Then

            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Word Wrap"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "To wrap text to the window size. On the Format menu, click Word Wrap. " & _
                        "(On) is displayed infront when word wrap is turned on. Wrapping text enables you to see all the " & _
                        "text on the line, but it doesn't affect the way text appears when it is printed."
                ' "\nWord Wrap" is 10 characters, so 11 takes one LF, and the body starts at 12.
                ' "Format" sits at body offset 40, that is at 52, and 7 characters include the
                ' following space.
                RTB.Select(0, 11)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(52, 7)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' "Word Wrap" starts at 71, so Select(70, 10) begins on the space before it.
                RTB.Select(70, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "ww.rtf")

                Catch ex As Exception
                End Try

            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(17) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Go To"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "To go to a specific line On the Edit menu, click Go To." & _
                        "In Goto line, type the line number you want the cursor to jump to. You do not have to have line numbers in your document for this command to work. Lines are counted down the left margin beginning at the top of the document. "
                ' "\nGo To" is 6 characters, so this covers only the heading. The body starts at
                ' 8, and "Edit" sits at body offset 32, that is at 40.
                RTB.Select(0, 6)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(40, 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' "Edit menu, click " is 17 characters, so "Go To" starts at 40 + 17 = 57 and is
                ' exactly 5 characters.
                RTB.Select(57, 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "gt.rtf")

                Catch ex As Exception
                End Try
            End If


        ElseIf Me.TreeView1.SelectedNode Is arr(19) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Time/Date"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "To insert the time and date in a document. Move the cursor to where you want " & _
                        "to add the time and date. On the Edit menu, click Time/Date. "
                ' The heading "\nTime/Date" is 10 characters, so 12 covers it and both LFs, and
                ' the body begins at 12. "Edit" is at body offset 110, that is at 122.
                RTB.Select(0, 12)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                RTB.Select(122, 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' "Edit menu, click " puts "Time/Date" at 122 + 17 = 139. The 10 characters
                ' include its trailing period.
                RTB.Select(139, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "td.rtf")

                Catch ex As Exception
                End Try
            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(18) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Editing Options"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "To cut, copy, paste, or delete text" & vbNewLine & "To cut text so you can move it to another location, select the text, and then on the Edit menu click Cut. " & vbNewLine & _
                              "To copy text so you can paste it in another location, select the text, and then on the Edit menu click Copy. " & vbNewLine & _
                              "To paste text you have cut or copied, place the cursor where you want to paste the text, and then on the Edit menu click Paste. " & vbNewLine & _
                              "To delete text, select it, and then on the Edit menu click Delete. "
                RTB.Select(0, 16)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                ' Find returns -1 when the word is absent, and Select raises
                ' ArgumentOutOfRangeException for a negative start. No handler wraps this, so
                ' rewording the text so that "Edit" no longer follows the start offset ends the
                ' handler with an exception. Starting at 20 skips the "Edit" inside the heading
                ' "Editing" at offset 1; 380, 180 and 280 reach the menu name in the Delete, Copy
                ' and Paste lines.
                RTB.Select(RTB.Find("Edit", 20, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(RTB.Find("Edit", 380, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(RTB.Find("Edit", 180, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(RTB.Find("Edit", 280, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red

                ' This Find overload searches from the start of the text. MatchCase skips the
                ' lowercase "cut" in the first body line and lands on "Cut" after "click". Five
                ' characters take in "Cut" plus the period and space after it.
                RTB.Select(RTB.Find("Cut", RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' MatchCase skips "copy" in the first body line. The match is "Copy" after
                ' "click", and 5 characters cover "Copy.".
                RTB.Select(RTB.Find("Copy", RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red

                ' The lowercase "paste" occurrences are skipped, so the first match is "Paste"
                ' after "click", and 5 is exactly the word.
                RTB.Select(RTB.Find("Paste", 20, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' The lowercase "delete" occurrences are skipped in the same way, and 6 characters
                ' cover exactly "Delete".
                RTB.Select(RTB.Find("Delete", 20, RichTextBoxFinds.MatchCase), 6)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "cp.rtf")

                Catch ex As Exception
                End Try
            End If

        ElseIf Me.TreeView1.SelectedNode Is arr(15) Then
            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Find"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "To find specific characters or words On the Edit menu, " & _
                "click Find.In Find what, type the characters or words you want to find.Click " & _
                "Find Next.To find only text with uppercase and lowercase characters, as specified " & _
                "in Find what, select Match case.Match case is not applicable for Lao Language.You can " & _
                "specify which direction to search starting from the insertion point in the document. " & _
                "In Direction, click Up to search from the insertion point to the top. Click Down to " & _
                "search from the insertion point to the bottom."
                ' "\nFind" is 5 characters, so this covers only the heading. The body starts at 7.
                RTB.Select(0, 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                ' Starting at 20 skips the heading "Find" at offset 1, and MatchCase skips the
                ' lowercase "find" in the body. The first match is "Find" after "click", and 5
                ' characters cover "Find.". As in the Cut-Paste topic, a search that finds nothing
                ' returns -1 and makes Select throw.
                RTB.Select(RTB.Find("Find", 20, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                RTB.Select(RTB.Find("Edit", 20, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' "Find Next" sits at body offset 132, so its position is 7 + 132 = 139, and 10
                ' characters include its trailing period.
                RTB.Select(139, 10)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red


            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "fnd.rtf")

                Catch ex As Exception
                End Try
            End If


        ElseIf Me.TreeView1.SelectedNode Is arr(16) Then


            If interfaceBit = 0 Then
                RTB.Text = ""
                RTB.Text = vbCrLf
                RTB.Text = RTB.Text & "Find & Replace"
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & vbNewLine
                RTB.Text = RTB.Text & "To find and replace specific characters or words. On the Edit menu, " & _
                "click Replace.In Find what, type the characters or words you want " & _
                "to find.In Replace with, type the replacement text.To replace all " & _
                "instances of the text at once, click Replace All. Or, to replace one instance " & _
                "at a time, click Find Next, and then click Replace"
                ' The heading with its leading LF is 15 characters. The two LFs follow, and the
                ' body begins at 17.
                RTB.Select(0, 15)
                RTB.SelectionFont = New Font(RTB.Font.Name, 14, FontStyle.Bold)
                ' The heading holds "Replace" at offset 8, so starting at 20 skips it, and
                ' MatchCase skips the body's lowercase "replace". The first match is "Replace"
                ' after "click", and 8 characters cover "Replace.".
                RTB.Select(RTB.Find("Replace", 20, RichTextBoxFinds.MatchCase), 8)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red
                ' The first case-matched "Edit" after offset 20 is in "On the Edit menu"; 5
                ' characters include the following space.
                RTB.Select(RTB.Find("Edit", 20, RichTextBoxFinds.MatchCase), 5)
                RTB.SelectionFont = New Font(RTB.Font.Name, 12, FontStyle.Bold)
                RTB.SelectionColor = Color.Red


            Else
                Try
                    RTB.LoadFile(Application.StartupPath & "\Help\" & "fr.rtf")

                Catch ex As Exception
                End Try

            End If
        End If

    End Sub
End Class
