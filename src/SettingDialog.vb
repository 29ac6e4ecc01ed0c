''' <summary>
''' On OK, copies the chosen device, port and baud rate into MainForm's fields and closes with OK;
''' Cancel closes without writing them. On load, SettingDialog2's shared routine fills the device
''' and port lists.
''' </summary>
Public Class SettingDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        MainForm.DeviceName = ComboBox1.Text
        MainForm.PortName = ComboBox2.Text
        ' "Default" gives 0, which Connect reads as the device default.
        If ComboBox3.Text = "Default" Then
            MainForm.BaudRate = 0
        Else
            ' Any other entry is taken as a number by CInt, which throws on text that is not one.
            MainForm.BaudRate = CInt(ComboBox3.Text)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SettingDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SettingDialog2.FillDeviceAndPortLists(ComboBox1, ComboBox2)
        ' With no baud entry chosen, the first one is selected.
        If ComboBox3.SelectedIndex < 0 Then
            ComboBox3.SelectedIndex = 0
        End If
    End Sub

End Class
