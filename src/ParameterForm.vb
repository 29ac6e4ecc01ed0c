Public Class ParameterForm

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            IO.File.WriteAllText(SaveFileDialog1.FileName, RichTextBox1.Text)
        End If
    End Sub

    ''' <summary>
    ''' Each read shows this window anew; Save As waits for the end of that read.
    ''' </summary>
    Private Sub ParameterForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            SaveAsToolStripMenuItem.Enabled = False
        End If
    End Sub
End Class
