Imports E_Terminal.My

''' <summary>
''' Connect, Read Events and Read Parameters through MainForm and the device stand-in.
''' </summary>
Public Class DeviceTests

    Private Shared ReadOnly Records As String() = {
        "0001  12.03.2025  08:00:00  Z01".PadRight(46) & "Power on".PadRight(25) & " code 0100",
        "0002  12.03.2025  08:01:00  Z02".PadRight(46) & "Alarm".PadRight(25) & " code 0101",
        "0003  12.03.2025  08:02:00  Z01".PadRight(46) & "Power on".PadRight(25) & " code 0102"}

    Private Shared ReadOnly Parameters As String() = {"Serial number : 20250412", "Zones : 4"}

    Private Shared Function Row(ByVal main As E_Terminal.MainForm, ByVal index As Integer) As String
        Return New String(main.buffer, index * E_Terminal.MainForm.COLNUM, E_Terminal.MainForm.COLNUM)
    End Function

    ''' <summary>
    ''' Types key into the main window, as a key press there does.
    ''' </summary>
    Private Shared Sub TypeKey(ByVal main As E_Terminal.MainForm, ByVal key As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {New KeyPressEventArgs(key)})
    End Sub

    Private Shared Sub Connect(ByVal main As E_Terminal.MainForm, ByVal device As String, ByVal port As String, ByVal rate As String)
        WhenShown(Of E_Terminal.SettingDialog)(Sub(f)
                                                   f.ComboBox1.Text = device
                                                   f.ComboBox2.Text = port
                                                   f.ComboBox3.SelectedItem = rate
                                                   f.OK_Button.PerformClick()
                                               End Sub)
        main.ConnectToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub Terminal_DrawsDeviceScreenSendsKeysAndDisconnects()
        Using device As New Device({}, {})
            Run(Sub()
                    Dim main = MyProject.Forms.MainForm
                    main.Show()
                    Connect(main, "BeCOMS", device.Link, "Default")
                    WaitFor(Function() Row(main, 8).StartsWith("  Select: "))
                    Assert.Equal("Device menu", Row(main, 0).TrimEnd())
                    Assert.Equal("  2       Event history", Row(main, 3).TrimEnd())
                    Assert.Equal(9600, main.SerialPort1.BaudRate)
                    Assert.False(main.ConnectToolStripMenuItem.Enabled Or main.ReadHistoryToolStripMenuItem.Enabled Or main.ReadParameterToolStripMenuItem.Enabled)

                    ' A key typed in the window goes to the device, and only its echo is drawn.
                    TypeKey(main, "x"c)
                    WaitFor(Function() Row(main, 8).StartsWith("  Select: x"))
                    ' An echo that comes while the previous batch is still being applied is drawn
                    ' once that batch is done, though the device stays quiet after it.
                    main.updateFlag = True
                    TypeKey(main, "y"c)
                    Dim pending As Reflection.FieldInfo = GetType(E_Terminal.MainForm).GetField("received", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    WaitFor(Function() CStr(pending.GetValue(main)) = "y")
                    main.updateFlag = False
                    WaitFor(Function() Row(main, 8).StartsWith("  Select: xy"))

                    main.DisconnectToolStripMenuItem.PerformClick()
                    Assert.False(main.SerialPort1.IsOpen)
                    WaitFor(Function() Not main.bgThread1.IsBusy)
                    Assert.Equal(New String(" "c, main.buffer.Length), New String(main.buffer))
                    Assert.True(main.ConnectToolStripMenuItem.Enabled And main.ReadHistoryToolStripMenuItem.Enabled And main.ReadParameterToolStripMenuItem.Enabled)

                    Connect(main, "SiCOMS", device.Link, "19200")
                    Assert.True(main.SerialPort1.IsOpen)
                    Assert.Equal(19200, main.SerialPort1.BaudRate)
                    main.DisconnectToolStripMenuItem.PerformClick()
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Terminal_FollowsEscapeSequencesAndWrapsAtTheBufferEdges()
        Dim esc As String = Chr(27)
        Run(Sub()
                Dim main = MyProject.Forms.MainForm
                main.Show()
                ' A cursor address split between two reads is still followed.
                main.DataReceived("abc" & esc & "[00")
                main.DataReceived("5;010Hx")
                Assert.Equal("x", Row(main, 5).Substring(9, 1))
                main.DataReceived(esc & "[HQ" & esc & "[J")
                Assert.Equal("Q", Row(main, 0).TrimEnd())
                Assert.Equal("", Row(main, 5).Trim())
                ' Past the last column a line goes on at column 0 of the next row.
                main.DataReceived(New String("w"c, 85))
                Assert.Equal("Q" & New String("w"c, 84), Row(main, 0))
                Assert.Equal("w", Row(main, 1).TrimEnd())
                ' An address past the buffer is clamped to its last row and column; one more
                ' character wraps to row 0 and blanks the buffer.
                main.DataReceived(esc & "[999;999Hy")
                Assert.Equal("y", Row(main, 199).Substring(84))
                Assert.Equal(175, main.page)
                main.DataReceived("z")
                Assert.Equal("z".PadRight(main.buffer.Length), New String(main.buffer))
                Assert.Equal(0, main.page)
                ' A sequence that none of the forms takes is dropped at its letter, or after ten
                ' characters, and the rest of the read is drawn.
                main.DataReceived(esc & "[Kcd" & esc & "[012345678ef")
                Assert.Equal("zcdef", Row(main, 0).TrimEnd())
            End Sub)
    End Sub

    ''' <summary>
    ''' Closing the window of a read that the device leaves unanswered stops the read, which then
    ''' leaves the device menu and closes the port.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Read_StopsWhenItsWindowIsClosed(ByVal parameterRead As Boolean)
        Using device As New Device(Records, Parameters)
            Run(Sub()
                    Dim main = MyProject.Forms.MainForm
                    main.Show()
                    Login("SiCOMS", device.Link)
                    device.Pause()
                    If parameterRead Then
                        WhenShown(Of E_Terminal.ParameterForm)(Sub(f) f.Close(), Function(f) f.ToolStripStatusLabel1.Text = "Reading...")
                        main.ReadParameterToolStripMenuItem.PerformClick()
                    Else
                        WhenShown(Of E_Terminal.EventForm)(Sub(f) f.Close(), Function(f) f.ToolStripStatusLabel1.Text = "Reading...")
                        main.ReadHistoryToolStripMenuItem.PerformClick()
                    End If
                    WaitFor(Function() Not (main.bgThread2.IsBusy Or main.bgThread3.IsBusy))
                    Assert.False(main.SerialPort1.IsOpen)
                End Sub)
        End Using
    End Sub

    Private Shared Sub Login(ByVal device As String, ByVal port As String)
        WhenShown(Of E_Terminal.SettingDialog2)(Sub(f)
                                                    f.ComboBox1.Text = device
                                                    f.ComboBox2.Text = port
                                                    f.CheckBox1.Checked = True
                                                    f.OK_Button.PerformClick()
                                                End Sub)
    End Sub

    <Theory>
    <InlineData("BeCOMS")>
    <InlineData("SiCOMS")>
    <InlineData("OQComs")>
    <InlineData("CAN_Interface")>
    <InlineData("SiCOMS_CAN")>
    Public Sub ReadEvents_ShowsEachRecordOfTheDevice(ByVal name As String)
        Dim shown As String() = Nothing, logs As String() = Nothing
        Dim labels As String() = Nothing
        Using device As New Device(Records, Parameters)
            Run(Sub()
                    Dim main = MyProject.Forms.MainForm
                    main.Show()
                    Login(name, device.Link)
                    WhenShown(Of E_Terminal.EventForm)(Sub(f)
                                                           shown = f.RichTextBox1.Lines
                                                           labels = {f.ToolStripStatusLabel_records.Text, f.ToolStripStatusLabel1.Text, CStr(f.SaveAsToolStripMenuItem.Enabled)}
                                                           f.Close()
                                                       End Sub, Function(f) f.FilterToolStripMenuItem.Enabled)
                    main.ReadHistoryToolStripMenuItem.PerformClick()
                    logs = main.logs.Cast(Of String).ToArray()
                End Sub)
        End Using
        Assert.Equal(Records.Concat({""}), shown)
        Assert.Equal({"Records: 3", "Receiving complete !", "True"}, labels)
        Assert.Equal(Records, logs)
    End Sub

    ''' <summary>
    ''' CAN_Interface selects its parameters with 6, the key of its event history too, so the
    ''' stand-in answers it with the event list.
    ''' </summary>
    <Theory>
    <InlineData("BeCOMS", False)>
    <InlineData("SiCOMS", False)>
    <InlineData("OQComs", False)>
    <InlineData("CAN_Interface", True)>
    <InlineData("SiCOMS_CAN", False)>
    Public Sub ReadParameters_ShowsEachLineOfTheDevice(ByVal name As String, ByVal eventKey As Boolean)
        Dim shown As String() = Nothing
        Dim saveAs As Boolean
        Using device As New Device(Records, Parameters)
            Run(Sub()
                    Dim main = MyProject.Forms.MainForm
                    main.Show()
                    Login(name, device.Link)
                    WhenShown(Of E_Terminal.ParameterForm)(Sub(f)
                                                               shown = f.RichTextBox1.Lines
                                                               saveAs = f.SaveAsToolStripMenuItem.Enabled
                                                               f.Close()
                                                           End Sub, Function(f) f.SaveAsToolStripMenuItem.Enabled)
                    main.ReadParameterToolStripMenuItem.PerformClick()
                End Sub)
        End Using
        Assert.Equal(If(eventKey, Records, Parameters).Concat({""}), shown)
        Assert.True(saveAs)
    End Sub
End Class
