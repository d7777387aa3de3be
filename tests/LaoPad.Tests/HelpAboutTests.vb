''' <summary>
''' Help Topics (English interface) and About.
''' </summary>
Public Class HelpAboutTests
    <Fact>
    Public Sub EachHelpTopicShowsItsTextWithHighlightedWords()
        Start()
        frm.TopicM.PerformClick()
        Dim hlp = Application.OpenForms.OfType(Of Help).Single()
        Assert.Equal("Laopad - Help Book", hlp.TreeView1.Nodes(0).Text)
        Assert.Contains("Laopad Overview", hlp.RTB.Text)
        Dim topics = 0
        ' Walks the tree breadth first from the root, queueing every child, branches included.
        Dim branches As New Queue(Of TreeNode)({hlp.TreeView1.Nodes(0)})
        While branches.Count > 0
            For Each node As TreeNode In branches.Dequeue().Nodes
                branches.Enqueue(node)
                ' Branches and "Over View" are skipped, so only the other leaves are checked and
                ' counted.
                If node.Nodes.Count > 0 OrElse node.Text = "Over View" Then Continue For
                hlp.TreeView1.SelectedNode = node
                Dim red = Highlighted(hlp.RTB)
                Assert.NotEmpty(red)
                ' Each highlighted run begins at the start of a word.
                For Each at In red
                    ' A run is rejected only when the characters just before it and at its start
                    ' are both letters.
                    Assert.False(at > 0 AndAlso Char.IsLetter(hlp.RTB.Text(at - 1)) AndAlso Char.IsLetter(hlp.RTB.Text(at)), node.Text)
                Next
                topics += 1
            Next
        End While
        Assert.Equal(16, topics)
    End Sub

    ''' <summary>
    ''' Where each red run of the box's text starts.
    ''' </summary>
    Private Function Highlighted(ByVal box As RichTextBox) As List(Of Integer)
        ' Selects one character at a time and compares its colour by ARGB. An index is recorded
        ' each time red follows a non-red character or the start of the text.
        Dim starts As New List(Of Integer)
        Dim before = False
        For i = 0 To box.TextLength - 1
            box.Select(i, 1)
            Dim red = box.SelectionColor.ToArgb() = Color.Red.ToArgb()
            If red And Not before Then starts.Add(i)
            before = red
        Next
        Return starts
    End Function

    <Fact>
    Public Sub AboutShowsItsPictureAndItsLinkStartsIExploreWithTheAddress()
        Dim log = Path.Combine(Path.GetTempPath(), "laopad-iexplore.log")
        File.Delete(log)
        ' The test expects the started program to write the address it gets into the file named by
        ' IEXPLORE_LOG.
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", log)
        Start()
        frm.AboutM.PerformClick()
        Dim about = Application.OpenForms.OfType(Of About).Single()
        Assert.True(about.Visible)
        Assert.NotNull(about.PictureBox1.Image)
        ' The protected OnLinkClicked is called through reflection, as a click on the first link
        ' would do.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(about.LL, {New LinkLabelLinkClickedEventArgs(about.LL.Links(0))})
        Assert.True(about.LL.LinkVisited)
        ' The browser runs apart from the test, so the log is polled up to 100 times, 50 ms apart,
        ' about five seconds in all.
        For i = 1 To 100
            If File.Exists(log) AndAlso New FileInfo(log).Length > 0 Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Assert.Equal({"http://www.editor-project.example"}, File.ReadAllLines(log))
    End Sub
End Class
