' Switches the visible captions of the main form's menus between English and Lao, and gives three
' dialogs Lao captions in the Saysettha OT font. changeInterface is the only entry point for the
' main form, and it hands the form to one of two private routines that each rewrite the same set
' of menu items. The Order and Word Wrap items keep their current on/off or up/down state only in
' their caption text, so each routine reads the old caption before replacing it. The dialog
' routines are called separately, one per dialog type, and never set English text.
Option Strict Off
Option Explicit On 
Module laoInterface
	''' <summary>
	''' Type 1 puts up the Lao captions, and any other value the English ones.
	''' </summary>
	Public Sub changeInterface(ByVal obj As Form1, ByVal type As Byte)
		' Only the value 1 selects Lao; 0, 2 or any other Byte falls through to the English
		' captions.
		If type = 1 Then
			toLaoMenus(obj)
		Else
			toEnglishMenus(obj)
		End If
	End Sub
	
	''' <summary>
	''' Sets each Form1 menu caption to a fixed English string, where the character after "&amp;"
	''' becomes the item's access key.
	''' </summary>
	Private Sub toEnglishMenus(ByVal obj As Form1)
		'Changing Form1 menu
		obj.FileM.Text = "&File"
		obj.NewM.Text = "&New"
		obj.OpenM.Text = "&Open"
		obj.SaveM.Text = "&Save"
		obj.SaveasM.Text = "Save &As"
		obj.ExitM.Text = "E&xit"
		obj.EditM.Text = "&Edit"
		obj.UndoM.Text = "&Undo"
		obj.UndoM1.Text = "&Undo"
		obj.CutM.Text = "Cu&t"
		obj.CutM1.Text = "Cu&t"
		obj.CopyM.Text = "&Copy"
		obj.CopyM1.Text = "&Copy"
		obj.PasteM.Text = "&Paste"
		obj.PasteM1.Text = "&Paste"
		obj.addDic.Text = "Add To Dictionary"
		obj.DeleteM.Text = "De&lete"
		obj.FindM.Text = "&Find"
		obj.FNextM.Text = "Find &Next"
		obj.ReplaceM.Text = "&Replace"
		obj.SelectM.Text = "Select &All"
		obj.SelectAllM1.Text = "Select &All"
		obj.TDM.Text = "Time/&Date"
		
		obj.UtlM.Text = "&Utilities"
		obj.SortM.Text = "Sort &Data..."
		obj.CombM.Text = "&Combinational"
		obj.AlphaM.Text = "&Alphabetical"
		' The sort direction lives only in this caption: if it holds the exact Lao ascending
		' caption that toLaoMenus writes, the result is "A&scending". Any other text, such as the
		' Lao descending caption, gives "De&scending".
		If obj.OrderM.Text = "ລຽງແຕ່ນ້ອຍຫ&າໃຫຍ່" Then
			obj.OrderM.Text = "A&scending"
		Else
			obj.OrderM.Text = "De&scending"
		End If
		obj.LBM.Text = "&Line Breaking"
		obj.SyllableBreak.Text = "&Syllable Break"
		obj.WrdBrk.Text = "&Word Break"
		obj.ConvM.Text = "To &Unicode"
		
		obj.DictM.Text = "&Dictionary"
		obj.TransM.Text = "&Translate"
		obj.DicEditM.Text = "&Edit"
		obj.LaoEngM.Text = "To &English"
		obj.EngLaoM.Text = "To &Lao"
		obj.LaoEng.Text = "&Lao-English"
		obj.EngLao.Text = "&English-Lao"
		obj.SpChkM.Text = "Spell &Checker"
		obj.WordM.Text = "&Word Count"
		obj.FormatM.Text = "&Format"
		
		' The same caption-carried state as OrderM. Only the exact Lao "on" caption maps to
		' "(On)", and every other text maps to "(Off)".
		If obj.WrdWM.Text = "ເ&ລິ້ມຄຳຢູ່ແຖວໃໝ່ (ເປິດ)" Then
			obj.WrdWM.Text = "&Word Wrap (On)"
		Else
			obj.WrdWM.Text = "&Word Wrap (Off)"
		End If
		obj.Font.Text = "&Font"
		obj.inter.Text = "&Interface"
		' In English mode this item offers the switch to Lao.
		obj.interfaceM.Text = "&Lao"
		obj.ViewM.Text = "&View"
		obj.StatusM.Text = "&Status Bar"
		obj.HelpM.Text = "&Help"
		obj.TopicM.Text = "&Help Topics"
		obj.AboutM.Text = "&About Laopad"
	End Sub
	
	''' <summary>
	''' Mirrors toEnglishMenus item for item, writing Lao captions with their own "&amp;" access
	''' keys. It assigns the same menu items, though EngLaoM and LaoEngM are set in the opposite
	''' order.
	''' </summary>
	Private Sub toLaoMenus(ByVal obj As Form1)
		'Changing Form1 menu
		obj.FileM.Text = "ແ&ຟ້ມ"
		obj.NewM.Text = "&ສ້າງໃໝ່"
		obj.OpenM.Text = "ເປີ&ດ"
		obj.SaveM.Text = "&ບັນທຶກ"
		obj.SaveasM.Text = "ບັນທຶກເ&ປັນ"
		obj.ExitM.Text = "&ອອກ"
		obj.EditM.Text = "ແ&ກ້ໄຂ"
		obj.UndoM.Text = "ກັ&ບຄືນ"
		obj.UndoM1.Text = "ກັ&ບຄືນ"
		obj.CutM.Text = "&ຕັດ"
		obj.CutM1.Text = "&ຕັດ"
		obj.CopyM.Text = "ກ່າຍເ&ອົາ"
		obj.CopyM1.Text = "ກ່າຍເ&ອົາ"
		obj.PasteM.Text = "&ວາງໃສ່"
		obj.PasteM1.Text = "&ວາງໃສ່"
		obj.addDic.Text = "ເກັບໄວ້ໃນວັດຈະນຸກົມ"
		obj.DeleteM.Text = "&ລືບ"
		obj.FindM.Text = "&ຊອກຫາ"
		obj.FNextM.Text = "ຊອກຕໍ່ໄ&ປ"
		obj.ReplaceM.Text = "ປ່&ຽນແທນ"
		obj.SelectM.Text = "ເລືອກທັ&ງໝົດ"
		obj.SelectAllM1.Text = "ເລືອກທັ&ງໝົດ"
		obj.TDM.Text = "ເວລ&າ/ວັນທີ"
		
		obj.UtlM.Text = "&ອຸປະກອນຕ່າງໆ"
		obj.SortM.Text = "ລຽງ&ຄຳສັບ"
		obj.CombM.Text = "ລຽງຕາມລຳດັບ&ສຽງ"
		obj.AlphaM.Text = "ລຽງຕາມລຳດັບພະ&ຍັນຊະນະ"
		
		' The comparison includes the "&", so the caption must read exactly "A&scending" to stay
		' ascending. For example, "Ascending" without the ampersand would become the Lao
		' descending caption.
		If obj.OrderM.Text = "A&scending" Then
			obj.OrderM.Text = "ລຽງແຕ່ນ້ອຍຫ&າໃຫຍ່"
		Else
			obj.OrderM.Text = "ລຽງແຕ່ໃຫຍ່ຫ&ານ້ອຍ"
		End If
		obj.LBM.Text = "&ການຕັດແ໗ວ"
		obj.SyllableBreak.Text = "ຕັດ&ພະຍາງ"
		obj.WrdBrk.Text = "ຕັ&ດຄຳ"
		obj.ConvM.Text = "ໄ&ປເປັນຍູນີໂຄດ"
		
		obj.DictM.Text = "ວັດ&ຈະນຸກົມ"
		obj.TransM.Text = "ແ&ປພາສາ"
		obj.DicEditM.Text = "&ດັດແກ້"
		obj.EngLaoM.Text = "ເປັນ&ລາວ"
		obj.LaoEngM.Text = "ເປັນ&ອັງກິດ"
		obj.LaoEng.Text = "&ລາວ-ອັງກິດ"
		obj.EngLao.Text = "&ອັງກິດ-ລາວ"
		obj.SpChkM.Text = "ກ&ວດຄຳສັບ"
		obj.WordM.Text = "&ນັບຈຳນວນຄຳ"
		obj.FormatM.Text = "ກ&ານຈັດໜ້າ"
		
		' Like OrderM above, the wrap state survives the switch only if the English caption
		' matches "&Word Wrap (On)" exactly.
		If obj.WrdWM.Text = "&Word Wrap (On)" Then
			obj.WrdWM.Text = "ເ&ລິ້ມຄຳຢູ່ແຖວໃໝ່ (ເປິດ)"
		Else
			obj.WrdWM.Text = "ເ&ລິ້ມຄຳຢູ່ແຖວໃໝ່ (ປິດ)"
		End If
		obj.Font.Text = "&ຮູບແບບໂຕໜັງສື"
		obj.inter.Text = "&ການກຳນົດໜ້າຕາ"
		obj.interfaceM.Text = "&ອັງກິດ"
		obj.ViewM.Text = "ເ&ບີ່ງ"
		obj.StatusM.Text = "ແ&ຖບສະພາບ"
		obj.HelpM.Text = "&ຊ່ວຍເຫຼືອ"
		obj.TopicM.Text = "&ຫົວຂໍ້ການຊ່ວຍ"
		obj.AboutM.Text = "ກ່&ຽວກັບ ພີມລາວ"
	End Sub
	
	''' <summary>
	''' Every call sets the same labels and buttons to Lao text. Only the window title and Label1
	''' depend on type.
	''' </summary>
	Public Sub translationModule(ByVal obj As TranslateModule, ByVal type As Byte)
		' A new Font object is created for each control on every call, so repeated calls replace
		' the fonts rather than share one instance.
		obj.Label1.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.Label2.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.Label3.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.Label4.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.GoB.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.EditB.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.Cancel.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		
		' type 0 and 1 share the same Label1 caption and differ only in the title. Type 2 and
		' every value from 3 upward switch Label1 to a word-entry caption, and anything above 2
		' takes the last branch.
		If type = 0 Then
			obj.Text = "ແປເປັນອັງກິດ"
			obj.Label1.Text = "ຊອກຫາ:"
		ElseIf type = 1 Then 
			obj.Text = "ແປເປັນລາວ"
			obj.Label1.Text = "ຊອກຫາ:"
		ElseIf type = 2 Then 
			obj.Text = "ດັດແກ້ ວັດຈະນຸກົມ ລາວ-ອັງກິດ"
			obj.Label1.Text = "ຄຳສັບລາວ"
		Else 
			obj.Text = "ດັດແກ້ ວັດຈະນຸກົມ ອັງກິດ-ລາວ"
			obj.Label1.Text = "ຄຳສັບອັງກິດ"
		End If
		
		obj.Label2.Text = "ແປພາສາ:"
		obj.Label3.Text = "ປະເພດ:"
		obj.Label4.Text = "ສຳນຽງ:"
		obj.GoB.Text = "ໄປ"
		obj.EditB.Text = "ໂອກເຄ"
		obj.Cancel.Text = "ຍົກເລີກ"
	End Sub
	
	''' <summary>
	''' Takes no language argument, so it always applies Lao captions in a 9-point Saysettha OT
	''' font.
	''' </summary>
	Public Sub findReplaceModule(ByVal obj As FindReplace)
		obj.FNextB.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.RepB.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.cancel.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.repAll.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.match.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.Direction.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.up.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.Down.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.Label1.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		obj.Label2.Font = New Font("Saysettha OT", 9, FontStyle.Regular)
		
		obj.FNextB.Text = "ຊອກຫາຕໍ່ໄປ"
		obj.RepB.Text = "ປ່ຽນແທນ"
		obj.cancel.Text = "ຍົກເລີກ"
		obj.repAll.Text = "ປ່ຽນແທນໝົດ"
		obj.match.Text = "ກໍລະນີກົງກັນ"
		obj.Direction.Text = "ທິດທາງໃດ"
		obj.up.Text = "ຂື້ນ"
		obj.Down.Text = "ລົງ"
		obj.Label1.Text = "ຊອກຫາຫຍັງ:"
		obj.Label2.Text = "ປ່ຽນແທນ:"
		
		' The dialog's current title decides which mode it shows: only the exact text "Find" gets
		' the Lao find title, and any other title, including one already in Lao, gets the Lao
		' replace title.
		If obj.Text = "Find" Then
			obj.Text = "ຊອກຫາ"
		Else
			obj.Text = "ປ່ຽນແທນ"
		End If
	End Sub
	
	''' <summary>
	''' Like findReplaceModule, it has no language argument and always sets the window title and
	''' every listed control to Lao text.
	''' </summary>
	Public Sub spellCheckModule(ByVal obj As SpellChecker)
		obj.Label1.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.Label2.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.NextB.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.IgnoreA.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.ChangeB.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.ChangeAll.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		obj.AddDict.Font = New Font("Saysettha OT", 10, FontStyle.Regular)
		
		obj.Label1.Text = "ຄຳທີ່ຜິດ"
		obj.Label2.Text = "ຄຳສະເໜີ"
		obj.NextB.Text = "ປະໄວ້ຄືເກົ່າ"
		obj.IgnoreA.Text = "ປະໄວ້ຄືເກົ່າໝົດ"
		obj.ChangeB.Text = "ປ່ຽນຄຳ"
		obj.ChangeAll.Text = "ປ່ຽນໝົດທຸກຄຳ"
		obj.AddDict.Text = "ເກັບໄວ້ໃນວັດຈະນຸກົມ"
		obj.Text = "ກວດຄຳສັບລາວ"
	End Sub
	
End Module
