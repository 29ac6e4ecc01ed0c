' A serial terminal window that talks to a device over SerialPort1 in two modes. In terminal mode,
' Connect opens the port and starts bgThread1, which polls the port and hands batches of text to
' DataReceived on the UI thread. DataReceived interprets a few escape sequences, writes characters
' into the shared buffer at the cursor px, py, and the Paint handler draws 25 rows of that buffer
' starting at row page. Typed keys go straight out on the port. In read mode, bgThread2 (event
' records) or bgThread3 (parameters) opens the port itself, sends a per-device sequence of single
' keys and the password with SleepTime pauses, then collects CR-terminated lines for EventForm or
' ParameterForm until a line containing ESC arrives or the dialog is closed. The read actions are
' disabled while the terminal is connected, because all three workers share SerialPort1 and the
' received and line fields.
Imports System.Threading
Imports System.ComponentModel

Public Class MainForm

    'Parameters
    Dim ROWNUM As Integer = 200
    ''' <summary>
    ''' Cells per row; the buffer index of a cell is row * COLNUM + column.
    ''' </summary>
    Public Const COLNUM As Integer = 85
    ''' <summary>
    ''' Pause in milliseconds between each key sent during a read, and before the final port open in
    ''' Connect.
    ''' </summary>
    Public Const SleepTime As Integer = 1000
    ''' <summary>
    ''' Single-byte keys written with SerialPort1.Write(array, 0, 1); each device's entry and exit
    ''' sequence in the read workers is built from these.
    ''' </summary>
    Private C_ESC() As Byte = {&H1B}
    Private C_CTRL_P() As Byte = {&H10}
    Private C_CTRL_E() As Byte = {&H5}
    Private C_CTRL_R() As Byte = {&H12}
    Private C_ENTER() As Byte = {&HD}
    Private C_Q() As Byte = {&H71}
    Private C_CTRL_Q() As Byte = {&H11}
    Private C_2() As Byte = {&H32}
    Private C_5() As Byte = {&H35}
    Private C_6() As Byte = {&H36}
    Private C_7() As Byte = {&H37}
    Private C_8() As Byte = {&H38}
    Private C_9() As Byte = {&H39}
    Private C_a() As Byte = {&H61}
    'Variables
    Public buffer(ROWNUM * COLNUM - 1) As Char
    ''' <summary>
    ''' Text read from the port but not yet handed on. bgThread1 uses it as a carry-over between
    ''' polls, and bgThread2 and bgThread3 reuse it for each ReadExisting result.
    ''' </summary>
    Dim received As String = ""
    ''' <summary>
    ''' Partial line collected by bgThread2 or bgThread3 until a CR completes it.
    ''' </summary>
    Dim line As String = ""
    ''' <summary>
    ''' True while DataReceived is inside an escape sequence. Together with code it survives between
    ''' calls, so a sequence split across two batches is still recognised.
    ''' </summary>
    Dim comFlag As Boolean = False
    ''' <summary>
    ''' Handshake between bgThread1 and DataReceived: the worker sets it when it queues a batch, and
    ''' DataReceived clears it when it has finished drawing.
    ''' </summary>
    Public updateFlag As Boolean = False
    Dim code As String = ""
    ''' <summary>
    ''' Cursor column and row in buffer; page is the buffer row shown at the top of DrawingPanel1.
    ''' </summary>
    Public px As Integer
    Public py As Integer
    Public page As Integer
    ''' <summary>
    ''' Every record line received by a history read, in arrival order; it is cleared before each
    ''' read.
    ''' </summary>
    Public logs As New ArrayList
    ''' <summary>
    ''' DeviceName picks the key sequence in each read worker and must equal one of the exact names
    ''' compared there. In terminal mode, a BaudRate of 0 means 9600, preceded for BeCOMS by a
    ''' wake-up step at 38400.
    ''' </summary>
    Public DeviceName As String
    Public PortName As String
    Public BaudRate As Integer
    Public Password As String
    ''' <summary>
    ''' sname and sversion form the window title in MainForm_Load.
    ''' </summary>
    Public sversion As String = "V 2.04"
    Public sdate As String = "04/12/2025"
    Public dname As String = "D.Dralavio"
    Public sname As String = "E_Terminal"


    ''' <summary>
    ''' Opens SerialPort1 for terminal mode after the settings dialog returns OK. With BaudRate 0
    ''' the speed is 9600, and for BeCOMS the port is first opened at 38400 only to send C_ESC and
    ''' is closed again. Any other BaudRate is used as given. A failed Open shows the message and
    ''' leaves menus and screen unchanged.
    ''' </summary>
    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click, ToolStripButton1.Click
        Dim result = SettingDialog.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            SerialPort1.PortName = PortName
            If BaudRate = 0 Then
                If DeviceName = "BeCOMS" Then
                    SerialPort1.BaudRate = 38400
                    Try
                        SerialPort1.Open()
                    Catch exp As Exception
                        MessageBox.Show(exp.Message)
                        Exit Sub
                    End Try
                    SerialPort1.Write(C_ESC, 0, 1)
                    SerialPort1.Close()
                End If
                SerialPort1.BaudRate = 9600
            Else
                SerialPort1.BaudRate = BaudRate
            End If
            ' Waits SleepTime before the final Open, which also follows the close after the 38400
            ' step.
            Thread.Sleep(SleepTime)
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try

            ' Connect and both read actions stay disabled until Disconnect re-enables them, so no
            ' read worker and no second RunWorkerAsync on bgThread1 can start while the terminal
            ' holds the port.
            ConnectToolStripMenuItem.Enabled = False
            DisconnectToolStripMenuItem.Enabled = True
            ReadHistoryToolStripMenuItem.Enabled = False
            ReadParameterToolStripMenuItem.Enabled = False

            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = True
            ToolStripButton3.Enabled = False
            ToolStripButton4.Enabled = False


            ' Starts from a blank 200-row screen with the cursor at home and the scroll bar range
            ' back to 0.
            px = 0
            py = 0
            page = 0
            ROWNUM = 200
            ReDim buffer(ROWNUM * COLNUM - 1)
            VScrollBar1.Maximum = page
            VScrollBar1.Value = page

            ClearBuffer(0, 0)

            DrawingPanel1.Invalidate()

            ' An 8 by 17 pixel Win32 caret on the drawing panel; DataReceived moves it with
            ' SetCaretPos after every batch.
            CreateCaret(DrawingPanel1.Handle, IntPtr.Zero, 8, 17)
            ShowCaret(DrawingPanel1.Handle)

            ' The worker is started before the C_ESC below, so any reply to it is already being
            ' polled.
            bgThread1.RunWorkerAsync()
            If BaudRate = 0 Then
                SerialPort1.Write(C_ESC, 0, 1)
            End If
        End If

    End Sub


    ''' <summary>
    ''' The terminal reader polls ReadExisting in a tight loop and forwards text to DataReceived
    ''' through BeginInvoke, so buffer, px and py change only on the UI thread. It ends only when
    ''' Disconnect or FormClosing requests cancellation.
    ''' </summary>
    Private Sub bgThread1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgThread1.DoWork
        Dim DataReceivedEventHandler = New DataReceivedHandler(AddressOf DataReceived)

        Do
            Dim text As String
            text = SerialPort1.ReadExisting()

            ' The body also runs when nothing new arrived but received still holds text that was
            ' held back while updateFlag was set.
            If text <> vbNullString Or received <> vbNullString Then
                received = received & text
                ' Only one DataReceived call is queued at a time. While the UI thread is still
                ' applying the previous batch, new text keeps piling up in received and goes out on
                ' the first pass after DataReceived has cleared updateFlag, even if nothing more
                ' arrives.
                If updateFlag = False Then
                    updateFlag = True
                    ' BeginInvoke queues the string received refers to at this moment, so clearing
                    ' received afterwards does not touch the queued text.
                    Me.BeginInvoke(DataReceivedEventHandler, received) 'Invoke UI handler to update data
                    received = ""
                End If
            End If
            If bgThread1.CancellationPending Then 'Check for cancellation
                Exit Sub
            End If
        Loop

    End Sub


    ''' <summary>
    ''' Runs on the UI thread for each batch from bgThread1 and applies it character by character.
    ''' ESC starts a sequence collected in code, LF moves down a row, CR returns to column 0, and
    ''' any other character is stored at the cursor. Afterwards it picks the scrolled page,
    ''' repaints, moves the caret and clears updateFlag so the worker may send the next batch.
    ''' </summary>
    Public Sub DataReceived(ByVal text As String)


        For i As Integer = 0 To text.Length - 1
            If comFlag = True Then
                code &= text(i)
                ' Two-character forms: [H homes the cursor and [J blanks from the cursor to the
                ' end of buffer. Any other two-character code stays pending.
                If code.Length = 2 Then
                    If code(0) = "["c And code(1) = "H"c Then 'home vt100 get first time
                        px = 0
                        py = 0
                        code = ""
                        comFlag = False
                    ElseIf code(0) = "["c And code(1) = "J"c Then
                        ClearBuffer(px, py)
                        code = ""
                        comFlag = False
                    End If
                ElseIf code.Length = 3 Then
                    ' [2J blanks the whole buffer and homes the cursor, shrinking buffer back to
                    ' 200 rows if ROWNUM is larger.
                    If code(0) = "["c And code(1) = "2"c And code(2) = "J"c Then 'clear all and goto home
                        px = 0
                        py = 0
                        If ROWNUM > 200 Then
                            ROWNUM = 200
                            ReDim buffer(ROWNUM * COLNUM - 1)
                        End If
                        ClearBuffer(0, 0)
                        code = ""
                        comFlag = False
                    End If
                ElseIf code.Length = 9 Then
                    ' A fixed-width cursor move with a three-digit row and column, for example
                    ' [005;012H. The row is used as-is and the column is lowered by one, then both
                    ' are clamped into the buffer, so this example gives py = 5 and px = 11. If
                    ' either part is not a number, the cursor stays where it is but the sequence
                    ' is still consumed.
                    If code(0) = "["c And code(4) = ";"c And code(8) = "H"c Then '[3d;3dH
                        Dim row As Integer
                        Dim col As Integer
                        If Integer.TryParse(code.Substring(1, 3), row) AndAlso Integer.TryParse(code.Substring(5, 3), col) Then
                            py = Math.Min(Math.Max(row, 0), ROWNUM - 1)
                            px = Math.Min(Math.Max(col - 1, 0), COLNUM - 1)
                        End If
                        code = ""
                        comFlag = False
                    End If
                ElseIf code.Length > 9 Then
                    code = ""
                    comFlag = False
                End If
                ' A letter ends a sequence; one that none of the forms above took is dropped, so
                ' the text after it is drawn.
                If comFlag And Char.IsLetter(text(i)) Then
                    code = ""
                    comFlag = False
                End If
            Else
                ' Only starts a sequence; code is empty at this point because every path that ends
                ' a sequence clears it.
                If text(i) = Chr(27) Then
                    comFlag = True
                ElseIf text(i) = vbLf Then
                    py += 1
                    ' When the cursor passes the last row it wraps to row 0 and the whole buffer
                    ' is blanked, so the screen holds at most ROWNUM lines. With 200 rows, a LF on
                    ' row 199 gives py = 200 and restarts at the top.
                    If py > ROWNUM - 1 Then
                        ReDim Preserve buffer(ROWNUM * COLNUM - 1)
                        py = 0
                        ClearBuffer(0, 0)
                    End If
                ElseIf text(i) = vbCr Then
                    px = 0
                Else
                    ' Wrapping is deferred: after a character in column 84, px becomes 85, and
                    ' only the next printable character moves to the start of the following row.
                    ' That move takes the same top-of-buffer reset if the row is past the end.
                    If px < COLNUM Then
                        buffer(py * COLNUM + px) = text(i)
                        px += 1
                    Else 'change to next line
                        py += 1
                        If py > ROWNUM - 1 Then
                            ReDim Preserve buffer(ROWNUM * COLNUM - 1)
                            py = 0
                            ClearBuffer(0, 0)
                        End If
                        px = 0
                        buffer(py * COLNUM + px) = text(i)
                        px += 1
                    End If
                End If
            End If


        Next



        ' Keeps the cursor row on the 25th and last visible row once it passes row 24; with py =
        ' 30, page becomes 6, so rows 6 to 30 are shown. The scroll bar range follows, so the user
        ' can scroll back up to row 0.
        If py > 24 Then
            page = py - 24
        Else
            page = 0
        End If

        VScrollBar1.Maximum = page
        VScrollBar1.Value = page
        DrawingPanel1.Invalidate()
        ' Uses the same cell size as the Paint handler, 9 by 20 pixels, plus a 4-pixel offset;
        ' column 11 on the third visible row puts the caret at 103, 40.
        SetCaretPos(px * 9 + 4, (py - page) * 20)
        ' Cleared last, after all drawing, so bgThread1 queues no further batch while this one is
        ' being applied.
        updateFlag = False

    End Sub


    ''' <summary>
    ''' Sets every cell from (px, py) to the end of buffer to a space; these parameters are its own,
    ''' not the cursor fields. ClearBuffer(0, 0) blanks the whole screen.
    ''' </summary>
    Public Sub ClearBuffer(ByVal px, ByVal py)
        For i As Integer = py * COLNUM + px To buffer.Length - 1
            buffer(i) = " "
        Next

    End Sub

    ''' <summary>
    ''' Stops terminal mode. It requests cancellation of bgThread1, closes the port, blanks the
    ''' screen, removes the caret and re-enables Connect and both read actions. The worker sees the
    ''' request on its next pass, and buffer keeps its current size.
    ''' </summary>
    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click, ToolStripButton2.Click

        bgThread1.CancelAsync()
        SerialPort1.Close()

        px = 0
        py = 0
        page = 0
        ClearBuffer(0, 0)
        VScrollBar1.Maximum = page
        VScrollBar1.Value = page

        DrawingPanel1.Invalidate()
        SetCaretPos(px * 9 + 4, (py - page) * 20)
        DestroyCaret()

        ConnectToolStripMenuItem.Enabled = True
        DisconnectToolStripMenuItem.Enabled = False
        ReadHistoryToolStripMenuItem.Enabled = True
        ReadParameterToolStripMenuItem.Enabled = True

        ToolStripButton1.Enabled = True
        ToolStripButton2.Enabled = False
        ToolStripButton3.Enabled = True
        ToolStripButton4.Enabled = True

    End Sub


    ''' <summary>
    ''' Each typed character is sent as a single character while the port is open. Nothing is drawn
    ''' locally, so screen text comes only from what arrives on the port.
    ''' </summary>
    Private Sub MainForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Dim value(0) As Char
        If SerialPort1.IsOpen Then
            value(0) = e.KeyChar
            SerialPort1.Write(value, 0, 1)
        End If

    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub


    ''' <summary>
    ''' Closes the port before requesting cancellation of whichever workers are still running.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If

        If bgThread1.IsBusy Then
            bgThread1.CancelAsync()
        End If

        If bgThread2.IsBusy Then
            bgThread2.CancelAsync()
        End If

        If bgThread3.IsBusy Then
            bgThread3.CancelAsync()
        End If

    End Sub

    ''' <summary>
    ''' Scrolling only changes which buffer rows are drawn; the caret keeps following the cursor row
    ''' relative to the new page, using the same formula as DataReceived.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        page = VScrollBar1.Value
        DrawingPanel1.Invalidate()
        SetCaretPos(px * 9 + 4, (py - page) * 20)

    End Sub

    ''' <summary>
    ''' Event-record read: once the settings dialog returns OK, logs is emptied, bgThread2 is
    ''' started and EventForm is shown modally, so this method waits there until the user closes it.
    ''' </summary>
    Private Sub ReadHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadHistoryToolStripMenuItem.Click, ToolStripButton3.Click

        Dim result = SettingDialog2.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            logs.Clear()
            bgThread2.RunWorkerAsync()

            EventForm.RichTextBox1.Clear()
            EventForm.ShowDialog()
            ' A read that is still running when the window closes is stopped; it leaves the
            ' device menu and closes the port.
            bgThread2.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Number of records received in the current history read, shown on EventForm.
    ''' </summary>
    Public datacnt As Integer
    ''' <summary>
    ''' The event-record reader runs while EventForm is shown. It sets the port name, then the
    ''' branch for DeviceName opens the port and sends that device's keys with SleepTime pauses,
    ''' posting each step to the main status bar. Records are then read until a line containing ESC
    ''' arrives or cancellation is requested, and the device's exit keys are sent before the port is
    ''' closed. UI controls are touched only through BeginInvoke.
    ''' </summary>
    Private Sub bgThread2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgThread2.DoWork
        Dim ReadEventHandler = New DataReceivedHandler(AddressOf ReadEvents)
        Dim ReadStatusEventHandler = New DataReceivedHandler(AddressOf UpdateStatus)
        Dim EventUpdateStatusEventHandler = New DataReceivedHandler(AddressOf EventUpdateStatus)
        Dim EventUpdateNumberEventHandler = New DataReceivedHandler(AddressOf EventUpdateNumber)

        'Status que port 
        SerialPort1.PortName = PortName

        ' BeCOMS first gets C_ESC at 38400 on a separate open and close, then the port is reopened
        ' at 9600 for the rest of the sequence; the other devices start directly at 9600.
        If DeviceName = "BeCOMS" Then
            'Open port
            SerialPort1.BaudRate = 38400
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                ' Exit Sub here ends the worker without reading, and RunWorkerCompleted still
                ' enables the EventForm actions.
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            'goto menu
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            SerialPort1.Close()

            SerialPort1.BaudRate = 9600
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.ToString())
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)

            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            ' The password is sent as stored in Password, followed by C_ENTER.
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_9, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "9")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            ' Input gathered during the menu steps is discarded just before the final C_ENTER, so
            ' only text arriving after it can become a record.
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Reading...")
        End If

        ' If DeviceName matches none of the five names compared in these branches, no branch opens
        ' the port.
        If DeviceName = "SiCOMS" Then
            'Open port
            SerialPort1.BaudRate = 9600
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_8, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "8")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Reading...")
        End If

        If DeviceName = "OQComs" Then
            'Open port
            SerialPort1.BaudRate = 9600
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_5, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "5")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Reading...")
        End If

        If DeviceName = "CAN_Interface" Then
            'Open port
            SerialPort1.BaudRate = 9600
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_6, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "6")
            Thread.Sleep(SleepTime)
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Reading...")
        End If

        If DeviceName = "SiCOMS_CAN" Then
            'Open port
            SerialPort1.BaudRate = 9600
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_R, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+R")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_8, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "8")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Reading...")
        End If
        ' In the read loop, characters build line, a CR completes a record and LF is dropped. Each
        ' completed record goes to ReadEvents and the running count to EventUpdateNumber; a batch
        ' of A, CR, LF, B, CR gives records A and B with counts 1 and 2.
        line = ""
        datacnt = 0
        Do
            received = SerialPort1.ReadExisting()
            For i As Integer = 0 To received.Length - 1
                If received(i) = vbCr Then

                    ' A completed line containing ESC is not a record. It ends reading and jumps
                    ' straight to the exit keys, skipping the rest of the batch.
                    If line.Contains("ESC") Then GoTo leaveMenu
                    Me.BeginInvoke(ReadEventHandler, line)
                    datacnt += 1
                    Me.BeginInvoke(EventUpdateNumberEventHandler, CStr(datacnt))

                    line = ""
                ElseIf received(i) = vbLf Then
                Else

                    line += received(i)
                End If
            Next

            ' Also stops on ESC in the unfinished line, so a final line without a CR still ends
            ' the read.
            If line.Contains("ESC") Then
                Exit Do
            End If

            ' Cancellation comes from closing EventForm; the exit keys below are still sent.
            If bgThread2.CancellationPending Then 'Check for cancellation
                Exit Do
            End If

        Loop While True

leaveMenu:
        ' The exit keys differ per device. BeCOMS closes the port inside its branch, and the port
        ' is closed again after the last branch.
        If DeviceName = "BeCOMS" Then
            'read complete
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Close()
            Me.BeginInvoke(ReadStatusEventHandler, "")
        End If

        If DeviceName = "SiCOMS" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "")
        End If
        If DeviceName = "OQComs" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "")
        End If

        If DeviceName = "CAN_Interface" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            SerialPort1.Write(C_Q, 0, 1)
            Thread.Sleep(SleepTime)
            Me.BeginInvoke(ReadStatusEventHandler, "")
        End If

        ' SiCOMS_CAN sends C_CTRL_E and then C_Q in addition to the ESC and three C_Q steps the
        ' other 9600 devices send.
        If DeviceName = "SiCOMS_CAN" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(EventUpdateStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "")
            Thread.Sleep(SleepTime)
            'goto menu
            SerialPort1.Write(C_CTRL_E, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+E")
            SerialPort1.Write(C_Q, 0, 1)
            Thread.Sleep(SleepTime)
            Me.BeginInvoke(ReadStatusEventHandler, "")
        End If

        Thread.Sleep(SleepTime)
        SerialPort1.Close()

    End Sub

    ''' <summary>
    ''' Filter and SaveAs become available once the worker has ended, whatever the outcome; an error
    ''' that ended it is shown.
    ''' </summary>
    Private Sub bgThread2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgThread2.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            MessageBox.Show(e.Error.Message)
        End If
        EventForm.FilterToolStripMenuItem.Enabled = True
        EventForm.SaveAsToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' The signature shared by every UI update the workers queue through BeginInvoke: a single
    ''' string argument.
    ''' </summary>
    Public Delegate Sub DataReceivedHandler(ByVal text As String)
    ''' <summary>
    ''' UI-thread sink for one history record: it is kept in logs and appended as a line to
    ''' EventForm's text box.
    ''' </summary>
    Private Sub ReadEvents(ByVal text As String)
        logs.Add(text)

        EventForm.RichTextBox1.AppendText(text + vbNewLine)
    End Sub

    ''' <summary>
    ''' Shows the count and advances EventForm's progress bar, holding it at its Maximum once the
    ''' count passes it; with Maximum 100, a count of 150 shows Records: 150 and a full bar.
    ''' </summary>
    Private Sub EventUpdateNumber(ByVal text As String)
        EventForm.ToolStripStatusLabel_records.Text = "Records: " + text
        ' text always comes from CStr(datacnt) in bgThread2, so CInt receives a whole number.
        Dim value As Integer = CInt(text)
        If value > EventForm.ToolStripProgressBar1.Maximum Then
            value = EventForm.ToolStripProgressBar1.Maximum
        End If
        EventForm.ToolStripProgressBar1.Value = value
    End Sub

    ''' <summary>
    ''' The main form's status bar; the workers post the name of each key step here and an empty
    ''' text when they finish.
    ''' </summary>
    Private Sub UpdateStatus(ByVal text As String)

        ToolStripStatusLabel1.Text = text
    End Sub


    Private Sub EventUpdateStatus(ByVal text As String)
        EventForm.ToolStripStatusLabel1.Text = text
    End Sub

    Private Sub ParamUpdateStatus(ByVal text As String)
        ParameterForm.ToolStripStatusLabel1.Text = text
    End Sub

    Private Sub ExitReading()
        EventForm.FilterToolStripMenuItem.Enabled = True
        EventForm.SaveAsToolStripMenuItem.Enabled = True
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutDialog.ShowDialog()
    End Sub


    ''' <summary>
    ''' Draws 25 rows, from row page to page + 24, one character per cell at 9 by 20 pixels. With
    ''' 200 rows, page is at most 199 - 24 = 175, so the last index reached is (175 + 25) * 85 - 1 =
    ''' 16999, the final cell.
    ''' </summary>
    Private Sub DrawingPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles DrawingPanel1.Paint
        Dim g As Graphics = e.Graphics
        Dim n As Integer = page * COLNUM
        ' The font is created for each paint and disposed at the end.
        Dim f As New Font("Courier New", 12, FontStyle.Bold, GraphicsUnit.Point)
        For i As Integer = n To (page + 25) * COLNUM - 1
            Dim x As Integer = (i Mod COLNUM) * 9
            Dim y As Integer = (i \ COLNUM - page) * 20
            If buffer(i) <> "" Then
                g.DrawString(buffer(i), f, Brushes.Black, x, y)
            End If
        Next
        f.Dispose()

    End Sub

    ''' <summary>
    ''' Win32 caret calls on the drawing panel's window: CreateCaret and ShowCaret on connect or
    ''' gaining focus, SetCaretPos after each update or scroll, DestroyCaret on disconnect or losing
    ''' focus.
    ''' </summary>
    Private Declare Function CreateCaret Lib "user32" (ByVal hwnd As IntPtr, ByVal hBitmap As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Private Declare Function SetCaretPos Lib "user32" (ByVal x As Integer, ByVal y As Integer) As Integer
    Private Declare Function ShowCaret Lib "user32" (ByVal hwnd As IntPtr) As Integer
    Private Declare Function HideCaret Lib "user32" (ByVal hwnd As IntPtr) As Integer

    Private Declare Function DestroyCaret Lib "user32" () As Long
    ''' <summary>
    ''' The caret is handled only while terminal mode runs: it is recreated when the form gets focus
    ''' and destroyed when it loses focus.
    ''' </summary>
    Private Sub MainForm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If bgThread1.IsBusy = True Then
            CreateCaret(DrawingPanel1.Handle, IntPtr.Zero, 8, 17)
            ShowCaret(DrawingPanel1.Handle)
        End If

    End Sub

    Private Sub MainForm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If bgThread1.IsBusy = True Then
            DestroyCaret()
        End If
    End Sub

    ''' <summary>
    ''' Parameter read: like the history read but with bgThread3 and ParameterForm, and no logs list
    ''' is kept. Closing ParameterForm requests cancellation.
    ''' </summary>
    Private Sub ReadParameterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadParameterToolStripMenuItem.Click, ToolStripButton4.Click
        Dim result = SettingDialog2.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            bgThread3.RunWorkerAsync()

            ParameterForm.RichTextBox1.Clear()
            ParameterForm.ShowDialog()
            bgThread3.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' The parameter reader follows the same open, key sequence, line loop and exit steps as
    ''' bgThread2, with different menu keys per device and no record count. Lines go to
    ''' ParameterForm through ReadParameter.
    ''' </summary>
    Private Sub bgThread3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgThread3.DoWork
        Dim i As Integer
        Dim ReadParameterEventHandler = New DataReceivedHandler(AddressOf ReadParameter)
        Dim ReadStatusEventHandler = New DataReceivedHandler(AddressOf UpdateStatus)
        Dim ReadParamStatusEventHandler = New DataReceivedHandler(AddressOf ParamUpdateStatus)

        'Status que port
        SerialPort1.PortName = PortName
        If DeviceName = "BeCOMS" Then
            SerialPort1.BaudRate = 38400
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            SerialPort1.Close()
            SerialPort1.BaudRate = 9600
            'Open port


            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.ToString())
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)

            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_a, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "a")
            Thread.Sleep(SleepTime)

            ' As in bgThread2, input from the menu steps is dropped before the final C_ENTER so it
            ' is not shown as a parameter line.
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Reading...")

        End If

        If DeviceName = "SiCOMS" Then
            SerialPort1.BaudRate = 9600
            'Open port
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_a, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "a")
            Thread.Sleep(SleepTime)

            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Reading...")

        End If

        If DeviceName = "OQComs" Then
            SerialPort1.BaudRate = 9600
            'Open port
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_7, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "7")
            Thread.Sleep(SleepTime)

            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Reading...")

        End If

        If DeviceName = "CAN_Interface" Then
            SerialPort1.BaudRate = 9600
            'Open port
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_6, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "6")
            Thread.Sleep(SleepTime)

            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Reading...")

        End If

        If DeviceName = "SiCOMS_CAN" Then
            SerialPort1.BaudRate = 9600
            'Open port
            Try
                SerialPort1.Open()
            Catch exp As Exception
                MessageBox.Show(exp.Message)
                Exit Sub
            End Try
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_R, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+R")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_P, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+P")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_2, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "2")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(Password, 0, Password.Length)
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Enter Password")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_a, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "a")
            Thread.Sleep(SleepTime)
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(C_ENTER, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Reading...")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Reading...")

        End If

        ' Line handling matches bgThread2: a CR completes a line, LF is dropped, and a line
        ' containing ESC, complete or not, ends reading.
        line = ""
        Do
            'Read
            received = SerialPort1.ReadExisting()
            For i = 0 To received.Length - 1
                If received(i) = vbCr Then

                    'Display
                    If line.Contains("ESC") Then GoTo leaveMenu
                    Me.BeginInvoke(ReadParameterEventHandler, line)

                    line = ""
                ElseIf received(i) = vbLf Then
                Else
                    line += received(i)
                End If
            Next


            If line.Contains("ESC") Then
                Exit Do
            End If

            If bgThread3.CancellationPending Then 'Check for cancellation
                Exit Do
            End If

        Loop While True

' The exit keys here differ from bgThread2's for several devices; for example, SiCOMS ends with
' C_CTRL_Q here instead of a third C_Q.
leaveMenu:
        If DeviceName = "BeCOMS" Then
            'read complete
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "CTRL+Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Close()
            Me.BeginInvoke(ReadStatusEventHandler, "")
        End If

        If DeviceName = "SiCOMS" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "")

        End If
        If DeviceName = "OQComs" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "")

        End If

        If DeviceName = "CAN_Interface" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "")

        End If

        If DeviceName = "SiCOMS_CAN" Then
            Me.BeginInvoke(ReadStatusEventHandler, "Stop")
            Me.BeginInvoke(ReadParamStatusEventHandler, "Receiving complete !")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_ESC, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "ESC")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_Q, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "Q")
            Thread.Sleep(SleepTime)
            SerialPort1.Write(C_CTRL_E, 0, 1)
            Me.BeginInvoke(ReadStatusEventHandler, "")

        End If
        Thread.Sleep(SleepTime)
        SerialPort1.Close()
    End Sub

    ''' <summary>
    ''' ParameterForm's SaveAs is enabled only when the worker finished with no error and no
    ''' cancellation reported; an error is shown instead.
    ''' </summary>
    Private Sub bgThread3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgThread3.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            MessageBox.Show(e.Error.Message)
        ElseIf e.Cancelled Then

        Else
            ParameterForm.SaveAsToolStripMenuItem.Enabled = True
        End If

    End Sub

    Private Sub ReadParameter(ByVal text As String)
        ParameterForm.RichTextBox1.AppendText(text + vbNewLine)
    End Sub

    ''' <summary>
    ''' Blanks buffer before the first paint so every cell holds a space.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "elridor GmbH - " + sname + " " + sversion

        ClearBuffer(0, 0)
    End Sub

    Private Sub ToolStripStatusLabel_name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel_name.DoubleClick
        info_box.ShowDialog()
    End Sub
End Class
