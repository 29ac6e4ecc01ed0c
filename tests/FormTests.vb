Imports E_Terminal.My

''' <summary>
''' Start, About, info_box, the two setting dialogs, Filter and Save As, through MainForm as the program
''' joins them.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Main runs until the main form closes, so the answer is queued first and, from inside that
    ''' run, records the title and closes the form. Reload then drops the in-memory settings and
    ''' rereads the stored ones, so the last assertion holds only if closing saved the PortName set
    ''' before start.
    ''' </summary>
    <Fact>
    Public Sub Start_OpensMainFormTitledAndSavesSettingsOnClose()
        Dim title As String = Nothing
        Run(Sub()
                MySettings.Default.PortName = "/dev/ttyS7"
                WhenShown(Of E_Terminal.MainForm)(Sub(f)
                                                      title = f.Text
                                                      f.Close()
                                                  End Sub)
                MyApplication.Main(New String() {})
            End Sub)
        Assert.Equal("elridor GmbH - E_Terminal V 2.04", title)
        MySettings.Default.Reload()
        Assert.Equal("/dev/ttyS7", MySettings.Default.PortName)
    End Sub

    ''' <summary>
    ''' Each answer is queued before the action that opens its window, since it runs from the timer
    ''' while that window is up, and it reads the labels before pressing OK.
    ''' </summary>
    <Fact>
    Public Sub About_And_InfoBox_ShowMainFormsNames()
        Dim about As String() = Nothing
        Dim info As String = Nothing
        Run(Sub()
                Dim main = MyProject.Forms.MainForm
                main.Show()
                WhenShown(Of E_Terminal.AboutDialog)(Sub(f)
                                                         about = {f.Label_pname.Text, f.Label_ver.Text, f.Label_date.Text}
                                                         f.Button_OK.PerformClick()
                                                     End Sub)
                main.AboutToolStripMenuItem.PerformClick()
                WhenShown(Of E_Terminal.info_box)(Sub(f)
                                                      info = f.Label_dname.Text
                                                      f.Button_OK.PerformClick()
                                                  End Sub)
                ' OnDoubleClick is protected on ToolStripItem, so reflection raises the double
                ' click on the name label that opens info_box.
                GetType(ToolStripItem).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.ToolStripStatusLabel_name, {EventArgs.Empty})
            End Sub)
        Assert.Equal({"E_Terminal", "Version V 2.04", "04/12/2025"}, about)
        Assert.Equal("D.Dralavio", info)
    End Sub

    ''' <summary>
    ''' Rates go through OK_Button's mapping: "Default" gives 0 and "38400" gives 38400 through
    ''' CInt.
    ''' </summary>
    <Theory>
    <InlineData("Default", 0)>
    <InlineData("38400", 38400)>
    Public Sub SettingDialog_HandsDevicePortAndBaudRateToMainForm(ByVal rate As String, ByVal expected As Integer)
        Run(Sub()
                Dim main = MyProject.Forms.MainForm
                WhenShown(Of E_Terminal.SettingDialog)(Sub(f)
                                                           f.ComboBox1.Text = "OQComs"
                                                           f.ComboBox2.Text = "/dev/ttyS3"
                                                           f.ComboBox3.SelectedItem = rate
                                                           f.OK_Button.PerformClick()
                                                       End Sub)
                ' ShowDialog on the default instance returns once the queued answer has filled the
                ' boxes and clicked OK, and by then MainForm's fields hold the copied values.
                Assert.Equal(DialogResult.OK, MyProject.Forms.SettingDialog.ShowDialog())
                Assert.Equal("OQComs", main.DeviceName)
                Assert.Equal("/dev/ttyS3", main.PortName)
                Assert.Equal(expected, main.BaudRate)
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingDialog2_RefusesEmptyPasswordAndSetsDeviceDefault()
        Run(Sub()
                Dim main = MyProject.Forms.MainForm
                ' A known Password beforehand shows that the refused OK wrote nothing.
                main.Password = "before"
                Dim dialog = MyProject.Forms.SettingDialog2
                Dim stayed As Boolean
                WhenShown(Of E_Terminal.SettingDialog2)(Sub(f)
                                                            f.ComboBox1.Text = "BeCOMS"
                                                            f.CheckBox1.Checked = False
                                                            f.MaskedTextBox1.Text = ""
                                                            ' Queued inside the answer, so it fires from the
                                                            ' message box's own loop that the next click starts;
                                                            ' the box is found by its runtime type name.
                                                            WhenShown(Of Form)(Sub(box)
                                                                                   box.Close()
                                                                               End Sub, Function(box) box.GetType().Name = "MessageBoxForm")
                                                            f.OK_Button.PerformClick()
                                                            ' Read right after the refused click: the dialog is
                                                            ' still visible, so an empty password without
                                                            ' CheckBox1 did not close it.
                                                            stayed = f.Visible
                                                            Assert.Equal("before", main.Password)
                                                            ' With CheckBox1 checked the empty box is accepted
                                                            ' and BeCOMS's default password goes into
                                                            ' MainForm.Password.
                                                            f.CheckBox1.Checked = True
                                                            f.OK_Button.PerformClick()
                                                        End Sub)
                Assert.Equal(DialogResult.OK, dialog.ShowDialog())
                Assert.True(stayed)
                Assert.Equal("<BECOMS_DEFAULT_PASSWORD>", main.Password)
            End Sub)
    End Sub

    ''' <summary>
    ''' Four records carry a 25-character type field at column 46; the short one has none and
    ''' appears in no count of the filter list.
    ''' </summary>
    Private Shared ReadOnly Records As String() = {
        "0001  12.03.2025  08:00:00  Z01".PadRight(46) & "Power on".PadRight(25) & " code 0100",
        "0002  12.03.2025  08:01:00  Z02".PadRight(46) & "Alarm".PadRight(25) & " code 0101",
        "short record without a type",
        "0003  12.03.2025  08:02:00  Z01".PadRight(46) & "Power on".PadRight(25) & " code 0102",
        "0004  12.03.2025  08:03:00  Z03".PadRight(46) & "Door open".PadRight(25) & " code 0103"}

    <Fact>
    Public Sub Filter_ListsTypesInFirstSeenOrderAndShowsSelectedTypes()
        Dim listed As String() = Nothing
        Dim shown As String = Nothing, afterCancel As String = Nothing
        Run(Sub()
                Dim events = MyProject.Forms.EventForm
                MyProject.Forms.MainForm.logs.AddRange(Records)
                events.Show()
                ' Showing EventForm disables Filter until a read ends, so the test turns it back
                ' on by hand.
                events.FilterToolStripMenuItem.Enabled = True
                WhenShown(Of E_Terminal.FilterDialog)(Sub(f)
                                                          listed = f.ListBox1.Items.Cast(Of String).ToArray()
                                                          ' Indices 0 and 2 are Power on and Door open in
                                                          ' first-seen order.
                                                          f.ListBox1.SetSelected(0, True)
                                                          f.ListBox1.SetSelected(2, True)
                                                          f.OK_Button.PerformClick()
                                                      End Sub)
                events.FilterToolStripMenuItem.PerformClick()
                shown = events.RichTextBox1.Text
                WhenShown(Of E_Terminal.FilterDialog)(Sub(f)
                                                          f.Button_SelectAll.PerformClick()
                                                          f.Cancel_Button.PerformClick()
                                                      End Sub)
                events.FilterToolStripMenuItem.PerformClick()
                afterCancel = events.RichTextBox1.Text
            End Sub)
        ' Each item is the type padded to 25 characters, a tab and its count; Power on is counted
        ' twice and listed once, where it first appears.
        Assert.Equal({"Power on".PadRight(25) & vbTab & "2", "Alarm".PadRight(25) & vbTab & "1", "Door open".PadRight(25) & vbTab & "1"}, listed)
        ' Splitting on LF and trimming CR makes either line ending compare equal; the empty last
        ' element comes from the final line break.
        Assert.Equal({Records(0), Records(3), Records(4), ""}, shown.Split(vbLf(0)).Select(Function(l) l.TrimEnd(vbCr(0))).ToArray())
        Assert.Equal(shown, afterCancel)
    End Sub

    ''' <summary>
    ''' Save As writes the box text to the file chosen in the dialog; here the file name is set
    ''' beforehand and the dialog's accept button is pressed.
    ''' </summary>
    <Fact>
    Public Sub SaveAs_WritesShownTextToChosenFile()
        ' A fresh GUID name in the temp folder, deleted at the end.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Dim shown As String = Nothing
        Run(Sub()
                Dim events = MyProject.Forms.EventForm
                events.Show()
                events.RichTextBox1.Text = Records(0) & vbLf & Records(1)
                ' Showing EventForm disables Save As, so it is enabled by hand as at the end of a
                ' read.
                events.SaveAsToolStripMenuItem.Enabled = True
                events.SaveFileDialog1.FileName = path
                ' The save dialog is matched by its runtime type name, and its accept button takes
                ' the preset FileName.
                WhenShown(Of Form)(Sub(f)
                                       f.AcceptButton.PerformClick()
                                   End Sub, Function(f) f.GetType().Name = "DialogForm")
                events.SaveAsToolStripMenuItem.PerformClick()
                shown = events.RichTextBox1.Text
            End Sub)
        Assert.Equal(shown, File.ReadAllText(path))
        File.Delete(path)
    End Sub
End Class
