''' <summary>
''' Collects a device kind, serial port and password from the user and writes them into MainForm's
''' settings. On load, FillDeviceAndPortLists fills both lists. The checkbox chooses between a fixed
''' password for each device kind and a typed one, and OK writes the settings before closing with an
''' OK result.
''' </summary>
Public Class SettingDialog2

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Device and port are stored before the password check, so they stay changed on MainForm
        ' even when an empty password makes OK return early.
        MainForm.DeviceName = ComboBox1.Text
        MainForm.PortName = ComboBox2.Text

        ' A device text matching none of the five names leaves MainForm.Password as it was.
        If CheckBox1.Checked Then
            If ComboBox1.Text = "BeCOMS" Then
                MainForm.Password = "<BECOMS_DEFAULT_PASSWORD>"
            End If
            If ComboBox1.Text = "SiCOMS" Then
                MainForm.Password = "<SICOMS_DEFAULT_PASSWORD>"
            End If
            If ComboBox1.Text = "OQComs" Then
                MainForm.Password = "<OQCOMS_DEFAULT_PASSWORD>"
            End If
            If ComboBox1.Text = "CAN_Interface" Then
                MainForm.Password = "<CAN_INTERFACE_DEFAULT_PASSWORD>"
            End If
            ' SiCOMS_CAN is given the same password as SiCOMS.
            If ComboBox1.Text = "SiCOMS_CAN" Then
                MainForm.Password = "<SICOMS_DEFAULT_PASSWORD>"
            End If
        Else
            If Not MaskedTextBox1.Text = "" Then
                MainForm.Password = MaskedTextBox1.Text
            Else
                MessageBox.Show("Password can not be empty!")
                ' Returns without setting DialogResult, so the dialog stays open for another try.
                Exit Sub
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' OK decides by CheckBox1 alone; disabling the box only shows that typed text is ignored.
        If CheckBox1.Checked = True Then
            Label3.Enabled = False
            MaskedTextBox1.Enabled = False
        Else
            Label3.Enabled = True
            MaskedTextBox1.Enabled = True
        End If
    End Sub

    Private Sub SettingDialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillDeviceAndPortLists(ComboBox1, ComboBox2)
    End Sub

    ''' <summary>
    ''' Lists the five device kinds and this machine's serial ports; SettingDialog uses it too.
    ''' </summary>
    Friend Shared Sub FillDeviceAndPortLists(ByVal devices As ComboBox, ByVal ports As ComboBox)
        ' Clearing first keeps repeated calls from duplicating entries.
        devices.Items.Clear()
        devices.Items.Add("BeCOMS")
        devices.Items.Add("SiCOMS")
        devices.Items.Add("OQComs")
        devices.Items.Add("CAN_Interface")
        devices.Items.Add("SiCOMS_CAN")

        ports.Items.Clear()
        For Each sp As String In My.Computer.Ports.SerialPortNames
            ports.Items.Add(sp)
        Next

        ' Setting Sorted after the loop still orders the ports already added.
        ports.Sorted = True
    End Sub

End Class
