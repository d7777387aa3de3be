''' <summary>
''' Font and Interface, from the Format menu.
''' </summary>
Public Class FormatTests
    Implements IDisposable

    ''' <summary>
    ''' Leaves the English interface behind, as a start without settings expects.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the instance after each test, so the shared interfaceBit is reset to 0
        ' after every test here, including those that switch to Lao.
        interfaceBit = 0
    End Sub

    <Fact>
    Public Sub TheFontDialogSetsTheSelectionsFontAndColour()
        Start()
        frm.TB.Text = "Hello ສະບາຍດີ"
        ' The seven code units of "ສະບາຍດີ" start after the six characters of "Hello ".
        frm.TB.Select(6, 7)
        Answer(Sub() frm.Font.PerformClick(), New Action(Of Form)(
            Sub(f)
                ' The standard font dialog's lists are found by their items. A list holding "Bold"
                ' or "20" gets that entry selected, and FindIndex gives -1 for lists with neither,
                ' which are left alone.
                For Each l In All(f).OfType(Of ListBox)()
                    Dim i = l.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString() = "Bold" OrElse o.ToString() = "20")
                    If i >= 0 Then l.SelectedIndex = i
                Next
                ' The colour combo box is the one whose current text is "Black".
                Dim colours = All(f).OfType(Of ComboBox).First(Function(c) c.Text = "Black")
                colours.SelectedIndex = colours.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().Contains("Red"))
                All(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Sub))
        frm.TB.Select(6, 7)
        ' FontStyle.Bold prints as "Bold" and the size 20 as "20".
        Assert.Equal("Bold 20", frm.TB.SelectionFont.Style.ToString() & " " & frm.TB.SelectionFont.Size)
        Assert.Equal(Color.Red.ToArgb(), frm.TB.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub TheLaoFontDialogShowsTheSelectionsFontAndOkAppliesIt()
        ' These three values match the settings file lines checked further on: word wrap, sort
        ' order and interface.
        Start("On", "Ascending", "Lao")
        frm.TB.Text = "ສະບາຍດີ Hello"
        frm.TB.Select(0, 7)
        frm.TB.SelectionFont = New Font(frm.TB.Font.Name, 20, FontStyle.Bold Or FontStyle.Underline)
        frm.TB.SelectionColor = Color.Red
        Dim shown As String = Nothing
        Answer(Sub() frm.Font.PerformClick(), New Action(Of Form)(
            Sub(f)
                Dim dlg = DirectCast(f, myFont)
                ' This records what the dialog shows before any change: font name, style, size,
                ' colour index and both check boxes.
                shown = String.Join(" ", dlg.FBT.Text, dlg.SBT.Text, dlg.SzBT.Text, dlg.ColorB.SelectedIndex, dlg.CheckBox1.Checked, dlg.CheckBox2.Checked)
                dlg.SB.SelectedIndex = 1
                dlg.SzB.SelectedItem = "໑໔"
                dlg.ColorB.SelectedIndex = 12
                dlg.Okb.PerformClick()
            End Sub))
        ' Bold shows as a Lao style name, 20 as Lao digits ໒໐, and the red set above as index 9.
        ' Only the second check box is ticked, matching the underline.
        Assert.Equal(frm.TB.Font.Name & " ຕົວອັກສອນແບບຕົວເຂັ້ມ ໒໐ 9 False True", shown)
        frm.TB.Select(0, 7)
        ' Style index 1 gives Italic, and the underline is kept from the still-ticked check box.
        Assert.Equal(FontStyle.Italic Or FontStyle.Underline, frm.TB.SelectionFont.Style)
        ' "໑໔" is 14 in Lao digits.
        Assert.Equal(14, frm.TB.SelectionFont.Size)
        ' Colour index 12 gives blue.
        Assert.Equal(Color.Blue, frm.TB.SelectionColor)
    End Sub

    <Fact>
    Public Sub InterfaceLaoRelabelsMenusDialogsAndMessagesAndIsSaved()
        Start()
        frm.interfaceM.PerformClick()
        Assert.Equal("ແ&ຟ້ມ ກ່&ຽວກັບ ພີມລາວ &ອັງກິດ", frm.FileM.Text & " " & frm.AboutM.Text & " " & frm.interfaceM.Text)
        Assert.Equal("ບໍ່ທັນໄດ້ຕັ້ງຊື່ - ພີມລາວ", frm.Text)
        ' Switching the interface writes the settings file at once, with the third line set to
        ' "Lao".
        Assert.Equal({"On", "Ascending", "Lao"}, File.ReadAllLines(SettingsFile))
        frm.TB.Text = "ສະບາຍດີ"
        frm.FindM.PerformClick()
        Dim fnd = Application.OpenForms.OfType(Of FindReplace).Single()
        Assert.Equal("ຊອກຫາ ຊອກຫາຕໍ່ໄປ", fnd.Text & " " & fnd.FNextB.Text)
        fnd.FB.Text = "ບໍ່"
        Answer(Sub() fnd.FNextB.PerformClick(), "OK")
        Assert.Equal("ຄົ້ນຫາບໍ່ພົບ ""ບໍ່""", Seen.Single())
        frm.ReplaceM.PerformClick()
        Assert.Equal("ປ່ຽນແທນ", Application.OpenForms.OfType(Of FindReplace).Single().Text)
        frm.AboutM.PerformClick()
        Assert.Equal("ກ່ຽວກັບ ພີມລາວ", Application.OpenForms.OfType(Of About).Single().Text)

        ' A second click switches back to English, and the item is relabelled "&Lao".
        frm.interfaceM.PerformClick()
        Assert.Equal("&File &About Laopad &Lao", frm.FileM.Text & " " & frm.AboutM.Text & " " & frm.interfaceM.Text)
        Assert.Equal("To &English", frm.LaoEngM.Text)
        Assert.Equal("Untitled - Laopad", frm.Text)
        Assert.Equal("English", File.ReadAllLines(SettingsFile)(2))
    End Sub

    <Fact>
    Public Sub SortOrderWordWrapAndFileTitleSurviveBothSwitches()
        Dim text = Path.Combine(Path.GetTempPath(), "ລາວ.txt")
        File.WriteAllText(text, "ສະບາຍດີ")
        Start("Off", "Descending")
        Answer(Sub() frm.OpenM.PerformClick(), text)
        frm.interfaceM.PerformClick()
        ' In Lao, the sort and wrap menus keep the Descending and Off state, and the title keeps
        ' the opened file's name.
        Assert.Equal("ລຽງແຕ່ໃຫຍ່ຫ&ານ້ອຍ|ເ&ລິ້ມຄຳຢູ່ແຖວໃໝ່ (ປິດ)|ລາວ - ພີມລາວ", frm.OrderM.Text & "|" & frm.WrdWM.Text & "|" & frm.Text)
        frm.interfaceM.PerformClick()
        Assert.Equal("De&scending|&Word Wrap (Off)|ລາວ - Laopad", frm.OrderM.Text & "|" & frm.WrdWM.Text & "|" & frm.Text)
        ' After both switches, the first two setting lines are as given to Start.
        Assert.Equal({"Off", "Descending", "English"}, File.ReadAllLines(SettingsFile))
    End Sub
End Class
