''' <summary>
''' J11 To Unicode. The text is an RTF in a stand-in legacy font (stubs/fonts.conf), holding the
''' bytes of Lao words in that font's layout.
''' </summary>
Public Class ConversionTests
    ''' <summary>
    ''' Alice_0 goes through the Alice_4 table: composites ຫຼ (CD, row 134) and ້ຳ (EF), and \'86,
    ''' which the text box holds as U+2020, for ີ່. IBM-STENO: Lao digits and ₭. \'ac and \'bc are
    ''' codes that the table lacks, so they add nothing; nothing is added at the end either.
    ''' </summary>
    <Theory>
    <InlineData("Alice_0", "\'a6\'bd\'ae\'be\'a8\'a9\'d9 \'cd\'be\'a8 \'ad\'ef\'ac \'ea\'86", "ສະບາຍດີ ຫຼາຍ ນ້ຳ ທີ່")>
    <InlineData("IBM-STENO", "\'b2\'c1\'a6\'c1\'b7\'c1\'b8 \'ad\'d6\'c2 \'f1\'f0\'f0\'bc \'df", "ພາສາລາວ ນ້ຳ ໑໐໐ ₭")>
    Public Sub ToUnicodeConvertsTheSelectedLegacyText(ByVal font As String, ByVal codes As String, ByVal lao As String)
        Start()
        frm.TB.Rtf = "{\rtf1\ansi\ansicpg1252{\fonttbl{\f0\fnil\fcharset0 " & font & ";}}\f0\fs24 " & codes & "}"
        frm.SelectM.PerformClick()
        Assert.True(frm.ConvM.Enabled)
        Answer(AddressOf frm.ConvM.PerformClick)
        Assert.Empty(Seen)
        Assert.Equal(lao, frm.TB.Text)
    End Sub
End Class
