''' <summary>
''' One character of the text handed to Line_Break: its code u, the break flag b (1 = a syllable
''' ends after it) and its weight w inside the syllable.
''' </summary>
Public Class collLaoChar
    Public u As Integer
    Public b As Byte
    Public w As Integer
End Class

''' <summary>
''' Line_Break's own copy of a character: ps is its index in the input, and pb holds one code for
''' each mapping group it belongs to. Unused pb slots hold -1, which is no group's code.
''' </summary>
Public Class LaoChar
    Public u As Integer
    Public b As Byte
    Public w As Integer
    Public ps As Integer
    Public pb() As Integer = {-1, -1, -1, -1}
End Class

''' <summary>
''' A word found by errorDetection: its text, its type ("v" in the dictionary, "i" not) and num,
''' the index of its last syllable.
''' </summary>
Public Class Word
    Public txt As String
    Public typ As String
    Public num As Integer
End Class

''' <summary>
''' One row of a Conversion table: a code and, for composite glyphs, a second code.
''' </summary>
Public Class table
    Public array(1) As Integer
End Class
