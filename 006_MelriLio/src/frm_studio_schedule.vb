''' <summary>
''' Edits the schedule of one studio, held as rows of the "schedule" table in a DataSet that the
''' caller supplies along with company_diagram_id before the form is shown. Loading fills the name
''' and hour fields from the studio's first row and binds the grid, filtered to that studio, showing
''' only from_time. Add and edit open frm_schedule to pick a time, and added rows carry status
''' "new". Save writes the name and hours to every row of the studio and accepts changes, while
''' Cancel or any other close calls RejectChanges on the whole DataSet. Delete drops the bound row
''' and, for rows not marked "new", first deletes it in the database.
''' </summary>
Public Class frm_studio_schedule
    Public dst_data As DataSet
    Public company_diagram_id As Integer
    Private WithEvents btn As Button
    Function get_new_section_component_id() As Integer
        ' Adds up every row's id across the whole table, counting nulls as 0, then adds one; ids
        ' 1, 2 and 3 give 7. With no negative ids the result is above every existing one.
        get_new_section_component_id = 0
        For Each row As DataRow In dst_data.Tables("schedule").Rows
            get_new_section_component_id += IsNull(row("section_component_id"), 0)
        Next
        get_new_section_component_id += 1
    End Function
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim frm As New frm_schedule
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The row is not accepted here, so a later Cancel removes it again.
            Dim row = dst_data.Tables("schedule").Rows.Add()
            row("company_diagram_id") = company_diagram_id
            row("section_component_id") = get_new_section_component_id()
            row("section_component_type_id") = 1
            row("section_component_en_caption") = "New"
            row("section_component_ar_caption") = 0
            ' The studio's opening and closing hours are copied from the form's pickers, so the
            ' new row matches what the header shows.
            row("open_time") = Format(CDate(dt_open_time.Text), "HH:mm")
            row("close_time") = Format(CDate(dt_close_time.Text), "HH:mm")
            row("from_time") = Format(CDate(frm.DateTimePicker1.Text), "HH:mm")
            row("status") = "new"
            ' Rebinds the grid so that the new row shows under the studio's filter.
            Load_conponents()
        End If
    End Sub
    Public Sub Load_conponents()
        Try
            Dim rows As DataRow()
            ' Name and hours come from the first matching row; if there is none, the fields keep
            ' whatever they held before.
            rows = dst_data.Tables("schedule").Select("company_diagram_id= " & company_diagram_id)
            If rows.Length > 0 Then
                txt_studio_name.Text = rows(0)("section_component_en_caption")
                dt_open_time.Text = Format(CDate(rows(0)("open_time")), "HH:mm")
                dt_close_time.Text = Format(CDate(rows(0)("close_time")), "HH:mm")
            End If
            ' Each call builds a new BindingSource, so the filter is reapplied from scratch.
            Dim b_s As New BindingSource(dst_data, "schedule")
            b_s.Filter = "company_diagram_id= " & company_diagram_id
            DataGridView1.DataSource = b_s
            For Each item As DataGridViewColumn In DataGridView1.Columns
                item.Visible = False
            Next
            DataGridView1.Columns("from_time").Visible = True
            ' Mono shares the width out again as a column's size mode is set, not as columns hide.
            DataGridView1.Columns("from_time").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns("from_time").DefaultCellStyle.Format = "HH:mm"
        Catch ex As Exception
            ' Any failure while binding is only shown to the user.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub frm_studio_schedule_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close but Ok's runs Cancel (RejectChanges), so the caller sees Ok as Ok.
        If Me.DialogResult <> DialogResult.OK Then Button3_Click(sender, New EventArgs)
    End Sub

    Private Sub frm_studio_schedule_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Load_conponents()
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        ' Name and hours go to this studio's rows alone; the table holds the branch's every studio.
        For Each row As DataRow In dst_data.Tables("schedule").Select("company_diagram_id= " & company_diagram_id)
            row("section_component_en_caption") = txt_studio_name.Text
            ' Reads the pickers' Value rather than their text, which leaves the format to Format.
            row("open_time") = Format(dt_open_time.Value, "HH:mm")
            row("close_time") = Format(dt_close_time.Value, "HH:mm")
        Next
        ' This commits to the DataSet only, with no database write here, and from then on
        ' RejectChanges cannot undo these edits.
        dst_data.AcceptChanges()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
        dst_data.RejectChanges()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Button4_Click(sender As Object, e As System.EventArgs) Handles Button4.Click
        ' A nonzero count converts to True, so this runs only when a row is selected.
        If DataGridView1.SelectedRows.Count Then
            Dim val = DataGridView1.SelectedRows(0).Cells("from_time").Value
            Dim frm As New frm_schedule
            ' The cell holds "HH:mm" text; CDate of it falls on year 1, below the picker's MinDate,
            ' so the picker gets that time of day on today's date.
            frm.DateTimePicker1.Value = Today.Add(CDate(val).TimeOfDay)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                DataGridView1.SelectedRows(0).Cells("from_time").Value = Format(frm.DateTimePicker1.Value, "HH:mm")
                DataGridView1.EndEdit()
                ' Accepting at once keeps the new time even if the form is later cancelled.
                dst_data.AcceptChanges()
            End If
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim con As SqlClient.SqlConnection = conn.Get_Connection
        Try

            If DataGridView1.SelectedRows.Count Then
                ' Either way the bound row's DataRow is deleted: Mono's grid, told to remove the row,
                ' drops only its own.
                ' Rows marked "new" exist only in the DataSet, so no database delete is needed.
                If DataGridView1.SelectedRows(0).Cells("status").Value = "new" Then
                    ' Only the DataSet row goes; accepting then makes the removal final, and a
                    ' later Cancel cannot bring it back.
                    DataGridView1.SelectedRows(0).DataBoundItem.Delete()
                    DataGridView1.EndEdit()
                    dst_data.AcceptChanges()
                Else
                    ' Both parameters are matched by name, so the order in which they are added
                    ' does not matter.
                    Dim statment = "delete sys_studio_schedule_master where company_diagram_id=@company_diagram_id and section_component_id=@section_component_id"
                    Dim cmd2 As New SqlClient.SqlCommand(statment, con)
                    cmd2.CommandType = CommandType.Text
                    cmd2.Parameters.Add("@section_component_id", DataGridView1.SelectedRows(0).Cells("section_component_id").Value)
                    cmd2.Parameters.Add("@company_diagram_id", DataGridView1.SelectedRows(0).Cells("company_diagram_id").Value)
                    cmd2.ExecuteNonQuery()
                    cmd2.Dispose()

                    ' The local row is removed only after ExecuteNonQuery returns; if it throws,
                    ' the catch is reached first and the grid row stays.
                    DataGridView1.SelectedRows(0).DataBoundItem.Delete()
                    DataGridView1.EndEdit()
                    dst_data.AcceptChanges()
                End If
            End If
            If Not IsNothing(con) Then
                If con.State = ConnectionState.Open Then
                    ' ClearAllPools empties every connection pool in the process, not just this
                    ' connection's.
                    SqlClient.SqlConnection.ClearAllPools()
                    con.Close()
                End If
                ' The connection is disposed even when it was not open.
                con.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
End Class
