''' <summary>
''' Starts the editor as Sub Main does, and answers the modal windows that it opens.
''' </summary>
Module Editor
    ''' <summary>
    ''' The texts of the modal windows met by the last Answer: a message box's message, else the
    ''' window's title.
    ''' </summary>
    Public Seen As New List(Of String)

    Public ReadOnly Property SettingsFile As String
        Get
            Return Path.Combine(Application.StartupPath, "currSetting.txt")
        End Get
    End Property

    ''' <summary>
    ''' Closes every open window and writes the given lines as currSetting.txt (none: no file).
    ''' </summary>
    Private Sub Reset(ByVal settings() As String)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        File.Delete(SettingsFile)
        If settings.Length > 0 Then File.WriteAllLines(SettingsFile, settings)
        interfaceBit = 0
    End Sub

    ''' <summary>
    ''' Resets and starts a new editor into frm.
    ''' </summary>
    Public Function Start(ByVal ParamArray settings() As String) As Form1
        Reset(settings)
        frm = New Form1
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Resets and starts the program through Sub Main on a thread of its own, so that ending the
    ''' program does not end the tests.
    ''' </summary>
    Public Function Run(ByVal ParamArray settings() As String) As Threading.Thread
        Reset(settings)
        frm = Nothing
        Dim program As New Threading.Thread(AddressOf Startup.Main)
        program.SetApartmentState(Threading.ApartmentState.STA)
        program.Start()
        ' Mono's form is visible while its Load runs; Shown is raised after Load.
        Do Until frm IsNot Nothing AndAlso GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)
            Threading.Thread.Sleep(50)
        Loop
        Return program
    End Function

    ''' <summary>
    ''' Runs action. Each modal window that it opens takes the next reply: a button's text, a path
    ''' for a file dialog (typed in and confirmed), or an Action(Of Form). A window with no reply
    ''' left is closed.
    ''' </summary>
    Public Sub Answer(ByVal action As Action, ByVal ParamArray replies() As Object)
        Dim pending As New Queue(Of Object)(replies)
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        Seen.Clear()
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.Modal AndAlso f.Visible AndAlso known.Add(f) Then
                        Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        Seen.Add(If(message Is Nothing, f.Text, message.GetValue(f)))
                        Reply(f, If(pending.Count > 0, pending.Dequeue(), Nothing))
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    Private Sub Reply(ByVal f As Form, ByVal reply As Object)
        Dim controls = All(f)
        ' Mono's file dialog lists its folder on a thread of its own, which ends the test run when
        ' the dialog is gone before it is done.
        If controls.OfType(Of ComboBox).Any(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown) Then
            Dim until = Now.AddSeconds(0.5)
            Do While Now < until
                Application.DoEvents()
            Loop
        End If
        If reply Is Nothing Then
            f.Close()
        ElseIf TypeOf reply Is Action(Of Form) Then
            DirectCast(reply, Action(Of Form))(f)
        ElseIf controls.OfType(Of Button).Any(Function(b) b.Text = reply) Then
            controls.OfType(Of Button).First(Function(b) b.Text = reply).PerformClick()
        Else
            controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = reply
            controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The control and all the controls inside it.
    ''' </summary>
    Public Function All(ByVal c As Control) As List(Of Control)
        Dim found As New List(Of Control) From {c}
        For Each child As Control In c.Controls
            found.AddRange(All(child))
        Next
        Return found
    End Function
End Module
