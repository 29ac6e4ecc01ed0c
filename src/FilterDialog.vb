''' <summary>
''' Groups the entries of MainForm.logs by the 25 characters starting at index 46 and lists each
''' distinct value with its count. Msg and MsgCount are parallel lists, filled once in the
''' constructor. On OK, FilterMsg rewrites EventForm.RichTextBox1 so that it shows only the log
''' entries whose field matches a selected list item.
''' </summary>
Public Class FilterDialog
    ''' <summary>
    ''' Distinct fields, in order of first appearance; MsgCount at the same index holds how many
    ''' entries had that field.
    ''' </summary>
    Dim Msg As New ArrayList
    Dim MsgCount As New ArrayList
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ListBox1.SelectedItems.Count >= 0 Then
            Call FilterMsg()
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FilterMsg()
        Dim tmpStr, txt As String
        EventForm.RichTextBox1.Clear()
        If MainForm.logs.Count > 0 Then
            For i As Integer = 0 To MainForm.logs.Count - 1
                For k As Integer = 0 To ListBox1.SelectedItems.Count - 1
                    tmpStr = MainForm.logs.Item(i).ToString()
                    ' Entries of 71 characters or fewer are skipped, so Substring(46, 25) never
                    ' runs past the end.
                    If tmpStr.Length > 71 Then
                        tmpStr = tmpStr.Substring(46, 25)
                        txt = ListBox1.SelectedItems.Item(k)
                        ' Each list item is the field, a tab, then the count, so its first 25
                        ' characters give the field back for comparison.
                        If tmpStr = txt.Substring(0, 25) Then
                            ' List items are distinct, so each log entry matches at most one
                            ' selected item and is appended at most once.
                            EventForm.RichTextBox1.AppendText(Convert.ToString(MainForm.logs.Item(i)) & vbCrLf)
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim exist As Boolean
        Dim tmpStr As String
        Msg.Clear()
        MsgCount.Clear()
        For index As Integer = 0 To MainForm.logs.Count - 1
            exist = False
            tmpStr = MainForm.logs.Item(index)
            If tmpStr.Length > 71 Then
                tmpStr = tmpStr.Substring(46, 25)
                If Msg.Count > 0 Then
                    For k As Integer = 0 To Msg.Count - 1
                        If tmpStr = Msg(k) Then
                            MsgCount(k) += 1
                            exist = True
                        End If
                    Next
                End If
                ' A field seen for the first time is appended with a count of 1.
                If Not exist Then Msg.Add(tmpStr) : MsgCount.Add(1)
            End If
        Next
        For i As Integer = 0 To Msg.Count - 1
            ListBox1.Items.Add(Convert.ToString(Msg(i)) + vbTab + Convert.ToString(MsgCount(i)))
        Next

    End Sub

    Private Sub Button_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SelectAll.Click
        For i As Integer = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(i, True)
        Next
    End Sub

    Private Sub Button_ClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearAll.Click
        ListBox1.ClearSelected()
    End Sub

End Class
