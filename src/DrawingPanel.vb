''' <summary>
''' A Panel that double-buffers all painting inside WM_PAINT and redraws itself whenever resized.
''' </summary>
Public Class DrawingPanel
    Inherits Panel

    Public Sub New()
        MyBase.New()

        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        Me.UpdateStyles()
    End Sub
End Class
