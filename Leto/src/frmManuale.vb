' Displays help pages: selecting a node in the tree loads an HTML file named after that node into
' the browser control. Dragging the gap between the two panes resizes them: MouseMove shows a
' horizontal-resize cursor over the gap, MouseDown starts a drag only while that cursor is shown,
' and MouseUp ends it.
Imports torvemex.base

Public Class frmManuale

    Private Sub trvManuale_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvManuale.AfterSelect
        ' The node's Name, not its text, picks the file, so a node named "intro" opens
        ' MANUALE\intro.html in the executable's folder.
        Dim strPath As String = My.Application.Info.DirectoryPath & "\MANUALE\" & trvManuale.SelectedNode.Name & ".html"
        wbrManuale.Navigate(strPath)
    End Sub

    Private bSposta As Boolean
    Private Sub frmManuale_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If Me.Cursor = Cursors.SizeWE Then
            bSposta = True
        End If
    End Sub

    Private Sub frmManuale_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        On Error Resume Next
        If e.X > trvManuale.Left + trvManuale.Width And e.X < wbrManuale.Left Then
            Me.Cursor = Cursors.SizeWE
        Else
            Me.Cursor = Cursors.Arrow

        End If

        If bSposta Then
            ' With e.X = 200 and the tree's Left at 10, the tree becomes 185 wide and the browser
            ' starts at 205, leaving 5 pixels on each side of the pointer.
            trvManuale.Width = e.X - 5 - trvManuale.Left
            wbrManuale.Left = e.X + 5
            wbrManuale.Width = Me.Width - trvManuale.Width - 40
        End If

    End Sub

    Private Sub frmManuale_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bSposta = False
    End Sub

    Private Sub frmManuale_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        trvManuale.Height = Me.Height - 60
        wbrManuale.Height = Me.Height - 60
        wbrManuale.Width = Me.Width - trvManuale.Width - 40
    End Sub

    Private Sub trvManuale_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvManuale.MouseMove
        ' The form gets no MouseMove while the pointer is over the tree, so the resize cursor is
        ' cleared here.
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub frmManuale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
    End Sub

End Class
