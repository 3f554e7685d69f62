Public Class MDIParent1

    ''' <summary>
    ''' The login comes first; without an OK from it the program ends.
    ''' </summary>
    Private Sub MDIParent1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If frmLogin.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            ' After the install's Application.Exit this window is already gone, and under Mono the
            ' message loop would go on without any window.
            If Me.IsDisposed Then End
            Me.Close()
            Exit Sub
        End If
        ProjectID = My.Settings.ProjectID
    End Sub

    Private Sub ClientVerificationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientVerificationToolStripMenuItem.Click
        Dim frm As New frmClientVerification3
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ServerDateTimeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerDateTimeToolStripMenuItem.Click
        DialogServerTimeCheck.ShowDialog(Me)
    End Sub

    Private Sub ShortCutKeysToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShortCutKeysToolStripMenuItem.Click
        ShortCutKeys()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
