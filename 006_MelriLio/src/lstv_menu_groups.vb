''' <summary>
''' Shows one item per row of a data set's first table and keeps each row in its item's Tag. Each
''' item is drawn using the text in that row's specifications_en_name column.
''' </summary>
Public Class lstv_menu_groups
    Inherits ListView
    Public Sub New()
    End Sub


    Public Sub Load_groups(dst As DataSet)

        Try
            ' Clearing first means a reload replaces the items instead of appending to them.
            Me.Items.Clear()
            For Each drw As DataRow In dst.Tables(0).Rows
                Dim itm As New ListViewItem
                itm.Tag = drw
                Me.Items.Add(itm)
            Next

        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawListViewItemEventArgs)
        MyBase.OnDrawItem(e)
        e.DrawBackground()
        e.DrawFocusRectangle()
        Using brsh As New SolidBrush(ForeColor)
            ' Relies on each item's Tag being a DataRow with a specifications_en_name column, as
            ' Load_groups sets it.
            e.Graphics.DrawString(CType(e.Item.Tag, DataRow)("specifications_en_name"), Font, brsh, e.Bounds)
        End Using
    End Sub

End Class
