Public Class frmMain

    ''' <summary>
    ''' New score window: the Nová menu item only sets up a blank editor in this MDI shell, with the
    ''' 4 item checked and takt set to 4 so both agree.
    ''' </summary>
    Private Sub NováToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NováToolStripMenuItem1.Click
        Dim tmp As New frmEditor
        tmp.MdiParent = Me
        tmp.miT4.Checked = True
        tmp.takt = 4
        tmp.Show()
        tmp.Text = "Nová skladba"
    End Sub

    Private Sub UpravitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpravitToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim tmp As New frmEditor
            tmp.MdiParent = Me
            ' OpenFile runs before Show, so a file that fails to load never shows a half-filled
            ' window; the message box appears instead.
            Try
                tmp.OpenFile(OpenFileDialog1.FileName)
                tmp.Show()
                tmp.Text = IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)

            Catch ex As Exception
                tmp.Dispose()
                MsgBox("Při načítání sobuoru došlo k chybě! Formát souboru je pravděpodobně neplatný!", MsgBoxStyle.Critical, "Notový editor")
            End Try
        End If
    End Sub

    Private Sub KonecToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KonecToolStripMenuItem1.Click
        End
    End Sub
End Class
