''' <summary>
''' Shows MainForm.dname in its label when loaded and closes on OK, writing nothing back.
''' </summary>
Public Class info_box
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub info_box_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_dname.Text = MainForm.dname
    End Sub
End Class
