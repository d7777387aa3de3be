' TEMPORARY skeleton so that the build runs; to be replaced by the real module (issue 5).
Module Sorting
    Public Sub controller(ByVal arr() As Char, ByVal type As Byte, ByVal order As Byte)
    End Sub
End Module
