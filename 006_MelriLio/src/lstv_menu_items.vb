''' <summary>
''' A ListView that clears and rebuilds its items from the first table of a supplied DataSet.
''' </summary>
Public Class lstv_menu_items
    Inherits System.Windows.Forms.ListView
    Public Sub New()

    End Sub
    Public Sub Load_items(ByVal dst As DataSet, ByVal specifications_id As Integer)
        Try
            Me.Items.Clear()
            For Each row As DataRow In dst.Tables(0).Rows
                ' The item key is item_master_id, the text is item_master_en_name, and image index
                ' -1 means the item shows no image.
                Me.Items.Add(row!item_master_id.ToString(), row!item_master_en_name.ToString(), -1)
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
