' TEMPORARY skeleton so that the build runs; to be replaced by the real window (issue 8).
Public Class SpellChecker
    Inherits System.Windows.Forms.Form
    Friend Label1 As New Label, Label2 As New Label, NextB As New Button, IgnoreA As New Button, ChangeB As New Button, ChangeAll As New Button, AddDict As New Button
    Public Sub controller(ByVal frm As Form1)
    End Sub
End Class
