''' <summary>
''' On load, fills the labels with MainForm's sname, sversion (prefixed "Version ") and sdate; the
''' OK button closes the dialog.
''' </summary>
Public Class AboutDialog
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub AboutDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_pname.Text = MainForm.sname
        Label_ver.Text = "Version " + MainForm.sversion
        Label_date.Text = MainForm.sdate
    End Sub
End Class
