''' <summary>
''' Start and Exit.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartLoadsTheDictionaryAndTheSavedSettings()
        ' Start gets word wrap off, descending order and Lao, and each assert below checks one of
        ' these took effect.
        Start("Off", "Descending", "Lao")
        strSQL = "select count(*) as n from LaoEng"
        ' selectQuery reads the shared strSQL, so it must be set first. The row count must equal
        ' spellCheck's length, so each dictionary row is loaded once.
        Dim rows As Integer = CInt(New dbHandler().selectQuery("LaoEng").Tables(0).Rows(0)("n"))
        Assert.True(rows > 30)
        Assert.Equal(rows, spellCheck.Length)
        Assert.Contains("ສະບາຍດີ", spellCheck)
        Assert.False(frm.TB.WordWrap)
        Assert.Equal("ລຽງແຕ່ໃຫຍ່ຫ&ານ້ອຍ", frm.OrderM.Text)
        Assert.Equal(1, CInt(interfaceBit))
        Assert.Equal("ບໍ່ທັນໄດ້ຕັ້ງຊື່ - ພີມລາວ", frm.Text)
    End Sub

    <Fact>
    Public Sub WithoutSettingsTheEditorStartsInEnglishWithWordWrap()
        ' Without arguments, Start falls back to English, word wrap and ascending order.
        Start()
        Assert.True(frm.TB.WordWrap)
        Assert.Equal("A&scending", frm.OrderM.Text)
        Assert.Equal("Untitled - Laopad", frm.Text)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAChangedTextAndThenEndsTheProgram()
        ' Run starts the program on its own thread, so form calls go through Invoke.
        Dim program = Run()
        frm.Invoke(Sub()
                       frm.TB.Text = "ສະບາຍດີ"
                       frm.TB.Modified = True
                       Answer(Sub() frm.ExitM.PerformClick(), "Cancel")
                   End Sub)
        Assert.Equal("The text in the Untitled - Laopad file has changed." & vbCrLf & vbCrLf & "Do you want to save the changes?", Seen.Single())
        ' Cancel keeps the program running, so Join times out.
        Assert.False(program.Join(1000))
        ' Answering No drops the changes and lets Exit end the program.
        frm.Invoke(Sub() Answer(Sub() frm.ExitM.PerformClick(), "No"))
        Assert.True(program.Join(10000))
    End Sub

    <Fact>
    Public Sub ClosingTheWindowEndsTheProgram()
        Dim program = Run()
        frm.Invoke(Sub() frm.Close())
        Assert.True(program.Join(10000))
    End Sub
End Class
