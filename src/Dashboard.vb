''' <summary>
''' Acts as an MDI parent whose menu items open child forms for resetting a user, exporting,
''' importing or showing About, or close the dashboard. Each click creates a new child, so repeated
''' clicks open more windows.
''' </summary>
Public Class Dashboard
    Private Sub ResetUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetUserToolStripMenuItem.Click
        Try
            Dim frm As New ResetUser
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Resetting User Account", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing the MDI parent also closes any child forms that are open.
        Me.Close()
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        Dim frm As New ExportData
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ImportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDataToolStripMenuItem.Click
        Dim frm As New ImportData
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frm As New About
        frm.MdiParent = Me
        frm.Show()
    End Sub
End Class
