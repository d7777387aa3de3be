' Converts the selected text of a RichTextBox from one character table to another. control loads
' the two 196-row tables named src and dest into source and destination. It then reads the
' selection's codes into input, maps each code by row position into output, and writes output back
' over the selection. These steps share the four arrays, so they must run in this order.
Imports System.Windows.Forms
Imports System.IO
Public Class Conversion

#Region " Member Variables "

    ''' <summary>
    ''' Row s of source and row s of destination are paired, so a match on source(s) emits
    ''' destination(s).
    ''' </summary>
    Private source(), destination() As table
    Private input(), output() As Integer

#End Region

#Region " Member Functions "

    '********************************Public Member Functions***************************
    Public Sub control(ByVal src As String, ByVal dest As String, ByVal tb As RichTextBox)
        If (Me.loadSelectedEncodings(src, dest) = 1) Then
            Me.readTXT(tb)                 'Reading text from text box.
            Me.conversion()                     'Conversion.
            Me.readBack(tb)                'Writing converted text back to text box.
        End If
    End Sub

    '************************End of Public Member Functions****************************
    '***************************************************************************************************

    '********************************Private Member Functions***************************
    Private Sub readTXT(ByVal tb As RichTextBox)
        Dim i As Integer
        Dim txtArray() As Char = tb.SelectedText
        ' ReDim takes an upper bound, so n selected characters give input n + 1 slots, with the
        ' last left zero. output gets 2n + 1 slots, all set to -1 below, since each character may
        ' produce two codes.
        ReDim input(tb.SelectionLength)
        ReDim output(tb.SelectionLength * 2)

        For i = 0 To output.Length - 1
            output(i) = -1
        Next
        For i = 0 To txtArray.Length - 1
            input(i) = Convert.ToInt32(txtArray(i))
        Next i
    End Sub

    '*****************************************
    Private Sub readBack(ByVal tb As RichTextBox)
        Dim i As Integer
        Dim ChangedText As String

        ' Codes are collected up to the first -1. Only then is the selection replaced, in a
        ' regular font with the font name and size of frm.TB.
        For i = 0 To output.Length - 1
            If (output(i) <> -1) Then
                ChangedText += Convert.ToChar(output(i))
            Else
                tb.SelectionFont = New Font(frm.TB.Font.Name, frm.TB.Font.Size, FontStyle.Regular)
                tb.SelectedText = ChangedText
                Exit For
            End If
        Next
    End Sub

    '********************************************************
    Private Sub conversion()
        Dim s, i, index As Integer

        ' An input code with no matching source row, such as a line break, goes to the output
        ' unchanged; the extra input slot at the end adds nothing.
        For i = 0 To input.Length - 1
            For s = 0 To source.Length - 1
                Try
                    ' Rows are searched in order, so the first matching source row wins. An
                    ' exception while checking a row is ignored and the search goes on.
                    If (source(s).array(0) = input(i)) Then
                        output(index) = destination(s).array(0)
                        index = index + 1
                        ' Only row 134 and rows 173 to 188 may emit a second code, and only when
                        ' the destination row's second code is nonzero.
                        If (((s = 134) Or (s >= 173 And s <= 188)) And (destination(s).array(1) <> 0)) Then
                            output(index) = destination(s).array(1)
                            index = index + 1
                        End If
                        Exit For
                    End If
                Catch expt As Exception
                End Try
            Next
            ' When no row matched, the For loop ends with s one past its last value, equal to
            ' source.Length (196), and that marks a miss.
            If (s = source.Length And i < input.Length - 1) Then
                output(index) = input(i)
                index = index + 1
            End If
        Next
    End Sub

   
    '**************************************reading the encodings in the program
    '*******************************files*******************************************************
    Private Function loadSelectedEncodings(ByVal src As String, ByVal dest As String) As Byte
        ' Each name becomes StartupPath\Conversion\name.txt, and source loads first. If the
        ' destination file is missing, the function returns 0 after source has already been
        ' replaced.
        src = "\Conversion\" + src + ".txt"
        src = Application.StartupPath + src
        If (Me.readEncoding(src, 0) = 0) Then
            Return 0
        End If

        dest = "\Conversion\" + dest + ".txt"
        dest = Application.StartupPath + dest
        If (Me.readEncoding(dest, 1) = 0) Then
            Return 0
        End If

        Return 1
    End Function

    Private Function readEncoding(ByVal str As String, ByVal flag As Byte) As Byte
        If (File.Exists(str) = True) Then
            Dim s As FileStream = New FileStream(str, FileMode.Open, FileAccess.Read)
            Dim character As Char
            Dim [sbyte] As Byte
            Dim digit, i, l As Integer
            Dim tempTable() As table

            ReDim tempTable(195)

            For i = 0 To tempTable.Length - 1
                tempTable(i) = New table
            Next

            ' Each row is four hex digits, most significant first, then optionally + and four
            ' more, then a line end. For example, 1A2F gives 1*4096 + 10*256 + 2*16 + 15 = 6703.
            For i = 0 To tempTable.Length - 1
                For l = 3 To 0 Step -1
                    [sbyte] = s.ReadByte
                    character = Convert.ToChar([sbyte])
                    digit = Me.toIntegr(character)
                    ' toIntegr gives 0 for anything but a to f, so decimal digits fall back to the
                    ' byte minus 48, the ASCII code of 0.
                    If (digit = 0) Then
                        digit = [sbyte] - 48
                    End If
                    tempTable(i).array(0) += digit * (16 ^ l)
                Next
                [sbyte] = s.ReadByte
                ' Byte 43 is + and starts a second code. The byte after that code is read so that
                ' the line-end check below sees the terminator.
                If ([sbyte] = 43) Then
                    For l = 3 To 0 Step -1
                        [sbyte] = s.ReadByte
                        character = Convert.ToChar([sbyte])
                        digit = Me.toIntegr(character)
                        If (digit = 0) Then
                            digit = [sbyte] - 48
                        End If
                        tempTable(i).array(1) += digit * (16 ^ l)
                    Next
                    [sbyte] = s.ReadByte
                End If
                ' After a CR (13), one more byte is skipped so that the next row starts at its
                ' first digit.
                If ([sbyte] = 13) Then
                    s.ReadByte()
                End If
            Next

            s.Close()

            If (flag = 0) Then
                source = tempTable
            Else
                destination = tempTable
            End If
        Else
            ' A missing file is reported in English when interfaceBit is 0, otherwise in Lao.
            If (interfaceBit = 0) Then
                MessageBox.Show("Could not find system file.", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("ບໍ່ສາມາດຊອກຫາລະບົບແຟ້ມໄດ້", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return 0
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Maps a to f, in either case, to 10 to 15, and anything else to 0.
    ''' </summary>
    Private Function toIntegr(ByVal character As Char) As Integer
        If (character = "a") Or (character = "A") Then
            Return 10
        ElseIf (character = "b") Or (character = "B") Then
            Return 11
        ElseIf (character = "c") Or (character = "C") Then
            Return 12
        ElseIf (character = "d") Or (character = "D") Then
            Return 13
        ElseIf (character = "e") Or (character = "E") Then
            Return 14
        ElseIf (character = "f") Or (character = "F") Then
            Return 15
        Else
            Return 0
        End If
    End Function

    '****************************************************************************************************
    '**********************End of Private Member Functions***********************************

#End Region

End Class
