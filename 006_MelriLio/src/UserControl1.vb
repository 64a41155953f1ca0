''' <summary>
''' Drawing surface of the table plan (frm_select_tables) and the section designer: a
''' double-buffered control the forms paint on.
''' </summary>
Public Class UserControl1
    Public Sub New()
        InitializeComponent()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub
End Class
