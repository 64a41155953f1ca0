''' <summary>
''' A combo box whose items each show a resource bitmap, looked up by the item's value, over the
''' left half, with the item's index drawn as filled black text on the right.
''' </summary>
Public Class MyCombobox
    Inherits System.Windows.Forms.ComboBox
    Private pth As New System.Drawing.Drawing2D.GraphicsPath
    Private str As New System.Drawing.StringFormat
    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' Any failing step, such as a missing resource or an index of -1, is skipped and drawing
        ' continues.
        On Error Resume Next
        ' The path is replaced for each item so it holds only this item's index text.
        pth.Dispose()
        pth = New Drawing2D.GraphicsPath
        pth.AddString(e.Index.ToString, Font.FontFamily, Font.Style, Font.Size, e.Bounds, str)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        e.DrawBackground()
        e.DrawFocusRectangle()
        e.Graphics.DrawImage(CType(My.Resources.tables_res.ResourceManager.GetObject(Me.Items(e.Index)), Bitmap), 3, e.Bounds.Top, e.Bounds.Width \ 2, e.Bounds.Height)
        e.Graphics.FillPath(Brushes.Black, pth)
    End Sub
    Private Sub MyCombobox_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        ' Far and Center put the index text at the right edge, vertically centred.
        str.Alignment = Drawing.StringAlignment.Far : str.LineAlignment = Drawing.StringAlignment.Center
    End Sub
End Class
