' Lets the user mark which modifier headers apply: each header from the database is shown with a
' toggle switch, and the highlighted row's detail lines are shown beside it. The caller must fill
' dst_header before the form loads, because loading pre-marks every header whose pos_modifier_id
' appears in its first table. isloaded stays False until that first load finishes, which keeps the
' click, paint and selection handlers idle while the grid is bound. The buttons only set
' DialogResult, and the marks stay in the grid's bound data.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Public Class frm_choose_modifires
    ''' <summary>
    ''' Read as Tables(0) with a pos_modifier_id column. If it is Nothing, the exception is caught
    ''' and shown, and the header grid stays unbound.
    ''' </summary>
    Public dst_header As DataSet
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Binds DataGridView1 to a fresh DataSet of one modifier's detail lines. The name comes from a
    ''' correlated subquery, so a detail with no matching item shows an empty name.
    ''' </summary>
    Public Sub Load_Modifier_items(ByVal pos_modifier_id As String)
        Dim str As String
        Dim dst As DataSet
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Try
            str = "select (select item_master_en_name from inv_item_master where inv_item_master.item_master_id=pos_modifier_details.item_master_id)as name,qty,factor,price,caption_name from pos_modifier_details where pos_modifier_id=@pos_modifier_id ;"
            dst = New DataSet
            cmd = New SqlCommand(str, Connect)
            cmd.Parameters.Add("@pos_modifier_id", pos_modifier_id)
            da = New SqlDataAdapter(cmd)
            da.Fill(dst, "pos_modifier_details")
            Me.DataGridView1.DataSource = dst
            Me.DataGridView1.DataMember = "pos_modifier_details"
            cmd.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Public Sub Load_Modifires_Headers()
        Dim str As String
        Dim dst As DataSet
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Try
            ' Casting 0 to bit makes Select a Boolean column that starts unmarked for every
            ' header.
            str = "select pos_modifier_id, pos_modifier_name, pos_modifier_alt_name,(select modifire_group_name from pos_modifier_groups where pos_modifier_groups.modifire_group_id=pos_modifier_header.modifire_group_id) as Groups ,convert(bit,0) as [Select] from pos_modifier_header ;"
            dst = New DataSet
            cmd = New SqlCommand(str, Connect)
            da = New SqlDataAdapter(cmd)
            da.Fill(dst, "pos_modifier_header")
            For Each rw As DataRow In dst.Tables(0).Rows
                If Me.dst_header.Tables(0).Select("pos_modifier_id='" & rw("pos_modifier_id") & "'").Length > 0 Then
                    rw("Select") = True
                End If
            Next
            ' Accepting here makes the pre-set marks the baseline, so only the user's toggles
            ' remain as row changes.
            dst.AcceptChanges()
            Me.dg_printers.DataSource = dst
            Me.dg_printers.DataMember = "pos_modifier_header"
            ' pos_modifier_id stays bound but hidden, because SelectionChanged still reads it.
            For Each c As DataGridViewColumn In Me.dg_printers.Columns
                c.Visible = False
            Next
            Me.dg_printers.Columns("pos_modifier_name").Visible = True
            Me.dg_printers.Columns("pos_modifier_alt_name").Visible = True
            Me.dg_printers.Columns("Select").Visible = True
            Me.dg_printers.Columns("Select").Width = 35
            cmd.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Dim isloaded As Boolean = False
    Private Sub dg_printers_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_printers.CellClick
        ' A click in the Select column flips the mark by hand, and EndEdit pushes the new value
        ' into the bound DataRow.
        If isloaded = True AndAlso e.RowIndex <> -1 AndAlso e.ColumnIndex = Me.dg_printers.Columns("Select").Index Then
            If Me.dg_printers.Rows(e.RowIndex).Cells("Select").Value = True Then
                Me.dg_printers.Rows(e.RowIndex).Cells("Select").Value = False
            Else
                Me.dg_printers.Rows(e.RowIndex).Cells("Select").Value = True
            End If
            Me.dg_printers.EndEdit()
            Me.dg_printers.RefreshEdit()
        End If
    End Sub

    Private Sub dg_printers_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dg_printers.CellPainting
        If isloaded = True AndAlso e.RowIndex <> -1 AndAlso e.ColumnIndex = Me.dg_printers.Columns("Select").Index Then
            Dim r2 As Rectangle = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 4, e.CellBounds.Height - 4)
            Dim br As SolidBrush = New SolidBrush(e.CellStyle.BackColor)
            Dim br2 As SolidBrush = New SolidBrush(Me.dg_printers.GridColor)
            Dim p As Pen = New Pen(br2)
            Try
                ' The handler fills the background and stretches a toggle image over the cell.
                ' Setting Handled stops the default checkbox from being drawn, and a cell whose
                ' value is Nothing gets only the background.
                e.Graphics.FillRectangle(br, e.CellBounds)
                If Not e.Value Is Nothing Then
                    If e.Value = True Then
                        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
                        e.Graphics.DrawImage(My.Resources.icons8_toggle_on_32, e.CellBounds)
                    Else
                        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
                        e.Graphics.DrawImage(My.Resources.icons8_toggle_off_32, e.CellBounds)
                    End If
                End If
                e.Handled = True
            Finally
                p.Dispose()
                br2.Dispose()
                br.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' isloaded is set after binding, so selection events raised while the grid is being filled do
    ''' not query details.
    ''' </summary>
    Private Sub frm_choose_modifires_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Load_Modifires_Headers()
        isloaded = True
    End Sub

    Private Sub dg_printers_SelectionChanged(sender As Object, e As EventArgs) Handles dg_printers.SelectionChanged
        ' Errors here are skipped silently. Load_Modifier_items reports its own errors.
        On Error Resume Next
        If isloaded = True Then
            If IsNothing(dg_printers.CurrentRow) = False Then
                Load_Modifier_items(dg_printers.CurrentRow.Cells("pos_modifier_id").Value)
            End If
        End If
    End Sub
End Class
