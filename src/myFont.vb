' A font dialog that reads the font and colour of the current selection in the TB box of a Form1,
' shows them in the family, style, size, colour and check-box controls, and writes the chosen
' values back when OK is pressed. The Form1 and the 16-colour palette come from passObj, which has
' to run before the form loads, because Load, findColor and the colour-list painting all read
' them. Every control change calls sampleChange, which restyles characters 5 to 17 of the SM
' preview. Sizes are shown in Lao digits and turned back into ASCII digits before they are parsed.
Partial Class myFont

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The form whose TB selection is read at load and written on OK; it is set only by passObj.
    ''' </summary>
    Private frm As Form1
    ''' <summary>
    ''' The palette, where index i is the colour for ColorB item i; findColor, Okb_Click,
    ''' sampleChange and the item painter all index into it.
    ''' </summary>
    Public arr() As Color
    Private Sub myFont_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FB.Location = New Point(FB.Location.X, FB.Location.Y - 5)
        populateFields()
        ComboBox2.Text = "ຕາເວັນຕົກ"
    End Sub
    Public Sub passObj(ByVal obj As Form1)
        frm = obj
        ' ReDim with upper bound 15 gives 16 slots, 0 to 15, which the drawing loop's fixed range
        ' also assumes.
        ReDim arr(15)
        arr(0) = Color.Black
        arr(1) = Color.Maroon
        arr(2) = Color.Green
        arr(3) = Color.Olive
        arr(4) = Color.Navy
        arr(5) = Color.Purple
        arr(6) = Color.Teal
        arr(7) = Color.Gray
        arr(8) = Color.Silver
        arr(9) = Color.Red
        arr(10) = Color.Lime
        arr(11) = Color.Yellow
        arr(12) = Color.Blue
        arr(13) = Color.Fuchsia
        arr(14) = Color.Aqua
        arr(15) = Color.White
        ' OwnerDrawFixed makes ColorB raise DrawItem, so colorBox_DrawItem paints its items.
        ColorB.DrawMode = DrawMode.OwnerDrawFixed
    End Sub
    Private Sub populateFields()
        Dim fonts As FontFamily() = FontFamily.Families
        Dim font As FontFamily
        Dim i As Integer

        For i = 0 To fonts.Length - 1
            font = fonts(i)
            FB.Items.Add(font.Name)
        Next

        Try
            FB.SelectedItem = frm.TB.SelectionFont.Name
            FBT.Text = frm.TB.SelectionFont.Name

            ' FontStyle flags are Bold 1, Italic 2, Underline 4 and Strikeout 8, so Style - 12
            ' falls in -12..3 and each branch keeps only the bold and italic bits. For example,
            ' Bold+Italic+Strikeout = 11 gives -1, so i becomes 3.
            i = frm.TB.SelectionFont.Style - 8 - 4
            If i = -12 Or i = -8 Or i = -4 Or i = 0 Then
                i = 0
                SB.SelectedItem = "ປົກກະຕິ"
                SBT.Text = "ປົກກະຕິ"
            ElseIf i = -10 Or i = -6 Or i = -2 Or i = 2 Then
                i = 2
                SB.SelectedItem = "ຕົວອັກສອນແບບຕົວເນີ້ງ"
                SBT.Text = "ຕົວອັກສອນແບບຕົວເນີ້ງ"
            ElseIf i = -11 Or i = -7 Or i = -3 Or i = 1 Then
                i = 1
                SB.SelectedItem = "ຕົວອັກສອນແບບຕົວເຂັ້ມ"
                SBT.Text = "ຕົວອັກສອນແບບຕົວເຂັ້ມ"
            ElseIf i = -9 Or i = -5 Or i = -1 Or i = 3 Then
                i = 3
                SB.SelectedItem = "ຕົວອັກສອນແບບຕົວເນີ້ງເຂັ້ມ"
                SBT.Text = "ຕົວອັກສອນແບບຕົວເນີ້ງເຂັ້ມ"
            End If
            ' Removing the bold and italic bits leaves 0, 4, 8 or 12, the underline and strikeout
            ' part. In the example, 11 - 3 = 8 sets only CheckBox1.
            i = frm.TB.SelectionFont.Style - i
            If i = 12 Or i = 11 Or i = 10 Or i = 9 Then
                CheckBox1.Checked = True
                CheckBox2.Checked = True
            ElseIf i = 8 Or i = 7 Or i = 6 Or i = 5 Then
                CheckBox1.Checked = True
            ElseIf i = 4 Or i = 3 Or i = 2 Or i = 1 Then
                CheckBox2.Checked = True
            End If

            ' Selects 13 characters from index 5 of the preview, the same span sampleChange
            ' restyles.
            SM.Select(5, 13)
            SM.SelectionFont = New Font(FBT.Text, frm.TB.SelectionFont.Size, frm.TB.SelectionFont.Style)
            SM.SelectionColor = frm.TB.SelectionColor

            ' CInt rounds a fractional size to the nearest integer before it is shown in Lao
            ' digits.
            SzBT.Text = laoDigits(CInt(frm.TB.SelectionFont.Size))
            findColor()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Looks for the selection colour in the palette and selects its index, or index 0 if there is
    ''' no match. Color.Equals also compares whether a colour is a named one, so a plain ARGB colour
    ''' with the same value as a palette entry does not match.
    ''' </summary>
    Private Sub findColor()
        Dim i As Integer
        For i = 0 To arr.Length - 1
            If frm.TB.SelectionColor.Equals(arr(i)) Then
                ColorB.SelectedIndex = i
                ColorB.Text = ColorB.SelectedItem
                Return
            End If
        Next
        ColorB.SelectedIndex = 0
        ColorB.Text = ColorB.SelectedItem
    End Sub
    ''' <summary>
    ''' Swaps each ASCII digit for the matching Lao digit and leaves other characters, such as a
    ''' minus sign, alone; 12 becomes "໑໒". The Char array is turned into the returned String.
    ''' </summary>
    Private Function laoDigits(ByVal num As Integer) As String
        Dim i As Integer
        Dim str As Char() = Convert.ToString(num).ToCharArray()
        For i = 0 To str.Length - 1
            Select Case str(i)
                Case "0"
                    str(i) = "໐"
                Case "1"
                    str(i) = "໑"
                Case "2"
                    str(i) = "໒"
                Case "3"
                    str(i) = "໓"
                Case "4"
                    str(i) = "໔"
                Case "5"
                    str(i) = "໕"
                Case "6"
                    str(i) = "໖"
                Case "7"
                    str(i) = "໗"
                Case "8"
                    str(i) = "໘"
                Case "9"
                    str(i) = "໙"
            End Select
        Next
        Return str
    End Function
    ''' <summary>
    ''' The reverse of laoDigits. It changes the array it is given in place, and each caller passes
    ''' a fresh ToCharArray copy.
    ''' </summary>
    Private Function engDigits(ByVal str As Char()) As String
        Dim i As Integer
        For i = 0 To str.Length - 1
            Select Case str(i)
                Case "໐"
                    str(i) = "0"
                Case "໑"
                    str(i) = "1"
                Case "໒"
                    str(i) = "2"
                Case "໓"
                    str(i) = "3"
                Case "໔"
                    str(i) = "4"
                Case "໕"
                    str(i) = "5"
                Case "໖"
                    str(i) = "6"
                Case "໗"
                    str(i) = "7"
                Case "໘"
                    str(i) = "8"
                Case "໙"
                    str(i) = "9"
            End Select
        Next
        Return str
    End Function
    Private Sub FB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FB.SelectedIndexChanged
        FBT.Text = FB.SelectedItem
        sampleChange()
    End Sub

    Private Sub SB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB.SelectedIndexChanged
        SBT.Text = SB.SelectedItem
        sampleChange()
    End Sub

    Private Sub SzB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SzB.SelectedIndexChanged
        SzBT.Text = SzB.SelectedItem
        sampleChange()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        sampleChange()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        sampleChange()
    End Sub

    Private Sub ColorB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorB.SelectedIndexChanged
        sampleChange()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub SzBT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SzBT.TextChanged
        Dim str As Char() = SzBT.Text.ToCharArray()
        Dim i As Integer
        Dim j As Integer
        For i = 0 To str.Length - 1
            j = Convert.ToInt32(str(i))
            ' And binds tighter than Or, so a character is accepted if it is an ASCII digit (48 to
            ' 57) or a Lao digit (3792 to 3801). Any other character clears the whole box.
            If Not (j >= 48 And j <= 57 Or j >= 3792 And j <= 3801) Then
                ' Clearing the box raises TextChanged again with empty text. sampleChange then
                ' fails to parse the empty size, and its Try absorbs the error.
                SzBT.Text = ""
                Return
            End If
        Next
        sampleChange()
    End Sub

    Private Sub Okb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Okb.Click
        Dim fs As FontStyle
        ' Index 1 maps to Italic and index 2 to Bold, while 0 and 3 are used as they stand because
        ' they already equal Regular and Bold|Italic. This matches the i values that
        ' populateFields gives each style.
        If SB.SelectedIndex = 1 Then
            fs = FontStyle.Italic
        ElseIf SB.SelectedIndex = 2 Then
            fs = FontStyle.Bold
        Else
            fs = SB.SelectedIndex
        End If
        If CheckBox1.Checked = True Then
            ' CheckBox1 (ຂີດອອກ) is strikeout and CheckBox2 (ຂີດກ້ອງ) underline, as populateFields
            ' reads them. Adding works because each flag bit is added at most once.
            fs = fs + FontStyle.Strikeout
        End If
        If CheckBox2.Checked = True Then
            fs = fs + FontStyle.Underline
        End If
        Try
            ' A Lao or ASCII size string such as "໑໒" becomes "12" and then 12. A bad size, a bad
            ' font name or a ColorB index of -1 throws, and the error is swallowed, leaving TB
            ' unchanged.
            frm.TB.SelectionFont = New Font(FBT.Text, Convert.ToInt16(engDigits(SzBT.Text.ToCharArray())), fs)
            frm.TB.SelectionColor = arr(ColorB.SelectedIndex)
        Catch ex As Exception

        End Try
        ' Runs whether or not the new font was applied.
        frm.updateSelectionItems()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the same FontStyle as Okb_Click but applies it only to the preview span, so the
    ''' preview shows what OK would write.
    ''' </summary>
    Private Sub sampleChange()
        Dim fs As FontStyle
        If SB.SelectedIndex = 1 Then
            fs = FontStyle.Italic
        ElseIf SB.SelectedIndex = 2 Then
            fs = FontStyle.Bold
        Else
            fs = SB.SelectedIndex
        End If
        If CheckBox1.Checked = True Then
            fs = fs + FontStyle.Strikeout
        End If
        If CheckBox2.Checked = True Then
            fs = fs + FontStyle.Underline
        End If
        Try
            SM.Select(5, 13)
            SM.SelectionFont = New Font(FBT.Text, Convert.ToInt16(engDigits(SzBT.Text.ToCharArray())), fs)
            SM.SelectionColor = arr(ColorB.SelectedIndex)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub colorBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ColorB.DrawItem
        e.DrawBackground()
        Dim myBrush As Brush = Brushes.Black
        ' The Items entry is drawn as the item text in black over the standard background.
        e.Graphics.DrawString(ColorB.Items(e.Index), e.Font, myBrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()

        Dim cl As New Pen(Color.Black)
        Dim g As Graphics = e.Graphics

        Dim i As Integer = 0
        Dim j As Integer = 1
        ' Every DrawItem call repaints all 16 swatches in a column at x = 1, starting at y = 1 and
        ' 22 pixels apart, so the swatch for index 2 sits at y = 45. Each SolidBrush is disposed
        ' once it has filled its swatch.
        For i = 0 To 15
            g.DrawRectangle(cl, 1, j, 25, 15)
            myBrush = New SolidBrush(arr(i))
            g.FillRectangle(myBrush, 1, j, 25, 15)
            myBrush.Dispose()
            j = j + 22
        Next
        cl.Dispose()
    End Sub
End Class
