''' <summary>
''' To Unicode. The text is an RTF in a stand-in legacy font (stubs/fonts.conf), holding the
''' bytes of Lao words in that font's layout, and then " ok" in another font.
''' </summary>
Public Class ConversionTests
    ''' <summary>
    ''' Selects as the mouse does: the button's release updates the menus.
    ''' </summary>
    Private Sub SelectWithTheMouse(ByVal start As Integer, ByVal length As Integer)
        frm.TB.Select(start, length)
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.TB, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    ''' <summary>
    ''' Alice_0 goes through the Alice_4 table: composites ຫຼ (CD, row 134) and ້ຳ (EF), and \'86,
    ''' which the text box holds as U+2020, for ີ່. IBM-STENO: Lao digits and ₭. \'ac and \'bc are
    ''' codes that the table lacks; they, a line break and an emoji are kept as they are. Nothing is
    ''' added at the end. Text in another font cannot be converted.
    ''' </summary>
    <Theory>
    <InlineData("Alice_0", "\'a6\'bd\'ae\'be\'a8\'a9\'d9 \'cd\'be\'a8\par \'ad\'ef\'ac \'ea\'86", "ສະບາຍດີ ຫຼາຍ" & vbLf & "ນ້ຳ¬ ທີ່")>
    <InlineData("IBM-STENO", "\'b2\'c1\'a6\'c1\'b7\'c1\'b8 \'ad\'d6\'c2 \'f1\'f0\'f0\'bc \'df \u55357?\u56832?", "ພາສາລາວ ນ້ຳ ໑໐໐¼ ₭ 😀")>
    Public Sub ToUnicodeConvertsTheSelectedLegacyText(ByVal font As String, ByVal codes As String, ByVal lao As String)
        Start()
        frm.TB.Rtf = "{\rtf1\ansi\ansicpg1252{\fonttbl{\f0\fnil\fcharset0 " & font & ";}{\f1\fnil\fcharset0 DejaVu Sans;}}\f0\fs24 " & codes & "\f1  ok}"
        SelectWithTheMouse(0, frm.TB.TextLength - 3)
        Assert.True(frm.ConvM.Enabled)
        SelectWithTheMouse(frm.TB.TextLength - 2, 2)
        Assert.False(frm.ConvM.Enabled)
        SelectWithTheMouse(0, frm.TB.TextLength - 3)
        Answer(AddressOf frm.ConvM.PerformClick)
        Assert.Empty(Seen)
        Assert.Equal(lao & " ok", frm.TB.Text)
    End Sub
End Class
