Public Class EventForm

    ''' <summary>
    ''' A new FilterDialog each time, so that its type list is built from the current MainForm.logs.
    ''' </summary>
    Private Sub FilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterToolStripMenuItem.Click
        Dim dlg As New FilterDialog
        dlg.ShowDialog()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            IO.File.WriteAllText(SaveFileDialog1.FileName, RichTextBox1.Text)
        End If
    End Sub

    ''' <summary>
    ''' Each read shows this window anew; Filter and Save As wait for the end of that read.
    ''' </summary>
    Private Sub EventForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            FilterToolStripMenuItem.Enabled = False
            SaveAsToolStripMenuItem.Enabled = False
        End If
    End Sub
End Class
