''' <summary>
''' Help Topics with the Lao interface: each topic loads its text from Help\*.rtf.
''' </summary>
Public Class HelpLaoTests
    ''' <summary>
    ''' Recurses depth first and gathers the childless nodes in tree order.
    ''' </summary>
    Private Function Leaves(ByVal nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim found As New List(Of TreeNode)
        For Each node As TreeNode In nodes
            If node.Nodes.Count = 0 Then found.Add(node) Else found.AddRange(Leaves(node.Nodes))
        Next
        Return found
    End Function

    <Fact>
    Public Sub EveryLaoTopicShowsItsTitleAndText()
        Start("Lao")
        frm.TopicM.PerformClick()
        Dim helpForm = Application.OpenForms.OfType(Of Help)().Single()
        Dim topics = Leaves(helpForm.TreeView1.Nodes)
        Assert.Equal(17, topics.Count)
        For Each topic In topics
            helpForm.TreeView1.SelectedNode = topic
            ' Handles pending messages before the loaded text is read.
            Application.DoEvents()
            Dim text = helpForm.RTB.Text
            ' Each topic's text opens with its title and two LF.
            Assert.StartsWith(topic.Text & vbLf & vbLf, text)
            Assert.True(text.Length > topic.Text.Length + 20, topic.Text)
            Assert.DoesNotContain("?", text)
        Next
    End Sub
End Class
