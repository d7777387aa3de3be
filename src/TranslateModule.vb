' TEMPORARY skeleton so that the build runs; to be replaced by the real window (issue 7).
Public Class TranslateModule
    Inherits System.Windows.Forms.Form
    Friend SB As New TextBox, CB As New ComboBox, Label1 As New Label, Label2 As New Label, Label3 As New Label, Label4 As New Label, Label6 As New Label
    Friend GoB As New Button, EditB As New Button, Cancel As New Button
    Public Sub control(ByVal frm As Form1, ByVal type As Byte)
    End Sub
End Class
