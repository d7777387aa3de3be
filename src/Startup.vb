''' <summary>
''' The program's start, and the fields that the forms and modules share.
''' </summary>
Module Startup
    ''' <summary>
    ''' 0 for the English interface, 1 for the Lao one.
    ''' </summary>
    Public interfaceBit As Byte
    Public strSQL As String
    ''' <summary>
    ''' OLE DB connection string of the dictionary database beside the program.
    ''' </summary>
    Public con As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Dictionary.db"
    Public dataSet As DataSet
    Public dataAdapter As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Every Lao word of the dictionary, filled by Form1_Load.
    ''' </summary>
    Public spellCheck() As String
    Public frm As Form1

    Public Sub Main()
        frm = New Form1
        Application.Run(frm)
    End Sub
End Module
