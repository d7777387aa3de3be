' Shows the About dialog built by the designer; clicking the link label marks it as visited and
' passes the project address to IExplore.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Public Class About

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub LL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LL.LinkClicked
        LL.LinkVisited = True
        System.Diagnostics.Process.Start("IExplore", "http://www.editor-project.example")
    End Sub

End Class
