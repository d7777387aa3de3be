Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class dbHandler

#Region " Member Functions"

    ''' <summary>
    ''' Runs the shared strSQL over connection string con; table only names the DataSet table. Fill
    ''' opens the closed connection itself and closes it again. values fill strSQL's ? in order.
    ''' </summary>
    Public Function selectQuery(ByVal table As String, ByVal ParamArray values() As Object) As DataSet
        Dim DB As New OleDbConnection(con)
        Dim command As New OleDbCommand(strSQL, DB)
        Dim value As Object

        For Each value In values
            command.Parameters.AddWithValue("", value)
        Next

        dataAdapter = New OleDbDataAdapter(command)
        dataSet = New DataSet
        dataAdapter.Fill(dataSet, table)
        DB.Close()

        Return dataSet
    End Function

    ''' <summary>
    ''' Runs strSQL as a non-query and reports the result in a message box; only OleDbException is
    ''' caught here. values fill strSQL's ? in order. Returns True when the row was stored.
    ''' </summary>
    Public Function AllQuery(ByVal ParamArray values() As Object)
        Dim conn As New OleDb.OleDbConnection(con)
        Dim MyCommand As New OleDb.OleDbCommand()
        Dim value As Object

        conn.Open()
        MyCommand.Connection = conn
        MyCommand.CommandText = strSQL
        MyCommand.CommandType = CommandType.Text
        For Each value In values
            MyCommand.Parameters.AddWithValue("", value)
        Next
        Try
            MyCommand.ExecuteNonQuery()
            AllQuery = True
            If (interfaceBit = 0) Then
                MessageBox.Show("Word has been added to dictionary", "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("ຄຳສັບໄດ້ຖືກເພີ່ມເຂົ້າວັດຈະນານຸກົມແລ້ວ", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch e As OleDb.OleDbException
            If (interfaceBit = 0) Then
                MessageBox.Show(e.Message, "Laopad", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("ບໍ່ສາມາດຕື່ມຄຳໄດ້", "ພີມລາວ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        conn.Close()
    End Function

#End Region

End Class
